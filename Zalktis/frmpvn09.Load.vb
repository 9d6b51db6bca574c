' Prepares the VAT return form when it loads: period pickers, a fixed summary grid, and four
' editable detail grids whose footers sum their amount columns. The summary grid IGridPVN has
' seven headerless columns. Column 0 holds the label, columns 1, 3 and 5 hold read-only row codes,
' and columns 2, 4 and 6 hold amounts shown with two decimals. Rows are addressed by string key,
' which can differ from the code displayed: key "4802" shows "48²". Each detail grid gets its
' columns and drop-down code lists before its click handler (Command2, Button4, Button2 or
' Button6) is called directly with a new EventArgs.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports TenTec.Windows.iGridLib
Imports Zalktis.DatuTipi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Friend Class frmpvn09
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any runtime error jumps to ErrorHandler and skips the rest. ComboBox1 lists years from 2020
    ''' through next year, so in 2025 it holds 2020 to 2026. ComboBox2 holds 12 months, then
    ''' quarters and halves at indices 12 to 17. Month - 1 only ever selects a month: March gives
    ''' index 2. CheckBox2 ends unchecked; if it started unchecked, CheckedChanged fires twice.
    ''' Amounts sit in column 2 for codes 40 to 51', column 6 for 52 to 56' and 80, column 4 for 60
    ''' to 66 and 70, and both for 67/57 and P/S. Unused cells take the gridline colour.
    ''' </summary>
    Private Sub frmpvn09_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler
80:
90:
100:    TabControl1.SelectedIndex = 0
101:    CheckBox2.Checked = True
102:    CheckBox2.Checked = False
103:    Check1.Text = "Grupēt līdz " & Sistēmdati.BilancesValutaKods
104:    CheckBox3.Text = "Grupēt līdz " & Sistēmdati.BilancesValutaKods

110:    For i = 2020 To Date.Now.Year + 1
111:        ComboBox1.Items.Add(CStr(i))
112:    Next
113:    ComboBox1.Text = Now.Year

115:    ComboBox2.Items.Add("Janvāris")
116:    ComboBox2.Items.Add("Februāris")
117:    ComboBox2.Items.Add("Marts")
118:    ComboBox2.Items.Add("Aprīlis")
119:    ComboBox2.Items.Add("Maijs")
120:    ComboBox2.Items.Add("Jūnijs")
121:    ComboBox2.Items.Add("Jūlijs")
122:    ComboBox2.Items.Add("Augusts")
123:    ComboBox2.Items.Add("Septembris")
124:    ComboBox2.Items.Add("Oktobris")
125:    ComboBox2.Items.Add("Novembris")
126:    ComboBox2.Items.Add("Decembris")
127:    ComboBox2.Items.Add("1.ceturksnis")
128:    ComboBox2.Items.Add("2.ceturksnis")
129:    ComboBox2.Items.Add("3.ceturksnis")
130:    ComboBox2.Items.Add("4.ceturksnis")
131:    ComboBox2.Items.Add("1.pusgads")
132:    ComboBox2.Items.Add("2.pusgads")

133:    ComboBox2.SelectedIndex = Date.Now.Month - 1


134:    TextBox2.Text = DatuIegūšana.GetAtslega("frmpvn031-konts")


140:    IGridPVN.Rows.Clear()
141:    IGridPVN.Cols.Clear()
142:    IGridPVN.Header.AllowPress = False
143:    IGridPVN.SelectionMode = iGSelectionMode.One
144:    IGridPVN.RowMode = False
145:    IGridPVN.ReadOnly = False

146:    IGridPVN.Cols.Add("0", "")
147:    IGridPVN.Cols.Add("1", "")
150:    IGridPVN.Cols.Add("2", "")
160:    IGridPVN.Cols.Add("3", "")
170:    IGridPVN.Cols.Add("4", "")
180:    IGridPVN.Cols.Add("5", "")
190:    IGridPVN.Cols.Add("6", "")

200:    IGridPVN.Header.Visible = False

210:    IGridPVN.Cols("2").CellStyle.TextAlign = iGContentAlignment.MiddleRight
220:    IGridPVN.Cols("4").CellStyle.TextAlign = iGContentAlignment.MiddleRight
230:    IGridPVN.Cols("6").CellStyle.TextAlign = iGContentAlignment.MiddleRight

240:    IGridPVN.Cols("1").CellStyle.BackColor = IGridPVN.GridLines.Horizontal.Color
250:    IGridPVN.Cols("3").CellStyle.BackColor = IGridPVN.GridLines.Horizontal.Color
260:    IGridPVN.Cols("5").CellStyle.BackColor = IGridPVN.GridLines.Horizontal.Color

270:    IGridPVN.Cols("2").CellStyle.FormatString = "{0:0.00}"
280:    IGridPVN.Cols("4").CellStyle.FormatString = "{0:0.00}"
290:    IGridPVN.Cols("6").CellStyle.FormatString = "{0:0.00}"


