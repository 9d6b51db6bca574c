' Fills a section report from the open form frmpvn35. DataInitialize declares eight fields named
' "1" to "8" and sets header labels from stored key values and both combo boxes. FetchData then
' copies one row of frmpvn35.IGrid1 into those fields per call until the rows run out, so the
' fields must be declared before the first fetch. ReportStart passes the report to
' arDruka.arSetAinava before any data is read. Each handler logs failures through
' ErrorSystem.Kluda, with Erl giving the numeric label of the failing statement.
Imports Zalktis.Zalktis_Citi

Partial Public Class arpvn35
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label385 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label386 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label387 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Receives the signer text built at the end of DataInitialize.
    ''' </summary>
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
    ''' Any error jumps to the handler, so labels after the failing statement keep their designer
    ''' text.
    ''' </summary>
    Private Sub arpvn35_DataInitialize(sender As Object, e As System.EventArgs) 'Pirms atsvaidzināšanas, aizpilda

10:     On Error GoTo ErrorHandler
20:
100:    Fields.Add("1")
110:    Fields.Add("2")
120:    Fields.Add("3")
130:    Fields.Add("4")
140:    Fields.Add("5")
150:    Fields.Add("6")
160:    Fields.Add("7")
170:    Fields.Add("8")
        ' Characters 3 through 13 of the "PVN" key value go one per label, starting with Label152
        ' and ending with Label142; Mid$ returns "" for any position past the end of a shorter
        ' value.
        Dim A As String
290:    A = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
300:    Label152.Text = Mid$(A, 3, 1)
310:    Label151.Text = Mid$(A, 4, 1)
320:    Label150.Text = Mid$(A, 5, 1)
330:    Label149.Text = Mid$(A, 6, 1)
340:    Label148.Text = Mid$(A, 7, 1)
350:    Label147.Text = Mid$(A, 8, 1)
360:    Label146.Text = Mid$(A, 9, 1)
370:    Label145.Text = Mid$(A, 10, 1)
380:    Label144.Text = Mid$(A, 11, 1)
390:    Label143.Text = Mid$(A, 12, 1)
400:    Label142.Text = Mid$(A, 13, 1)

410:    Label122.Text = Mid$(frmpvn35.ComboBox1.Text, 1, 1)
420:    Label123.Text = Mid$(frmpvn35.ComboBox1.Text, 2, 1)
430:    Label124.Text = Mid$(frmpvn35.ComboBox1.Text, 3, 1)
440:    Label125.Text = Mid$(frmpvn35.ComboBox1.Text, 4, 1)
450:    Select Case frmpvn35.ComboBox2.SelectedIndex
            ' Indices 0 to 11 write the index plus one as two digits, so index 4 gives "05",
            ' putting "0" in Label127 and "5" in Label128.
            Case 0 To 11
460:            Label127.Text = Mid$((frmpvn35.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
470:            Label128.Text = Mid$((frmpvn35.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)
            ' Indices 12 to 17 instead put a tick in one label each, and any other index sets
            ' nothing.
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
651:    If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("atbildigapersona"))) = 0 Then
660:        Label389.Text = "/" & Zalktis_DB.DatuIegūšana.GetAtslega("DirektorsAmats") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("Direktors") & "/"
671:    Else
672:        Label389.Text = "/" & Zalktis_DB.DatuIegūšana.GetAtslega("GramatvedisAmats") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("Gramatvedis") & "/"
674:    End If
9000:   Exit Sub
' Logs the error and clears it, and the report still runs with whatever was filled in before the
' failure. Val turns non-numeric "atbildigapersona" text into 0, which selects the director signer
' rather than the accountant.
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' The Static counter i is kept between calls, so row i is read on one call and the next row on
    ''' the following call. For a grid with 3 rows, calls 1 to 3 fill rows 0 to 2, and call 4 sets
    ''' EOF.
    ''' </summary>
    Private Sub arpvn35_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs)

10:     On Error GoTo ErrorHandler
20:     Static i As Integer = 0
30:     eArgs.EOF = False
        'Jā nolasa visus datus līdz beigām

50:     If i > frmpvn35.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:
110:    Fields("1").Value = frmpvn35.IGrid1.Cells(i, "1").Value
120:    Fields("2").Value = frmpvn35.IGrid1.Cells(i, "2").Value
130:    Fields("3").Value = frmpvn35.IGrid1.Cells(i, "3").Value
140:    Fields("4").Value = frmpvn35.IGrid1.Cells(i, "4").Value
150:    Fields("5").Value = frmpvn35.IGrid1.Cells(i, "5").Value
160:    Fields("6").Value = frmpvn35.IGrid1.Cells(i, "6").Value
170:    Fields("7").Value = frmpvn35.IGrid1.Cells(i, "7").Value
180:    Fields("8").Value = frmpvn35.IGrid1.Cells(i, "8").Value
190:    i = i + 1
9000:   Exit Sub
' Setting EOF after logging ends the report, so a bad cell does not cause repeated fetches of the
' same row.
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True 'Pabeidzam ziņojumu
    End Sub

    ''' <summary>
    ''' Runs once before any data is fetched.
    ''' </summary>
    Private Sub arpvn35_ReportStart(sender As Object, e As System.EventArgs)

10:     On Error GoTo ErrorHandler
100:    arDruka.arSetAinava(Me)
9000:   Exit Sub
' A failure here is only logged, and the report goes on without stopping.
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
