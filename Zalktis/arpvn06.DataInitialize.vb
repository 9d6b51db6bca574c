' Fills the labels of a section report from the current state of the frmpvn06 form and from two
' stored values, often one character per label so that each character sits in its own box on the
' printed page. DataInitialize copies the year text, the period choice, the "PVN" and "Company"
' values, grid cells, a checkbox, the text boxes and a date into labels. ReportStart passes the
' report to arDruka.arSetPortrets. Every value is read from the form when the handler runs, so
' frmpvn06 must still hold its data at that moment. Both handlers number their lines so that a
' failure reports its line number to ErrorSystem.Kluda.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Partial Public Class arpvn06
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Of these six labels, only Label3 and Label6 get text below: Label3 from grid row "65",
    ''' column 4, and Label6 from row "4101", column 2.
    ''' </summary>
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Any runtime error jumps to ErrorHandler. Labels set before the failing line keep their text,
    ''' and the labels after it are left as they were.
    ''' </summary>
    Private Sub arpvn06_DataInitialize(sender As Object, e As System.EventArgs)

10:
        On Error GoTo ErrorHandler
20:

200:
        ' Mid returns an empty string when the start is past the end of the text, so a year
        ' shorter than four characters leaves the trailing cells blank; "2024" gives "2", "0",
        ' "2", "4".
        Me.Label122.Text = Mid(frmpvn06.ComboBox1.Text.Trim, 1, 1)

210:
        Me.Label123.Text = Mid(frmpvn06.ComboBox1.Text.Trim, 2, 1)

220:
        Me.Label124.Text = Mid(frmpvn06.ComboBox1.Text.Trim, 3, 1)

230:
        Me.Label125.Text = Mid(frmpvn06.ComboBox1.Text.Trim, 4, 1)

240:
        ' Indexes 0 to 11 are printed as a two-digit number; index 2 becomes 3, then "03", then
        ' "0" and "3". Indexes 12 to 17 instead put a tick in one label each. Any other value,
        ' such as -1 when nothing is selected, sets nothing.
        Select Case frmpvn06.ComboBox2.SelectedIndex
            Case 0 To 11
