' Fills an ActiveReports section report with the values of a filled-in form when the report's data
' initializes. It copies text into fixed labels from controls and a grid on the form frmpvn08, and
' from keys fetched through Zalktis_DB.DatuIegūšana.GetAtslega. Many values are spread one
' character per label, so each box on the printed layout holds a single character. Grid values are
' read by row key and column index and copied as displayed text, with no parsing. A runtime error
' stops the filling at that step and is passed to Zalktis_Citi.ErrorSystem.Kluda, so the report
' still renders with whatever labels were set before the failure.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Drawing.Printing

Partial Public Class arpvn08pvn
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' DataInitialize fills these labels alongside others not declared here. Label6, Label13,
    ''' Label16, Label20, Label23 and Label27 take the grid rows whose keys end in "01", Label3
    ''' takes row "65" and Label9 takes the text of TextBox3.
    ''' </summary>
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Runs when the report's data initializes, before rendering, and reads the form's controls
    ''' directly, so frmpvn08 must already hold the values. Mid returns an empty string when the
    ''' start position is past the end of the text, so short inputs leave the trailing character
    ''' labels blank instead of failing. For example, a 10-character TextBox2 value fills Label348
    ''' to Label357 and leaves Label358 to Label368 empty, and characters past the 21st are not
    ''' printed. The "PVN" key is printed twice, from its third through thirteenth characters into
    ''' two label runs, so its first two characters never appear.
    ''' </summary>
    Private Sub arpvn08pvn_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo vajag
20:
200:    Label122.Text = Mid(frmpvn08.ComboBox1.Text.Trim, 1, 1)
210:    Label123.Text = Mid(frmpvn08.ComboBox1.Text.Trim, 2, 1)
220:    Label124.Text = Mid(frmpvn08.ComboBox1.Text.Trim, 3, 1)
230:    Label125.Text = Mid(frmpvn08.ComboBox1.Text.Trim, 4, 1)
        'Periods
