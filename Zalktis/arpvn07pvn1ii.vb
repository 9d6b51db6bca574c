' Fills a section report from the form frmpvn07. DataInitialize runs once: it sets captions and
' header labels from stored settings and the form's combo boxes, and registers nine fields named
' "1" to "9". FetchData then copies one row of IGridPVN1II into those fields on each call until
' the rows run out, so the fields must exist before FetchData assigns them. Each handler catches
' errors with On Error GoTo, reports them through ErrorSystem.Kluda and then clears the error.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arpvn07pvn1ii
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label380 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label381 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label382 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label383 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label384 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label385 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label386 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label387 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line

#Region " Sections "
    Private Sub arpvn07pvn1ii_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs)
10:     On Error GoTo ErrorHandler
20:
50:     If Sistēmdati.BilancesValuta = "EUR" Then
            ' When the balance currency setting is EUR, two column captions are replaced; any
            ' other value keeps the captions as designed.
            Label18.Text = "Vērtība, no kuras aprēķināts PVN (euro)"
            Label19.Text = "PVN (euro)"

        End If

100:    Fields.Add("1")
110:    Fields.Add("2")
120:    Fields.Add("3")
130:    Fields.Add("4")
140:    Fields.Add("5")
150:    Fields.Add("6")
160:    Fields.Add("7")
170:    Fields.Add("8")
180:    Fields.Add("9")

        ' Characters 3 to 13 of the stored PVN key go one per label, from Label152 down to
        ' Label142. Mid returns an empty string past the end of the text, so a shorter key leaves
        ' the remaining labels blank.
        Dim strAtslega As String
290:    strAtslega = DatuIegūšana.GetAtslega("PVN")

300:    Label152.Text = Mid(strAtslega, 3, 1)
310:    Label151.Text = Mid(strAtslega, 4, 1)
320:    Label150.Text = Mid(strAtslega, 5, 1)
330:    Label149.Text = Mid(strAtslega, 6, 1)
340:    Label148.Text = Mid(strAtslega, 7, 1)
350:    Label147.Text = Mid(strAtslega, 8, 1)
360:    Label146.Text = Mid(strAtslega, 9, 1)
370:    Label145.Text = Mid(strAtslega, 10, 1)
380:    Label144.Text = Mid(strAtslega, 11, 1)
390:    Label143.Text = Mid(strAtslega, 12, 1)
400:    Label142.Text = Mid(strAtslega, 13, 1)

410:    Label122.Text = Mid(frmpvn07.ComboBox1.Text, 1, 1)
420:    Label123.Text = Mid(frmpvn07.ComboBox1.Text, 2, 1)
430:    Label124.Text = Mid(frmpvn07.ComboBox1.Text, 3, 1)
440:    Label125.Text = Mid(frmpvn07.ComboBox1.Text, 4, 1)

450:    Select Case frmpvn07.ComboBox2.SelectedIndex
            ' Indexes 0 to 11 become a two-digit number split over Label127 and Label128: index 4
            ' gives "05", so Label127 shows "0" and Label128 shows "5". Indexes 12 to 17 each tick
            ' a separate label instead. Any other index, including -1 for no selection, changes
            ' nothing.
            Case 0 To 11
460:            Label127.Text = Mid((frmpvn07.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
470:            Label128.Text = Mid((frmpvn07.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)

            Case 12
480:            Label119.Text = "√"
490:
            Case 13
500:            Label131.Text = "√"
510:
            Case 14
520:            Label133.Text = "√"
530:
            Case 15
540:            Label135.Text = "√"
550:
            Case 16
560:            Label137.Text = "√"
570:
            Case 17
580:            Label139.Text = "√"
590:
        End Select

651:
        ' Val gives 0 for empty or non-numeric text, so the director's title and name are used
        ' unless the setting is a non-zero number, in which case the accountant's are used. Either
        ' way the text is wrapped in slashes.
        If CInt(Val(DatuIegūšana.GetAtslega("atbildigapersona"))) = 0 Then
660:        Label389.Text = "/" & DatuIegūšana.GetAtslega("DirektorsAmats") & " " & DatuIegūšana.GetAtslega("Direktors") & "/"
671:
        Else
672:        Label389.Text = "/" & DatuIegūšana.GetAtslega("GramatvedisAmats") & " " & DatuIegūšana.GetAtslega("Gramatvedis") & "/"
674:
        End If

9000:   Exit Sub
' The log entry holds the method's full name, the event name and Erl, which is the numeric label
' of the failing statement. The error is then cleared so the report goes on.
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' i is Static, so it keeps its value between calls on this report instance and serves as the
    ''' row cursor. Each call copies the nine cells of row i into the fields with the same names and
    ''' then advances i. Once i passes the last row, EOF is set and nothing is copied, so an empty
    ''' grid ends the data on the first call.
    ''' </summary>
    Private Sub arpvn07pvn1ii_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs)
10:     On Error GoTo ErrorHandler
20:     Static i As Integer = 0
30:     eArgs.EOF = False
50:     If i > (frmpvn07.IGridPVN1II.Rows.Count - 1) Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:
110:    Me.Fields("1").Value = frmpvn07.IGridPVN1II.Cells.Item(i, "1").Value
120:    Me.Fields("2").Value = frmpvn07.IGridPVN1II.Cells.Item(i, "2").Value
130:    Me.Fields("3").Value = frmpvn07.IGridPVN1II.Cells.Item(i, "3").Value
140:    Me.Fields("4").Value = frmpvn07.IGridPVN1II.Cells.Item(i, "4").Value
150:    Me.Fields("5").Value = frmpvn07.IGridPVN1II.Cells.Item(i, "5").Value
160:    Me.Fields("6").Value = frmpvn07.IGridPVN1II.Cells.Item(i, "6").Value
170:    Me.Fields("7").Value = frmpvn07.IGridPVN1II.Cells.Item(i, "7").Value
180:    Me.Fields("8").Value = frmpvn07.IGridPVN1II.Cells.Item(i, "8").Value
181:    Me.Fields("9").Value = frmpvn07.IGridPVN1II.Cells.Item(i, "9").Value

190:    i += 1
9000:   Exit Sub
' Setting EOF after logging stops the report from asking for more rows after a failed copy.
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub


#End Region


    ''' <summary>
    ''' Hands the report to arDruka.arSetAinava when it starts; errors are logged in the same way as
    ''' in the other handlers.
    ''' </summary>
    Private Sub arpvn07pvn1ii_ReportStart(sender As Object, e As EventArgs)
10:     On Error GoTo ErrorHandler
100:    arDruka.arSetAinava(Me)
9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
End Class
