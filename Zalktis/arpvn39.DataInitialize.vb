' Fills a section report from a grid on frmpvn39 and from stored key values. DataInitialize
' registers eight unbound fields named "1" to "8" and spreads the "PVN" key value and the
' ComboBox1 text one character per label. It also marks the ComboBox2 choice and sets the signer
' text. FetchData then copies one grid row into those fields on each call until the rows run out.
' ReportStart passes the report to arDruka.arSetAinava. Each handler logs any error through
' ErrorSystem.Kluda with the failing label number and then clears it.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arpvn39
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Each of these labels receives one character or a check mark in DataInitialize, and Label389
    ''' receives the signer text.
    ''' </summary>
    Private WithEvents Label142 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label143 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label144 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label145 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label146 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label147 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label148 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label149 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label150 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label151 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label122 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label123 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label124 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label125 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label127 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label128 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label133 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label131 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label119 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label135 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label137 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label139 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label384 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label385 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label386 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label387 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line

    ''' <summary>
    ''' The field names must match the ones FetchData writes, so they are added here before any row
    ''' is fetched. For the signer text, a "atbildigapersona" value whose Val is 0, including
    ''' non-numeric text, selects the Direktors keys, and any other value selects the Gramatvedis
    ''' keys.
    ''' </summary>
    Private Sub arpvn39_DataInitialize(sender As Object, e As EventArgs)
10:     On Error GoTo L0
20:
100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")
290:
        ' Characters 3 to 13 of the key value go to Label152 down to Label142, one each, and the
        ' first two characters are skipped. Mid returns an empty string for positions past the
        ' end, so a shorter value leaves the trailing labels blank instead of raising an error.
        Dim pvn As String = DatuIegūšana.GetAtslega("PVN")
300:    Label152.Text = Mid(pvn, 3, 1)
310:    Label151.Text = Mid(pvn, 4, 1)
320:    Label150.Text = Mid(pvn, 5, 1)
330:    Label149.Text = Mid(pvn, 6, 1)
340:    Label148.Text = Mid(pvn, 7, 1)
350:    Label147.Text = Mid(pvn, 8, 1)
360:    Label146.Text = Mid(pvn, 9, 1)
370:    Label145.Text = Mid(pvn, 10, 1)
380:    Label144.Text = Mid(pvn, 11, 1)
390:    Label143.Text = Mid(pvn, 12, 1)
400:    Label142.Text = Mid(pvn, 13, 1)
410:    Label122.Text = Mid(frmpvn39.ComboBox1.Text, 1, 1)
420:    Label123.Text = Mid(frmpvn39.ComboBox1.Text, 2, 1)
430:    Label124.Text = Mid(frmpvn39.ComboBox1.Text, 3, 1)
440:    Label125.Text = Mid(frmpvn39.ComboBox1.Text, 4, 1)
450:    Select Case frmpvn39.ComboBox2.SelectedIndex
            ' Indexes 0 to 11 become a two-digit number split over two labels: index 8 gives "09",
            ' so Label127 shows 0 and Label128 shows 9.
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
460:            Label127.Text = Mid((frmpvn39.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
470:            Label128.Text = Mid((frmpvn39.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)
            ' Indexes 12 to 17 each tick their own label instead. Any other index, such as -1 when
            ' nothing is selected, sets no label.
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

651:    If CInt(Val(DatuIegūšana.GetAtslega("atbildigapersona"))) = 0 Then
660:        Label389.Text = "/" & DatuIegūšana.GetAtslega("DirektorsAmats") & " " & DatuIegūšana.GetAtslega("Direktors") & "/"
671:
        Else
672:        Label389.Text = "/" & DatuIegūšana.GetAtslega("GramatvedisAmats") & " " & DatuIegūšana.GetAtslega("Gramatvedis") & "/"
674:
        End If

9000:   Exit Sub
' On error the label number from Erl is logged and the error is cleared, so any labels after the
' failing step are left unchanged.
L0:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Runs once per record. EOF is reset to False first, so each call decides on its own whether
    ''' the fields hold a new row. Fields 4 and 5 read the "Summa" and "PVN" columns, and the other
    ''' fields read the column with their own name.
    ''' </summary>
    Private Sub arpvn39_FetchData(sender As Object, eArgs As FetchEventArgs)
10:     On Error GoTo L0
20:
        ' Rinda is Static, so it keeps its value between calls for this report instance. It starts
        ' at 0 and advances by one for each copied row. With 3 grid rows, the calls with Rinda 0,
        ' 1 and 2 copy rows, and the fourth call sees 3 > 2 and sets EOF.
        Static Rinda As Integer = 0

30:     eArgs.EOF = False
50:     If Rinda > (frmpvn39.IGrid1.Rows.Count - 1) Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:
110:    Me.Fields("1").Value = frmpvn39.IGrid1.Cells(Rinda, "1").Value
120:    Me.Fields("2").Value = frmpvn39.IGrid1.Cells(Rinda, "2").Value
130:    Me.Fields("3").Value = frmpvn39.IGrid1.Cells(Rinda, "3").Value
140:    Me.Fields("4").Value = frmpvn39.IGrid1.Cells(Rinda, "Summa").Value
150:    Me.Fields("5").Value = frmpvn39.IGrid1.Cells(Rinda, "PVN").Value
160:    Me.Fields("6").Value = frmpvn39.IGrid1.Cells(Rinda, "6").Value
170:    Me.Fields("7").Value = frmpvn39.IGrid1.Cells(Rinda, "7").Value
180:    Me.Fields("8").Value = frmpvn39.IGrid1.Cells(Rinda, "8").Value

190:    Rinda += 1
9000:   Exit Sub
' Setting EOF here ends the data after a failed row. Rinda was not advanced, so asking again would
' read the same row.
L0:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Errors from arSetAinava are logged and cleared, so report processing continues past this
    ''' handler.
    ''' </summary>
    Private Sub arpvn39_ReportStart(sender As Object, e As EventArgs)
10:     On Error GoTo L0
100:    arDruka.arSetAinava(Me)
9000:   Exit Sub
L0:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
