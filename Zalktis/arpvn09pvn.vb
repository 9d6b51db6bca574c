' Fills this GrapeCity section report's labels in its DataInitialize event, using values read
' straight from the frmpvn09 form's controls and its IGridPVN grid and from
' Zalktis_DB.DatuIegūšana.GetAtslega lookups. Many values are spread one character per label, so
' strings such as the ComboBox1 text, the "PVN" lookup and TextBox2 are cut into single characters
' with Mid. The form must already hold its selections, and the grid must already contain the
' referenced row keys, when the report runs, because nothing here reloads them. A runtime error
' stops the filling at that point and is passed to Zalktis_Citi.ErrorSystem.Kluda together with
' the numeric line label.
Partial Public Class arpvn09pvn
  Inherits GrapeCity.ActiveReports.SectionReport

  ''' <summary>
  ''' Friend label fields; of these, only Label388 is written by DataInitialize, and it receives
  ''' Zalktis_Citi.Dažādi.ZalktisVersija.
  ''' </summary>
  Friend WithEvents Label384 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label385 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label386 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label387 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label391 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label392 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label393 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label394 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label395 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label396 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label397 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label398 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
  Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
  Friend WithEvents Label388 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' Private label fields; of these, only Label3, Label6, Label9, Label13, Label16, Label20,
  ''' Label23 and Label27 are written by DataInitialize.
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
  ''' The assignments are independent of one another, so their order matters only on the error path:
  ''' a failure skips every later assignment, and those labels keep whatever text they already had.
  ''' </summary>
  Private Sub arpvn09pvn_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:
    ' Numeric labels such as 200: exist so that Erl() in the handler can report the last label
    ' reached before the error.
    On Error GoTo ErrorHandler
20:
200:
    ' The trimmed ComboBox1 text is split into its first four characters, one per label. For
    ' example, "1234" gives 1, 2, 3 and 4, while a two-character text leaves Label124 and Label125
    ' empty because Mid past the end returns an empty string.
    Label122.Text = Mid(frmpvn09.ComboBox1.Text.Trim, 1, 1)
210:
    Label123.Text = Mid(frmpvn09.ComboBox1.Text.Trim, 2, 1)
220:
    Label124.Text = Mid(frmpvn09.ComboBox1.Text.Trim, 3, 1)
230:
    Label125.Text = Mid(frmpvn09.ComboBox1.Text.Trim, 4, 1)
240:
    ' SelectedIndex chooses between two layouts: indices 0 to 11 are written as a two-digit
    ' number, and 12 to 17 each tick exactly one label. A value of -1 (nothing selected) or
    ' anything above 17 matches no case and sets nothing.
    Select Case frmpvn09.ComboBox2.SelectedIndex()
      Case 0 To 11
250:
        ' Index 8 becomes 9, which is formatted as "09", so Label127 gets "0" and Label128 gets
        ' "9"; index 11 gives "1" and "2".
        Label127.Text = Mid((frmpvn09.ComboBox2.SelectedIndex() + 1).ToString("00"), 1, 1)
251:
        Label128.Text = Mid((frmpvn09.ComboBox2.SelectedIndex() + 1).ToString("00"), 2, 1)
      Case 12
252:
        Label119.Text = "√"
253:
      Case 13
254:
        Label131.Text = "√"
255:
      Case 14
256:
        Label133.Text = "√"
257:
      Case 15
258:
        Label135.Text = "√"
259:
      Case 16
260:
        Label137.Text = "√"
261:
      Case 17
262:
        Label139.Text = "√"
263:
    End Select
290:
    ' Characters 3 through 13 of the lookup, eleven in all, go one per label with the label
    ' numbers descending. The first two characters are never shown, and a result shorter than 13
    ' characters leaves the trailing labels empty.
    Dim Atslega = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
300:
    Label152.Text = Mid(Atslega, 3, 1)
310:
    Label151.Text = Mid(Atslega, 4, 1)
320:
    Label150.Text = Mid(Atslega, 5, 1)
330:
    Label149.Text = Mid(Atslega, 6, 1)
340:
    Label148.Text = Mid(Atslega, 7, 1)
350:
    Label147.Text = Mid(Atslega, 8, 1)
360:
    Label146.Text = Mid(Atslega, 9, 1)
370:
    Label145.Text = Mid(Atslega, 10, 1)
