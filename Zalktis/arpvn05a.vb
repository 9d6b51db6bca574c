' Fills a section report's labels from the current state of the frmpvn05 form and from values
' fetched by key, often one character per label. ReportStart runs first and passes the report to
' arDruka.arSetPortrets. DataInitialize then copies combo box text, grid cells, text boxes, a
' checkbox and a date into the labels. Both handlers use On Error GoTo: a runtime error skips the
' remaining statements, is reported to ErrorSystem.Kluda with the event name and Erl, and is then
' cleared instead of propagating.
Partial Public Class arpvn05a
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Reads the form's controls directly, so frmpvn05 must hold its values before the report runs.
    ''' The first four characters of the trimmed ComboBox1 text go to Label122 through Label125.
    ''' Characters 3 to 13 of GetAtslega("PVN") are written twice, to Label152 down to Label142 and
    ''' to Label280 down to Label269; its first two characters are not shown. Mid returns an empty
    ''' string once the start is past the end, so a short value leaves the trailing labels blank.
    ''' </summary>
    Private Sub arpvn05a_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs)
10:     On Error GoTo ErrorHandler

20:

200:    Me.Label122.Text = Mid(frmpvn05.ComboBox1.Text.Trim, 1, 1)
210:    Me.Label123.Text = Mid(frmpvn05.ComboBox1.Text.Trim, 2, 1)
220:    Me.Label124.Text = Mid(frmpvn05.ComboBox1.Text.Trim, 3, 1)
230:    Me.Label125.Text = Mid(frmpvn05.ComboBox1.Text.Trim, 4, 1)

240:    Select Case frmpvn05.ComboBox2.SelectedIndex
            ' Indexes 0 to 11 become a two-digit number one above the index, split across two
            ' labels: index 0 gives "01", so Label127 shows "0" and Label128 shows "1"; index 11
            ' gives "12".
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
250:            Me.Label127.Text = Mid((frmpvn05.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
251:            Me.Label128.Text = Mid((frmpvn05.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)
            ' Indexes 12 to 17 each put a check mark in their own label and leave both digit
            ' labels unset. An index of -1, meaning nothing is selected, matches no case and sets
            ' nothing.
            Case 12
252:            Me.Label119.Text = "√"
253:
            Case 13
254:            Me.Label131.Text = "√"
255:
            Case 14
256:            Me.Label133.Text = "√"
257:
            Case 15
258:            Me.Label135.Text = "√"
259:
            Case 16
260:            Me.Label137.Text = "√"
261:
            Case 17
262:            Me.Label139.Text = "√"
263:
        End Select



290:    Dim Atslega As String = zalktis_db.DatuIegūšana.GetAtslega("PVN")

300:    Me.Label152.Text = Mid(Atslega, 3, 1)
310:    Me.Label151.Text = Mid(Atslega, 4, 1)
320:    Me.Label150.Text = Mid(Atslega, 5, 1)
330:    Me.Label149.Text = Mid(Atslega, 6, 1)
340:    Me.Label148.Text = Mid(Atslega, 7, 1)
350:    Me.Label147.Text = Mid(Atslega, 8, 1)
360:    Me.Label146.Text = Mid(Atslega, 9, 1)
370:    Me.Label145.Text = Mid(Atslega, 10, 1)
380:    Me.Label144.Text = Mid(Atslega, 11, 1)
390:    Me.Label143.Text = Mid(Atslega, 12, 1)
400:    Me.Label142.Text = Mid(Atslega, 13, 1)

410:    Me.Label280.Text = Mid(Atslega, 3, 1)
420:    Me.Label278.Text = Mid(Atslega, 4, 1)
430:    Me.Label277.Text = Mid(Atslega, 5, 1)
440:    Me.Label276.Text = Mid(Atslega, 6, 1)
450:    Me.Label275.Text = Mid(Atslega, 7, 1)
460:    Me.Label274.Text = Mid(Atslega, 8, 1)
470:    Me.Label273.Text = Mid(Atslega, 9, 1)
480:    Me.Label272.Text = Mid(Atslega, 10, 1)
490:    Me.Label271.Text = Mid(Atslega, 11, 1)
500:    Me.Label270.Text = Mid(Atslega, 12, 1)
510:    Me.Label269.Text = Mid(Atslega, 13, 1)

520:

530:    Me.Label158.Text = zalktis_db.DatuIegūšana.GetAtslega("Company")

540:

550:    Me.Label161.Text = frmpvn05.IGrid1.Cells(0, 2).Text
560:    Me.Label164.Text = frmpvn05.IGrid1.Cells(1, 2).Text

        ' Statements from here on carry no line label, so an error in any of them reaches the
        ' handler with Erl still at 560. Rows 2 to 13 come from column 2, continuing rows 0 and 1
        ' above.
        Label169.Text = frmpvn05.IGrid1.Cells(2,2).Text
        Label170.Text = frmpvn05.IGrid1.Cells(3,2).Text
        Label173.Text = frmpvn05.IGrid1.Cells(4,2).Text
        Label176.Text = frmpvn05.IGrid1.Cells(5,2).Text
        Label179.Text = frmpvn05.IGrid1.Cells(6,2).Text
        Label182.Text = frmpvn05.IGrid1.Cells(7,2).Text
        Label185.Text = frmpvn05.IGrid1.Cells(8,2).Text
        Label188.Text = frmpvn05.IGrid1.Cells(9,2).Text
        Label191.Text = frmpvn05.IGrid1.Cells(10,2).Text
        Label194.Text = frmpvn05.IGrid1.Cells(11,2).Text
        Label197.Text = frmpvn05.IGrid1.Cells(12,2).Text
        Label200.Text = frmpvn05.IGrid1.Cells(13,2).Text

        ' Rows 14 to 19 switch to column 6 and rows 20 to 26 use column 4. Rows 27 to 29 supply
        ' both columns 4 and 6, row 30 only column 4, and row 31 only column 6.
        Label203.Text = frmpvn05.IGrid1.Cells(14,6).Text
        Label206.Text = frmpvn05.IGrid1.Cells(15,6).Text
        Label209.Text = frmpvn05.IGrid1.Cells(16,6).Text
        Label212.Text = frmpvn05.IGrid1.Cells(17,6).Text
        Label215.Text = frmpvn05.IGrid1.Cells(18,6).Text
        Label218.Text = frmpvn05.IGrid1.Cells(19,6).Text

        Label221.Text = frmpvn05.IGrid1.Cells(20,4).Text
        Label224.Text = frmpvn05.IGrid1.Cells(21,4).Text
        Label227.Text = frmpvn05.IGrid1.Cells(22,4).Text
        Label230.Text = frmpvn05.IGrid1.Cells(23,4).Text
        Label233.Text = frmpvn05.IGrid1.Cells(24,4).Text
        Label3.Text = frmpvn05.IGrid1.Cells(25,4).Text

        Label284.Text = frmpvn05.IGrid1.Cells(26,4).Text
        Label290.Text = frmpvn05.IGrid1.Cells(27,4).Text

        Label291.Text = frmpvn05.IGrid1.Cells(27,6).Text
        Label306.Text = frmpvn05.IGrid1.Cells(28,4).Text
        Label307.Text = frmpvn05.IGrid1.Cells(28,6).Text
        Label308.Text = frmpvn05.IGrid1.Cells(29,4).Text
        Label309.Text = frmpvn05.IGrid1.Cells(29,6).Text
        Label310.Text = frmpvn05.IGrid1.Cells(30,4).Text
        Label311.Text = frmpvn05.IGrid1.Cells(31,6).Text

        ' Both branches assign, so Label343 shows "X" only while CheckBox2 is checked.
        if frmpvn05.CheckBox2.Checked  then
				Label343.Text = "X"
			else
				Label343.Text = ""
			end if

        Label346.Text = frmpvn05.TextBox1.Text
        ' TextBox2 is spread over 21 one-character labels. Characters past the 21st are not
        ' printed, and a shorter text leaves the remaining labels empty.
        Label348.Text = Mid(frmpvn05.TextBox2.Text, 1, 1)
        Label349.Text = Mid(frmpvn05.TextBox2.Text, 2, 1)
        Label350.Text = Mid(frmpvn05.TextBox2.Text, 3, 1)
        Label351.Text = Mid(frmpvn05.TextBox2.Text, 4, 1)
        Label352.Text = Mid(frmpvn05.TextBox2.Text, 5, 1)
        Label353.Text = Mid(frmpvn05.TextBox2.Text, 6, 1)
        Label354.Text = Mid(frmpvn05.TextBox2.Text, 7, 1)
        Label355.Text = Mid(frmpvn05.TextBox2.Text, 8, 1)
        Label356.Text = Mid(frmpvn05.TextBox2.Text, 9, 1)
        Label357.Text = Mid(frmpvn05.TextBox2.Text, 10, 1)
        Label358.Text = Mid(frmpvn05.TextBox2.Text, 11, 1)
        Label359.Text = Mid(frmpvn05.TextBox2.Text, 12, 1)
        Label360.Text = Mid(frmpvn05.TextBox2.Text, 13, 1)
        Label361.Text = Mid(frmpvn05.TextBox2.Text, 14, 1)
        Label362.Text = Mid(frmpvn05.TextBox2.Text, 15, 1)
        Label363.Text = Mid(frmpvn05.TextBox2.Text, 16, 1)
        Label364.Text = Mid(frmpvn05.TextBox2.Text, 17, 1)
        Label365.Text = Mid(frmpvn05.TextBox2.Text, 18, 1)
        Label366.Text = Mid(frmpvn05.TextBox2.Text, 19, 1)
        Label367.Text = Mid(frmpvn05.TextBox2.Text, 20, 1)
        Label368.Text = Mid(frmpvn05.TextBox2.Text, 21, 1)

        Label369.Text = frmpvn05.TextBox3.Text
        Label371.Text = frmpvn05.TextBox4.Text
        Label373.Text = frmpvn05.TextBox5.Text
        Label375.Text = frmpvn05.TextBox6.Text

        ' The "dd.MM.yyyy" text has its dots at positions 3 and 6. Positions 1–2, 4–5 and 7–10
        ' therefore fill eight labels in descending label order, and the separators are skipped.
        Label384.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"),1,1)
        Label383.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"),2,1)

        Label382.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"),4,1)
        Label381.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"),5,1)

        Label380.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"),7,1)
        Label379.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"),8,1)
        Label378.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"),9,1)
        Label377.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"),10,1)

        Label388.Text = Zalktis_Citi.Dažādi.ZalktisVersija()


9000:   Exit Sub
' After Err.Clear, DataInitialize returns normally, and the report goes on with the labels set
' before the failure.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Runs before DataInitialize when the report starts. Its only work is the arSetPortrets call,
    ''' guarded by the same error pattern.
    ''' </summary>
    Private Sub arpvn05a_ReportStart(sender As Object, e As EventArgs)
10:     On Error GoTo ErrorHandler
100:    Zalktis_Citi.arDruka.arSetPortrets(Me)
9000:   Exit Sub
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
