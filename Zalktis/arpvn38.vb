' Builds a printable section report from a form's grid and settings. DataInitialize registers
' eight fields named "1" to "8" and fills header labels from the "PVN" key, from both combo boxes
' of frmpvn38 and from the name and position of the signing person. FetchData then copies one grid
' row into those fields on each call, advancing a Static counter until the rows run out.
' ReportStart only applies the layout helper arSetAinava. Each handler logs errors through
' ErrorSystem.Kluda and clears them instead of raising them.
Partial Public Class arpvn38
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label385 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label386 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label387 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Receives the signer text from DataInitialize: the director's position and name when the
    ''' "atbildigapersona" key is 0 (or non-numeric, since Val gives 0), otherwise the accountant's,
    ''' wrapped in slashes.
    ''' </summary>
    Private WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label391 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label392 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line

    ''' <summary>
    ''' Registers the field names that FetchData later fills, then writes single characters into the
    ''' individual header labels.
    ''' </summary>
    Private Sub arpvn38_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs)
10:     On Error GoTo ErrorHandler
20:
100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")

        ' Characters 3 to 13 of the key go one per label, Label152 down to Label142; the first two
        ' are skipped, and Mid returns an empty string past the end, so a shorter key leaves the
        ' trailing labels blank.
        Dim atslega As String
290:    atslega = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
300:    Label152.Text = Mid(atslega, 3, 1)
310:    Label151.Text = Mid(atslega, 4, 1)
320:    Label150.Text = Mid(atslega, 5, 1)
330:    Label149.Text = Mid(atslega, 6, 1)
340:    Label148.Text = Mid(atslega, 7, 1)
350:    Label147.Text = Mid(atslega, 8, 1)
360:    Label146.Text = Mid(atslega, 9, 1)
370:    Label145.Text = Mid(atslega, 10, 1)
380:    Label144.Text = Mid(atslega, 11, 1)
390:    Label143.Text = Mid(atslega, 12, 1)
400:    Label142.Text = Mid(atslega, 13, 1)
410:    Label122.Text = Mid(frmpvn38.ComboBox1.Text, 1, 1)
420:    Label123.Text = Mid(frmpvn38.ComboBox1.Text, 2, 1)
430:    Label124.Text = Mid(frmpvn38.ComboBox1.Text, 3, 1)
440:    Label125.Text = Mid(frmpvn38.ComboBox1.Text, 4, 1)

450:    Select Case frmpvn38.ComboBox2.SelectedIndex
            ' The index plus one is padded to two digits and split across two labels: index 4
            ' gives "05", so Label127 gets "0" and Label128 gets "5".
            Case 0 To 11
460:            Label127.Text = Mid((frmpvn38.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
470:            Label128.Text = Mid((frmpvn38.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)
            ' Indexes 12 to 17 put a tick in one label each instead of writing digits; any other
            ' index sets none of these labels.
            Case 12
480:            Label119.Text = "√"
490:            Exit Select
            Case 13
500:            Label131.Text = "√"
510:            Exit Select
            Case 14
520:            Label133.Text = "√"
530:            Exit Select
            Case 15
540:            Label135.Text = "√"
550:            Exit Select
            Case 16
560:            Label137.Text = "√"
570:            Exit Select
            Case 17
580:            Label139.Text = "√"
590:            Exit Select
        End Select

651:    If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("atbildigapersona"))) = 0 Then
660:        Label389.Text = "/" & Zalktis_DB.DatuIegūšana.GetAtslega("DirektorsAmats") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("Direktors") & "/"
671:
        Else
672:        Label389.Text = "/" & Zalktis_DB.DatuIegūšana.GetAtslega("GramatvedisAmats") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("Gramatvedis") & "/"
674:
        End If

9000:   Exit Sub
' Erl reports the numeric label of the failing statement; statements after it are skipped.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Ieraksts is Static, so it keeps its value between calls and indexes the next grid row. With
    ''' three rows, calls read rows 0, 1 and 2, and the fourth call sees 3 &gt; 2 and sets EOF; an
    ''' empty grid gives 0 &gt; -1 and ends on the first call.
    ''' </summary>
    Private Sub arpvn38_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs)
10:     On Error GoTo ErrorHandler

20:     Static Ieraksts As Integer = 0
30:     eArgs.EOF = False

50:     If Ieraksts > frmpvn38.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:
110:    Me.Fields("1").Value = frmpvn38.IGrid1.Cells.Item(Ieraksts, "1").Value
120:    Me.Fields("2").Value = frmpvn38.IGrid1.Cells.Item(Ieraksts, "2").Value
130:    Me.Fields("3").Value = frmpvn38.IGrid1.Cells.Item(Ieraksts, "DarVeids").Value
140:    Me.Fields("4").Value = frmpvn38.IGrid1.Cells.Item(Ieraksts, "Summa").Value
150:    Me.Fields("5").Value = frmpvn38.IGrid1.Cells.Item(Ieraksts, "PVN").Value
160:    Me.Fields("6").Value = frmpvn38.IGrid1.Cells.Item(Ieraksts, "6").Value
170:    Me.Fields("7").Value = frmpvn38.IGrid1.Cells.Item(Ieraksts, "7").Value
180:    Me.Fields("8").Value = frmpvn38.IGrid1.Cells.Item(Ieraksts, "8").Value
190:    Ieraksts = Ieraksts + 1

9000:   Exit Sub
' EOF is set after logging so a failing row ends the data instead of being fetched again.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpvn38", "FetchData", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Applies the shared arSetAinava layout to this report before any data is read.
    ''' </summary>
    Private Sub arpvn38_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs)
10:     On Error GoTo ErrorHandler

100:    Zalktis_Citi.arDruka.arSetAinava(Me)

9000:   Exit Sub
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