380:
    Label144.Text = Mid(Atslega, 11, 1)
390:
    Label143.Text = Mid(Atslega, 12, 1)
400:
    Label142.Text = Mid(Atslega, 13, 1)
410:
    ' The same eleven characters are repeated into a second set of labels, so both places always
    ' show identical text.
    Label280.Text = Mid(Atslega, 3, 1)
420:
    Label278.Text = Mid(Atslega, 4, 1)
430:
    Label277.Text = Mid(Atslega, 5, 1)
440:
    Label276.Text = Mid(Atslega, 6, 1)
450:
    Label275.Text = Mid(Atslega, 7, 1)
460:
    Label274.Text = Mid(Atslega, 8, 1)
470:
    Label273.Text = Mid(Atslega, 9, 1)
480:
    Label272.Text = Mid(Atslega, 10, 1)
490:
    Label271.Text = Mid(Atslega, 11, 1)
500:
    Label270.Text = Mid(Atslega, 12, 1)
510:
    Label269.Text = Mid(Atslega, 13, 1)
520:
530:
    Label158.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
540:
550:
    ' Cells is addressed by a string row key and a column index. Rows in this block read column 2,
    ' the next block reads column 6 and the one after reads column 4, so moving a value to another
    ' grid column means changing the index here.
    Label161.Text = frmpvn09.IGridPVN.Cells("40", 2).Text
560:
    Label164.Text = frmpvn09.IGridPVN.Cells("41", 2).Text
570:
    Label6.Text = frmpvn09.IGridPVN.Cells("4101", 2).Text
580:
    Label169.Text = frmpvn09.IGridPVN.Cells("42", 2).Text
581:
    Label13.Text = frmpvn09.IGridPVN.Cells("4201", 2).Text
590:
    Label170.Text = frmpvn09.IGridPVN.Cells("43", 2).Text
600:
    Label173.Text = frmpvn09.IGridPVN.Cells("44", 2).Text
610:
    Label176.Text = frmpvn09.IGridPVN.Cells("45", 2).Text
611:
    Label16.Text = frmpvn09.IGridPVN.Cells("4501", 2).Text
620:
    Label179.Text = frmpvn09.IGridPVN.Cells("46", 2).Text
630:
    Label182.Text = frmpvn09.IGridPVN.Cells("47", 2).Text
640:
    Label185.Text = frmpvn09.IGridPVN.Cells("48", 2).Text
650:
    Label188.Text = frmpvn09.IGridPVN.Cells("4801", 2).Text
660:
    Label191.Text = frmpvn09.IGridPVN.Cells("4802", 2).Text
670:
    Label194.Text = frmpvn09.IGridPVN.Cells("49", 2).Text
680:
    Label197.Text = frmpvn09.IGridPVN.Cells("50", 2).Text
690:
    Label200.Text = frmpvn09.IGridPVN.Cells("51", 2).Text
691:
    Label20.Text = frmpvn09.IGridPVN.Cells("5101", 2).Text
700:
710:
    Label206.Text = frmpvn09.IGridPVN.Cells("52", 6).Text
720:
    Label209.Text = frmpvn09.IGridPVN.Cells("53", 6).Text
721:
    Label23.Text = frmpvn09.IGridPVN.Cells("5301", 6).Text
730:
    Label212.Text = frmpvn09.IGridPVN.Cells("54", 6).Text
740:
    Label215.Text = frmpvn09.IGridPVN.Cells("55", 6).Text
750:
    Label218.Text = frmpvn09.IGridPVN.Cells("56", 6).Text
751:
    Label27.Text = frmpvn09.IGridPVN.Cells("5601", 6).Text
760:
    Label221.Text = frmpvn09.IGridPVN.Cells("60", 4).Text
770:
    Label224.Text = frmpvn09.IGridPVN.Cells("61", 4).Text
780:
    Label227.Text = frmpvn09.IGridPVN.Cells("62", 4).Text
790:
    Label230.Text = frmpvn09.IGridPVN.Cells("63", 4).Text
800:
    Label233.Text = frmpvn09.IGridPVN.Cells("64", 4).Text
810:
    Label3.Text = frmpvn09.IGridPVN.Cells("65", 4).Text
820:
    Label284.Text = frmpvn09.IGridPVN.Cells("66", 4).Text
