' Prints one PVN form page as a section report fed from the grid on frmpvn07. DataInitialize fills
' the header labels from the "PVN" setting, the two combo boxes and the signer settings, and
' registers eight report fields. FetchData then runs once per record, copying the next grid row
' into those fields until it passes the last row. Because FetchData writes to fields by name,
' DataInitialize must add them first. Each handler reports failures to ErrorSystem.Kluda with the
' numbered line reached (Erl).
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arpvn07pvn1i
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Label152 down to Label142 each show one character of the "PVN" setting, taken from positions
    ''' 3 through 13 in that order.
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
    ''' <summary>
    ''' Label122 to Label125 show the first four characters of frmpvn07.ComboBox1, one character per
    ''' label.
    ''' </summary>
    Private WithEvents Label122 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label123 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label124 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label125 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label127 and Label128 hold the two digits of the number picked in ComboBox2 when its index
    ''' is 0 to 11.
    ''' </summary>
    Private WithEvents Label127 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label128 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Each of these labels receives a tick mark for a single ComboBox2 index from 12 to 17.
    ''' </summary>
    Private WithEvents Label131 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label133 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label119 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label135 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label137 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label139 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label385 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label386 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label387 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label389 shows the signer's position and name between slashes.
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
    ''' Runs before any data is fetched, so the header is set and the fields exist before the first
    ''' FetchData call.
    ''' </summary>
    Private Sub arpvn07pvn1i_DataInitialize(sender As Object, e As EventArgs)

10:     On Error GoTo Vill
20:
50:     If Sistēmdati.BilancesValuta = "EUR" Then
60:         Label18.Text = "Preču vai pakalpojumu vērtība bez PVN (euro)"
70:         Label19.Text = "PVN (euro)"
80:     End If

100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")

        ' Mid returns an empty string when the start position lies past the end, so a setting
        ' shorter than 13 characters leaves the remaining labels blank rather than failing.
        Dim A As String

290:    A = DatuIegūšana.GetAtslega("PVN")

300:    Label152.Text = Mid(A, 3, 1)
310:    Label151.Text = Mid(A, 4, 1)
320:    Label150.Text = Mid(A, 5, 1)
330:    Label149.Text = Mid(A, 6, 1)
340:    Label148.Text = Mid(A, 7, 1)
350:    Label147.Text = Mid(A, 8, 1)
360:    Label146.Text = Mid(A, 9, 1)
370:    Label145.Text = Mid(A, 10, 1)
380:    Label144.Text = Mid(A, 11, 1)
390:    Label143.Text = Mid(A, 12, 1)
400:    Label142.Text = Mid(A, 13, 1)

410:    Label122.Text = Mid(frmpvn07.ComboBox1.Text, 1, 1)
420:    Label123.Text = Mid(frmpvn07.ComboBox1.Text, 2, 1)
430:    Label124.Text = Mid(frmpvn07.ComboBox1.Text, 3, 1)
440:    Label125.Text = Mid(frmpvn07.ComboBox1.Text, 4, 1)

450:    Select Case frmpvn07.ComboBox2.SelectedIndex

            ' The index plus one is formatted to two digits and split, e.g. index 8 gives "09", so
            ' Label127 shows "0" and Label128 shows "9".
            Case 0 To 11
460:            Label127.Text = Mid((frmpvn07.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
470:            Label128.Text = Mid((frmpvn07.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)
            ' Index 12 sets a tick on Label119 and leaves the two digit labels empty; with no
            ' selection (index -1) no case matches and every label stays blank.
            Case 12
480:            Label119.Text = "√"
490:
            ' Index 13 ticks Label131.
            Case 13
500:            Label131.Text = "√"
510:
            ' Index 14 ticks Label133.
            Case 14
520:            Label133.Text = "√"
530:
            ' Index 15 ticks Label135.
            Case 15
540:            Label135.Text = "√"
550:
            ' Index 16 ticks Label137.
            Case 16
560:            Label137.Text = "√"
570:
            ' Index 17 ticks Label139.
            Case 17
580:            Label139.Text = "√"
590:
        End Select


651:    If CInt(Val(DatuIegūšana.GetAtslega("atbildigapersona"))) = 0 Then

660:        Label389.Text = "/" & DatuIegūšana.GetAtslega("DirektorsAmats") & " " & DatuIegūšana.GetAtslega("Direktors") & "/"

671:    Else

672:        Label389.Text = "/" & DatuIegūšana.GetAtslega("GramatvedisAmats") & " " & DatuIegūšana.GetAtslega("Gramatvedis") & "/"

674:    End If


9000:   Exit Sub


' After logging, the sub ends, so every step after the failing one is skipped and its labels keep
' their designer text.
Vill:

9030:   ErrorSystem.Kluda("arpvn07pvn1i", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()


    End Sub
    ''' <summary>
    ''' The Static counter i starts at 0 for this report instance and only increases, one grid row
    ''' per call. Grid columns "DarVeids", "Summa" and "PVN" feed fields "3", "4" and "5", and the
    ''' other fields read columns of the same name. With 3 rows, calls for i = 0, 1 and 2 fill data,
    ''' and the fourth call sets EOF.
    ''' </summary>
    Private Sub arpvn07pvn1i_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs)


10:     On Error GoTo Vill

20:     Static i As Integer


30:     eArgs.EOF = False
50:     If i > frmpvn07.IGridPVN1I.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:
110:    Me.Fields.Item("1").Value = frmpvn07.IGridPVN1I.Cells.Item(i, "1").Value
120:    Me.Fields.Item("2").Value = frmpvn07.IGridPVN1I.Cells.Item(i, "2").Value
130:    Me.Fields.Item("3").Value = frmpvn07.IGridPVN1I.Cells.Item(i, "DarVeids").Value
140:    Me.Fields.Item("4").Value = frmpvn07.IGridPVN1I.Cells.Item(i, "Summa").Value
150:    Me.Fields.Item("5").Value = frmpvn07.IGridPVN1I.Cells.Item(i, "PVN").Value
160:    Me.Fields.Item("6").Value = frmpvn07.IGridPVN1I.Cells.Item(i, "6").Value
170:    Me.Fields.Item("7").Value = frmpvn07.IGridPVN1I.Cells.Item(i, "7").Value
180:    Me.Fields.Item("8").Value = frmpvn07.IGridPVN1I.Cells.Item(i, "8").Value

190:    i = i + 1

9000:   Exit Sub


' EOF is set to True after logging, so the report stops instead of asking for the same failing row
' again.
Vill:

9030:   ErrorSystem.Kluda("arpvn07pvn1i", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

9060:   eArgs.EOF = True

    End Sub
    ''' <summary>
    ''' Hands the report to arDruka.arSetAinava before rendering begins.
    ''' </summary>
    Private Sub arpvn07pvn1i_ReportStart(sender As Object, e As EventArgs)

10:     On Error GoTo Vill

100:    arDruka.arSetAinava(Me)

9000:   Exit Sub


' Logs with the handler name "ReportStart" and clears the error, so rendering goes on.
Vill:

9030:   ErrorSystem.Kluda("arpvn07pvn1i", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
End Class
