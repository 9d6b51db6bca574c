' Fills a section report from a form's grid and controls. The data-initialize handler registers
' nine fields and writes header boxes from stored keys and the form's two combo boxes. The fetch
' handler then copies one grid row per call into those fields until the rows run out. Both
' handlers read frmpvn36 directly, so the form must still hold its values while the report runs.
' Each handler logs errors through a shared routine and clears them instead of rethrowing.
Partial Public Class arpvn36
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
    ''' <summary>
    ''' Receives the signatory line built at the end of the data-initialize handler.
    ''' </summary>
    Private WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Label152 down to Label142 each take one character of the stored PVN key, characters 3
    ''' through 13 in that order, so its first two characters are never shown.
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
    ''' <summary>
    ''' Label133, Label131, Label119 and the three below are tick boxes, and at most one of them
    ''' gets a mark, chosen by the second combo box index 12 to 17.
    ''' </summary>
    Private WithEvents Label133 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label131 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label119 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label135 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label137 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label139 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Fields "1" to "9" are added here because the fetch handler fills them by the same names. Mid
    ''' returns an empty string when its start lies past the text's end, so a key or combo text
    ''' shorter than the read positions leaves those boxes blank. The signatory text wraps a title
    ''' and name in slashes. A stored atbildigapersona of 0 picks the director entries and any other
    ''' number picks the accountant entries. Val gives 0 for non-numeric text, which also picks the
    ''' director.
    ''' </summary>
    Private Sub arpvn36_DataInitialize(sender As Object, e As EventArgs)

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
180:    Me.Fields.Add("9")

290:    Dim pvnatslega As String = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
300:    Label152.Text = Mid(pvnatslega, 3, 1)
310:    Label151.Text = Mid(pvnatslega, 4, 1)
320:    Label150.Text = Mid(pvnatslega, 5, 1)
330:    Label149.Text = Mid(pvnatslega, 6, 1)
340:    Label148.Text = Mid(pvnatslega, 7, 1)
350:    Label147.Text = Mid(pvnatslega, 8, 1)
360:    Label146.Text = Mid(pvnatslega, 9, 1)
370:    Label145.Text = Mid(pvnatslega, 10, 1)
380:    Label144.Text = Mid(pvnatslega, 11, 1)
390:    Label143.Text = Mid(pvnatslega, 12, 1)
400:    Label142.Text = Mid(pvnatslega, 13, 1)

410:    Label122.Text = Mid(frmpvn36.ComboBox1.Text, 1, 1)
420:    Label123.Text = Mid(frmpvn36.ComboBox1.Text, 2, 1)
430:    Label124.Text = Mid(frmpvn36.ComboBox1.Text, 3, 1)
440:    Label125.Text = Mid(frmpvn36.ComboBox1.Text, 4, 1)

450:    Select Case frmpvn36.ComboBox2.SelectedIndex

            ' Indexes 0 to 11 become a two-digit number one higher, split over two boxes; index 4
            ' gives "05", so Label127 shows "0" and Label128 shows "5".
            Case 0 To 11
460:            Label127.Text = Mid((frmpvn36.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
470:            Label128.Text = Mid((frmpvn36.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)
            ' Indexes 12 to 17 each tick a different box instead, and any other index, such as -1
            ' with nothing selected, leaves all these boxes empty.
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
660:        Me.Label389.Text = "/" & Zalktis_DB.DatuIegūšana.GetAtslega("DirektorsAmats") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("Direktors") & "/"
671:
        Else
672:        Me.Label389.Text = "/" & Zalktis_DB.DatuIegūšana.GetAtslega("GramatvedisAmats") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("Gramatvedis") & "/"
674:
        End If

9000:   Exit Sub

' A failure logs the method's full name, the event name, the failing line number from Erl and the
' error details, then clears the error; steps after the failing line are skipped, so later boxes
' are not filled.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' The static counter i keeps the next grid row between calls on this report instance and is
    ''' never reset, so the grid is read once per instance. With three rows, the calls copy rows 0,
    ''' 1 and 2 and the fourth call sets EOF; an empty grid ends at the first call.
    ''' </summary>
    Private Sub arpvn36_FetchData(sender As Object, eArgs As FetchEventArgs)

10:     On Error GoTo ErrorHandler
20:     Static i As Integer

30:     eArgs.EOF = False

50:     If i > frmpvn36.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:
110:    Me.Fields("1").Value = frmpvn36.IGrid1.Cells(i, "1").Value
120:    Me.Fields("2").Value = frmpvn36.IGrid1.Cells(i, "2").Value
130:    Me.Fields("3").Value = frmpvn36.IGrid1.Cells(i, "3").Value
140:    Me.Fields("4").Value = frmpvn36.IGrid1.Cells(i, "4").Value
150:    Me.Fields("5").Value = frmpvn36.IGrid1.Cells(i, "5").Value
160:    Me.Fields("6").Value = frmpvn36.IGrid1.Cells(i, "6").Value
170:    Me.Fields("7").Value = frmpvn36.IGrid1.Cells(i, "7").Value
180:    Me.Fields("8").Value = frmpvn36.IGrid1.Cells(i, "8").Value
181:    Me.Fields("9").Value = frmpvn36.IGrid1.Cells(i, "9").Value
190:    i += 1
9000:   Exit Sub

' Setting EOF after logging stops the report at the failing row rather than retrying it, since i
' was not advanced.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub


    ''' <summary>
    ''' Passes the report to a shared helper before rendering starts, and any error from it is
    ''' logged with the event name and cleared.
    ''' </summary>
    Private Sub arpvn36_ReportStart(sender As Object, e As EventArgs)

10:     On Error GoTo ErrorHandler
100:    Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub

ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