250:

                Me.Label127.Text = Mid((frmpvn06.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
251:
                Me.Label128.Text = Mid((frmpvn06.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)
            Case 12
252:

                Me.Label119.Text = "√"
253:
            Case 13
254:

                Me.Label131.Text = "√"
255:
            Case 14
256:

                Me.Label133.Text = "√"
257:
            Case 15
258:

                Me.Label135.Text = "√"
259:
            Case 16
260:

                Me.Label137.Text = "√"
261:
            Case 17
262:

                Me.Label139.Text = "√"
263:
        End Select

290:
        ' Characters 3 to 13 of this value fill eleven cells, and the first two characters are
        ' skipped. If the value is shorter than 13 characters, the trailing cells get empty
        ' strings.
        Dim s As String = DatuIegūšana.GetAtslega("PVN")

300:
        Me.Label152.Text = Mid(s, 3, 1)

310:
        Me.Label151.Text = Mid(s, 4, 1)

320:
        Me.Label150.Text = Mid(s, 5, 1)

330:
        Me.Label149.Text = Mid(s, 6, 1)

340:
        Me.Label148.Text = Mid(s, 7, 1)

350:
        Me.Label147.Text = Mid(s, 8, 1)

360:
        Me.Label146.Text = Mid(s, 9, 1)

370:
        Me.Label145.Text = Mid(s, 10, 1)

380:
        Me.Label144.Text = Mid(s, 11, 1)

390:
        Me.Label143.Text = Mid(s, 12, 1)

400:
        Me.Label142.Text = Mid(s, 13, 1)

410:
        ' The same eleven characters are written a second time, into another row of labels.
        Me.Label280.Text = Mid(s, 3, 1)

420:
        Me.Label278.Text = Mid(s, 4, 1)

430:
        Me.Label277.Text = Mid(s, 5, 1)

440:
        Me.Label276.Text = Mid(s, 6, 1)

450:
        Me.Label275.Text = Mid(s, 7, 1)

460:
        Me.Label274.Text = Mid(s, 8, 1)

470:
        Me.Label273.Text = Mid(s, 9, 1)

480:
        Me.Label272.Text = Mid(s, 10, 1)

490:
        Me.Label271.Text = Mid(s, 11, 1)

500:
        Me.Label270.Text = Mid(s, 12, 1)

510:
        Me.Label269.Text = Mid(s, 13, 1)

520:


530:
        Me.Label158.Text = DatuIegūšana.GetAtslega("Company")

540:


550:
        ' Cells are addressed by a row key string and a column number. Rows 40 to 51 read column
        ' 2, rows 52 to 56 read column 6, rows 60 to 66 read column 4, and "67-57" and "P-S" read
        ' both columns 4 and 6. The text is copied exactly as the grid shows it, without parsing.
        Me.Label161.Text = frmpvn06.IGrid1.Cells("40", 2).Text

560:
        Me.Label164.Text = frmpvn06.IGrid1.Cells("41", 2).Text

570:
        Me.Label6.Text = frmpvn06.IGrid1.Cells("4101", 2).Text

580:
        Me.Label169.Text = frmpvn06.IGrid1.Cells("42", 2).Text

590:
        Me.Label170.Text = frmpvn06.IGrid1.Cells("43", 2).Text

600:
        Me.Label173.Text = frmpvn06.IGrid1.Cells("44", 2).Text

610:
        Me.Label176.Text = frmpvn06.IGrid1.Cells("45", 2).Text

620:
        Me.Label179.Text = frmpvn06.IGrid1.Cells("46", 2).Text

630:
        Me.Label182.Text = frmpvn06.IGrid1.Cells("47", 2).Text

640:
        Me.Label185.Text = frmpvn06.IGrid1.Cells("48", 2).Text

650:
        Me.Label188.Text = frmpvn06.IGrid1.Cells("4801", 2).Text

660:
        Me.Label191.Text = frmpvn06.IGrid1.Cells("4802", 2).Text

670:
        Me.Label194.Text = frmpvn06.IGrid1.Cells("49", 2).Text

680:
        Me.Label197.Text = frmpvn06.IGrid1.Cells("50", 2).Text

690:
        Me.Label200.Text = frmpvn06.IGrid1.Cells("51", 2).Text

700:

710:
        Me.Label206.Text = frmpvn06.IGrid1.Cells("52", 6).Text

720:
        Me.Label209.Text = frmpvn06.IGrid1.Cells("53", 6).Text

730:
        Me.Label212.Text = frmpvn06.IGrid1.Cells("54", 6).Text

740:
        Me.Label215.Text = frmpvn06.IGrid1.Cells("55", 6).Text

750:
        Me.Label218.Text = frmpvn06.IGrid1.Cells("56", 6).Text

760:
        Me.Label221.Text = frmpvn06.IGrid1.Cells("60", 4).Text

770:
        Me.Label224.Text = frmpvn06.IGrid1.Cells("61", 4).Text

780:
        Me.Label227.Text = frmpvn06.IGrid1.Cells("62", 4).Text

790:
        Me.Label230.Text = frmpvn06.IGrid1.Cells("63", 4).Text

800:
        Me.Label233.Text = frmpvn06.IGrid1.Cells("64", 4).Text

810:
        Me.Label3.Text = frmpvn06.IGrid1.Cells("65", 4).Text

820:
        Me.Label284.Text = frmpvn06.IGrid1.Cells("66", 4).Text

830:
        Me.Label290.Text = frmpvn06.IGrid1.Cells("67-57", 4).Text

840:
        Me.Label291.Text = frmpvn06.IGrid1.Cells("67-57", 6).Text

870:
        Me.Label308.Text = frmpvn06.IGrid1.Cells("P-S", 4).Text

880:
        Me.Label309.Text = frmpvn06.IGrid1.Cells("P-S", 6).Text

890:
        Me.Label310.Text = frmpvn06.IGrid1.Cells("70", 4).Text

900:
        Me.Label311.Text = frmpvn06.IGrid1.Cells("80", 6).Text

930:
        ' Prints "X" when the box is checked and clears the cell otherwise.
        If frmpvn06.CheckBox2.Checked = True Then Me.Label343.Text = "X" Else Me.Label343.Text = ""

940:
        Me.Label346.Text = frmpvn06.TextBox1.Text

1000:
        ' TextBox2 is spread over 21 single-character cells, not trimmed. Characters past the 21st
        ' are not printed, and shorter text leaves the trailing cells blank.
        Me.Label348.Text = Mid(frmpvn06.TextBox2.Text, 1, 1)

1010:
        Me.Label349.Text = Mid(frmpvn06.TextBox2.Text, 2, 1)
1020:
        Me.Label350.Text = Mid(frmpvn06.TextBox2.Text, 3, 1)
1030:
        Me.Label351.Text = Mid(frmpvn06.TextBox2.Text, 4, 1)
1040:
        Me.Label352.Text = Mid(frmpvn06.TextBox2.Text, 5, 1)
1050:
        Me.Label353.Text = Mid(frmpvn06.TextBox2.Text, 6, 1)
1060:
        Me.Label354.Text = Mid(frmpvn06.TextBox2.Text, 7, 1)
1070:
        Me.Label355.Text = Mid(frmpvn06.TextBox2.Text, 8, 1)
1080:
        Me.Label356.Text = Mid(frmpvn06.TextBox2.Text, 9, 1)
1090:
        Me.Label357.Text = Mid(frmpvn06.TextBox2.Text, 10, 1)
1100:
        Me.Label358.Text = Mid(frmpvn06.TextBox2.Text, 11, 1)
1110:
        Me.Label359.Text = Mid(frmpvn06.TextBox2.Text, 12, 1)
1120:
        Me.Label360.Text = Mid(frmpvn06.TextBox2.Text, 13, 1)
1130:
        Me.Label361.Text = Mid(frmpvn06.TextBox2.Text, 14, 1)
1140:
        Me.Label362.Text = Mid(frmpvn06.TextBox2.Text, 15, 1)
1150:
        Me.Label363.Text = Mid(frmpvn06.TextBox2.Text, 16, 1)
1160:
        Me.Label364.Text = Mid(frmpvn06.TextBox2.Text, 17, 1)
1180:
        Me.Label365.Text = Mid(frmpvn06.TextBox2.Text, 18, 1)
1190:
        Me.Label366.Text = Mid(frmpvn06.TextBox2.Text, 19, 1)
1200:
        Me.Label367.Text = Mid(frmpvn06.TextBox2.Text, 20, 1)
1210:
        Me.Label368.Text = Mid(frmpvn06.TextBox2.Text, 21, 1)

1220:

1230:
        Me.Label369.Text = frmpvn06.TextBox3.Text

1240:
        Me.Label371.Text = frmpvn06.TextBox4.Text

1250:
        Me.Label373.Text = frmpvn06.TextBox5.Text

1260:
        Me.Label375.Text = frmpvn06.TextBox6.Text

1300:
        ' The date is formatted as dd.MM.yyyy, and positions 1, 2, 4, 5 and 7 to 10 are taken so
        ' that the dots are skipped; 05.03.2024 gives 0, 5, 0, 3, 2, 0, 2, 4.
        Me.Label384.Text = Mid(frmpvn06.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 1, 1)
1310:
        Me.Label383.Text = Mid(frmpvn06.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 2, 1)
1320:
        Me.Label382.Text = Mid(frmpvn06.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 4, 1)
1330:
        Me.Label381.Text = Mid(frmpvn06.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 5, 1)
1340:
        Me.Label380.Text = Mid(frmpvn06.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 7, 1)
1350:
        Me.Label379.Text = Mid(frmpvn06.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 8, 1)
1360:
        Me.Label378.Text = Mid(frmpvn06.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 9, 1)
1370:
        Me.Label377.Text = Mid(frmpvn06.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 10, 1)

1400:
        Label388.Text = Zalktis_Citi.Dažādi.ZalktisVersija

9000:
        Exit Sub
' Erl returns the last numbered line that was reached, so a failure while reading row "41" reports
' 560. The error is then cleared and not raised again, so the report keeps whatever labels were
' already filled.
ErrorHandler:
9030:   Call ErrorSystem.Kluda("arpvn06", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Uses the same numbered-line error pattern as DataInitialize, reporting under the name
    ''' "ReportStart".
    ''' </summary>
    Private Sub arpvn06_ReportStart(sender As Object, e As System.EventArgs)
10:
        On Error GoTo ErrorHandler
100:
        arDruka.arSetPortrets(Me)
9000:
        Exit Sub
ErrorHandler:
9030:   Call ErrorSystem.Kluda("arpvn06", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
