' Prepares the form for entering a new record: it lays out the columns of the item grid IGrid1 and
' the four-row totals grid IGrid2, then fills the form's combo boxes from the database and from
' settings read through GetAtslega. A single OleDbCommand on the shared connection DBcnn runs
' several queries one after another, and each reader is closed before the next query starts.
' Customers and projects come through DAL.GetDataTable instead. The account dropdown built from
' the Account query is handed to account columns of IGrid1 and to account cells of IGrid2, so it
' is filled before any of them receive it. Any exception skips the remaining steps, restores the
' cursor and is logged, and the form still opens with whatever had been set up.
Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_Ex

Partial Class frmpz15
    Inherits System.Windows.Forms.Form

    Private Sub frmpz15_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        ' Step marker: a new number is assigned before each step, so its value shows how far
        ' loading got.
        Dim klaida As Integer
        Dim CustomerTable As DataTable     'definē tabulu kurā ir klienti
        Dim CustomerTable2 As DataTable    'definē tabulu kurā ir pārvadātāji
        Dim TemplatesTable As DataTable    'definē tabulu kurā ir drukas veidlapas

        Dim i As Integer                    'definē skaitītāju

        Dim PVNlīmeņuSkaitlis As Integer    'PVN likmju skaits

        Dim visiGroup5Projekti As DataTable
        Dim projekts As DataRow

        Try
            klaida = 30
            ' Reset to -1 at the very start, before any control is filled.
            hronoidentifikacija = -1

            klaida = 40

            'nodrošina sākotnēji jauna ieraksta veikšanu
            Label5.Text = "Jauns"

            klaida = 50
            ' Restores the normal cursor before the slow database work below.
            Cursor = Cursors.Default

            klaida = 55
            ' Created here but only filled in the print-template section. It ends up as the data
            ' source of cbx_PrintTemplates.
            TemplatesTable = New DataTable

            klaida = 74
            'noklusēti liek ievadīt šodienas laiku
            DateTimePicker1.Value = Now()
            klaida = 75
            DateTimePicker3.Value = Now()

            klaida = 90

            ' One command object is reused for every OleDb query in this block by changing
            ' CommandText. DBcnn must already be open, because ExecuteReader needs an open
            ' connection. Disposing the command at End Using leaves the connection itself open.
            Using cmd As New OleDbCommand("", DBcnn)
                With cmd

                    klaida = 91

                    'SADAĻA Preču tabulas sagatavošana
                    klaida = 200

                    '==============================================================================================================
                    'PREČU TABULA
                    '==============================================================================================================
                    IGrid1.Rows.Clear()                 'iztīra visas rindas
                    klaida = 210
                    ' MultiSimple lets a click toggle a row's selection without holding Ctrl, so
                    ' several item rows can be selected at once.
                    IGrid1.SelectionMode = iGSelectionMode.MultiSimple
                    klaida = 220
                    IGrid1.Header.AllowPress = False    'nepieļauj virsraksta aktīvo stāvokli

                    klaida = 230
                    ' Editors are drawn in every cell rather than only in the cell being edited.
                    ' This affects the combo-style Nosaukums and account columns below.
                    IGrid1.ShowControlsInAllCells = True    'pēc noklusēšanas radīt katrā šūnā combo, teksta un cita objekta lauku

                    klaida = 235
                    ' Each Cols.Add gives a key first and then a header text. Later statements
                    ' address columns by the key, so a renamed key must also be changed in every
                    ' Cols("...") lookup.
                    IGrid1.Cols.Add("PreceID", "Kods")
                    klaida = 240
                    IGrid1.Cols.Add("Nosaukums", "Nosaukums", 200)
                    klaida = 241
                    IGrid1.Cols.Add("Partija", "Partija")

                    'no preces grupas ir jaiegūst partijas pazīme un akcizes marka
                    klaida = 242
                    IGrid1.Cols.Add("PartijaPazime", "PartijaPazime")
                    klaida = 243
                    IGrid1.Cols.Add("AkcizeMarka", "Akcīzes marka")
                    '03mērvienība
                    klaida = 250
                    IGrid1.Cols.Add("Mervieniba", "Vienība")
                    ' Unit cells cannot be typed into. Their value must be filled in by code.
                    IGrid1.Cols("Mervieniba").CellStyle.ReadOnly = iGBool.True

                    '04daudzums
                    klaida = 260
                    IGrid1.Cols.Add("Daudzums", "Daudzums")
                    '05cena
                    klaida = 270
                    IGrid1.Cols.Add("Cena", "Cena")

                    '06cena-minimums/maksimums vai komercuzcenojums
                    klaida = 280
                    IGrid1.Cols.Add("CenasCombo", "")
                    ' Setting MinWidth and MaxWidth to the same 20 pixels fixes the column width,
                    ' so the user cannot resize this narrow button-like column.
                    IGrid1.Cols("CenasCombo").MaxWidth = 20 : IGrid1.Cols("CenasCombo").MinWidth = 20

                    '06summa
                    klaida = 290
                    IGrid1.Cols.Add("Summa", "Summa")
                    '06.1% atlaide
                    klaida = 292
                    IGrid1.Cols.Add("Atlaide", "Atlaide %")
                    '06.2% Summa ar atlaidi
                    klaida = 293
                    IGrid1.Cols.Add("Summaaratl", "Summa ar atl.")

                    '07summa bilances valūtā
                    klaida = 291
                    ' The header text is built from a setting. For example, a setting value "EUR"
                    ' gives the header "Summa, EUR".
                    IGrid1.Cols.Add("SummaLVL", "Summa, " & GetAtslega("BilancesValuta"))
                    IGrid1.Cols("SummaLVL").CellStyle.ReadOnly = iGBool.True       'lauks tikai lasīšanai

                    '07debets
                    klaida = 300
                    IGrid1.Cols.Add("Debets", "Debets")
                    '07kredits
                    klaida = 310
                    IGrid1.Cols.Add("Kredits", "Kredīts")
                    '07nol.cena 
                    klaida = 311
                    IGrid1.Cols.Add("NolCena", "Nol.cena")
                    '07nolaidumu combo kolonna
                    klaida = 312
                    IGrid1.Cols.Add("Combo", "")
                    IGrid1.Cols("Combo").MaxWidth = 20 : IGrid1.Cols("Combo").MinWidth = 20

                    '07nol.summa 
                    klaida = 313
                    IGrid1.Cols.Add("NolSumma", "Nol.summa")

                    '08sākuma debets
                    klaida = 314
                    IGrid1.Cols.Add("NolDebets", "Nol.debets")

                    '08sākuma kredīts
                    klaida = 320
                    IGrid1.Cols.Add("NolKredits", "Nol.kredīts")
                    IGrid1.Cols("NolKredits").CellStyle.ReadOnly = iGBool.True       'lauks tikai lasīšanai sākotnēji

                    '09piezīmes
                    klaida = 321
                    IGrid1.Cols.Add("Piezimes", "Piezīmes")

                    'tiek pievienotas slēptās kolonnas
                    klaida = 326
                    ' Hidden columns still exist and can be read and written by key. They just
                    ' take no screen space.
                    IGrid1.Cols.Add("Derigums", "Derigums")
                    IGrid1.Cols("Derigums").Visible = False
                    klaida = 327
                    IGrid1.Cols.Add("Temperatura", "Temperatura")
                    IGrid1.Cols("Temperatura").Visible = False
                    klaida = 328
                    IGrid1.Cols.Add("Svitrkods", "Svitrkods")
                    IGrid1.Cols("Svitrkods").Visible = False
                    klaida = 329
                    IGrid1.Cols.Add("Svars", "Svars")
                    IGrid1.Cols("Svars").Visible = False
                    klaida = 330
                    IGrid1.Cols.Add("Materials", "Materials")
                    IGrid1.Cols("Materials").Visible = False

                    klaida = 331
                    IGrid1.Cols("Partija").Visible = False
                    klaida = 332
                    IGrid1.Cols("PartijaPazime").Visible = False
                    klaida = 333
                    IGrid1.Cols("AkcizeMarka").Visible = IIf(CInt(Val(GetAtslega("izejosaspavadzimes_radit_partijas_aili"))) = 0, False, True)

                    klaida = 338
                    ' The format shows up to four decimals and drops trailing zeros. For example,
                    ' 2.5 shows as "2.5" and 1.23456 shows as "1.2346".
                    IGrid1.Cols("Daudzums").CellStyle.FormatString = "{0:0.####}"
                    klaida = 340
                    ' The format shows at least two and at most six decimals. For example, 3 shows
                    ' as "3.00" and 1.2345678 shows as "1.234568".
                    IGrid1.Cols("Cena").CellStyle.FormatString = "{0:0.00####}"
                    klaida = 350
                    IGrid1.Cols("Summa").CellStyle.FormatString = "{0:0.00}"
                    klaida = 351
                    ' The discount percent is shown without decimals. For example, 12.6 displays
                    ' as "13", while the stored value stays 12.6.
                    IGrid1.Cols("Atlaide").CellStyle.FormatString = "{0:0}"
                    klaida = 352
                    IGrid1.Cols("Summaaratl").CellStyle.FormatString = "{0:0.00}"

                    klaida = 353
                    IGrid1.Cols("SummaLVL").CellStyle.FormatString = "{0:0.00}"

                    klaida = 355
                    IGrid1.Cols("NolCena").CellStyle.FormatString = "{0:0.00####}"
                    klaida = 356
                    IGrid1.Cols("NolSumma").CellStyle.FormatString = "{0:0.00}"

                    klaida = 380
                    ' Numeric columns are right-aligned, so the digits of different rows line up.
                    IGrid1.Cols("Daudzums").CellStyle.TextAlign = iGContentAlignment.MiddleRight
                    klaida = 390
                    IGrid1.Cols("Cena").CellStyle.TextAlign = iGContentAlignment.MiddleRight
                    klaida = 400
                    IGrid1.Cols("CenasCombo").CellStyle.TextAlign = iGContentAlignment.MiddleRight
                    klaida = 410
                    IGrid1.Cols("Summa").CellStyle.TextAlign = iGContentAlignment.MiddleRight
                    klaida = 411
                    IGrid1.Cols("Atlaide").CellStyle.TextAlign = iGContentAlignment.MiddleRight
                    klaida = 412
                    IGrid1.Cols("Summaaratl").CellStyle.TextAlign = iGContentAlignment.MiddleRight
                    klaida = 413
                    IGrid1.Cols("SummaLVL").CellStyle.TextAlign = iGContentAlignment.MiddleRight
                    klaida = 414
                    IGrid1.Cols("NolCena").CellStyle.TextAlign = iGContentAlignment.MiddleRight
                    klaida = 415
                    IGrid1.Cols("NolSumma").CellStyle.TextAlign = iGContentAlignment.MiddleRight

                    klaida = 420
                    ' The four account columns start hidden. Their lime background is set anyway,
                    ' so it applies as soon as other code makes them visible.
                    IGrid1.Cols("Debets").Visible = False
                    klaida = 430
                    IGrid1.Cols("Kredits").Visible = False
                    klaida = 431
                    IGrid1.Cols("NolDebets").Visible = False
                    klaida = 432
                    IGrid1.Cols("NolKredits").Visible = False

                    klaida = 440
                    IGrid1.Cols("Debets").CellStyle.BackColor = Color.Lime
                    klaida = 460
                    IGrid1.Cols("Kredits").CellStyle.BackColor = Color.Lime
                    klaida = 462
                    ' Yellow marks the two Nol columns that stay visible, setting them apart from
                    ' the ordinary price and sum columns.
                    IGrid1.Cols("NolCena").CellStyle.BackColor = Color.Yellow
                    klaida = 463
                    IGrid1.Cols("NolSumma").CellStyle.BackColor = Color.Yellow
                    klaida = 471
                    IGrid1.Cols("NolDebets").CellStyle.BackColor = Color.Lime
                    klaida = 473
                    IGrid1.Cols("NolKredits").CellStyle.BackColor = Color.Lime

                    'A/M
                    klaida = 474
                    ' This is the last visibility assignment for AkcizeMarka in this method, so it
                    ' is the one in effect after loading. The column shows only when the setting's
                    ' numeric value is exactly 1. Any other value, including an empty or missing
                    ' setting (Val gives 0), hides it.
                    IGrid1.Cols("AkcizeMarka").Visible = IIf(CInt(Val(GetAtslega("izejosaspavadzimes_radit_partijas_aili"))) = 1, True, False)

                    klaida = 475
                    IGrid1.Cols("Partija").Visible = False
                    klaida = 476
                    IGrid1.Cols("PartijaPazime").Visible = False

                    klaida = 500

                    klaida = 510
                    ' The command is reused here: FillWithData runs the current CommandText. Each
                    ' dropdown item takes its value from PreceID and its visible text from
                    ' Nosaukums.
                    Dim PrecesDropDown = New iGDropDownList
                    klaida = 520
                    ' The list is ordered by name, which matches the StartsWith filtering set up
                    ' below.
                    .CommandText = "SELECT Nosaukums, PreceID FROM Prece WHERE PakPreGru = 2 Or PakPreGru = 3 ORDER BY Nosaukums"
                    klaida = 530
                    PrecesDropDown.FillWithData(cmd, "PreceID", "Nosaukums")

                    klaida = 550
                    klaida = 551
                    klaida = 560
                    PrecesDropDown.MaxVisibleRowCount = 15     'max redzamo rindu skaits 15

                    klaida = 570
                    ' In Filter mode, typing narrows the open list to the matching items. With
                    ' StartsWith, only names beginning with the typed text remain. For example,
                    ' typing "Ab" keeps "Abols" but not "Kabata".
                    PrecesDropDown.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter

                    klaida = 580
                    PrecesDropDown.SearchAsType.MatchRule = iGMatchRule.StartsWith

                    'ļauj un nosaka rediģēšanas šūnas tipu
                    klaida = 590
                    IGrid1.Cols("Nosaukums").CellStyle.DropDownControl = PrecesDropDown

                    klaida = 600
                    ' ComboPreferValue makes the cell hold the selected item's value (the PreceID)
                    ' while it displays the name. Code reading this cell therefore gets the id,
                    ' not the text.
                    IGrid1.Cols("Nosaukums").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
                    klaida = 610
                    IGrid1.Cols("Nosaukums").CellStyle.SingleClickEdit = iGBool.True   'noklusēti tiek aktivizēta rediģējamā kolonna bez papildus dubult-klikšķa


                    '==============================================================================================================
                    'PIRCĒJS vai SŪTĪTĀJS
                    '==============================================================================================================
                    CustomerTable = DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name + ' ' + Vards as CustomerName FROM Personal WHERE Tips < 5 ORDER BY Name, Vards")
                    'saraksta sākumā pievieno tukšu rindu ar kodu -1
                    Dim emptyRow = CustomerTable.NewRow()
                    ' The extra first row has id -1 and an empty name. It gives the combo a
                    ' "nothing chosen" entry that can never clash with a real PersonalID.
                    emptyRow("PersonalID") = -1
                    emptyRow("CustomerName") = ""

                    ' The row is inserted at position 0, ahead of the ordered query rows, so
                    ' SelectedIndex = 0 below picks it.
                    CustomerTable.Rows.InsertAt(emptyRow, 0)

                    ' A separate copy is needed. Two combo boxes bound to the same DataTable on
                    ' one form share a single CurrencyManager, so choosing a customer would also
                    ' move the carrier selection.
                    CustomerTable2 = CustomerTable.Copy()

                    'Pavadzīmēm
                    cbx_Customer.ValueMember = "PersonalID" 'Combo vērtība tiek ņemta no PersonalID kolonnas
                    cbx_Customer.DisplayMember = "CustomerName" 'Combo parādīs vērtību no CustomerName kolonnas
                    cbx_Customer.DataSource = CustomerTable 'pievieno no datu bāzes ņemto datu komplektu
                    cbx_Customer.DropDownStyle = ComboBoxStyle.DropDown
                    ' SuggestAppend with ListItems completes typed text only from names already in
                    ' the bound list.
                    cbx_Customer.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    cbx_Customer.AutoCompleteSource = AutoCompleteSource.ListItems
                    ' Index 0 is the empty row with id -1 added above, so no customer is
                    ' preselected.
                    cbx_Customer.SelectedIndex = 0     'ielādē pirmo lielumu

                    'Pavadzīmēm ir ievade Pārvadātājs
                    cbx_carrier.ValueMember = "PersonalID" 'Combo vērtība tiek ņemta no PersonalID kolonnas
                    cbx_carrier.DisplayMember = "CustomerName" 'Combo parādīs vērtību no CustomerName kolonnas
                    cbx_carrier.DataSource = CustomerTable2 'pievieno no datu bāzes ņemto datu komplektu
                    cbx_carrier.DropDownStyle = ComboBoxStyle.DropDown
                    cbx_carrier.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    cbx_carrier.AutoCompleteSource = AutoCompleteSource.ListItems
                    ' Index 0 is the empty -1 row of the copied table.
                    cbx_carrier.SelectedIndex = 0     'ielādē pirmo lielumu

                    '==============================================================================================================
                    'DEBETS-KREDĪTS LOAD
                    '==============================================================================================================
                    klaida = 800

                    klaida = 940
                    ' Only rows with Sinan = 1 whose currency equals the balance currency are
                    ' read. OleDb binds "?" placeholders by position, so the parameter name given
                    ' in AddWithValue is not what links it to the query.
                    .CommandText = "SELECT * FROM Account WHERE Sinan = 1 And Valuta = ? ORDER BY Konts"
                    ' If BilancesValuta is Nothing, an empty string is passed instead, so the
                    ' parameter always has a value.
                    .Parameters.AddWithValue("Valuta", If(Sistēmdati.BilancesValuta, ""))
                    klaida = 941
                    Dim rs_Konts As OleDbDataReader = cmd.ExecuteReader()

                    '01
                    klaida = 950
                    Dim DebKredDropDown As iGDropDownList
                    DebKredDropDown = New iGDropDownList
                    ' The Finally closes the reader even if a row fails to convert. The next
                    ' ExecuteReader on this connection needs the previous reader closed.
                    Try

                    klaida = 970
                    Combo3.Items.Clear()
                    klaida = 980
                    Do While rs_Konts.Read()
                        'bilances konti nonāk Combo3, pārējie debeta un kredīta sarakstā
                        klaida = 990
                        ' Accounts with Tips 4 go only into Combo3, as plain "Konts  Nosaukums"
                        ' text. All other accounts go only into the shared account dropdown.
                        If CInt(rs_Konts.Item("Tips")) = 4 Then
                            klaida = 1000
                            Combo3.Items.Add(CStr(rs_Konts.Item("konts")) & "  " & CStr(rs_Konts.Item("nosaukums")))
                            klaida = 1040
                        Else

                            'piepilda debeta un kredīta sarakstus
                            klaida = 1050
                            ' The item value is the bare account number and the display text is
                            ' the number, two spaces and the name. Cells using this list therefore
                            ' store just the account number.
                            DebKredDropDown.Items.Add(CStr(rs_Konts.Item("Konts")), CStr(rs_Konts.Item("Konts")) & "  " & CStr(rs_Konts.Item("Nosaukums")))
                            klaida = 1070
                        End If
                        klaida = 1090
                    Loop
                    klaida = 1100
                    Finally
                    rs_Konts.Close()
                    End Try
                    ' The Valuta parameter is removed so that the later queries on this same
                    ' command, which have no placeholders, run without it.
                    .Parameters.Clear()
                    klaida = 1110
                    ' The guard avoids setting an index on an empty list, which would throw when
                    ' no Tips 4 accounts exist.
                    If Combo3.Items.Count > 0 Then Combo3.SelectedIndex = 0


                    klaida = 1120
                    ' AutoWidth sizes the dropdown to the longest account text, so long "number
                    ' name" entries are not cut off.
                    DebKredDropDown.AutoWidth = True
                    klaida = 1130
                    DebKredDropDown.MaxVisibleRowCount = 15     'max redzamo rindu skaits 15
                    klaida = 1140
                    DebKredDropDown.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
                    klaida = 1150
                    DebKredDropDown.SearchAsType.MatchRule = iGMatchRule.StartsWith

                    'deb
                    klaida = 1160
                    ' The same dropdown object is shared by these columns and by the IGrid2
                    ' account cells below. Adding or removing items in it changes every one of
                    ' those lists.
                    IGrid1.Cols("Debets").CellStyle.DropDownControl = DebKredDropDown
                    klaida = 1170
                    ' These account cells all get the same type flags value, 12, so they behave
                    ' alike.
                    IGrid1.Cols("Debets").CellStyle.TypeFlags = CType(12, iGCellTypeFlags)
                    klaida = 1180
                    IGrid1.Cols("Debets").CellStyle.SingleClickEdit = iGBool.True   'noklusēti tiek aktivizēta rediģējamā kolonna bez papildus dubult-klikšķa
                    'kred
                    klaida = 1190
                    IGrid1.Cols("Kredits").CellStyle.DropDownControl = DebKredDropDown
                    klaida = 1200
                    IGrid1.Cols("Kredits").CellStyle.TypeFlags = CType(12, iGCellTypeFlags)
                    klaida = 1210
                    IGrid1.Cols("Kredits").CellStyle.SingleClickEdit = iGBool.True   'noklusēti tiek aktivizēta rediģējamā kolonna bez papildus dubult-klikšķa
                    'nol.deb
                    klaida = 1220
                    IGrid1.Cols("NolDebets").CellStyle.DropDownControl = DebKredDropDown
                    klaida = 1230
                    IGrid1.Cols("NolDebets").CellStyle.TypeFlags = CType(12, iGCellTypeFlags)
                    klaida = 1240
                    IGrid1.Cols("NolDebets").CellStyle.SingleClickEdit = iGBool.True   'noklusēti tiek aktivizēta rediģējamā kolonna bez papildus dubult-klikšķa

                    '==============================================================================================================
                    'Rezerve1 vērtību saraksts
                    '==============================================================================================================
                    klaida = 1900
                    Combo10.Items.Clear()
                    klaida = 1910
                    ' GROUP BY returns each distinct Rezerve1 value once, already sorted.
                    cmd.CommandText = "SELECT Rezerve1 FROM Hrono GROUP BY Rezerve1 ORDER BY Rezerve1"

                    klaida = 1911
                    ' The variable rs_Konts is reused for a new reader. The earlier reader was
                    ' closed in the Finally block above.
                    rs_Konts = cmd.ExecuteReader()

                    klaida = 1920

                    Do While rs_Konts.Read()
                        klaida = 1930
                        ' Convert.ToString turns a database NULL into an empty string instead of
                        ' throwing. A NULL group therefore shows as a blank entry.
                        Combo10.Items.Add(Convert.ToString(rs_Konts.Item("Rezerve1")))

                        klaida = 1950
                    Loop

                    klaida = 1960
                    rs_Konts.Close()
                    klaida = 1970
                    ' When no values exist, a single space is added so the combo still has one
                    ' item.
                    If Combo10.Items.Count = 0 Then
                        Combo10.Items.Add(" ")
                    End If

                    '==============================================================================================================
                    'UZCENOJUMA un PVN RINDAS
                    '==============================================================================================================
                    klaida = 2000

                    klaida = 2010
                    ' IGrid2 is the totals grid. It gets a fixed set of four rows instead of rows
                    ' per item.
                    IGrid2.Rows.Clear()        'iztīra visas rindas
                    klaida = 2020
                    IGrid2.Cols.Add("Postenis", "Posteņi")
                    klaida = 2030
                    IGrid2.Cols.Add("SummaVAL", "Valūtā")
                    klaida = 2040
                    ' The header of the balance-currency column comes from the same setting used
                    ' for IGrid1's SummaLVL header.
                    IGrid2.Cols.Add("SummaLVL", GetAtslega("Bilancesvaluta"))
                    IGrid2.Cols("SummaLVL").CellStyle.ReadOnly = iGBool.True       'lauks tikai lasīšanai

                    klaida = 2041
                    IGrid2.Cols.Add("Debets", "Debets")
                    klaida = 2042
                    IGrid2.Cols.Add("Kredits", "Kredīts")

                    klaida = 2045
                    IGrid2.Cols("SummaLVL").CellStyle.TextAlign = iGContentAlignment.MiddleRight
                    klaida = 2046
                    IGrid2.Cols("SummaVAL").CellStyle.TextAlign = iGContentAlignment.MiddleRight
                    klaida = 2047
                    IGrid2.Cols("SummaLVL").CellStyle.FormatString = "{0:0.00}"
                    klaida = 2048
                    IGrid2.Cols("SummaVAL").CellStyle.FormatString = "{0:0.00}"
                    klaida = 2049
                    IGrid2.Cols("Debets").CellStyle.BackColor = Color.Lime
                    klaida = 2051
                    IGrid2.Cols("Kredits").CellStyle.BackColor = Color.Lime

                    klaida = 2053
                    IGrid2.ShowControlsInAllCells = True
                    klaida = 2054
                    ' Exactly four rows are created. The keys assigned next are how every
                    ' Cells("row key", "column key") call in this method finds them, so the key
                    ' strings must stay in step.
                    IGrid2.Rows.Count = 4
                    klaida = 2055
                    IGrid2.Rows(0).Key = "rindaUzcenojums"
                    klaida = 2056
                    IGrid2.Rows(1).Key = "rindaNeto"
                    klaida = 2057
                    IGrid2.Rows(2).Key = "rindaPVN"
                    klaida = 2058
                    IGrid2.Rows(3).Key = "rindaBruto"
                    klaida = 2060
                    IGrid2.Header.AllowPress = False        'nepieļauj virsraksta aktīvo stāvokli


                    'PVN likmju izvēle
                    '0
                    klaida = 2100

                    Dim PvnUzcenojumaDropDown = New iGDropDownList


                    klaida = 2101

                    klaida = 2102
                    ' Val gives 0 for a missing or non-numeric setting, and then the loop below
                    ' adds no configured rates.
                    PVNlīmeņuSkaitlis = Val(GetAtslega("PVNLikmjuSkaits"))
                    'pievieno PVN likmes
                    klaida = 2103
                    ' Rates are read from settings numbered from 1. For example, a count of 2
                    ' reads PVNLikmes1 and PVNLikmes2.
                    For i = 1 To PVNlīmeņuSkaitlis
                        klaida = 2104
                        ' The item value is the rate as a Decimal and the text appends " % PVN".
                        ' For example, a setting "21" gives value 21D and text "21 % PVN".
                        PvnUzcenojumaDropDown.Items.Add(CDec(Val(GetAtslega("PVNLikmes" & i))), GetAtslega("PVNLikmes" & i) & " % PVN")
                        klaida = 2110
                    Next

                    klaida = 2180
                    ' One more item with value -1 is always added after the configured rates, so
                    ' the list is never empty.
                    PvnUzcenojumaDropDown.Items.Add(CDec(-1), " - % PVN")

                    klaida = 2190
                    PvnUzcenojumaDropDown.AutoWidth = True
                    klaida = 2200
                    PvnUzcenojumaDropDown.MaxVisibleRowCount = 15     'max redzamo rindu skaits 15
                    klaida = 2210
                    PvnUzcenojumaDropDown.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
                    klaida = 2220
                    PvnUzcenojumaDropDown.SearchAsType.MatchRule = iGMatchRule.StartsWith

                    'ļauj un nosaka rediģēšanas šūnas tipu
                    klaida = 2230
                    ' The dropdown is set on this single cell, not on the column. The other
                    ' Postenis cells keep their plain text labels.
                    IGrid2.Cells("rindaPVN", "Postenis").DropDownControl = PvnUzcenojumaDropDown

                    klaida = 2240
                    IGrid2.Cells("rindaPVN", "Postenis").TypeFlags = iGCellTypeFlags.ComboPreferValue
                    klaida = 2250
                    IGrid2.Cells("rindaPVN", "Postenis").SingleClickEdit = iGBool.True   'noklusēti tiek aktivizēta rediģējamā kolonna bez papildus dubult-klikšķa

                    klaida = 2270
                    ' Val makes this a number even when the setting is missing; the default below
                    ' then replaces it.
                    IGrid2.Cells("rindaPVN", "Postenis").Value = CDec(Val(GetAtslega("PVNlikme")))

                    'ja iepriekš nav definēta vērtība tad jāievada 21% 
                    klaida = 2280
                    ' Only a setting that comes back empty is replaced. A setting of "0" keeps the
                    ' rate at 0.
                    If GetAtslega("PVNlikme") = "" Then IGrid2.Cells("rindaPVN", "Postenis").Value = CDec(21)

                    '1
                    klaida = 2281
                    IGrid2.Cells("rindaUzcenojums", "Postenis").Value = "Uzcen./atlaide(+/-)"
                    '2
                    klaida = 2290
                    IGrid2.Cells("rindaNeto", "Postenis").Value = "Neto summa"
                    '3
                    klaida = 2300
                    IGrid2.Cells("rindaBruto", "Postenis").Value = "Kopsumma"

                    klaida = 2310
                    ' Widths are computed after the row labels are written, so the Postenis column
                    ' fits its longest label.
                    IGrid2.Cols.AutoWidth()

                    '1-debets
                    klaida = 2360
                    ' The totals grid reuses the shared account dropdown, so its account choices
                    ' are the same non-Tips 4 accounts as in IGrid1.
                    IGrid2.Cells("rindaUzcenojums", "Debets").DropDownControl = DebKredDropDown
                    klaida = 2370
                    IGrid2.Cells("rindaUzcenojums", "Debets").TypeFlags = CType(12, iGCellTypeFlags)
                    klaida = 2380
                    IGrid2.Cells("rindaUzcenojums", "Debets").SingleClickEdit = iGBool.True   'noklusēti tiek aktivizēta rediģējamā kolonna bez papildus dubult-klikšķa
                    '1-kredits
                    klaida = 2390
                    IGrid2.Cells("rindaUzcenojums", "Kredits").DropDownControl = DebKredDropDown
                    klaida = 2400
                    IGrid2.Cells("rindaUzcenojums", "Kredits").TypeFlags = CType(12, iGCellTypeFlags)
                    klaida = 2410
                    IGrid2.Cells("rindaUzcenojums", "Kredits").SingleClickEdit = iGBool.True   'noklusēti tiek aktivizēta rediģējamā kolonna bez papildus dubult-klikšķa
                    klaida = 2420
                    ' The default debit and credit accounts for the markup/discount row come from
                    ' settings. They are stored as the bare account-number strings the dropdown
                    ' values use.
                    IGrid2.Cells("rindaUzcenojums", "Debets").Value = GetAtslega("frmpzpar-izejppr-debkopej")
                    klaida = 2430
                    IGrid2.Cells("rindaUzcenojums", "Kredits").Value = GetAtslega("frmpzpar-izejppr-kredatlaide")

                    klaida = 2440
                    IGrid2.Cells("rindaPVN", "Debets").DropDownControl = DebKredDropDown
                    klaida = 2450
                    IGrid2.Cells("rindaPVN", "Debets").TypeFlags = CType(12, iGCellTypeFlags)
                    klaida = 2460
                    IGrid2.Cells("rindaPVN", "Debets").SingleClickEdit = iGBool.True   'noklusēti tiek aktivizēta rediģējamā kolonna bez papildus dubult-klikšķa
                    '3-kredits
                    klaida = 2470
                    IGrid2.Cells("rindaPVN", "Kredits").DropDownControl = DebKredDropDown
                    klaida = 2480
                    IGrid2.Cells("rindaPVN", "Kredits").TypeFlags = CType(12, iGCellTypeFlags)
                    klaida = 2490
                    IGrid2.Cells("rindaPVN", "Kredits").SingleClickEdit = iGBool.True   'noklusēti tiek aktivizēta rediģējamā kolonna bez papildus dubult-klikšķa

                    'paslēpj kolonnas debets un kredīts
                    klaida = 2510
                    ' The account columns stay configured but hidden until other code shows them.
                    IGrid2.Cols("Debets").Visible = False
                    klaida = 2520
                    IGrid2.Cols("Kredits").Visible = False

                    '==============================================================================================================
                    'SAGATAVO SUMMAS GRIDA OBJEKTU
                    '==============================================================================================================
                    klaida = 2530
                    ' Every amount cell in both currency columns starts at Decimal zero, so the
                    ' totals hold numbers rather than empty values.
                    IGrid2.Cells("rindaUzcenojums", "SummaLVL").Value = CDec(0)
                    klaida = 2540
                    IGrid2.Cells("rindaNeto", "SummaLVL").Value = CDec(0)
                    klaida = 2550
                    IGrid2.Cells("rindaPVN", "SummaLVL").Value = CDec(0)
                    klaida = 2560
                    IGrid2.Cells("rindaBruto", "SummaLVL").Value = CDec(0)

                    klaida = 2561
                    IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value = CDec(0)
                    klaida = 2562
                    IGrid2.Cells("rindaNeto", "SummaVAL").Value = CDec(0)
                    klaida = 2563
                    IGrid2.Cells("rindaPVN", "SummaVAL").Value = CDec(0)
                    klaida = 2564
                    IGrid2.Cells("rindaBruto", "SummaVAL").Value = CDec(0)

                    'PVN kontējumus uzstāda pēc noklusēšanas
                    klaida = 2570
                    ' This runs after the four IGrid2 rows have their keys, account dropdowns and
                    ' zero amounts.
                    Uzstadīt_PVN_kontejumu(2, 0)

                    '==============================================================================================================
                    ' Pavadzīmes drukas veidlapas noteikšana
                    '==============================================================================================================
                    'tiek piepildīts saraksts par iespējām izvēlēties drukas formātus
                    TemplatesTable.Columns.Add("ID")
                    TemplatesTable.Columns.Add("Nosaukums")
                    TemplatesTable.Rows.Add(3, "Pavadzīme")
                    TemplatesTable.Rows.Add(4, "Pavadzīme ar derīg.t.un temp.")
                    TemplatesTable.Rows.Add(5, "Pavadzīme ar svaru un mat.veidu")
                    TemplatesTable.Rows.Add(6, "Pavadzīme ar svītrkodu")
                    TemplatesTable.Rows.Add(7, "Pavadzīme kokmat.(piegāde PVN maks.)")
                    TemplatesTable.Rows.Add(8, "Pavadzīme sīkdrukā")
                    TemplatesTable.Rows.Add(9, "Pavadzīme ar svītrkodu un derīg.t.")
                    TemplatesTable.Rows.Add(10, "Pavadzīme v.2")
                    TemplatesTable.Rows.Add(11, "Pavadzīme ar der.t.un temp.,v.2")
                    TemplatesTable.Rows.Add(12, "Pavadzīme ar der.t.,v.2")
                    TemplatesTable.Rows.Add(13, "Pavadzīme v.2 ar (Ls+€)")
                    TemplatesTable.Rows.Add(14, "Pavadzīme v.2 ar kodu angļu valodā")
                    ' The list order is the display order, which is why ID 17 appears before 15
                    ' and 16.
                    TemplatesTable.Rows.Add(17, "Pavadzīme v.2 ar svītrkodu angļu valodā")
                    TemplatesTable.Rows.Add(15, "Pavadzīme v.2 ar partiju,akcīzes markām")
                    TemplatesTable.Rows.Add(16, "Pavadzīme v.3")

                    cbx_PrintTemplates.ValueMember = "ID" 'Combo vērtība tiek ņemta no ID kolonnas
                    cbx_PrintTemplates.DisplayMember = "Nosaukums" 'Combo parādīs vērtību no Nosaukums kolonnas
                    cbx_PrintTemplates.DataSource = TemplatesTable 'pievieno veidlapu sarakstu
                    ' DropDownList allows only listed templates. Free text cannot be typed.
                    cbx_PrintTemplates.DropDownStyle = ComboBoxStyle.DropDownList
                    ' The value 3 is the "Pavadzīme" row, the first entry in the list.
                    cbx_PrintTemplates.SelectedValue = 3     'ielādē pirmo lielumu

                    '==============================================================================================================
                    'TRANSPORTA LĪDZEKĻS statusa pazīme
                    '==============================================================================================================


                    'tiek piepildīts saraksts par piegādes veidiem
                    klaida = 2680
                    ' The order of these six entries fixes the index each option gets. For
                    ' example, "Pārvietošana" is index 5, so inserting an entry shifts every later
                    ' index.
                    Combo11.Items.Add("Preču piegāde")
                    klaida = 2690
                    Combo11.Items.Add("Preču piegāde un pārvietošana")
                    klaida = 2700
                    Combo11.Items.Add("Preču piegāde un pārvietošana, transporta līdzeklis netiek izmantots")
                    klaida = 2711
                    Combo11.Items.Add("Pakalpojumu sniegšana, transporta līdzeklis netiek izmantots")
                    klaida = 2720
                    Combo11.Items.Add("Izsniegšana citam nodokļu maksātājam")
                    klaida = 2730
                    Combo11.Items.Add("Pārvietošana")
                    klaida = 2740
                    Combo11.SelectedIndex = 0

                    '==============================================================================================================
                    'VALŪTA
                    '==============================================================================================================

                    'ielādē valūtas tipu lauku objekts 
                    klaida = 2800
                    'pievienojam pirmo noklusēto ierakstu
                    klaida = 2810
                    ' The balance currency goes in first, ahead of the currencies read from Nauda.
                    ComboBox1.Items.Add(GetAtslega("Bilancesvaluta"))
                    klaida = 2820
                    ' A sorted ComboBox would reorder the items and move the balance currency away
                    ' from the first position. The code only shows an error message in that case
                    ' and then continues.
                    If ComboBox1.Sorted = True Then
                        MessageBox.Show("Jābūt combobox1.sorted=false !!! Labot !!!", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                    klaida = 2830
                    .CommandText = "SELECT * FROM Nauda ORDER BY Kods"
                    klaida = 2840
                    rs_Konts = cmd.ExecuteReader()

                    klaida = 2850
                    Do While rs_Konts.Read()
                        klaida = 2860
                        ' Only the Kods column of each Nauda row is used, in Kods order.
                        ComboBox1.Items.Add(CStr(rs_Konts.Item("Kods")))
                        klaida = 2870
                    Loop
                    klaida = 2890
                    ' This closes the last reader before the command is disposed at End Using.
                    rs_Konts.Close()
                    klaida = 2899
                End With
            End Using

            '==============================================================================================================
            'PROJEKTS
            '==============================================================================================================
            klaida = 2900
            'laukam projekts ielādē visus projektus

            visiGroup5Projekti = DAL.GetDataTable(Me.Name, "SELECT ProjektsID, Kods, Nosaukums FROM Projekts ORDER BY Kods")

            'ievieš tikai informatīvu rindu
            klaida = 2920
            ' The placeholder entry with id -1 comes first, so a real ProjektsID is never confused
            ' with "no project".
            ComboBox2.Items.Add(New ComboIeraksts(-1, "Neizvēlēts projekts"))
            klaida = 2930
            For Each projekts In visiGroup5Projekti.Rows
                klaida = 2950
                ' Each entry shows the code with the name in brackets. For example, Kods "P1" and
                ' Nosaukums "Alfa" show as "P1 (Alfa)", with the id kept as the entry's number.
                ComboBox2.Items.Add(New ComboIeraksts(CInt(projekts("projektsID")), CStr(projekts("Kods")) & " (" & CStr(projekts("Nosaukums")) & ")"))
                klaida = 2970
            Next
            klaida = 2990
            ComboBox2.SelectedIndex = 0     'ielādē pirmo lielumu
            klaida = 2999
            ' The table is disposed only after the loop. The combo entries were built from the
            ' copied id and text values, not from the rows themselves.
            visiGroup5Projekti.Dispose()
            '==============================================================================================================
            'noklusē valūtas tipu lauku
            klaida = 4000
            ' The currency combo's text is set from Sistēmdati.BilancesValuta. The first item in
            ' the list came from the Bilancesvaluta setting instead.
            ComboBox1.Text = Sistēmdati.BilancesValuta

            '==============================================================================================================
            'PAMATA
            '==============================================================================================================
            'noklusē vispārējo datu lapu
            klaida = 4010
            ' The form opens on the first tab.
            SSTab1.SelectedIndex = 0

            klaida = 4030
            Me.Cursor = Cursors.Default

            'uzzīmējam tabulas
            klaida = 4040
            ' Pārbūvēttabulu runs last, after both grids have their columns, rows and dropdowns.
            Pārbūvēttabulu()

        Catch ex As Exception
            ' A failure at any step lands here: the cursor is restored and the exception is
            ' logged. The remaining steps are skipped, but the form still opens.
            Cursor = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try

    End Sub

End Class
