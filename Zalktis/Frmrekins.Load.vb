' Sets up the invoice form when it first loads: it resets the shared state for a new document,
' sizes the window, and builds the line-item grid IGrid1 and the four-row totals grid IGrid2 with
' their drop-down editors. Lookup lists are read through one OleDbCommand whose text is swapped
' between queries, and through two DAL helpers that return DataTables. One account drop-down, c5,
' is filled once and attached to the debit and credit columns of IGrid1 and to single cells of
' IGrid2, so both grids offer the same accounts. Combo boxes get either fixed entries or values
' taken from configuration keys. Setup ends by clicking Command2 from code, and any exception is
' logged instead of being shown.
Imports Zalktis.Zalktis_Konstantes.RēķinaRindu_Tips
Imports Zalktis.Zalktis_Konstantes.RēķinaRindu_Apraksts
Imports VB = Microsoft.VisualBasic
Imports System.Globalization
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_DB

Partial Friend Class Frmrekins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Payment-method list. Load clears it, inserts exactly two entries at fixed positions (index 0
    ''' "ar pārskaitījumu", index 1 "skaidrā naudā") and selects index 0.
    ''' </summary>
    Public WithEvents cb_ApmaksasKartiba As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Tab control. Load sets SelectedIndex to 0, so the form always opens on the first tab.
    ''' </summary>
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Currency list. Load first adds the balance-currency key value, then every Kods from Nauda
    ''' ordered by code. The balance currency therefore sits at index 0 only while Sorted is False,
    ''' and Load shows a message box if it is True. Text is then set to Sistēmdati.BilancesValuta,
    ''' which selects that entry when the text matches.
    ''' </summary>
    Public WithEvents cb_CurrencyCode As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Print-template list. Load inserts eleven names at indices 0 to 10 in a fixed order and
    ''' selects index 0, "Rēķins".
    ''' </summary>
    Public WithEvents cb_PrintTemplate As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Serial-number list. It holds one entry per distinct Rezerve1 value (through GROUP BY) among
    ''' Hrono rows dated in the current calendar year, sorted ascending. The year comes from the
    ''' local clock when the form loads.
    ''' </summary>
    Public WithEvents cb_Serial As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Invoice-type selector bound to an in-memory table. SelectedValue yields 8 or 9, and the text
    ''' is shown to the user. Load also sets gramatojtips to 8, the same ID as the first row
    ''' selected here.
    ''' </summary>
    Public WithEvents cb_InvoiceTips As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Status label. Load sets it to "Jauns" when the form opens.
    ''' </summary>
    Public WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Project selector bound to Projekts. Its value is ProjektsID and its text is "Kods -
    ''' Nosaukums". It is editable with suggest-append autocomplete and starts with nothing
    ''' selected.
    ''' </summary>
    Public WithEvents cb_Project As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Runs once when the form opens, in an order that matters. IGrid1 columns are added before any
    ''' CellStyle is looked up by key. c5 is filled before it is attached to any cell. IGrid2 gets
    ''' four rows before cells 0 to 3 are addressed. Along the way, btn_spec is shown only when both
    ''' licence files exist in the application folder, the window is grown to logaPlatums by
    ''' LogaAugstums when it is in Normal state, and DateTimePicker2 is left unchecked.
    ''' </summary>
    Private Sub Frmrekins_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' One Try covers the whole setup. A failure at any step skips every later step, including
        ' the Command2 click, and the form still opens with whatever was built before the failure.
        Try

            ' Reused for two purposes. It first holds the ORDER BY column for the Prece query
            ' (Nosaukums, PreceID or ID for config values 0, 1, 2). Later it holds the complete
            ' SQL text for the project query.
            Dim secība As String
            ' A single reader variable is reused for every query on the shared command. Each
            ' reader is closed before the next ExecuteReader runs.
            Dim dbDatu_Lasītājs As OleDb.OleDbDataReader

20:             gramatojtips = 8
30:             hronoidentifikācija = -1
31:             JauninatKlientuSarakstu = True

40:             Label5.Text = "Jauns"

41:             secība = ""
42:             If Zalktis_Citi.Dažādi.ExistFile(My.Application.Info.DirectoryPath & "\zalktislicence.doc") And Zalktis_Citi.Dažādi.ExistFile(My.Application.Info.DirectoryPath & "\welvadexlicence.doc") Then
43:                 btn_spec.Visible = True
44:
            Else
45:                 btn_spec.Visible = False
46:
            End If

50:             Using komanda As New OleDb.OleDbCommand("", DBcnn)
51:
60:                 Cursor.Current = Cursors.WaitCursor

11:                 If Me.WindowState = FormWindowState.Normal And Me.Width < logaPlatums Then Me.Width = logaPlatums
12:                 If Me.WindowState = FormWindowState.Normal And Me.Height < LogaAugstums Then Me.Height = LogaAugstums

80:                 DateTimePicker1.Value = System.DateTime.Now
81:                 DateTimePicker2.Value = System.DateTime.Now
82:                 DateTimePicker2.Checked = False

91:                 SSTab1.SelectedIndex = 0

99:                 IGrid1.Rows.Clear()
105:                IGrid1.Cols.Add("Kods", "Kods", 80)
106:                IGrid1.Cols.Add("Nosaukums", "Nosaukums", 150)
107:                IGrid1.Cols.Add("Vieniba", "Vienība")
108:                IGrid1.Cols.Add("Daudzums", "Daudzums")
109:                IGrid1.Cols.Add("Cena", "Cena")
110:                IGrid1.Cols.Add("Summa", "Summa")
111:                IGrid1.Cols.Add("Atlaide", "Atlaide")
112:                IGrid1.Cols.Add("SummaVAL", "Summa")
113:                IGrid1.Cols.Add("SummaBIL", "Summa," & Sistēmdati.BilancesValuta)
114:                IGrid1.Cols.Add("Debets", "Debets")
115:                IGrid1.Cols.Add("Kredits", "Kredīts")

130:                IGrid1.Cols("SummaBIL").CellStyle.ReadOnly = iGBool.iGBTrue

134:                CType(IGrid1.Cols("Debets").CellStyle, iGStyleBase).BackColor = Drawing.Color.Lime
135:                CType(IGrid1.Cols("Kredits").CellStyle, iGStyleBase).BackColor = Drawing.Color.Lime

146:                CType(IGrid1.Cols("Daudzums").CellStyle, iGStyleBase).FormatString = "{0:0.####}"
147:                CType(IGrid1.Cols("Cena").CellStyle, iGStyleBase).FormatString = "{0:0.######}"
148:                CType(IGrid1.Cols("Summa").CellStyle, iGStyleBase).FormatString = "{0:0.00}"
149:                CType(IGrid1.Cols("Atlaide").CellStyle, iGStyleBase).FormatString = "{0:0}"
150:                CType(IGrid1.Cols("SummaVAL").CellStyle, iGStyleBase).FormatString = "{0:0.00}"
151:                CType(IGrid1.Cols("SummaBIL").CellStyle, iGStyleBase).FormatString = "{0:0.00}"

                'REKVIZĪTI
                'gatavojumu sērijas numuri
600:                komanda.CommandText = "SELECT Rezerve1 FROM Hrono WHERE YEAR(Datums) = " & CStr(VB.DateAndTime.Now.Year) & " GROUP BY Rezerve1 ORDER BY Rezerve1"
601:                dbDatu_Lasītājs = komanda.ExecuteReader()
610:                While dbDatu_Lasītājs.Read()
620:                    cb_Serial.Items.Add(Convert.ToString(dbDatu_Lasītājs.Item("Rezerve1")))
640:
                End While
650:                dbDatu_Lasītājs.Close()
                'maksas kartības
660:

                'pievieno debeta kontu saraksta kombo elementus
670:                Dim c5 As New TenTec.Windows.iGridLib.iGDropDownList()

700:                komanda.CommandText = "SELECT Konts, Nosaukums FROM Account WHERE Sinan =1 AND Tips = 0" & " AND Valuta = ? ORDER BY Konts"
                ' The only parameterised query here. OleDb binds "?" placeholders by position, so
                ' the "@Valuta" name does not matter, but the order in which parameters are added
                ' does. The value is the Bilancesvaluta key, so only accounts in the balance
                ' currency with Sinan = 1 and Tips = 0 reach c5.
                komanda.Parameters.AddWithValue("@Valuta", DatuIegūšana.GetAtslega("Bilancesvaluta"))
701:                dbDatu_Lasītājs = komanda.ExecuteReader()
                ' The Finally closes the reader even if a row fails to convert. For example, a
                ' null Konts or Nosaukums passed to CType(..., String) throws, and without the
                ' Finally the open reader would block the later queries on this command.
                Try
710:                While dbDatu_Lasītājs.Read()
711:                    c5.Items.Add(CType(dbDatu_Lasītājs.Item("Konts"), String), CType(dbDatu_Lasītājs.Item("Konts"), String) + " - " + CType(dbDatu_Lasītājs.Item("Nosaukums"), String))
750:
                End While
                Finally
760:                dbDatu_Lasītājs.Close()
                End Try
                ' Removes the parameter so that the following queries, which have no placeholders,
                ' do not carry it.
                komanda.Parameters.Clear()

770:                c5.AutoWidth = True
771:                c5.MaxVisibleRowCount = 15
772:                c5.SearchAsType.DropDownMode = iGSearchAsTypeMode.iGSearchAsTypeModeDropDown
773:                c5.SearchAsType.MatchRule = iGMatchRule.iGMRFromBeginning
774:                CType(IGrid1.Cols("Debets").CellStyle, iGStyleBase).DropDownControl = c5
775:                IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.White
776:                IGrid1.Cols("Debets").CellStyle.TypeFlags = iGCellTypeFlags.iGCellTypeFlagEditTextOnEnter Or iGCellTypeFlags.iGCellTypeFlagSearchAsType
777:                IGrid1.Cols("Debets").CellStyle.SingleClickEdit = iGBool.iGBTrue
778:                CType(IGrid1.Cols("Kredits").CellStyle, iGStyleBase).DropDownControl = c5
779:                IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.White
780:                IGrid1.Cols("Kredits").CellStyle.TypeFlags = iGCellTypeFlags.iGCellTypeFlagEditTextOnEnter Or iGCellTypeFlags.iGCellTypeFlagSearchAsType
781:                IGrid1.Cols("Kredits").CellStyle.SingleClickEdit = iGBool.iGBTrue

                'pievieno kodu un nosaukumu kombo elementus
782:                Dim nezināmsN As New TenTec.Windows.iGridLib.iGDropDownList()
790:                Dim VajKolona As Integer = Val(DatuIegūšana.GetAtslega("rekins-kartot-pakalpojumu-ievades-sarakstu"))
791:                If VajKolona = 0 Then
792:                    secība = "Nosaukums"
793:
                ElseIf VajKolona = 1 Then
794:                    secība = "PreceID"
795:
                ElseIf VajKolona = 2 Then
796:                    secība = "ID"
797:
                End If
810:                komanda.CommandText = "SELECT Nosaukums, ID FROM Prece WHERE PakPreGru = 2 OR PakPreGru = 3 ORDER BY " & secība
811:                dbDatu_Lasītājs = komanda.ExecuteReader()
820:                While dbDatu_Lasītājs.Read()
830:                    nezināmsN.Items.Add(CType(dbDatu_Lasītājs.Item("Nosaukums"), String))
850:
                End While
860:                dbDatu_Lasītājs.Close()

870:
881:                nezināmsN.MaxVisibleRowCount = 15
892:                nezināmsN.SearchAsType.DropDownMode = iGSearchAsTypeMode.iGSearchAsTypeModeDropDown
903:                nezināmsN.SearchAsType.MatchRule = iGMatchRule.iGMRFromBeginning
914:                CType(IGrid1.Cols("Nosaukums").CellStyle, iGStyleBase).DropDownControl = nezināmsN

925:                IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.White
936:
947:                IGrid1.Cols("Nosaukums").CellStyle.SingleClickEdit = iGBool.iGBTrue

                '----------------------------Vienības------------------------------
                Dim MerVien As String = "SELECT MervienibaLV FROM Units ORDER BY MervienibaLV"
                ' Units drop-down for the Vieniba column. Each item's value and text are the same
                ' unit name.
                Dim NezināmsVIE As New TenTec.Windows.iGridLib.iGDropDownList
                ' Loaded through the DAL helper, with the form name passed along, rather than
                ' through the shared command.
                Dim dt As DataTable = Zalktis_DAL.DBVistaDB.GetDTFromDBCode(Me.Name, MerVien)
                For Each dr As DataRow In dt.Rows
                    ' Convert.ToString turns a null MervienibaLV into an empty item instead of
                    ' throwing, unlike the CType conversions used for accounts and products.
                    NezināmsVIE.Items.Add(Convert.ToString(dr("MervienibaLV")))
                Next
                ' Same list behaviour as the other drop-downs: at most 15 visible rows, and
                ' search-as-type matches from the start of the text, so typing "ga" jumps to the
                ' first unit beginning with "ga".
                NezināmsVIE.AutoWidth = True
                NezināmsVIE.MaxVisibleRowCount = 15
                NezināmsVIE.SearchAsType.DropDownMode = iGSearchAsTypeMode.iGSearchAsTypeModeDropDown
                NezināmsVIE.SearchAsType.MatchRule = iGMatchRule.iGMRFromBeginning

                ' The Vieniba column's flags below omit iGCellTypeFlagSearchAsType, unlike the
                ' Debets and Kredits columns.
                CType(IGrid1.Cols("Vieniba").CellStyle, iGStyleBase).DropDownControl = NezināmsVIE
                ' SelCellsBackColorNoFocus is a grid-wide property, so each repeated assignment in
                ' this method only sets the same white again.
                IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.White
                IGrid1.Cols("Vieniba").CellStyle.TypeFlags = iGCellTypeFlags.iGCellTypeFlagEditTextOnEnter
                ' A single click starts editing, so the drop-down opens without a double click.
                IGrid1.Cols("Vieniba").CellStyle.SingleClickEdit = iGBool.iGBTrue
                '----------------------------Vienības------------------------------

1000:
                'PĀREJO UZ summēšanas grid
1010:               IGrid2.Rows.Clear()
1020:               IGrid2.Cols.Add("Postenis", "Posteņi")
1030:               IGrid2.Cols.Add("SummaVAL", "Vērtība,???")
1040:               IGrid2.Cols.Add("SummaBIL", "Vērtība,???")
1041:               IGrid2.Cols.Add("Debets", "Debets")
1042:               IGrid2.Cols.Add("Kredits", "Kredīts")

1045:               CType(IGrid2.Cols("SummaVAL").CellStyle, iGStyleBase).TextAlign = iGContentAlignment.iGContentAlignMiddleRight
1046:               CType(IGrid2.Cols("SummaVAL").CellStyle, iGStyleBase).FormatString = "{0:0.00}"
1047:               CType(IGrid2.Cols("SummaBIL").CellStyle, iGStyleBase).TextAlign = iGContentAlignment.iGContentAlignMiddleRight
1048:               CType(IGrid2.Cols("SummaBIL").CellStyle, iGStyleBase).FormatString = "{0:0.00}"

1049:               IGrid2.ShowControlsInAllCells = True
1050:               IGrid2.Rows.Count = 4
1060:               IGrid2.Header.AllowPress = False

1070:               Dim c6 As New TenTec.Windows.iGridLib.iGDropDownList
1080:
1090:               Dim PVNlikmju_skateīst As Integer = Val(DatuIegūšana.GetAtslega("PVNLikmjuSkaits"))
1100:               For i As Integer = 1 To PVNlikmju_skateīst
                    ' Adds one VAT-rate item per key PVNLikmes1 to PVNLikmesN, where N is
                    ' PVNLikmjuSkaits (Val gives 0 for non-numeric text, which skips the loop).
                    ' The value is parsed with the invariant culture, so "12.5" is read with a dot
                    ' regardless of system settings. For example, "12" gives value 12D and text
                    ' "12 % PVN". An empty or malformed key makes Decimal.Parse throw into the
                    ' outer Catch. A final item with value -1 is added after the loop. Cell 2 then
                    ' takes the PVNlikme key, or 21D if that leaves it blank.
                    c6.Items.Add(Decimal.Parse(DatuIegūšana.GetAtslega("PVNLikmes" & i), CultureInfo.InvariantCulture), DatuIegūšana.GetAtslega("PVNLikmes" & i) & " % PVN")
                Next
1110:               c6.Items.Add(Decimal.MinusOne, " - % PVN")

1115:               c6.AutoWidth = True
1120:               c6.MaxVisibleRowCount = 15
1130:               c6.SearchAsType.DropDownMode = iGSearchAsTypeMode.iGSearchAsTypeModeDropDown
1140:               c6.SearchAsType.MatchRule = iGMatchRule.iGMRFromBeginning
1150:               IGrid2.Cells(2, "Postenis").DropDownControl = c6
1151:               IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1152:               IGrid2.Cells(2, "Postenis").TypeFlags = iGCellTypeFlags.iGCellTypeFlagEditTextOnEnter
1153:               IGrid2.Cells(2, "Postenis").SingleClickEdit = iGBool.iGBTrue

1200:               IGrid2.Cells(0, "Postenis").Value = "Uzcenojums/atlaide(+/-)"
1205:               IGrid2.Cells(1, "Postenis").Value = "Neto summa"
1210:               If Trim(DatuIegūšana.GetAtslega("PVNlikme")) <> "" Then IGrid2.Cells(2, "Postenis").Value = CDec(Val(DatuIegūšana.GetAtslega("PVNlikme")))

1220:               If IGrid2.Cells(2, "Postenis").Text = "" Then IGrid2.Cells(2, "Postenis").Value = 21D

1240:               IGrid2.Cells(3, "Postenis").Value = "Kopsumma"
1250:               IGrid2.Cols("Postenis").AutoWidth()

1330:               IGrid2.Cells(0, "SummaVAL").Value = Decimal.Zero
1340:               IGrid2.Cells(1, "SummaVAL").Value = Decimal.Zero
1350:               IGrid2.Cells(2, "SummaVAL").Value = Decimal.Zero
1360:               IGrid2.Cells(3, "SummaVAL").Value = Decimal.Zero

1361:               IGrid2.Cells(0, "SummaBIL").Value = Decimal.Zero
1362:               IGrid2.Cells(1, "SummaBIL").Value = Decimal.Zero
1363:               IGrid2.Cells(2, "SummaBIL").Value = Decimal.Zero
1364:               IGrid2.Cells(3, "SummaBIL").Value = Decimal.Zero

1365:               c5.AutoWidth = True
1366:               c5.MaxVisibleRowCount = 15
1367:               c5.SearchAsType.DropDownMode = iGSearchAsTypeMode.iGSearchAsTypeModeDropDown
1368:               c5.SearchAsType.MatchRule = iGMatchRule.iGMRFromBeginning
1369:               IGrid2.Cells(0, "Debets").DropDownControl = c5
1370:               IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1371:               IGrid2.Cells(0, "Debets").TypeFlags = iGCellTypeFlags.iGCellTypeFlagEditTextOnEnter Or iGCellTypeFlags.iGCellTypeFlagSearchAsType
1372:               IGrid2.Cells(0, "Debets").SingleClickEdit = iGBool.iGBTrue

1373:               IGrid2.Cells(2, "Debets").DropDownControl = c5
1374:               IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1375:               IGrid2.Cells(2, "Debets").TypeFlags = iGCellTypeFlags.iGCellTypeFlagEditTextOnEnter Or iGCellTypeFlags.iGCellTypeFlagSearchAsType
1376:               IGrid2.Cells(2, "Debets").SingleClickEdit = iGBool.iGBTrue

1377:               IGrid2.Cells(0, "Kredits").DropDownControl = c5
1378:               IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White

1379:               IGrid2.Cells(0, "Kredits").TypeFlags = iGCellTypeFlags.iGCellTypeFlagEditTextOnEnter Or iGCellTypeFlags.iGCellTypeFlagSearchAsType
1380:               IGrid2.Cells(0, "Kredits").SingleClickEdit = iGBool.iGBTrue
1381:               IGrid2.Cells(2, "Kredits").DropDownControl = c5
1382:               IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White

1383:               IGrid2.Cells(2, "Kredits").TypeFlags = iGCellTypeFlags.iGCellTypeFlagEditTextOnEnter Or iGCellTypeFlags.iGCellTypeFlagSearchAsType
1384:               IGrid2.Cells(2, "Kredits").SingleClickEdit = iGBool.iGBTrue

1386:               IGrid2.Cells(0, "Debets").BackColor = Drawing.Color.Lime
1387:               IGrid2.Cells(0, "Kredits").BackColor = Drawing.Color.Lime
1388:               IGrid2.Cells(2, "Debets").BackColor = Drawing.Color.Lime
1389:               IGrid2.Cells(2, "Kredits").BackColor = Drawing.Color.Lime

1398:               cb_ApmaksasKartiba.Items.Clear()
1399:               cb_ApmaksasKartiba.Items.Insert(0, "ar pārskaitījumu")
1400:               cb_ApmaksasKartiba.Items.Insert(1, "skaidrā naudā")
1410:               cb_ApmaksasKartiba.SelectedIndex = 0

                'Izveido apakštabulu
1420:               Dim dt76 As New DataTable
                ' In-memory source for cb_InvoiceTips. ID is typed Integer, so SelectedValue
                ' returns an Integer rather than text.
                dt76.Columns.Add("ID", GetType(Integer))

                ' 2. Pievieno kolonnu "Nosaukums" (teksts tiks attēlots lietotājam)
                dt76.Columns.Add("Nosaukums", GetType(String))

                ' 3. Pievieno datus tabulai
                dt76.Rows.Add(8, "Pārdošanas")
                ' Exactly two types are offered: 8 with the text "Pārdošanas" and 9 with the text
                ' "Pirkšanas".
                dt76.Rows.Add(9, "Pirkšanas")

                ' 4. Piesaista tabulu kā datu avotu
                cb_InvoiceTips.ValueMember = "ID"            ' Uzglabātā vērtība (skaitlis)
                ' ValueMember and DisplayMember are set before DataSource, so the binding uses
                ' these columns as soon as the table is attached.
                cb_InvoiceTips.DisplayMember = "Nosaukums"   ' Redzamais lietotājam (teksts)
                ' After this binding, Load sets SelectedIndex to 0, making type 8 the default. The
                ' list is made non-editable, and then a fixed list of up to ten document names is
                ' built from the frmrekins-nosaukums-01 to -10 keys, falling back to "Rēķins" when
                ' all of them are blank.
                cb_InvoiceTips.DataSource = dt76

                ' 5. Iestata noklusēto vērtību (neobligāti)
                cb_InvoiceTips.SelectedIndex = 0

                ' 6. Padara kombo lodziņu tikai-lasīšanas (nevar rakstīt)
                cb_InvoiceTips.DropDownStyle = ComboBoxStyle.DropDownList

                ' 7. Norāda, ka tas pieņem tikai fiksētās vērtības
                cb_InvoiceTips.AutoCompleteSource = AutoCompleteSource.ListItems
1850:
1851:               cb_DokName.Items.Clear()
1852:               For v As Integer = 1 To 10
1853:                   Dim strDokumentaNosaukums As String = Trim(DatuIegūšana.GetAtslega("frmrekins-nosaukums-" & v.ToString("00")))
1854:                   If strDokumentaNosaukums <> "" Then cb_DokName.Items.Add(strDokumentaNosaukums)
1855:
                Next
1856:
1857:               If cb_DokName.Items.Count = 0 Then cb_DokName.Items.Add("Rēķins")
1858:               cb_DokName.SelectedIndex = 0

1900:               cb_PrintTemplate.Items.Insert(0, "Rēķins")
1910:               cb_PrintTemplate.Items.Insert(1, "Invoice")
1920:               cb_PrintTemplate.Items.Insert(2, "Pakalpojumu pavadzīme")
1930:               cb_PrintTemplate.Items.Insert(3, "Tāme rēķinam")
1931:               cb_PrintTemplate.Items.Insert(4, "Pavadzīme")
1932:               cb_PrintTemplate.Items.Insert(5, "Rēķins par kokm.pakalp.")
1933:               cb_PrintTemplate.Items.Insert(6, "Pavadzīme par kokmateriāliem")
1934:               cb_PrintTemplate.Items.Insert(7, "Rēķins ar kodu")
1935:               cb_PrintTemplate.Items.Insert(8, "Rēķins par būvniec.pakalp.")
1936:               cb_PrintTemplate.Items.Insert(9, "Invoice(bez atlaidēm)")
1937:               cb_PrintTemplate.Items.Insert(10, "Pieņemšanas-nod. akts")

1940:               cb_PrintTemplate.SelectedIndex = 0

2010:               Cursor.Current = Cursors.Default

2300:               cb_CurrencyCode.Items.Add(DatuIegūšana.GetAtslega("Bilancesvaluta"))
2305:               If cb_CurrencyCode.Sorted Then MsgBox("JĀBŪT COMBO5.SORTED=FALSE ! LABOT !")
2310:               komanda.CommandText = "SELECT * FROM Nauda ORDER BY Kods"
2311:               dbDatu_Lasītājs = komanda.ExecuteReader()
2320:               While dbDatu_Lasītājs.Read()
2330:                   cb_CurrencyCode.Items.Add(CType(dbDatu_Lasītājs.Item("Kods"), String))
2350:
                End While
2360:               dbDatu_Lasītājs.Close()
2370:               cb_CurrencyCode.Text = Sistēmdati.BilancesValuta

2590:               ComboBox2.Items.Add("Preču piegāde")
2599:               ComboBox2.Items.Add("Pakalpojumu sniegšana, transporta līdzeklis netiek izmantots")
2600:               ComboBox2.Items.Add("Preču piegāde un pārvietošana")
2610:               ComboBox2.Items.Add("Preču piegāde un pārvietošana, transporta līdzeklis netiek izmantots")
2620:               ComboBox2.Items.Add("Izsniegšana citam nodokļu maksātājam")
2630:               ComboBox2.Items.Add("Pārvietošana")
2640:               ComboBox2.SelectedIndex = 0

                ' Builds the display text in SQL. For example, Kods "P01" and Nosaukums "Jumts"
                ' give KN "P01 - Jumts", and rows are ordered by Kods.
                secība = "SELECT ProjektsID, Kods + ' - ' + Nosaukums AS KN FROM Projekts ORDER BY Kods"

                ' Loaded through DAL.GetDataTable with the form name, a different helper from the
                ' one used for units.
                Dim aaa As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name, secība)
                ' As with the invoice type, the member names are set before DataSource, so
                ' SelectedValue is ProjektsID and the user sees the combined KN text.
                cb_Project.ValueMember = "ProjektsID"
                cb_Project.DisplayMember = "KN"
                cb_Project.DataSource = aaa

                ' Iestati, ka tas ir rediģējams kombinētais kastē
                cb_Project.DropDownStyle = ComboBoxStyle.DropDown

                ' Automātiskās pabeigšanas režīms: pievieno nepieciešamo burtu bez elementu iekavas
                cb_Project.AutoCompleteMode = AutoCompleteMode.SuggestAppend

                ' Pievieno datu avota elementus
                cb_Project.AutoCompleteSource = AutoCompleteSource.ListItems

                ' Setting DataSource selects the first project automatically. Setting -1
                ' afterwards clears that selection, so a new invoice starts with no project. The
                ' assignment must stay after the binding and style changes to take effect.
                cb_Project.SelectedIndex = -1
            End Using

2700:           cb_Bankasrekviziti.Items.Add("1.variants")
2710:           cb_Bankasrekviziti.Items.Add("2.variants")
2720:           cb_Bankasrekviziti.Items.Add("3.variants")
2730:           cb_Bankasrekviziti.SelectedIndex = 0

3010:           Command2.PerformClick()

        Catch ex As Exception
            ' Exceptions go only to the log, through the FileDbPaz channel with an empty second
            ' argument. The user is not told, and the form opens partly initialised.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