300:    IGridPVN.Cols("0").CellStyle.ReadOnly = iGBool.True
310:    IGridPVN.Cols("1").CellStyle.ReadOnly = iGBool.True
320:    IGridPVN.Cols("3").CellStyle.ReadOnly = iGBool.True
330:    IGridPVN.Cols("5").CellStyle.ReadOnly = iGBool.True


400:    '  Nodokļa bāzes un aprēķinātā nodokļa daļa.
409:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "40"
410:    IGridPVN.Cells("40", 0).Value = "KOPĒJĀ DARĪJUMU VĒRTĪBA (euro), no tās:"
420:    IGridPVN.Cells("40", 0).Font = New Font(IGridPVN.Font, FontStyle.Bold)
430:    IGridPVN.Cells("40", 2).Font = New Font(IGridPVN.Font, FontStyle.Bold)
440:    IGridPVN.Cells("40", 1).Value = "40"
450:    IGridPVN.Cells("40", 2).Value = 0D
460:    IGridPVN.Cells("40", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
470:    IGridPVN.Cells("40", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

499:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "41"
500:    IGridPVN.Cells("41", 0).Value = "Ar PVN standartlikmi apliekamie darījumi"
510:    IGridPVN.Cells("41", 1).Value = "41"
520:    IGridPVN.Cells("41", 2).Value = 0D
530:    IGridPVN.Cells("41", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
540:    IGridPVN.Cells("41", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

541:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "4101"
542:    IGridPVN.Cells("4101", 0).Value = "Iekšzemē veiktie darījumi, par kuriem nodokli maksā preču vai pakalpojumu saņēmējs"
543:    IGridPVN.Cells("4101", 1).Value = "41'"
544:    IGridPVN.Cells("4101", 2).Value = 0D
545:    IGridPVN.Cells("4101", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
546:    IGridPVN.Cells("4101", 6).BackColor = IGridPVN.GridLines.Horizontal.Color


549:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "42"
550:    IGridPVN.Cells("42", 0).Value = "Ar PVN samazināto likmi 12% apliekamie darījumi"
560:    IGridPVN.Cells("42", 1).Value = "42"
570:    IGridPVN.Cells("42", 2).Value = 0D
580:    IGridPVN.Cells("42", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
581:    IGridPVN.Cells("42", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

590:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "4201"
591:    IGridPVN.Cells("4201", 0).Value = "Ar PVN samazināto likmi 5% apliekamie darījumi"
592:    IGridPVN.Cells("4201", 1).Value = "42'"
593:    IGridPVN.Cells("4201", 2).Value = 0D
594:    IGridPVN.Cells("4201", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
595:    IGridPVN.Cells("4201", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

599:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "43"
600:    IGridPVN.Cells("43", 0).Value = "Ar PVN 0% likmi apliekamie darījumi, tai skaitā:"
610:    IGridPVN.Cells("43", 1).Value = "43"
620:    IGridPVN.Cells("43", 2).Value = 0D
630:    IGridPVN.Cells("43", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
640:    IGridPVN.Cells("43", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
649:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "44"
650:    IGridPVN.Cells("44", 0).Value = " - darījumi, kas veikti brīvostās un SEZ"
660:    IGridPVN.Cells("44", 1).Value = "44"
670:    IGridPVN.Cells("44", 2).Value = 0D
680:    IGridPVN.Cells("44", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
690:    IGridPVN.Cells("44", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

699:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "45"
700:    IGridPVN.Cells("45", 0).Value = " - uz ES dalībvalstīm piegādātās preces, izņemot 42.p. 16.d.minētas preces"
710:    IGridPVN.Cells("45", 1).Value = "45"
720:    IGridPVN.Cells("45", 2).Value = 0D
730:    IGridPVN.Cells("45", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
740:    IGridPVN.Cells("45", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

741:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "4501"
742:    IGridPVN.Cells("4501", 0).Value = " - uz ES dalībvalstīm piegādātās preces, minētas 42.p. 16.daļā"
743:    IGridPVN.Cells("4501", 1).Value = "45'"
744:    IGridPVN.Cells("4501", 2).Value = 0D
745:    IGridPVN.Cells("4501", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
746:    IGridPVN.Cells("4501", 6).BackColor = IGridPVN.GridLines.Horizontal.Color


749:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "46"
750:    IGridPVN.Cells("46", 0).Value = " - ārpuskopienas preču piegādes muitas noliktavās un brīvajās zonās"
760:    IGridPVN.Cells("46", 1).Value = "46"
770:    IGridPVN.Cells("46", 2).Value = 0D
780:    IGridPVN.Cells("46", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
790:    IGridPVN.Cells("46", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

799:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "47"
800:    IGridPVN.Cells("47", 0).Value = " - uz ES dalībvalstīm piegādātie jaunie transportlīdzekļi"
810:    IGridPVN.Cells("47", 1).Value = "47"
820:    IGridPVN.Cells("47", 2).Value = 0D
830:    IGridPVN.Cells("47", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
840:    IGridPVN.Cells("47", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

849:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "48"
850:    IGridPVN.Cells("48", 0).Value = " - par sniegtajiem pakalpojumiem"
860:    IGridPVN.Cells("48", 1).Value = "48"
870:    IGridPVN.Cells("48", 2).Value = 0D
880:    IGridPVN.Cells("48", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
881:    IGridPVN.Cells("48", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

890:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "4801"
891:    IGridPVN.Cells("4801", 0).Value = " - eksportētās preces"
892:    IGridPVN.Cells("4801", 1).Value = "48'"
893:    IGridPVN.Cells("4801", 2).Value = 0D
894:    IGridPVN.Cells("4801", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
895:    IGridPVN.Cells("4801", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

896:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "4802"
897:    IGridPVN.Cells("4802", 0).Value = "Citās valstīs veiktie darījumi"
898:    IGridPVN.Cells("4802", 1).Value = "48²"
899:    IGridPVN.Cells("4802", 2).Value = 0D
900:    IGridPVN.Cells("4802", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
901:    IGridPVN.Cells("4802", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

908:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "49"
909:    IGridPVN.Cells("49", 0).Value = "Ar PVN neapliekamie darījumi"
910:    IGridPVN.Cells("49", 1).Value = "49"
920:    IGridPVN.Cells("49", 2).Value = 0D
930:    IGridPVN.Cells("49", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
940:    IGridPVN.Cells("49", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

949:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "50"
950:    IGridPVN.Cells("50", 0).Value = "No ES dalībvalstīm saņemtās preces un pakalpojumi (standartlikme)"
960:    IGridPVN.Cells("50", 1).Value = "50"
970:    IGridPVN.Cells("50", 2).Value = 0D
980:    IGridPVN.Cells("50", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
990:    IGridPVN.Cells("50", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

999:    IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "51"
1000:   IGridPVN.Cells("51", 0).Value = "No ES dalībvalstīm saņemtās preces (samazināta likme 12 %)"
1010:   IGridPVN.Cells("51", 1).Value = "51"
1020:   IGridPVN.Cells("51", 2).Value = 0D
1030:   IGridPVN.Cells("51", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
1031:   IGridPVN.Cells("51", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
1040:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "5101"
1041:   IGridPVN.Cells("5101", 0).Value = "No ES dalībvalstīm saņemtās preces (samazināta likme 5 %)"
1042:   IGridPVN.Cells("5101", 1).Value = "51'"
1043:   IGridPVN.Cells("5101", 2).Value = 0D
1044:   IGridPVN.Cells("5101", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
1045:   IGridPVN.Cells("5101", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
1050:
1059:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "AprPVN"
1060:   IGridPVN.Cells("AprPVN", 0).Value = "APRĒĶINĀTAIS PVN (euro):"
1070:   IGridPVN.Cells("AprPVN", 0).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1080:   IGridPVN.Cells("AprPVN", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1090:   IGridPVN.Cells("AprPVN", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
1100:   IGridPVN.Cells("AprPVN", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

1109:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "52"
1110:   IGridPVN.Cells("52", 0).Value = "Ar PVN standartlikmi apliekamiem darījumiem"
1120:   IGridPVN.Cells("52", 5).Value = "52"
1130:   IGridPVN.Cells("52", 6).Value = 0D
1140:   IGridPVN.Cells("52", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1150:   IGridPVN.Cells("52", 4).BackColor = IGridPVN.GridLines.Horizontal.Color

1159:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "53"
1160:   IGridPVN.Cells("53", 0).Value = "Ar PVN samazināto likmi 12 % apliekamiem darījumiem"
1170:   IGridPVN.Cells("53", 5).Value = "53"
1180:   IGridPVN.Cells("53", 6).Value = 0D
1190:   IGridPVN.Cells("53", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1200:   IGridPVN.Cells("53", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
1201:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "5301"
1202:   IGridPVN.Cells("5301", 0).Value = "Ar PVN samazināto likmi 5 % apliekamiem darījumiem"
1203:   IGridPVN.Cells("5301", 5).Value = "53'"
1204:   IGridPVN.Cells("5301", 6).Value = 0D
1205:   IGridPVN.Cells("5301", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1206:   IGridPVN.Cells("5301", 4).BackColor = IGridPVN.GridLines.Horizontal.Color

1209:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "54"
1210:   IGridPVN.Cells("54", 0).Value = "Par saņemtajiem pakalpojumiem"
1220:   IGridPVN.Cells("54", 5).Value = "54"
1230:   IGridPVN.Cells("54", 6).Value = 0D
1240:   IGridPVN.Cells("54", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1250:   IGridPVN.Cells("54", 4).BackColor = IGridPVN.GridLines.Horizontal.Color

1259:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "55"
1260:   IGridPVN.Cells("55", 0).Value = "Ar PVN standartlikmi apliekamām precēm un pakalp., kas saņemti no ES dalībvalstīm"
1270:   IGridPVN.Cells("55", 5).Value = "55"
1280:   IGridPVN.Cells("55", 6).Value = 0D
1290:   IGridPVN.Cells("55", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1300:   IGridPVN.Cells("55", 4).BackColor = IGridPVN.GridLines.Horizontal.Color

1309:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "56"
1310:   IGridPVN.Cells("56", 0).Value = "Ar PVN samazināto likmi 12 % apliekamām precēm, kas saņemtas no ES dalībvalstīm"
1320:   IGridPVN.Cells("56", 5).Value = "56"
1330:   IGridPVN.Cells("56", 6).Value = 0D
1340:   IGridPVN.Cells("56", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1350:   IGridPVN.Cells("56", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
1352:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "5601"
1353:   IGridPVN.Cells("5601", 0).Value = "Ar PVN samazināto likmi 5 % apliekamām precēm, kas saņemtas no ES dalībvalstīm"
1354:   IGridPVN.Cells("5601", 5).Value = "56'"
1355:   IGridPVN.Cells("5601", 6).Value = 0D
1356:   IGridPVN.Cells("5601", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1357:   IGridPVN.Cells("5601", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
1360:
1369:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "60"
1370:   IGridPVN.Cells("60", 0).Value = "PVN SUMMA PAR SAŅEMTAJĀM PRECĒM UN PAKALPOJUMIEM (euro), no tās:"
1380:   IGridPVN.Cells("60", 0).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1390:   IGridPVN.Cells("60", 4).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1400:   IGridPVN.Cells("60", 3).Value = "60"
1410:   IGridPVN.Cells("60", 4).Value = 0D
1420:   IGridPVN.Cells("60", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1430:   IGridPVN.Cells("60", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

1439:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "61"
1440:   IGridPVN.Cells("61", 0).Value = "Par importētajām precēm"
1450:   IGridPVN.Cells("61", 3).Value = "61"
1460:   IGridPVN.Cells("61", 4).Value = 0D
1470:   IGridPVN.Cells("61", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1480:   IGridPVN.Cells("61", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

1489:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "62"
1490:   IGridPVN.Cells("62", 0).Value = "Par precēm un pakalpojumiem iekšzemē"
1500:   IGridPVN.Cells("62", 3).Value = "62"
1510:   IGridPVN.Cells("62", 4).Value = 0D
1520:   IGridPVN.Cells("62", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1530:   IGridPVN.Cells("62", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

1539:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "63"
1540:   IGridPVN.Cells("63", 0).Value = "Aprēķinātā PVN summa saskaņā ar lik.92.panta 1.daļas 4.punktu(izņemot 64.r.)"
1550:   IGridPVN.Cells("63", 3).Value = "63"
1560:   IGridPVN.Cells("63", 4).Value = 0D
1570:   IGridPVN.Cells("63", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1580:   IGridPVN.Cells("63", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

1589:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "64"
1590:   IGridPVN.Cells("64", 0).Value = "Aprēķinātā PVN summa par precēm un pakalpojumiem, kas saņemti no ES dalībvalstīm"
1600:   IGridPVN.Cells("64", 3).Value = "64"
1610:   IGridPVN.Cells("64", 4).Value = 0D
1620:   IGridPVN.Cells("64", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1630:   IGridPVN.Cells("64", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

1639:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "65"
1640:   IGridPVN.Cells("65", 0).Value = "Lauksaimniekiem izmaksātā kompensācija"
1650:   IGridPVN.Cells("65", 3).Value = "65"
1660:   IGridPVN.Cells("65", 4).Value = 0D
1670:   IGridPVN.Cells("65", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1680:   IGridPVN.Cells("65", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

1689:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "66"
1690:   IGridPVN.Cells("66", 0).Value = "PVN summa, kas nav atskaitāma kā priekšnodoklis"
1700:   IGridPVN.Cells("66", 3).Value = "66"
1710:   IGridPVN.Cells("66", 4).Value = 0D
1720:   IGridPVN.Cells("66", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1730:   IGridPVN.Cells("66", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

1739:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "67-57"
1740:   IGridPVN.Cells("67-57", 0).Value = "Korekcijas(iepr.aprēķ.nod.samazinājums un atskait.priekšn.samazinājums)"
1750:   IGridPVN.Cells("67-57", 3).Value = "67"
1760:   IGridPVN.Cells("67-57", 4).Value = 0D
1770:   IGridPVN.Cells("67-57", 5).Value = "57"
1780:   IGridPVN.Cells("67-57", 6).Value = 0D
1790:   IGridPVN.Cells("67-57", 2).BackColor = IGridPVN.GridLines.Horizontal.Color

1859:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "P-S"
1860:   IGridPVN.Cells("P-S", 0).Value = "KOPSUMMA(atskaitāmais priekšnodoklis un aprēķinātais nodoklis)"
1870:   IGridPVN.Cells("P-S", 0).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1880:   IGridPVN.Cells("P-S", 3).Value = "(P)"
1890:   IGridPVN.Cells("P-S", 5).Value = "(S)"
1900:   IGridPVN.Cells("P-S", 4).Value = 0D
1910:   IGridPVN.Cells("P-S", 4).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1920:   IGridPVN.Cells("P-S", 6).Value = 0D
1930:   IGridPVN.Cells("P-S", 6).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1940:   IGridPVN.Cells("P-S", 2).BackColor = IGridPVN.GridLines.Horizontal.Color

1949:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "70"
1950:   IGridPVN.Cells("70", 0).Value = "No budžeta atm.nod.summa vai uz nāk.taks.periodu att.nod.summa, ja P>S"
1960:   IGridPVN.Cells("70", 3).Value = "70"
1970:   IGridPVN.Cells("70", 4).Value = 0D
1980:   IGridPVN.Cells("70", 4).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1990:   IGridPVN.Cells("70", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
2000:   IGridPVN.Cells("70", 6).BackColor = IGridPVN.GridLines.Horizontal.Color


2009:   IGridPVN.Rows.Add() : IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "80"
2010:   IGridPVN.Cells("80", 0).Value = "Budžetā maksājamā nodokļa summa, ja P<S"
2020:   IGridPVN.Cells("80", 5).Value = "80"
2030:   IGridPVN.Cells("80", 6).Value = 0D
2040:   IGridPVN.Cells("80", 6).Font = New Font(IGridPVN.Font, FontStyle.Bold)
2050:   IGridPVN.Cells("80", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
2060:   IGridPVN.Cells("80", 4).BackColor = IGridPVN.GridLines.Horizontal.Color

2070:   IGridPVN.Cols.AutoWidth()
2080:   IGridPVN.Rows.AutoHeight()



3000:   NumBoxPVN1I.Value = 150

3100:   IGridPVN1I.Rows.Clear()
3101:   IGridPVN1I.Cols.Clear()

3110:   IGridPVN1I.ReadOnly = False
3120:   IGridPVN1I.SelectionMode = iGSelectionMode.One

3130:   IGridPVN1I.Cols.Add("1", "Darījuma partneris")
3140:   IGridPVN1I.Cols.Add("2", "PVN numurs")
3150:   IGridPVN1I.Cols.Add("DarVeids", "Darījuma veids")
3160:   IGridPVN1I.Cols.Add("Summa", "Vērtība bez PVN, " & Sistēmdati.BilancesValutaKods)
3165:   IGridPVN1I.Cols.Add("PVN", "PVN, " & Sistēmdati.BilancesValutaKods)
3170:   IGridPVN1I.Cols.Add("6", "Dok.veids")
3190:   IGridPVN1I.Cols.Add("7", "Numurs")
3200:   IGridPVN1I.Cols.Add("8", "Datums")
3201:   IGridPVN1I.Cols.Add("PersonalID", "PersonalID")
3202:   IGridPVN1I.Cols("PersonalID").Visible = False


3210:   IGridPVN1I.Cols("Summa").CellStyle.TextAlign = iGContentAlignment.MiddleRight
3220:   IGridPVN1I.Cols("Summa").CellStyle.FormatString = "{0:0.00}"
3230:   IGridPVN1I.Cols("PVN").CellStyle.TextAlign = iGContentAlignment.MiddleRight
3240:   IGridPVN1I.Cols("PVN").CellStyle.FormatString = "{0:0.00}"

3250:   IGridPVN1I.Cols("8").CellStyle.FormatString = "{0:dd.MM.yyyy}"

3260:   IGridPVN1I.Footer.Visible = True
3261:   IGridPVN1I.Footer.Cells(0, "2").Value = "Kopā:"
3262:   IGridPVN1I.Footer.Cells(0, "Summa").AggregateFunction = iGAggregateFunction.Sum
3263:   IGridPVN1I.Footer.Cells(0, "PVN").AggregateFunction = iGAggregateFunction.Sum
3264:   IGridPVN1I.MarginAfterLastRow = 20

3300:   Dim aa As New iGDropDownList
3320:   aa.Items.Add(1, "1-Nodokļa rēķins")
3330:   aa.Items.Add(2, "2-Kases čeks vai kvīts")
3340:   aa.Items.Add(3, "3-Bezskaidras naudas maks.dok.")
3350:   aa.Items.Add(4, "4-Kredītrēķins")
3360:   aa.Items.Add(5, "5-Cits")
3370:   aa.Items.Add(6, "6-Muitas deklarācija")

3410:   aa.AutoWidth = True
3420:   aa.MaxVisibleRowCount = 10
3430:   aa.SearchAsType.DropDownMode = iGSearchAsTypeMode.DropDownListVisible
3440:   aa.SearchAsType.MatchRule = iGMatchRule.Substring

3450:   IGridPVN1I.Cols("6").CellStyle.DropDownControl = aa
3460:   IGridPVN1I.Cols("6").CellStyle.TypeFlags = iGCellTypeFlags.DropDown
3470:   IGridPVN1I.Cols("6").CellStyle.SingleClickEdit = iGBool.True

3500:   Dim bb As New iGDropDownList
3510:   bb.Items.Add("I", "I-Imports")
3520:   bb.Items.Add("A", "A-Darījums ar reģ.nod.maksātāju(LR vai ES)")
3521:   bb.Items.Add("C", "C-Vieglo vieglo a/m iegāde un imports")
3530:   bb.Items.Add("N", "N-darījuma partnerim nav PVn reģ.nr.")
3540:   bb.Items.Add("K", "K-lauksaimniekam izmaksātā kompensācija")
3550:   bb.Items.Add("T", "T-darījumi zem 150 €")
3560:   bb.Items.Add("Z", "Z-zaudētie parādi")
3561:   bb.Items.Add("R1", "R1-darījumi ar kokmateriāliem")
3562:   bb.Items.Add("R2", "R2-darījumi ar metāllūžņiem")
3563:   bb.Items.Add("R3", "R3-darījumi par būvniecības p.")
3564:   bb.Items.Add("R4", "R4-darījumi ar elektr.ierīcēm")
3565:   bb.Items.Add("R5", "R5-darījumi ar graudaugiem")
3566:   bb.Items.Add("R6", "R6-darījumi ar neapstrād.dārgmetāliem")
3567:   bb.Items.Add("R7", "R7-darījumi ar metālizstrādājumiem")
3570:   bb.Items.Add("V", "V-darījumi ar partneri dar.zem 150 €, kopējā virs 150 €")
3571:   bb.AutoWidth = True
3580:   bb.MaxVisibleRowCount = 18
3590:   bb.SearchAsType.DropDownMode = iGSearchAsTypeMode.DropDownListVisible
3600:   bb.SearchAsType.MatchRule = iGMatchRule.Substring

3610:   IGridPVN1I.Cols("DarVeids").CellStyle.DropDownControl = bb
3620:   IGridPVN1I.Cols("DarVeids").CellStyle.TypeFlags = iGCellTypeFlags.DropDown
3630:   IGridPVN1I.Cols("DarVeids").CellStyle.SingleClickEdit = iGBool.True


4260:   Call Command2_Click(Command2, New System.EventArgs())



5000:   IGridPVN1II.Rows.Clear()

5040:   IGridPVN1II.ReadOnly = False
5050:   IGridPVN1II.SelectionMode = iGSelectionMode.One

5100:   IGridPVN1II.Cols.Add("1", "Darījuma partneris")
5110:   IGridPVN1II.Cols.Add("2", "PVN numurs")
5111:   IGridPVN1II.Cols.Add("3", "K*")
5120:   IGridPVN1II.Cols.Add("4", "Vērtība, " & Sistēmdati.BilancesValutaKods)
5130:   IGridPVN1II.Cols.Add("5", "PVN, " & Sistēmdati.BilancesValutaKods)
5140:   IGridPVN1II.Cols.Add("6", "Summa valūtā")
5150:   IGridPVN1II.Cols.Add("7", "Val.kods")
5160:   IGridPVN1II.Cols.Add("8", "Numurs")
5170:   IGridPVN1II.Cols.Add("9", "Datums")

5178:   IGridPVN1II.Cols("3").MinWidth = 40

5180:   IGridPVN1II.Cols("4").CellStyle.TextAlign = iGContentAlignment.MiddleRight
5190:   IGridPVN1II.Cols("4").CellStyle.FormatString = "{0:0.00}"
5200:   IGridPVN1II.Cols("5").CellStyle.TextAlign = iGContentAlignment.MiddleRight
5210:   IGridPVN1II.Cols("5").CellStyle.FormatString = "{0:0.00}"
5220:   IGridPVN1II.Cols("6").CellStyle.TextAlign = iGContentAlignment.MiddleRight
5230:   IGridPVN1II.Cols("6").CellStyle.FormatString = "{0:0.00}"

5240:   IGridPVN1II.Cols("9").CellStyle.FormatString = "{0:dd.MM.yyyy}"

5260:   IGridPVN1II.Footer.Visible = True
5261:   IGridPVN1II.Footer.Cells(0, "2").Value = "Kopā:"
5262:   IGridPVN1II.Footer.Cells(0, "4").AggregateFunction = iGAggregateFunction.Sum
5263:   IGridPVN1II.Footer.Cells(0, "5").AggregateFunction = iGAggregateFunction.Sum
5264:   IGridPVN1II.Footer.Cells(0, "6").AggregateFunction = iGAggregateFunction.Sum
5265:   IGridPVN1II.MarginAfterLastRow = 20

5500:   Dim a3 As New iGDropDownList
5510:   a3.Items.Add("P", "P-Pakalpojumi")
5520:   a3.Items.Add("G", "G-Preces")
5530:   a3.Items.Add("C", "C-preču saņemšana saskaņā ar likuma 9.p.3.daļu")

5570:   a3.AutoWidth = True
5580:   a3.MaxVisibleRowCount = 10
5590:   a3.SearchAsType.DropDownMode = iGSearchAsTypeMode.DropDownListVisible
5600:   a3.SearchAsType.MatchRule = iGMatchRule.Substring

5610:   IGridPVN1II.Cols("3").CellStyle.DropDownControl = a3
5620:   IGridPVN1II.Cols("3").CellStyle.TypeFlags = iGCellTypeFlags.DropDown
5630:   IGridPVN1II.Cols("3").CellStyle.SingleClickEdit = iGBool.True


5950:   Call Button4_Click(Button4, New System.EventArgs())

6000:   NumBoxPVN1III.Value = 150

6100:   IGridPVN1III.Rows.Clear()
6101:   IGridPVN1III.Cols.Clear()

6110:   IGridPVN1III.ReadOnly = False
6120:   IGridPVN1III.SelectionMode = iGSelectionMode.One

6130:   IGridPVN1III.Cols.Add("1", "Darījuma partneris")
6140:   IGridPVN1III.Cols.Add("2", "PVN numurs")
6150:   IGridPVN1III.Cols.Add("3", "PVn dekl.r.nr.")
6160:   IGridPVN1III.Cols.Add("Summa", "Vērtība bez PVN, " & Sistēmdati.BilancesValutaKods)
6165:   IGridPVN1III.Cols.Add("PVN", "PVN, " & Sistēmdati.BilancesValutaKods)
6170:   IGridPVN1III.Cols.Add("6", "Dok.veids")
6190:   IGridPVN1III.Cols.Add("7", "Numurs")
6200:   IGridPVN1III.Cols.Add("8", "Datums")
6211:   IGridPVN1III.Cols.Add("PersonalID", "PersonalID")
6212:   IGridPVN1III.Cols("PersonalID").Visible = False


6215:   IGridPVN1III.Cols("Summa").CellStyle.TextAlign = iGContentAlignment.MiddleRight
6220:   IGridPVN1III.Cols("Summa").CellStyle.FormatString = "{0:0.00}"
6230:   IGridPVN1III.Cols("PVN").CellStyle.TextAlign = iGContentAlignment.MiddleRight
6240:   IGridPVN1III.Cols("PVN").CellStyle.FormatString = "{0:0.00}"

6250:   IGridPVN1III.Cols("8").CellStyle.FormatString = "{0:dd.MM.yyyy}"

6260:   IGridPVN1III.Footer.Visible = True
6261:   IGridPVN1III.Footer.Cells(0, "2").Value = "Kopā:"
6262:   IGridPVN1III.Footer.Cells(0, "Summa").AggregateFunction = iGAggregateFunction.Sum
6263:   IGridPVN1III.Footer.Cells(0, "PVN").AggregateFunction = iGAggregateFunction.Sum

6265:   IGridPVN1III.MarginAfterLastRow = 20

6300:   Dim bb1 As New iGDropDownList
6320:   bb1.Items.Add("1", "1-Nodokļa rēķins")
6330:   bb1.Items.Add("2", "2-Kases čeks vai kvīts")
6340:   bb1.Items.Add("3", "3-Bezskaidras naudas maks.dok.")
6350:   bb1.Items.Add("4", "4-Kredītrēķins")
6360:   bb1.Items.Add("5", "5-Cits")
6370:   bb1.Items.Add("T", "T-Darījumi zem 150 €")
6380:   bb1.Items.Add("X", "X-Atsevišķi neuzrād.darījumi no 150 €")
6381:   bb1.Items.Add("V", "V-darījumi ar 1 partneri zem 150 €, summa virs 150 €")

6410:   bb1.AutoWidth = True
6420:   bb1.MaxVisibleRowCount = 10
6430:   bb1.SearchAsType.DropDownMode = iGSearchAsTypeMode.DropDownListVisible
6440:   bb1.SearchAsType.MatchRule = iGMatchRule.Substring

6450:   IGridPVN1III.Cols("6").CellStyle.DropDownControl = bb1
6460:   IGridPVN1III.Cols("6").CellStyle.TypeFlags = iGCellTypeFlags.DropDown
6470:   IGridPVN1III.Cols("6").CellStyle.SingleClickEdit = iGBool.True

6500:   Dim a4 As New iGDropDownList

6520:   a4.Items.Add("41", "41")
6521:   a4.Items.Add("41.1", "41.1")
6530:   a4.Items.Add("42", "42")
6531:   a4.Items.Add("42.1", "42.1")
6540:   a4.Items.Add("43", "43")
6550:   a4.Items.Add("44", "44")
6590:   a4.Items.Add("48.2", "48.2")

6610:   a4.AutoWidth = True
6620:   a4.MaxVisibleRowCount = 10
6630:   a4.SearchAsType.DropDownMode = iGSearchAsTypeMode.DropDownListVisible
6640:   a4.SearchAsType.MatchRule = iGMatchRule.Substring

6650:   IGridPVN1III.Cols("3").CellStyle.DropDownControl = a4
6660:   IGridPVN1III.Cols("3").CellStyle.TypeFlags = iGCellTypeFlags.DropDown
6670:   IGridPVN1III.Cols("3").CellStyle.SingleClickEdit = iGBool.True

6760:   Call Button2_Click(Button2, New System.EventArgs())

7100:   IGridPVN2.Rows.Clear()
7101:   IGridPVN2.Cols.Clear()
7110:   IGridPVN2.ReadOnly = False
7120:   IGridPVN2.SelectionMode = iGSelectionMode.One
7121:   IGridPVN2.Cols.Add("Klients", "Klients")
7130:   IGridPVN2.Cols.Add("ValstsKods", "Valsts kods")
7140:   IGridPVN2.Cols.Add("PVNNr", "Darījuma p. PVN reģ.nr.")
7160:   IGridPVN2.Cols.Add("Summa", "Preču piegādes vai pakalpojumu summa, " & Sistēmdati.BilancesValutaKods)
7170:   IGridPVN2.Cols.Add("K", "Pazime")
7180:   IGridPVN2.Cols.Add("PVNRegistracijasNumurs", "Dar.p.,kurš aizvietots, PVNr.Nr.")

7210:   IGridPVN2.Cols("Summa").CellStyle.TextAlign = iGContentAlignment.MiddleRight
7220:   IGridPVN2.Cols("Summa").CellStyle.FormatString = "{0:0.00}"

7260:   IGridPVN2.Footer.Visible = True
7261:   IGridPVN2.Footer.Cells(0, "PVNNr").Value = "Kopā:"
7262:   IGridPVN2.Footer.Cells(0, "Summa").AggregateFunction = iGAggregateFunction.Sum

7265:   IGridPVN2.MarginAfterLastRow = 20

7500:   Dim cc As New iGDropDownList
7520:   cc.Items.Add("S", "S - likuma 16.p. 4.daļā minētie darījumi")
7521:   cc.Items.Add("P", "P - pakalpojumi, kas sniegti citās ES dalībvalstīs reģ. apliek.personām")
7530:   cc.Items.Add("G", "G - preces, kas piegādātas citās ES dalībvalstīs reģ.apliek.personām(izņemot E un N pazīmes)")
7531:   cc.Items.Add("C", "C - preču piegāde saskaņā ar likuma 45.p. 5.daļu")
7532:   cc.Items.Add("N", "N - preču piegādes uz noliktavu citā ES dalībv. saskaņā ar likuma 31.1.p.")
7533:   cc.Items.Add("E1", "E1 - preču nosūtīšana")
7534:   cc.Items.Add("E2", "E2 - preču atgriešana")
7535:   cc.Items.Add("E3", "E3 - sākotnējā preču saņēmēja aizvietošana")
7536:   cc.Items.Add("E4", "E4 - sākotnējā preču saņēmēja daļēja aizvietošana")

7610:   cc.AutoWidth = True
7620:   cc.MaxVisibleRowCount = 10
7630:   cc.SearchAsType.DropDownMode = iGSearchAsTypeMode.DropDownListVisible
7640:   cc.SearchAsType.MatchRule = iGMatchRule.Substring

7650:   IGridPVN2.Cols("K").CellStyle.DropDownControl = cc
7660:   IGridPVN2.Cols("K").CellStyle.TypeFlags = iGCellTypeFlags.DropDown
7670:   IGridPVN2.Cols("K").CellStyle.SingleClickEdit = iGBool.True

8270:   Call Button6_Click(Button6, New System.EventArgs())


9000:   Exit Sub
' Reached through On Error GoTo from any failing statement in the Load handler. Erl gives the
' numeric label of the last labelled statement reached, so a value such as 3450 or 7650 locates
' where setup stopped. That value is passed as text, together with the form name, method name,
' error number, source and description, to ErrorSystem.Kluda. Err.Clear then resets the error
' state and the handler returns normally. Only the setup done before the failing statement is in
' place, and no later click handlers are called.
ErrorHandler:
9030:   Call ErrorSystem.Kluda("frmpvn09", "frmpvn09_Load", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