830:
    ' Rows "67-57" and "P-S" are each read from both column 4 and column 6, with each cell going
    ' into its own label.
    Label290.Text = frmpvn09.IGridPVN.Cells("67-57", 4).Text
840:
    Label291.Text = frmpvn09.IGridPVN.Cells("67-57", 6).Text
870:
    Label308.Text = frmpvn09.IGridPVN.Cells("P-S", 4).Text
880:
    Label309.Text = frmpvn09.IGridPVN.Cells("P-S", 6).Text
890:
    Label310.Text = frmpvn09.IGridPVN.Cells("70", 4).Text
900:
    Label311.Text = frmpvn09.IGridPVN.Cells("80", 6).Text
930:
    ' Label343 is always set, either to "X" or to an empty string, so a mark from an earlier run
    ' cannot remain.
    If frmpvn09.CheckBox2.Checked Then
      Label343.Text = "X"
    Else
      Label343.Text = ""
    End If
940:
    ' The format "0.00" always gives two decimals, so 21 becomes "21.00"; the decimal separator
    ' follows the current culture.
    Label346.Text = frmpvn09.NumericUpDown2.Value.ToString("0.00")
1000:
    ' TextBox2 is spread over 21 single-character labels without trimming, so leading spaces shift
    ' every character to the right and any text beyond 21 characters is not printed.
    Label348.Text = Mid(frmpvn09.TextBox2.Text, 1, 1)
1010:
    Label349.Text = Mid(frmpvn09.TextBox2.Text, 2, 1)
1020:
    Label350.Text = Mid(frmpvn09.TextBox2.Text, 3, 1)
1030:
    Label351.Text = Mid(frmpvn09.TextBox2.Text, 4, 1)
1040:
    Label352.Text = Mid(frmpvn09.TextBox2.Text, 5, 1)
1050:
    Label353.Text = Mid(frmpvn09.TextBox2.Text, 6, 1)
1060:
    Label354.Text = Mid(frmpvn09.TextBox2.Text, 7, 1)
1070:
    Label355.Text = Mid(frmpvn09.TextBox2.Text, 8, 1)
1080:
    Label356.Text = Mid(frmpvn09.TextBox2.Text, 9, 1)
1090:
    Label357.Text = Mid(frmpvn09.TextBox2.Text, 10, 1)
1100:
    Label358.Text = Mid(frmpvn09.TextBox2.Text, 11, 1)
1110:
    Label359.Text = Mid(frmpvn09.TextBox2.Text, 12, 1)
1120:
    Label360.Text = Mid(frmpvn09.TextBox2.Text, 13, 1)
1130:
    Label361.Text = Mid(frmpvn09.TextBox2.Text, 14, 1)
1140:
    Label362.Text = Mid(frmpvn09.TextBox2.Text, 15, 1)
1150:
    Label363.Text = Mid(frmpvn09.TextBox2.Text, 16, 1)
1160:
    Label364.Text = Mid(frmpvn09.TextBox2.Text, 17, 1)
1180:
    Label365.Text = Mid(frmpvn09.TextBox2.Text, 18, 1)
1190:
    Label366.Text = Mid(frmpvn09.TextBox2.Text, 19, 1)
1200:
    Label367.Text = Mid(frmpvn09.TextBox2.Text, 20, 1)
1210:
    Label368.Text = Mid(frmpvn09.TextBox2.Text, 21, 1)
1220:
1230:
    Label369.Text = Zalktis_DB.DatuIegūšana.GetAtslega("DirektorsAmats")
1240:
    ' Label371 is explicitly cleared rather than filled.
    Label371.Text = ""
1250:
    Label373.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Direktors")
1260:
    Label375.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Phone")
1270:
    Label9.Text = frmpvn09.NumericUpDown1.Value.ToString("0.00")
1400:
    Label388.Text = Zalktis_Citi.Dažādi.ZalktisVersija
9000:
    ' Exit Sub keeps the normal path from falling through into the handler.
    Exit Sub
ErrorHandler:
9030:
    ' Erl() gives the last numeric label passed; for example, it gives 560 if the grid lookup for
    ' row "41" failed, so the log points to the failing assignment.
    Zalktis_Citi.ErrorSystem.Kluda("arpvn09pvn", "DataInitialize", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:
    ' Clearing Err and then ending the method means the error is not rethrown to the report
    ' engine, and the labels after the failure stay unfilled.
    Err.Clear()
  End Sub
End Class
