Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_Citi.ErrorSystem
Partial Friend Class VatReportForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds the declaration grid of this return (the lines AprekinatPVN fills and the export
    ''' writes) and the annex grids, then adds an empty row to each annex through its button
    ''' handler. Written after frmpvn08_Load, with this form's grid names (PaymentsGrid holds PVN1 II,
    ''' PersonalIncomeGrid PVN1 III), years from 2013, which the export requires, and the PVN 5 grid
    ''' whose four amounts the export writes as R1 to R4.
    ''' </summary>
    Private Sub VatReportForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

10:     On Error GoTo ErrorHandler
        ' ParentForm is set only when this form sits inside another form. For a top-level window
        ' it is Nothing, the SetBounds call fails, and the error handler ends the whole Load
        ' before any grid is built. The resize is skipped when the window opens maximized or
        ' minimized.
        With Me 'Nomērē logu atkarībā no normālā loga izmēra
80:         If .WindowState = System.Windows.Forms.FormWindowState.Normal Then
                ' The form is placed at the parent's top-left and made 150 px smaller in both
                ' directions. For example, a parent of 1280×1024 gives 1130×874. A parent smaller
                ' than 150 px would give a zero or negative size.
                .SetBounds(0, 0, ParentForm.Width - 150, ParentForm.Height - 150)
            End If
        End With
90:
100:    TabControl1.SelectedIndex = 0
101:    CheckBox2.Checked = True
102:    CheckBox2.Checked = False
104:    CheckBox3.Text = "Grupēt līdz " & Sistēmdati.BilancesValutaKods

110:    For i = 2013 To Date.Now.Year + 1
111:        ComboBox1.Items.Add(CStr(i))
112:
        Next i
113:    ComboBox1.Text = Now.Year
        'Izveido mēneša izvēles tabulu——————————————————————————————————————————————————————
115:    ComboBox2.Items.Add("Janvāris") 'Pievieno mēnešu sarakstu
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
134:    TextBox2.Text = GetAtslega("frmpvn031-konts")

        '                               PVN deklarācijas titullapas un lapas 2. uzbūves veidošana
140:    IGridPVN.Rows.Clear() 'Notīra režģi
141:    IGridPVN.Cols.Clear()
142:    IGridPVN.Header.AllowPress = False 'Kļūst nepieejams PVN deklarācijas lapas A daļas režģa datu kolonnu virsrakstiem.
143:    IGridPVN.SelectionMode = iGSelectionMode.MultiSimple
144:    IGridPVN.RowMode = False 'Deaktivizē veselas rindas atlasi pēc peles klikšķa uz režģa rindas sākuma sekcijas.
145:    IGridPVN.ReadOnly = False 'Režģis ir rediģēšanas režīmā.
146:    IGridPVN.Cols.Add("0", "") 'Pievieno kolonnas A daļas režģim.
147:    IGridPVN.Cols.Add("1", "")
150:    IGridPVN.Cols.Add("2", "")
160:    IGridPVN.Cols.Add("3", "")
170:    IGridPVN.Cols.Add("4", "")
180:    IGridPVN.Cols.Add("5", "")
190:    IGridPVN.Cols.Add("6", "")
200:    IGridPVN.Header.Visible = False 'Režģa kolonnu galvenes nav redzamas.
210:    IGridPVN.Cols("2").CellStyle.TextAlign = iGContentAlignment.MiddleRight 'Teksts un skaitļi kolonnā tiek līdzināti pa labi.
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

400:    '400.Rinda. PVN deklarācijas rindu (R41-R49) uzbūves veidošana
409:    IGridPVN.Rows.Add()
        ' Every declaration row is addressed by a string key, which is assigned right after
        ' Rows.Add while the new row is still the last one (Rows.Count - 1). All later Cells(key,
        ' col) lookups depend on that key, so inserting a row between Add and the key assignment
        ' would label the wrong row. Grid layout: column 0 holds the text, columns 1/3/5 hold the
        ' row number (read-only and shaded), and columns 2/4/6 hold the matching amounts. Column 2
        ' is used by rows 40–51', column 6 by the calculated-tax side (S), and column 4 by the
        ' input-tax side (P).
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "40"
410:    IGridPVN.Cells("40", 0).Value = "KOPĒJĀ DARĪJUMU VĒRTĪBA (euro), no tās:"
420:    IGridPVN.Cells("40", 0).Font = New Font(IGridPVN.Font, FontStyle.Bold)
430:    IGridPVN.Cells("40", 2).Font = New Font(IGridPVN.Font, FontStyle.Bold)
440:    IGridPVN.Cells("40", 1).Value = "40"
450:    IGridPVN.Cells("40", 2).Value = CDec(0)
460:    IGridPVN.Cells("40", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
470:    IGridPVN.Cells("40", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '41.Rinda
499:    IGridPVN.Rows.Add()
        ' Amounts start as Decimal 0 so the column's {0:0.00} format applies and shows 0.00. A
        ' value stored as a plain string would be shown as typed, without that format. Shading the
        ' unused amount cells 4 and 6 is only visual. Columns 2, 4 and 6 are not read-only, so
        ' those cells can still take input.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "41"
500:    IGridPVN.Cells("41", 0).Value = "Ar PVN standartlikmi apliekamie darījumi"
510:    IGridPVN.Cells("41", 1).Value = "41"
520:    IGridPVN.Cells("41", 2).Value = CDec(0)
530:    IGridPVN.Cells("41", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
540:    IGridPVN.Cells("41", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '411. Rinda
541:    IGridPVN.Rows.Add()
        ' Primed rows use a key with an "01" suffix ("4101") while the visible number is "41'".
        ' The III annex dropdown (ddl10) spells the same row "41.1". A lookup must use the form
        ' that matches its source.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "4101"
542:    IGridPVN.Cells("4101", 0).Value = "Iekšzemē veiktie darījumi, par kuriem nodokli maksā preču vai pakalpojumu saņēmējs"
543:    IGridPVN.Cells("4101", 1).Value = "41'"
544:    IGridPVN.Cells("4101", 2).Value = CDec(0)
545:    IGridPVN.Cells("4101", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
546:    IGridPVN.Cells("4101", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '42.Rinda
549:    IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "42"
550:    IGridPVN.Cells("42", 0).Value = "Ar PVN samazināto likmi 12% apliekamie darījumi"
560:    IGridPVN.Cells("42", 1).Value = "42"
570:    IGridPVN.Cells("42", 2).Value = CDec(0)
580:    IGridPVN.Cells("42", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
581:    IGridPVN.Cells("42", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '43.Rinda
599:    IGridPVN.Rows.Add()
        ' The rows after this one, up to 48², are listed by their texts as parts of row 43. They
        ' are separate keyed rows with their own value cells.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "43"
600:    IGridPVN.Cells("43", 0).Value = "Ar PVN 0% likmi apliekamie darījumi, tai skaitā:"
610:    IGridPVN.Cells("43", 1).Value = "43"
620:    IGridPVN.Cells("43", 2).Value = CDec(0)
630:    IGridPVN.Cells("43", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
640:    IGridPVN.Cells("43", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '44. Rinda
649:    IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "44"
650:    IGridPVN.Cells("44", 0).Value = " - darījumi, kas veikti brīvostās un SEZ"
660:    IGridPVN.Cells("44", 1).Value = "44"
670:    IGridPVN.Cells("44", 2).Value = CDec(0)
680:    IGridPVN.Cells("44", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
690:    IGridPVN.Cells("44", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '45.Rinda
699:    IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "45"
700:    IGridPVN.Cells("45", 0).Value = " - uz ES dalībvalstīm piegādātās preces, izņemot 42.p. 16.d.minētas preces"
710:    IGridPVN.Cells("45", 1).Value = "45"
720:    IGridPVN.Cells("45", 2).Value = CDec(0)
730:    IGridPVN.Cells("45", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
740:    IGridPVN.Cells("45", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '46.Rinda
749:    IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "46"
750:    IGridPVN.Cells("46", 0).Value = " - ārpuskopienas preču piegādes muitas noliktavās un brīvajās zonās"
760:    IGridPVN.Cells("46", 1).Value = "46"
770:    IGridPVN.Cells("46", 2).Value = CDec(0)
780:    IGridPVN.Cells("46", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
790:    IGridPVN.Cells("46", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '47.Rinda
799:    IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "47"
800:    IGridPVN.Cells("47", 0).Value = " - uz ES dalībvalstīm piegādātie jaunie transportlīdzekļi"
810:    IGridPVN.Cells("47", 1).Value = "47"
820:    IGridPVN.Cells("47", 2).Value = CDec(0)
830:    IGridPVN.Cells("47", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
840:    IGridPVN.Cells("47", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '48.Rinda
849:    IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "48"
850:    IGridPVN.Cells("48", 0).Value = " - par sniegtajiem pakalpojumiem"
860:    IGridPVN.Cells("48", 1).Value = "48"
870:    IGridPVN.Cells("48", 2).Value = CDec(0)
880:    IGridPVN.Cells("48", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
881:    IGridPVN.Cells("48", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '481.Rinda
890:    IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "4801"
891:    IGridPVN.Cells("4801", 0).Value = " - eksportētās preces"
892:    IGridPVN.Cells("4801", 1).Value = "48'"
893:    IGridPVN.Cells("4801", 2).Value = CDec(0)
894:    IGridPVN.Cells("4801", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
895:    IGridPVN.Cells("4801", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        'Izveido jaunu rindu
896:    IGridPVN.Rows.Add()
        ' The key is "4802", the visible number is "48²", and the ddl10 dropdown value is "48.2".
        ' All three refer to this same row.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "4802"
897:    IGridPVN.Cells("4802", 0).Value = "Citās valstīs veiktie darījumi"
898:    IGridPVN.Cells("4802", 1).Value = "48²"
899:    IGridPVN.Cells("4802", 2).Value = CDec(0)
900:    IGridPVN.Cells("4802", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
901:    IGridPVN.Cells("4802", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '49.Rinda
908:    IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "49"
909:    IGridPVN.Cells("49", 0).Value = "Ar PVN neapliekamie darījumi"
910:    IGridPVN.Cells("49", 1).Value = "49"
920:    IGridPVN.Cells("49", 2).Value = CDec(0)
930:    IGridPVN.Cells("49", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
940:    IGridPVN.Cells("49", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '50. Rinda
949:    IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "50"
950:    IGridPVN.Cells("50", 0).Value = "No ES dalībvalstīm saņemtās preces un pakalpojumi (standartlikme)"
960:    IGridPVN.Cells("50", 1).Value = "50"
970:    IGridPVN.Cells("50", 2).Value = CDec(0)
980:    IGridPVN.Cells("50", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
990:    IGridPVN.Cells("50", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '51.Rinda
999:    IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "51"
1000:   IGridPVN.Cells("51", 0).Value = "No ES dalībvalstīm saņemtās preces (samazināta likme 12 %)"
1010:   IGridPVN.Cells("51", 1).Value = "51"
1020:   IGridPVN.Cells("51", 2).Value = CDec(0)
1030:   IGridPVN.Cells("51", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
1031:   IGridPVN.Cells("51", 6).BackColor = IGridPVN.GridLines.Horizontal.Color

1050:   '59.Rinda
1059:   IGridPVN.Rows.Add()
        ' Section heading for the calculated VAT. It has no row number and no value cell, and all
        ' three amount columns are shaded. Code that walks the rows by number must skip it.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "AprPVN"
1060:   IGridPVN.Cells("AprPVN", 0).Value = "APRĒĶINĀTAIS PVN (euro):"
1070:   IGridPVN.Cells("AprPVN", 0).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1080:   IGridPVN.Cells("AprPVN", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1090:   IGridPVN.Cells("AprPVN", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
1100:   IGridPVN.Cells("AprPVN", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '52.Rinda
1109:   IGridPVN.Rows.Add()
        ' From here to 56' the row number goes in column 5 and the value in column 6, the (S)
        ' side. Columns 2 and 4 are shaded because they are not used on these rows.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "52"
1110:   IGridPVN.Cells("52", 0).Value = "Ar PVN standartlikmi apliekamiem darījumiem"
1120:   IGridPVN.Cells("52", 5).Value = "52"
1130:   IGridPVN.Cells("52", 6).Value = CDec(0)
1140:   IGridPVN.Cells("52", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1150:   IGridPVN.Cells("52", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
        '53.Rinda
1159:   IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "53"
1160:   IGridPVN.Cells("53", 0).Value = "Ar PVN samazināto likmi 12 % apliekamiem darījumiem"
1170:   IGridPVN.Cells("53", 5).Value = "53"
1180:   IGridPVN.Cells("53", 6).Value = CDec(0)
1190:   IGridPVN.Cells("53", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1200:   IGridPVN.Cells("53", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
        '54.Rinda
1209:   IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "54"
1210:   IGridPVN.Cells("54", 0).Value = "Par saņemtajiem pakalpojumiem"
1220:   IGridPVN.Cells("54", 5).Value = "54"
1230:   IGridPVN.Cells("54", 6).Value = CDec(0)
1240:   IGridPVN.Cells("54", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1250:   IGridPVN.Cells("54", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
        '55.Rinda
1259:   IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "55"
1260:   IGridPVN.Cells("55", 0).Value = "Ar PVN standartlikmi apliekamām precēm un pakalp., kas saņemti no ES dalībvalstīm"
1270:   IGridPVN.Cells("55", 5).Value = "55"
1280:   IGridPVN.Cells("55", 6).Value = CDec(0)
1290:   IGridPVN.Cells("55", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1300:   IGridPVN.Cells("55", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
        '56.Rinda
1309:   IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "56"
1310:   IGridPVN.Cells("56", 0).Value = "Ar PVN samazināto likmi 12 % apliekamām precēm, kas saņemtas no ES dalībvalstīm"
1320:   IGridPVN.Cells("56", 5).Value = "56"
1330:   IGridPVN.Cells("56", 6).Value = CDec(0)
1340:   IGridPVN.Cells("56", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1350:   IGridPVN.Cells("56", 4).BackColor = IGridPVN.GridLines.Horizontal.Color
1360:   '60.Rinda
1369:   IGridPVN.Rows.Add()
        ' Bold total for the input VAT. From this row to 66 the number goes in column 3 and the
        ' value in column 4, the (P) side. Column 6 is shaded.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "60"
1370:   IGridPVN.Cells("60", 0).Value = "PVN SUMMA PAR SAŅEMTAJĀM PRECĒM UN PAKALPOJUMIEM (euro), no tās:"
1380:   IGridPVN.Cells("60", 0).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1390:   IGridPVN.Cells("60", 4).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1400:   IGridPVN.Cells("60", 3).Value = "60"
1410:   IGridPVN.Cells("60", 4).Value = CDec(0)
1420:   IGridPVN.Cells("60", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1430:   IGridPVN.Cells("60", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '61.Rinda
1439:   IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "61"
1440:   IGridPVN.Cells("61", 0).Value = "Par importētajām precēm"
1450:   IGridPVN.Cells("61", 3).Value = "61"
1460:   IGridPVN.Cells("61", 4).Value = CDec(0)
1470:   IGridPVN.Cells("61", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1480:   IGridPVN.Cells("61", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '62.Rinda
1489:   IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "62"
1490:   IGridPVN.Cells("62", 0).Value = "Par precēm un pakalpojumiem iekšzemē"
1500:   IGridPVN.Cells("62", 3).Value = "62"
1510:   IGridPVN.Cells("62", 4).Value = CDec(0)
1520:   IGridPVN.Cells("62", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1530:   IGridPVN.Cells("62", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '63.Rinda
1539:   IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "63"
1540:   IGridPVN.Cells("63", 0).Value = "Aprēķinātā PVN summa saskaņā ar lik.92.panta 1.daļas 4.punktu(izņemot 64.r.)"
1550:   IGridPVN.Cells("63", 3).Value = "63"
1560:   IGridPVN.Cells("63", 4).Value = CDec(0)
1570:   IGridPVN.Cells("63", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1580:   IGridPVN.Cells("63", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '64.Rinda
1589:   IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "64"
1590:   IGridPVN.Cells("64", 0).Value = "Aprēķinātā PVN summa par precēm un pakalpojumiem, kas saņemti no ES dalībvalstīm"
1600:   IGridPVN.Cells("64", 3).Value = "64"
1610:   IGridPVN.Cells("64", 4).Value = CDec(0)
1620:   IGridPVN.Cells("64", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1630:   IGridPVN.Cells("64", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '65.Rinda
1639:   IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "65"
1640:   IGridPVN.Cells("65", 0).Value = "Lauksaimniekiem izmaksātā kompensācija"
1650:   IGridPVN.Cells("65", 3).Value = "65"
1660:   IGridPVN.Cells("65", 4).Value = CDec(0)
1670:   IGridPVN.Cells("65", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1680:   IGridPVN.Cells("65", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '66.Rinda
1689:   IGridPVN.Rows.Add()
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "66"
1690:   IGridPVN.Cells("66", 0).Value = "PVN summa, kas nav atskaitāma kā priekšnodoklis"
1700:   IGridPVN.Cells("66", 3).Value = "66"
1710:   IGridPVN.Cells("66", 4).Value = CDec(0)
1720:   IGridPVN.Cells("66", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
1730:   IGridPVN.Cells("66", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '67. (57). Rinda
1739:   IGridPVN.Rows.Add()
        ' This is the only row that carries two values. Row 67 goes in columns 3/4 on the (P)
        ' side, and row 57 goes in columns 5/6 on the (S) side. The combined key "67-57" is the
        ' only way to reach either cell. Only column 2 is shaded here, because both other amount
        ' columns are in use.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "67-57"
1740:   IGridPVN.Cells("67-57", 0).Value = "Korekcijas(iepr.aprēķ.nod.samazinājums un atskait.priekšn.samazinājums)"
1750:   IGridPVN.Cells("67-57", 3).Value = "67"
1760:   IGridPVN.Cells("67-57", 4).Value = CDec(0)
1770:   IGridPVN.Cells("67-57", 5).Value = "57"
1780:   IGridPVN.Cells("67-57", 6).Value = CDec(0)
1790:   IGridPVN.Cells("67-57", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
        'Kopsummas (P) un (S) rinda
1859:   IGridPVN.Rows.Add()
        ' Both totals sit on one row: (P) in column 4 and (S) in column 6. Column 2 is shaded.
        ' Rows 70 and 80 below are labelled as depending on which of these two is larger.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "P-S"
1860:   IGridPVN.Cells("P-S", 0).Value = "KOPSUMMA(atskaitāmais priekšnodoklis un aprēķinātais nodoklis)"
1870:   IGridPVN.Cells("P-S", 0).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1880:   IGridPVN.Cells("P-S", 3).Value = "(P)"
1890:   IGridPVN.Cells("P-S", 5).Value = "(S)"
1900:   IGridPVN.Cells("P-S", 4).Value = CDec(0)
1910:   IGridPVN.Cells("P-S", 4).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1920:   IGridPVN.Cells("P-S", 6).Value = CDec(0)
1930:   IGridPVN.Cells("P-S", 6).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1940:   IGridPVN.Cells("P-S", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
        '70.Rindas uzbūves veidošana.Statusa ("Budžetā maksājamais nodoklis vai uz nākamo taksācijas periodu pārskaitāmais nodoklis") veida noteikšana-
        'Statusa veids nosaka deklarācijas lapas "kreisās daļas"/"labās daļās" izskatu un kļūdu signalizēšanu saistībā ar deklarācijas lapas labās un kreisās daļas summu sakritību, kā arī deklarācijas lapu sekciju (A, B) un pārskata lapas savstarpēju datu sakritību.Atkarībā no tā, kurā formas laukā ir ievadīts skaitlis, tiek atkļūdotas un saskaitītas deklarācijas lapā aktīvās summas.
1949:   IGridPVN.Rows.Add()
        ' Per its label, this row applies only when P > S. For example, P = 800.00 and S = 500.00
        ' leads to 300.00 here, with row 80 left at 0. The value sits on the (P) side in column 4.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "70"
1950:   IGridPVN.Cells("70", 0).Value = "No budžeta atm.nod.summa vai uz nāk.taks.periodu att.nod.summa, ja P>S"
1960:   IGridPVN.Cells("70", 3).Value = "70"
1970:   IGridPVN.Cells("70", 4).Value = CDec(0)
1980:   IGridPVN.Cells("70", 4).Font = New Font(IGridPVN.Font, FontStyle.Bold)
1990:   IGridPVN.Cells("70", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
2000:   IGridPVN.Cells("70", 6).BackColor = IGridPVN.GridLines.Horizontal.Color
        '80.Rinda
2009:   IGridPVN.Rows.Add()
        ' Per its label, this row applies only when P < S. For example, P = 500.00 and S = 800.00
        ' leads to 300.00 here. The value sits on the (S) side in column 6. This is the last
        ' declaration row. The AutoWidth and AutoHeight calls that follow size the grid to the
        ' texts entered so far, so rows added after them would not be measured.
        IGridPVN.Rows(IGridPVN.Rows.Count - 1).Key = "80"
2010:   IGridPVN.Cells("80", 0).Value = "Budžetā maksājamā nodokļa summa, ja P<S"
2020:   IGridPVN.Cells("80", 5).Value = "80"
2030:   IGridPVN.Cells("80", 6).Value = CDec(0)
2040:   IGridPVN.Cells("80", 6).Font = New Font(IGridPVN.Font, FontStyle.Bold)
2050:   IGridPVN.Cells("80", 2).BackColor = IGridPVN.GridLines.Horizontal.Color
2060:   IGridPVN.Cells("80", 4).BackColor = IGridPVN.GridLines.Horizontal.Color

        'Režģa kolonnu platuma automātiska korekcija atkarībā no režģa kolonnu datu lieluma.
2070:   IGridPVN.Cols.AutoWidth()
2080:   IGridPVN.Rows.AutoHeight()

        '                                     Lapas 2 2.tabulas: "Darījumu partnerītes uzbūves veidošana
3000:   Text1.Text = "150"

        '                                 PVN darījumu lapas I daļas (1. un 2.tabula) saskarnes kolonnu uzbūves veidošana
        'Norāda PVN darījumu lapā I daļu pārskata datu režģa tabulas kolonnu tekstu virsrakstus
3100:   IGridPVN1I.Rows.Clear() 'Notīra režģi
3101:   IGridPVN1I.Cols.Clear()
3110:   IGridPVN1I.ReadOnly = False 'Režģis ir rediģēšanas režīmā.
3120:   IGridPVN1I.SelectionMode = iGSelectionMode.MultiSimple
        'Creates the columns
3130:   IGridPVN1I.Cols.Add("1", "Darījuma partneris") 'Pievieno režģim kolonnu "1"
3140:   IGridPVN1I.Cols.Add("2", "PVN numurs")
3150:   IGridPVN1I.Cols.Add("DarVeids", "Darījuma veids")
3160:   IGridPVN1I.Cols.Add("Summa", "Vērtība bez PVN, " & Sistēmdati.BilancesValutaKods)
3165:   IGridPVN1I.Cols.Add("PVN", "PVN, " & Sistēmdati.BilancesValutaKods)
3170:   IGridPVN1I.Cols.Add("6", "Dok.veids")
3190:   IGridPVN1I.Cols.Add("7", "Numurs")
3200:   IGridPVN1I.Cols.Add("8", "Datums")
3201:   IGridPVN1I.Cols.Add("PersonalID", "PersonalID")
3202:   IGridPVN1I.Cols("PersonalID").Visible = False
3210:   IGridPVN1I.Cols("Summa").CellStyle.TextAlign = iGContentAlignment.MiddleRight 'Teksts un skaitļi kolonnā tiek līdzināti pa labi.
3220:   IGridPVN1I.Cols("Summa").CellStyle.FormatString = "{0:0.00}" 'Kolonnas skaitļi tiek attēloti ar 2 cipariem aiz komata.
3230:   IGridPVN1I.Cols("PVN").CellStyle.TextAlign = iGContentAlignment.MiddleRight 'Teksts un skaitļi kolonnā tiek līdzināti pa labi.
3240:   IGridPVN1I.Cols("PVN").CellStyle.FormatString = "{0:0.00}" 'Kolonnas skaitļi tiek attēloti ar 2 cipariem aiz komata.
3250:   IGridPVN1I.Cols("8").CellStyle.FormatString = "{0:dd.MM.yyyy}"
3260:   IGridPVN1I.Footer.Visible = True
3261:   IGridPVN1I.Footer.Cells(0, "2").Value = "Kopā:"
3262:   IGridPVN1I.Footer.Cells(0, "Summa").AggregateFunction = iGAggregateFunction.Sum
3263:   IGridPVN1I.Footer.Cells(0, "PVN").AggregateFunction = iGAggregateFunction.Sum
3264:   IGridPVN1I.MarginAfterLastRow = 20

        'Norāda pārskata datu režģa tabulas dokumenta veida šūnas vērtību tipu - nolaižamo sarakstu un tā vērtības
3300:   Dim ddl6 As New iGDropDownList
3320:   ddl6.Items.Add(1, "1-Nodokļa rēķins")
3330:   ddl6.Items.Add(2, "2-Kases čeks vai kvīts")
3340:   ddl6.Items.Add(3, "3-Bezskaidras naudas maks.dok.")
3350:   ddl6.Items.Add(4, "4-Kredītrēķins")
3360:   ddl6.Items.Add(5, "5-Cits")
3370:   ddl6.Items.Add(6, "6-Muitas deklarācija")
3410:   ddl6.AutoWidth = True
3420:   ddl6.MaxVisibleRowCount = 10
3430:   ddl6.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
3440:   ddl6.SearchAsType.MatchRule = iGMatchRule.StartsWith
3450:   IGridPVN1I.Cols("6").CellStyle.DropDownControl = ddl6
3460:   IGridPVN1I.Cols("6").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
3470:   IGridPVN1I.Cols("6").CellStyle.SingleClickEdit = iGBool.True 'Atstāj vienu peles klikšķi, atverot ievadīšanas režīmu rediģēšanas šūnā.
        'Norāda pārskata datu režģa tabulas darījuma veida šūnas vērtību tipu - nolaižamo sarakstu un tā vērtības
3500:   Dim ddl7 As New iGDropDownList
3510:   ddl7.Items.Add("I", "I-Imports")
3520:   ddl7.Items.Add("A", "A-Darījums ar reģ.nod.maksātāju(LR vai ES)")
3521:   ddl7.Items.Add("C", "C-Vieglo vieglo a/m iegāde un imports")
3530:   ddl7.Items.Add("N", "N-darījuma partnerim nav PVn reģ.nr.")
3540:   ddl7.Items.Add("K", "K-lauksaimniekam izmaksātā kompensācija")
3550:   ddl7.Items.Add("T", "T-darījumi zem 150 €")
3560:   ddl7.Items.Add("Z", "Z-zaudētie parādi")
3561:   ddl7.Items.Add("R1", "R1-darījumi ar kokmateriāliem")
3562:   ddl7.Items.Add("R2", "R2-darījumi ar metāllūžņiem")
3563:   ddl7.Items.Add("R3", "R3-darījumi par būvniecības p.")
3564:   ddl7.Items.Add("R4", "R4-darījumi ar elektr.ierīcēm")
3565:   ddl7.Items.Add("R5", "R5-darījumi ar graudaugiem")
3566:   ddl7.Items.Add("R6", "R6-darījumi ar neapstrād.dārgmetāliem")
3567:   ddl7.Items.Add("R7", "R7-darījumi ar metālizstrādajumiem")
3568:   ddl7.Items.Add("R8", "R8-darījumi ar sadzīves el.iekārtām")
3569:   ddl7.Items.Add("R9", "R9-darījumi ar būvizstrādājumu piegāde")
3570:   ddl7.Items.Add("V", "V-darījumi ar ar partneri dar.zem 150 €, kopējā virs 150 €")
3571:   ddl7.AutoWidth = True
3580:   ddl7.MaxVisibleRowCount = 18
3590:   ddl7.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
3600:   ddl7.SearchAsType.MatchRule = iGMatchRule.StartsWith
3610:   IGridPVN1I.Cols("DarVeids").CellStyle.DropDownControl = ddl7
3620:   IGridPVN1I.Cols("DarVeids").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
3630:   IGridPVN1I.Cols("DarVeids").CellStyle.SingleClickEdit = iGBool.True 'Atstāj vienu peles klikšķi, atverot ievadīšanas režīmu rediģēšanas šūnā.

4260:   Command2_Click(Command2, New System.EventArgs)

        '                                            "PVN pārskata 1.II datu režģa uzbūves veidošana

        '-Norāda PVN darījumu lapā II daļu pārskata datu režģa tabulas kolonnu tekstu virsrakstus (2.tabulā)
5000:   PaymentsGrid.Rows.Clear() 'Notīra režģi
5040:   PaymentsGrid.ReadOnly = False 'Režģis ir rediģēšanas režīmā.
5050:   PaymentsGrid.SelectionMode = iGSelectionMode.MultiSimple
        'Creates the columns
5100:   PaymentsGrid.Cols.Add("1", "Darījuma partneris") 'Pievieno režģim kolonnu "1"
5110:   PaymentsGrid.Cols.Add("2", "PVN numurs")
5111:   PaymentsGrid.Cols.Add("3", "K*")
5120:   PaymentsGrid.Cols.Add("4", "Vērtība, " & Sistēmdati.BilancesValutaKods)
5130:   PaymentsGrid.Cols.Add("5", "PVN, " & Sistēmdati.BilancesValutaKods)
5140:   PaymentsGrid.Cols.Add("6", "Summa valūtā")
5150:   PaymentsGrid.Cols.Add("7", "Val.kods")
5160:   PaymentsGrid.Cols.Add("8", "Numurs")
5170:   PaymentsGrid.Cols.Add("9", "Datums")
5178:   PaymentsGrid.Cols("3").MinWidth = 30 'Norāda "K" kolonnas minimālo platumu pikseļos = 30.
5180:   PaymentsGrid.Cols("4").CellStyle.TextAlign = iGContentAlignment.MiddleRight 'Teksts un skaitļi kolonnā tiek līdzināti pa labi.
5190:   PaymentsGrid.Cols("4").CellStyle.FormatString = "{0:0.00}" 'Kolonnas skaitļi tiek attēloti ar 2 cipariem aiz komata.
5200:   PaymentsGrid.Cols("5").CellStyle.TextAlign = iGContentAlignment.MiddleRight 'Teksts un skaitļi kolonnā tiek līdzināti pa labi.
5210:   PaymentsGrid.Cols("5").CellStyle.FormatString = "{0:0.00}" 'Kolonnas skaitļi tiek attēloti ar 2 cipariem aiz komata.
5220:   PaymentsGrid.Cols("6").CellStyle.TextAlign = iGContentAlignment.MiddleRight 'Teksts un skaitļi kolonnā tiek līdzināti pa labi.
5230:   PaymentsGrid.Cols("6").CellStyle.FormatString = "{0:0.00}" 'Kolonnas skaitļi tiek attēloti ar 2 cipariem aiz komata.
5240:   PaymentsGrid.Cols("9").CellStyle.FormatString = "{0:dd.MM.yyyy}"
        'Datu rodināšana un formatēšana papildu apakšējā datu režģa kopsavilkumā.
5260:   PaymentsGrid.Footer.Visible = True
5261:   PaymentsGrid.Footer.Cells(0, "2").Value = "Kopā:"
5262:   PaymentsGrid.Footer.Cells(0, "4").AggregateFunction = iGAggregateFunction.Sum
5263:   PaymentsGrid.Footer.Cells(0, "5").AggregateFunction = iGAggregateFunction.Sum
5264:   PaymentsGrid.Footer.Cells(0, "6").AggregateFunction = iGAggregateFunction.Sum
5265:   PaymentsGrid.MarginAfterLastRow = 20
        'Norāda pārskata datu režģa tabulas pakalpojumus vai preces apzīmējošās šūnas "K" vērtību tipu - nolaižamo sarakstu un tā vērtības.
5500:   Dim ddl8 As New iGDropDownList
5510:   ddl8.Items.Add("P", "P-Pakalpojumi")
5520:   ddl8.Items.Add("G", "G-Preces")
5530:   ddl8.Items.Add("C", "C-preču saņemšana saskaņā ar likuma 9.p.3.daļu")
5570:   ddl8.AutoWidth = True
5580:   ddl8.MaxVisibleRowCount = 10
5590:   ddl8.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
5600:   ddl8.SearchAsType.MatchRule = iGMatchRule.StartsWith
5610:   PaymentsGrid.Cols("3").CellStyle.DropDownControl = ddl8
5620:   PaymentsGrid.Cols("3").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
5630:   PaymentsGrid.Cols("3").CellStyle.SingleClickEdit = iGBool.True 'Atstāj vienu peles klikšķi, atverot ievadīšanas režīmu rediģēšanas šūnā.

5950:   Button4_Click(Button4, New System.EventArgs)

        '                                   PVN pārskata III daļas (3. tabula)  datu aizpildīšanas režģa uzbūves veidošana

6000:   TextBox4.Text = "150"

        '                                 PVN darījumu lapas III daļas (3. tabulas) saskarnes kolonnu uzbūves veidošana
        'Norāda PVN darījumu lapā III daļas pārskata datu režģa tabulas kolonnu tekstu virsrakstus
6100:   PersonalIncomeGrid.Rows.Clear() 'Notīra režģi
6101:   PersonalIncomeGrid.Cols.Clear()
6110:   PersonalIncomeGrid.ReadOnly = False 'Režģis ir rediģēšanas režīmā.
6120:   PersonalIncomeGrid.SelectionMode = iGSelectionMode.MultiSimple
        'Creates the columns
6130:   PersonalIncomeGrid.Cols.Add("1", "Darījuma partneris") 'Pievieno režģim kolonnu "1"
6140:   PersonalIncomeGrid.Cols.Add("2", "PVN numurs")
6150:   PersonalIncomeGrid.Cols.Add("3", "PVn dekl.r.nr.")
6160:   PersonalIncomeGrid.Cols.Add("Summa", "Vērtība bez PVN, " & Sistēmdati.BilancesValutaKods)
6165:   PersonalIncomeGrid.Cols.Add("PVN", "PVN, " & Sistēmdati.BilancesValutaKods)
6170:   PersonalIncomeGrid.Cols.Add("6", "Dok.veids")
6190:   PersonalIncomeGrid.Cols.Add("7", "Numurs")
6200:   PersonalIncomeGrid.Cols.Add("8", "Datums")
6211:   PersonalIncomeGrid.Cols.Add("PersonalID", "PersonalID")
6212:   PersonalIncomeGrid.Cols("PersonalID").Visible = False
6215:   PersonalIncomeGrid.Cols("Summa").CellStyle.TextAlign = iGContentAlignment.MiddleRight 'Teksts un skaitļi kolonnā tiek līdzināti pa labi.
6220:   PersonalIncomeGrid.Cols("Summa").CellStyle.FormatString = "{0:0.00}" 'Kolonnas skaitļi tiek attēloti ar 2 cipariem aiz komata.
6230:   PersonalIncomeGrid.Cols("PVN").CellStyle.TextAlign = iGContentAlignment.MiddleRight 'Teksts un skaitļi kolonnā tiek līdzināti pa labi.
6240:   PersonalIncomeGrid.Cols("PVN").CellStyle.FormatString = "{0:0.00}" 'Kolonnas skaitļi tiek attēloti ar 2 cipariem aiz komata.
6250:   PersonalIncomeGrid.Cols("8").CellStyle.FormatString = "{0:dd.MM.yyyy}"
6260:   PersonalIncomeGrid.Footer.Visible = True
6261:   PersonalIncomeGrid.Footer.Cells(0, "2").Value = "Kopā:"
6262:   PersonalIncomeGrid.Footer.Cells(0, "Summa").AggregateFunction = iGAggregateFunction.Sum
6263:   PersonalIncomeGrid.Footer.Cells(0, "PVN").AggregateFunction = iGAggregateFunction.Sum
6265:   PersonalIncomeGrid.MarginAfterLastRow = 20

6300:   Dim ddl9 As New iGDropDownList
6320:   ddl9.Items.Add("1", "1-Nodokļa rēķins")
6330:   ddl9.Items.Add("2", "2-Kases čeks vai kvīts")
6340:   ddl9.Items.Add("3", "3-Bezskaidras naudas maks.dok.")
6350:   ddl9.Items.Add("4", "4-Kredītrēķins")
6360:   ddl9.Items.Add("5", "5-Cits")
6370:   ddl9.Items.Add("T", "T-Darījumi zem 150 €")
6380:   ddl9.Items.Add("X", "X-Atsevišķi neuzrād.darījumi no 150 €")
6381:   ddl9.Items.Add("V", "V-darījumi ar 1 partneri zem 150 €, summa virs 150 €")
6410:   ddl9.AutoWidth = True
6420:   ddl9.MaxVisibleRowCount = 10
6430:   ddl9.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
6440:   ddl9.SearchAsType.MatchRule = iGMatchRule.StartsWith
6450:   PersonalIncomeGrid.Cols("6").CellStyle.DropDownControl = ddl9
6460:   PersonalIncomeGrid.Cols("6").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
6470:   PersonalIncomeGrid.Cols("6").CellStyle.SingleClickEdit = iGBool.True 'Atstāj vienu peles klikšķi, atverot ievadīšanas režīmu rediģēšanas šūnā.

        'Norāda PVN deklarācijas rindas numura šūnas vērtību tipu - nolaižamo sarakstu un tā vērtības.
6500:   Dim ddl10 As New iGDropDownList
6520:   ddl10.Items.Add("41", "41")
6521:   ddl10.Items.Add("41.1", "41.1")
6530:   ddl10.Items.Add("42", "42")
6531:   ddl10.Items.Add("42.1", "42.1")
6540:   ddl10.Items.Add("43", "43")
6550:   ddl10.Items.Add("44", "44")
6590:   ddl10.Items.Add("48.2", "48.2")
6610:   ddl10.AutoWidth = True
6620:   ddl10.MaxVisibleRowCount = 10
6630:   ddl10.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
6640:   ddl10.SearchAsType.MatchRule = iGMatchRule.StartsWith
6650:   PersonalIncomeGrid.Cols("3").CellStyle.DropDownControl = ddl10
6660:   PersonalIncomeGrid.Cols("3").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
6670:   PersonalIncomeGrid.Cols("3").CellStyle.SingleClickEdit = iGBool.True 'Atstāj vienu peles klikšķi, atverot ievadīšanas režīmu rediģēšanas šūnā.

        'Dati tiek atlasīti un ielādēti PVN darījumu pārskata 3. tabulas datu aizpildīšanā.
6760:   Button2_Click(Button2, New System.EventArgs)

        '                                   PVN pārskata IV daļas (4. tabula)  datu aizpildīšanās režģa uzbūves veidošana

7100:   IGridPVN2.Rows.Clear() 'Notīra režģi
7101:   IGridPVN2.Cols.Clear()
7110:   IGridPVN2.ReadOnly = False 'Režģis ir rediģēšanas režīmā.
7120:   IGridPVN2.SelectionMode = iGSelectionMode.MultiSimple
        'Creates the columns
7121:   IGridPVN2.Cols.Add("Klients", "Klients") 'Pievieno režģim kolonnu "Klients"
7130:   IGridPVN2.Cols.Add("ValstsKods", "Valsts kods")
7140:   IGridPVN2.Cols.Add("PVNNr", "Darījuma p. PVN reģ.numurs")
7160:   IGridPVN2.Cols.Add("Summa", "Preču piegādes vai pakalpojumu summa, " & Sistēmdati.BilancesValutaKods)
7170:   IGridPVN2.Cols.Add("K", "K")
7210:   IGridPVN2.Cols("Summa").CellStyle.TextAlign = iGContentAlignment.MiddleRight 'Teksts un skaitļi kolonnā tiek līdzināti pa labi.
7220:   IGridPVN2.Cols("Summa").CellStyle.FormatString = "{0:0.00}" 'Kolonnas skaitļi tiek attēloti ar 2 cipariem aiz komata.
7260:   IGridPVN2.Footer.Visible = True
7261:   IGridPVN2.Footer.Cells(0, "PVNNr").Value = "Kopā:"
7262:   IGridPVN2.Footer.Cells(0, "Summa").AggregateFunction = iGAggregateFunction.Sum
7265:   IGridPVN2.MarginAfterLastRow = 20
        'Norāda pārskata datu režģa tabulas pakalpojumus vai preces apzīmējošās šūnas "K" vērtību tipus - nolaižamo sarakstu un tā vērtības.
7500:   Dim ddl11 As New iGDropDownList
7520:   ddl11.Items.Add("S", "S - likuma 16.p. 4.daļā minētie darījumi")
7521:   ddl11.Items.Add("P", "P - pakalpojumi, kas sniegti citās ES dalībvalstīs reģ. apliek.personām")
7530:   ddl11.Items.Add("G", "G - preces, kas piegādātas citās ES dalībvalstīs reģ. apliek. personām")
7531:   ddl11.Items.Add("C", "C - preču piegāde saskaņā ar likuma 45.p. 5.daļu")
7610:   ddl11.AutoWidth = True
7620:   ddl11.MaxVisibleRowCount = 10
7630:   ddl11.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
7640:   ddl11.SearchAsType.MatchRule = iGMatchRule.StartsWith
7650:   IGridPVN2.Cols("K").CellStyle.DropDownControl = ddl11
7660:   IGridPVN2.Cols("K").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
7670:   IGridPVN2.Cols("K").CellStyle.SingleClickEdit = iGBool.True 'Atstāj vienu peles klikšķi, atverot ievadīšanas režīmu rediģēšanas šūnā.
8270:   Button6_Click(Button6, New System.EventArgs)
        '                                   PVN 5 (R1 - R4) režģa uzbūves veidošana
8300:   IGridPVN5.Rows.Clear()
8301:   IGridPVN5.Cols.Clear()
8310:   IGridPVN5.Cols.Add("1", "Rinda")
8320:   IGridPVN5.Cols.Add("Summa", "Summa, " & Sistēmdati.BilancesValutaKods)
8330:   IGridPVN5.Cols("1").CellStyle.ReadOnly = iGBool.True
8340:   IGridPVN5.Cols("Summa").CellStyle.TextAlign = iGContentAlignment.MiddleRight
8350:   IGridPVN5.Cols("Summa").CellStyle.FormatString = "{0:0.00}"
8360:   For i = 1 To 4
8370:       IGridPVN5.Rows.Add()
8380:       IGridPVN5.Cells(i - 1, "1").Value = "R" & i
8390:       IGridPVN5.Cells(i - 1, "Summa").Value = 0D
8400:   Next i
8410:   IGridPVN5.Cols.AutoWidth()
9000:   Exit Sub
' Erl reports the numeric label of the last labelled line passed before the error, so the labels
' (10, 80, 100 … 8270) are what Kluda shows as the failure location. Lines without a label report
' the label before them. Renumbering or removing labels changes what gets reported. There is no
' Resume, so after Err.Clear the method simply ends: grids and loaders after the failing step stay
' unbuilt or unrun, and the window opens with whatever was already set up.
ErrorHandler:
9030:   Call Kluda("frmpvn07", "VatReportForm_Load", Erl, Err.Number, Err.Source, Err.Description) 'Kļūdas paziņojums.
9040:   Err.Clear()
    End Sub
End Class