240:    Select Case frmpvn08.ComboBox2.SelectedIndex
            ' The first twelve indices are written as a two-digit number split across two labels.
            ' Index 2, for example, gives 3, formatted "03", so Label127 gets "0" and Label128
            ' gets "3".
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
250:            Label127.Text = Mid((frmpvn08.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
251:            Label128.Text = Mid((frmpvn08.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)
            ' Indices 12 to 17 each tick one separate label with "√" and leave the two-digit
            ' labels untouched. Any other index, including -1 when nothing is selected, sets none
            ' of these labels.
            Case 12
252:            Label119.Text = "√"
253:
            Case 13
254:            Label131.Text = "√"
255:
            Case 14
256:            Label133.Text = "√"
257:
            Case 15
258:            Label135.Text = "√"
259:
            Case 16
260:            Label137.Text = "√"
261:
            Case 17
262:            Label139.Text = "√"
263:
        End Select

290:    Dim A As String = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")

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
410:    Label280.Text = Mid(A, 3, 1)
420:    Label278.Text = Mid(A, 4, 1)
430:    Label277.Text = Mid(A, 5, 1)
440:    Label276.Text = Mid(A, 6, 1)
450:    Label275.Text = Mid(A, 7, 1)
460:    Label274.Text = Mid(A, 8, 1)
470:    Label273.Text = Mid(A, 9, 1)
480:    Label272.Text = Mid(A, 10, 1)
490:    Label271.Text = Mid(A, 11, 1)
500:    Label270.Text = Mid(A, 12, 1)
510:    Label269.Text = Mid(A, 13, 1)

        'Nodokļu maksātāja nosaukums
520:
530:    Label158.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
540:
550:    Label161.Text = frmpvn08.IGridPVN.Cells("40", 2).Text
560:    Label164.Text = frmpvn08.IGridPVN.Cells("41", 2).Text
570:    Label6.Text = frmpvn08.IGridPVN.Cells("4101", 2).Text
580:    Label169.Text = frmpvn08.IGridPVN.Cells("42", 2).Text
581:    Label13.Text = frmpvn08.IGridPVN.Cells("4201", 2).Text
590:    Label170.Text = frmpvn08.IGridPVN.Cells("43", 2).Text
600:    Label173.Text = frmpvn08.IGridPVN.Cells("44", 2).Text
610:    Label176.Text = frmpvn08.IGridPVN.Cells("45", 2).Text
611:    Label16.Text = frmpvn08.IGridPVN.Cells("4501", 2).Text
620:    Label179.Text = frmpvn08.IGridPVN.Cells("46", 2).Text
630:    Label182.Text = frmpvn08.IGridPVN.Cells("47", 2).Text
640:    Label185.Text = frmpvn08.IGridPVN.Cells("48", 2).Text
650:    Label188.Text = frmpvn08.IGridPVN.Cells("4801", 2).Text
660:    Label191.Text = frmpvn08.IGridPVN.Cells("4802", 2).Text
670:    Label194.Text = frmpvn08.IGridPVN.Cells("49", 2).Text
680:    Label197.Text = frmpvn08.IGridPVN.Cells("50", 2).Text
690:    Label200.Text = frmpvn08.IGridPVN.Cells("51", 2).Text
691:    Label20.Text = frmpvn08.IGridPVN.Cells("5101", 2).Text
700:
710:    Label206.Text = frmpvn08.IGridPVN.Cells("52", 6).Text
720:    Label209.Text = frmpvn08.IGridPVN.Cells("53", 6).Text
721:    Label23.Text = frmpvn08.IGridPVN.Cells("5301", 6).Text
730:    Label212.Text = frmpvn08.IGridPVN.Cells("54", 6).Text
740:    Label215.Text = frmpvn08.IGridPVN.Cells("55", 6).Text
750:    Label218.Text = frmpvn08.IGridPVN.Cells("56", 6).Text
751:    Label27.Text = frmpvn08.IGridPVN.Cells("5601", 6).Text
760:    Label221.Text = frmpvn08.IGridPVN.Cells("60", 4).Text
770:    Label224.Text = frmpvn08.IGridPVN.Cells("61", 4).Text
780:    Label227.Text = frmpvn08.IGridPVN.Cells("62", 4).Text
790:    Label230.Text = frmpvn08.IGridPVN.Cells("63", 4).Text
800:    Label233.Text = frmpvn08.IGridPVN.Cells("64", 4).Text
810:    Label3.Text = frmpvn08.IGridPVN.Cells("65", 4).Text
820:    Label284.Text = frmpvn08.IGridPVN.Cells("66", 4).Text
830:    Label290.Text = frmpvn08.IGridPVN.Cells("67-57", 4).Text
840:    Label291.Text = frmpvn08.IGridPVN.Cells("67-57", 6).Text
870:    Label308.Text = frmpvn08.IGridPVN.Cells("P-S", 4).Text
880:    Label309.Text = frmpvn08.IGridPVN.Cells("P-S", 6).Text
890:    Label310.Text = frmpvn08.IGridPVN.Cells("70", 4).Text
900:    Label311.Text = frmpvn08.IGridPVN.Cells("80", 6).Text

        'Labojums
930:    If frmpvn08.CheckBox2.Checked = True Then
            ' The mark follows CheckBox2. The Else branch writes an empty string so the label
            ' shows nothing rather than whatever text it held before.
            Label343.Text = "X"
        Else
            Label343.Text = ""

        End If

940:    Label346.Text = frmpvn08.TextBox1.Text

1000:   Label348.Text = Mid(frmpvn08.TextBox2.Text, 1, 1)
1010:   Label349.Text = Mid(frmpvn08.TextBox2.Text, 2, 1)
1020:   Label350.Text = Mid(frmpvn08.TextBox2.Text, 3, 1)
1030:   Label351.Text = Mid(frmpvn08.TextBox2.Text, 4, 1)
1040:   Label352.Text = Mid(frmpvn08.TextBox2.Text, 5, 1)
1050:   Label353.Text = Mid(frmpvn08.TextBox2.Text, 6, 1)
1060:   Label354.Text = Mid(frmpvn08.TextBox2.Text, 7, 1)
1070:   Label355.Text = Mid(frmpvn08.TextBox2.Text, 8, 1)
1080:   Label356.Text = Mid(frmpvn08.TextBox2.Text, 9, 1)
1090:   Label357.Text = Mid(frmpvn08.TextBox2.Text, 10, 1)
1100:   Label358.Text = Mid(frmpvn08.TextBox2.Text, 11, 1)
1110:   Label359.Text = Mid(frmpvn08.TextBox2.Text, 12, 1)
1120:   Label360.Text = Mid(frmpvn08.TextBox2.Text, 13, 1)
1130:   Label361.Text = Mid(frmpvn08.TextBox2.Text, 14, 1)
1140:   Label362.Text = Mid(frmpvn08.TextBox2.Text, 15, 1)
1150:   Label363.Text = Mid(frmpvn08.TextBox2.Text, 16, 1)
1160:   Label364.Text = Mid(frmpvn08.TextBox2.Text, 17, 1)

1180:   Label365.Text = Mid(frmpvn08.TextBox2.Text, 18, 1)
1190:   Label366.Text = Mid(frmpvn08.TextBox2.Text, 19, 1)
1200:   Label367.Text = Mid(frmpvn08.TextBox2.Text, 20, 1)
1210:   Label368.Text = Mid(frmpvn08.TextBox2.Text, 21, 1)

1220:
        'Atbildīgās amatpersonas amats
1230:   Label369.Text = Zalktis_DB.DatuIegūšana.GetAtslega("DirektorsAmats")
        'Amatpersonas paraksts
1240:   Label371.Text = ""
        'Atbildīgās amatpersonas vārds, uzvārds
1250:   Label373.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Direktors")
        'Kontaktinformācija
1260:   Label375.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Phone")
1270:   Label9.Text = frmpvn08.TextBox3.Text

1400:   Label388.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
9000:   Exit Sub
' Erl gives the most recent numbered label reached before the error, so a failure while reading
' the grid row "P-S" is reported with 870. After Err.Clear the Sub simply ends, leaving every
' later label unset and not re-raising the error to the report.
vajag:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpvn08pvn", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


End Class
