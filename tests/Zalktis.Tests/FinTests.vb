Imports System.Windows.Forms

''' <summary>
''' Nodokļu un finansu pārskati: the account links entered in frmfinkont, entries posted through the
''' program's data code (DatuIevade.AddHrono, AddHronoKont), and the statements opened from frmfin as
''' the menu opens it: the VAT returns, the profit-and-loss and balance statements and the income and
''' expense journals, computed from those links and printed; then the Skaitisana rules the statements
''' sum by and the mistakes the windows refuse with their own messages.
''' </summary>
<Collection("Database")>
Public Class FinTests
    Inherits CompanyDatabase
    Implements IDisposable

    ''' <summary>
    ''' Answers every modal dialog the program opens during the test and records its text. It is
    ''' cleared at the end of the constructor, so only dialogs raised by the test body are counted.
    ''' An `Assert.Empty` on its `Teksti` means no message, question or error window appeared at
    ''' all.
    ''' </summary>
    Private ReadOnly Ziņas As New Dialogi()
    ''' <summary>
    ''' Partner ID returned by `AddPersonal`. `Grāmatot` passes it as the partner of every entry, so
    ''' the statements and journals that group by partner find one.
    ''' </summary>
    Private ReadOnly Klients As Integer

    ''' <summary>
    ''' Tests reach the windows that the menu clicks open through these default form instances,
    ''' rather than by searching `Application.OpenForms`.
    ''' </summary>
    Private Shared ReadOnly Property Formas As Global.Zalktis.My.MyProject.MyForms
        Get
            Return Global.Zalktis.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Each fact gets a fresh instance, so this setup runs before every test. `OpenMainWindow` must
    ''' come first, because `Piesaiste` and `Atvērt` click `frmMain`'s menus. Each account string is
    ''' split into number and name at fixed positions, e.g. "2310 Pircēju parādi" gives "2310" and
    ''' "Pircēju parādi". Account 2610 is not among them; the cash test adds it itself.
    ''' </summary>
    Public Sub New()
        OpenMainWindow()
        Sistēmdati.BilancesValuta = "EUR"
        Sistēmdati.BilancesValutaKods = "EUR"
        Sistēmdati.LietID = 1
        DatuIevade.SetAtslega("Company", "SIA Zalktis tests")
        DatuIevade.SetAtslega("NMR", "40000000001")
        DatuIevade.SetAtslega("PVN", "LV40000000001")
        For Each k In {"2310 Pircēju parādi", "2620 Norēķinu konts", "5310 Piegādātāji", "5721 PVN aprēķinātais", "5722 PVN priekšnodoklis", "6110 Ieņēmumi", "7110 Izejvielu izmaksas"}
            DatuIevade.AddAccount(k.Substring(0, 4), k.Substring(5), "EUR", 1, 0, "", "", 0, 0, 1)
        Next
        Klients = DatuIevade.AddPersonal(-1, "SIA Pircējs", "Rīga", "Iela 1", "", "", "", "", "", "40001234567", "LV40001234567", "", 0, 0, "", "", 0, "", "LV-1001", 0, "", "", 1, 0, 0)
        ' Dialogs raised while creating accounts or the partner are discarded, so assertions see
        ' only the test's own messages.
        Ziņas.Teksti.Clear()
    End Sub

    ''' <summary>
    ''' `Shadows` replaces the base `Dispose` for the interface, and `MyBase.Dispose` is still
    ''' called last. The `ToList` snapshot is needed because closing a form changes
    ''' `Application.OpenForms` during the loop. Clearing `frmMain` makes the next test's
    ''' `OpenMainWindow` work with a new default instance instead of the closed one.
    ''' </summary>
    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot Formas.frmMain).ToList()
            f.Close()
            f.Dispose()
        Next
        Formas.frmMain = Nothing
        Ziņas.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>An entry with its lines (debit, credit, amount), as the document windows save one.</summary>
    Private Sub Grāmatot(datums As Date, ParamArray rindas As Object()())
        ' One date value fills all three date arguments. The returned ID ties each following line
        ' to this entry header.
        Dim ID = DatuIevade.AddHrono("tests", -1, 1, datums, datums, datums, 0, "Rēķins", "1", "EUR", Klients, "", "", "", "", "", "", -1)
        ' Each row is {debit account, credit account, amount}; the amount is passed twice as the
        ' two amount arguments. For example {"2310", "6110", 1000D} debits 2310 and credits 6110
        ' with 1000.
        For Each r In rindas
            DatuIevade.AddHronoKont(-1, ID, CStr(r(0)), 0D, CStr(r(1)), "0", CDec(r(2)), CDec(r(2)), "", 0D, "", "", "", 0.0, "", "", "")
        Next
    End Sub

    ''' <summary>A sale of 1000 with 210 VAT and a purchase of 400 with 84 VAT in March 2024.</summary>
    Private Sub PārdošanaUnPirkums()
        Grāmatot(New Date(2024, 3, 10), {"2310", "6110", 1000D}, {"2310", "5721", 210D})
        Grāmatot(New Date(2024, 3, 12), {"7110", "5310", 400D}, {"5722", "5310", 84D})
    End Sub

    ''' <summary>The account-link window, opened from the menu as the user opens it.</summary>
    Private Shared Function Piesaiste() As frmfinkont
        ' `DoEvents` lets the click's pending window messages be handled before the form's
        ' controls are used.
        Formas.frmMain.mnuparametrinodokliem.PerformClick()
        Application.DoEvents()
        Return Formas.frmfinkont
    End Function

    ''' <summary>Links an account to a statement line in frmfinkont: side D/K, sign +/-, A turnover or S balance.</summary>
    Private Shared Sub Piesaistīt(pārskats As Integer, rinda As Integer, konts As String, skaitīšana As String)
        ' The order matters: the statement and line number are chosen and `Command1` is clicked
        ' before the account and the three codes are set, and `Command2` saves. The code string is
        ' read by letters. "AK+" sets `ComboBox4` 0 (turnover), `ComboBox2` 1 (credit) and
        ' `ComboBox3` 0 (plus). "SD-" sets 1, 0 and 1. Any letter that is absent leaves index 0.
        Dim f = Piesaiste()
        f.ComboBox1.SelectedValue = pārskats
        f.TextBox1.Text = CStr(rinda)
        f.Command1.PerformClick()
        f.cb_Account.SelectedValue = konts
        f.ComboBox4.SelectedIndex = If(skaitīšana.Contains("S"), 1, 0)
        f.ComboBox2.SelectedIndex = If(skaitīšana.Contains("K"), 1, 0)
        f.ComboBox3.SelectedIndex = If(skaitīšana.Contains("-"), 1, 0)
        f.Command2.PerformClick()
    End Sub

    ''' <summary>Opens a statement from frmfin (Nodokļu un finansu pārskati) by its button.</summary>
    Private Shared Sub Atvērt(poga As String)
        ' `frmfin` is reopened through its menu on every call. The button is searched by name
        ' through all nested controls, and `Single` throws if that name is missing or appears
        ' twice.
        Formas.frmMain.mnupvn.PerformClick()
        Application.DoEvents()
        CType(Formas.frmfin.Controls.Find(poga, True).Single(), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The numbers printed in the newest preview window.</summary>
    Private Shared Function Izdruka() As List(Of Decimal)
        ' The last `frmpirmsdruka` among the MDI children is taken as the newest preview. Every
        ' page text item is parsed with the invariant culture: "1,000.00" gives 1000 and "-400"
        ' gives -400. Non-numeric texts are skipped, and a number printed in another culture's
        ' format would not be found.
        Dim d = Formas.frmMain.MdiChildren.OfType(Of frmpirmsdruka)().Last().Viewer1.Document
        Dim r As New List(Of Decimal)
        For Each t In d.Pages.SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)())
            Dim n As Decimal
            If Decimal.TryParse(t.Text, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, n) Then r.Add(n)
        Next
        Return r
    End Function

    ''' <summary>
    ''' Counting previews before and after a click shows how many windows that one button opened.
    ''' </summary>
    Private Shared Function Priekšskatījumi() As Integer
        Return Formas.frmMain.MdiChildren.OfType(Of frmpirmsdruka)().Count()
    End Function

    <Fact>
    Public Sub VatReturnDeclarationLinesComeFromTheLinkedAccounts()
        Piesaistīt(103, 41, "6110", "AK+")
        Piesaistīt(103, 52, "5721", "AK+")
        Piesaistīt(103, 62, "5722", "AD+")
        PārdošanaUnPirkums()
        Grāmatot(New Date(2024, 4, 2), {"2310", "6110", 500D}, {"2310", "5721", 105D})

        Atvērt("Command3")
        Dim f = Formas.frmpvn09
        f.ComboBox1.Text = "2024"
        f.ComboBox2.SelectedIndex = 2
        f.ToolStripButton1.PerformClick()
        Assert.Equal(1000D, CDec(f.IGridPVN.Cells("41", 2).Value))
        Assert.Equal(1000D, CDec(f.IGridPVN.Cells("40", 2).Value))
        Assert.Equal(210D, CDec(f.IGridPVN.Cells("52", 6).Value))
        Assert.Equal(84D, CDec(f.IGridPVN.Cells("62", 4).Value))
        Assert.Equal(84D, CDec(f.IGridPVN.Cells("P-S", 4).Value))
        Assert.Equal(210D, CDec(f.IGridPVN.Cells("P-S", 6).Value))
        Assert.Equal(0D, CDec(f.IGridPVN.Cells("70", 4).Value))
        Assert.Equal(126D, CDec(f.IGridPVN.Cells("80", 6).Value))

        ' The print must show both the payable 126 and the 1000 base. Both `Izdruka` calls read
        ' the same newest preview.
        f.ToolStripButton2.PerformClick()
        Assert.Contains(126D, Izdruka())
        Assert.Contains(1000D, Izdruka())
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub VatReturnWithoutEuPartnersExportsOnceItsEmptyPvn2RowIsDeleted()
        ' A GUID in "N" format makes the temporary file name unique, so parallel or earlier runs
        ' never collide.
        Dim fails = IO.Path.Combine(IO.Path.GetTempPath(), "zalktis-pvn-" & Guid.NewGuid().ToString("N") & ".xml")
        Atvērt("Command3")
        Dim f = Formas.frmpvn09
        f.ComboBox1.Text = "2024"
        f.ComboBox2.SelectedIndex = 2
        f.ToolStripButton1.PerformClick()
        f.TabControl1.SelectedIndex = 4
        ' The first `Button5` click removes the selected row 0. The second then has no row, which
        ' yields the only recorded message, checked as `Teksti(0)`.
        f.IGridPVN2.CurRow = f.IGridPVN2.Rows(0)
        f.Button5.PerformClick()
        f.Button5.PerformClick()
        ' The path is queued before the export click. `Dialogi` types it into the file dialog once
        ' that dialog has been open for 600 ms.
        Ziņas.Faili.Enqueue(fails)
        f.ToolStripButton3.PerformClick()
        Assert.Equal("Nav izvēlēta rinda nodzēšanai !", Ziņas.Teksti(0))
        Assert.Contains("<DokPVNv7", IO.File.ReadAllText(fails))
        ' The temporary file is removed only when the assertions before it pass.
        IO.File.Delete(fails)
    End Sub

    <Fact>
    Public Sub OtherVatReturnVersionsComputeAndPrintTheirDeclaration()
        Piesaistīt(103, 41, "6110", "AK+")
        Piesaistīt(103, 52, "5721", "AK+")
        Piesaistīt(103, 62, "5722", "AD+")
        PārdošanaUnPirkums()

        Atvērt("Command2")
        Dim f = Formas.frmpvn08
        f.ComboBox1.Text = "2024"
        f.ComboBox2.SelectedIndex = 12
        f.ToolStripButton1.PerformClick()
        Assert.Equal(126D, CDec(f.IGridPVN.Cells("80", 6).Value))
        f.ToolStripButton2.PerformClick()
        Assert.Contains(126D, Izdruka())

        Atvērt("Command1")
        Dim v = Formas.VatReportForm
        v.ComboBox1.Text = "2024"
        v.ComboBox2.SelectedIndex = 2
        v.ToolStripButton1.PerformClick()
        Assert.Equal(1000D, CDec(v.IGridPVN.Cells("41", 2).Value))
        Assert.Equal(126D, CDec(v.IGridPVN.Cells("80", 6).Value))
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub VatAnnexIiTakesAnAccountLinkedOnBothSidesOnce()
        Piesaistīt(104, 1, "5722", "AD+")
        Piesaistīt(104, 1, "5722", "AK-")
        PārdošanaUnPirkums()

        Atvērt("Command2")
        Dim f = Formas.frmpvn08
        f.ComboBox1.Text = "2024"
        f.ComboBox2.SelectedIndex = 2
        f.ToolStripButton1.PerformClick()
        Assert.Equal(1, f.IGridPVN1II.Rows.Count)
        Assert.Equal(400D, CDec(f.IGridPVN1II.Cells(0, "4").Value))
        Assert.Equal(84D, CDec(f.IGridPVN1II.Cells(0, "5").Value))
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub VatAnnexITakesAnAccountLinkedOnBothSidesOnce()
        ' Same check for annex I, statement 101, in `frmpvn09`, whose grid names its columns
        ' "Summa" and "PVN".
        Piesaistīt(101, 1, "5722", "AD+")
        Piesaistīt(101, 1, "5722", "AK-")
        PārdošanaUnPirkums()

        Atvērt("Command3")
        Dim f = Formas.frmpvn09
        f.ComboBox1.Text = "2024"
        f.ComboBox2.SelectedIndex = 2
        f.ToolStripButton1.PerformClick()
        Assert.Equal(1, f.IGridPVN1I.Rows.Count)
        Assert.Equal(400D, CDec(f.IGridPVN1I.Cells(0, "Summa").Value))
        Assert.Equal(84D, CDec(f.IGridPVN1I.Cells(0, "PVN").Value))
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub ProfitAndLossLinesSumTheLinkedTurnoverAndPrint()
        Piesaistīt(200, 1, "6110", "AK+")
        Piesaistīt(200, 2, "7110", "AD-")
        PārdošanaUnPirkums()

        Atvērt("Command10")
        Dim f = Formas.frmpar001
        f.DateTimePicker1.Value = New Date(2024, 1, 1)
        f.DateTimePicker2.Value = New Date(2024, 12, 31)
        f.Command1.PerformClick()
        Assert.Equal(1000D, CDec(f.IGrid1.Cells(0, 4).Value))
        Assert.Equal(-400D, CDec(f.IGrid1.Cells(1, 4).Value))
        Assert.Equal(600D, CDec(f.IGrid1.Cells(2, 4).Value))
        Assert.Equal(600D, CDec(f.IGrid1.Cells(18, 4).Value))

        ' Two print buttons, two previews; each check reads whichever preview is newest at that
        ' moment.
        f.ToolStripButton1.PerformClick()
        Dim n = Izdruka()
        Assert.Contains(1000D, n)
        Assert.Contains(-400D, n)
        Assert.Contains(600D, n)
        f.ToolStripButton2.PerformClick()
        Assert.Contains(1000D, Izdruka())
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub BalanceLinesSumTheLinkedBalances()
        ' Worked balances: 2310 is debited 1000 and credited 600, leaving 400 on the debit side.
        ' 2620 is debited 600. These are expected in grid rows 46 and 62, column "B".
        Piesaistīt(250, 320, "2310", "SD+")
        Piesaistīt(250, 460, "2620", "SD+")
        Grāmatot(New Date(2024, 3, 10), {"2310", "6110", 1000D})
        Grāmatot(New Date(2024, 3, 20), {"2620", "2310", 600D})

        Atvērt("Command17")
        Dim f = Formas.frmpar02v2
        f.DateTimePicker1.Value = New Date(2024, 1, 1)
        f.DateTimePicker2.Value = New Date(2024, 12, 31)
        f.Command1.PerformClick()
        Assert.Equal(400D, CDec(f.IGrid1.Cells(46, "B").Value))
        Assert.Equal(600D, CDec(f.IGrid1.Cells(62, "B").Value))
        f.ToolStripButton1.PerformClick()
        Assert.Contains(600D, Izdruka())
        f.ToolStripButton2.PerformClick()
        Assert.Contains(400D, Izdruka())
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub IncomeJournalListsTheEntriesAndPrintsBothHalvesAndTheWholeSheet()
        Piesaistīt(204, 2, "2620", "AD+")
        Piesaistīt(204, 5, "6110", "AK+")
        Grāmatot(New Date(2024, 3, 10), {"2620", "6110", 500D})

        Atvērt("Command7")
        Dim f = Formas.frmSaimnZurnals_2022
        f.CBgads.Text = "2024"
        ' The month is chosen by its item ID through the program's own helper, not by list index.
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(f.CBmenesis, 3)
        f.Command1.PerformClick()
        ' `Single` requires exactly one row that has text in column "2" and the number 500 in
        ' column "9". `IsNumeric` is checked before `CDec`, so heading and empty rows are skipped
        ' instead of throwing.
        Dim rinda = Enumerable.Range(0, f.IGrid1.Rows.Count).Single(Function(i) CStr(f.IGrid1.Cells(i, "2").Value) <> "" AndAlso IsNumeric(f.IGrid1.Cells(i, "9").Value) AndAlso CDec(f.IGrid1.Cells(i, "9").Value) = 500D)
        Assert.Equal(500D, CDec(f.IGrid1.Cells(rinda, "14").Value))

        ' `Button1` must open exactly two previews, one per half of the journal sheet.
        Dim skaits = Priekšskatījumi()
        f.Button1.PerformClick()
        Assert.Equal(skaits + 2, Priekšskatījumi())
        Dim otrā = Izdruka()
        Assert.Contains(500D, otrā)
        ' The older of those two is the second newest, found by reversing the list and skipping
        ' one. Its texts are matched as "500" or "500.00" rather than parsed.
        Dim pirmā = Formas.frmMain.MdiChildren.OfType(Of frmpirmsdruka)().Reverse().Skip(1).First().Viewer1.Document
        Assert.Contains(pirmā.Pages.SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)()), Function(t) t.Text = "500" OrElse t.Text = "500.00")
        f.Button8.PerformClick()
        Assert.Contains(500D, Izdruka())
        Assert.Empty(Ziņas.Teksti)
    End Sub

    ''' <summary>The numbers printed in each of the newest previews, newest last.</summary>
    Private Shared Function Izdrukas(skaits As Integer) As List(Of List(Of Decimal))
        ' `Reverse`, `Take`, `Reverse` keeps the newest `skaits` previews but returns them oldest
        ' first, so index 0 is the earlier print.
        Dim r As New List(Of List(Of Decimal))
        For Each d In Formas.frmMain.MdiChildren.OfType(Of frmpirmsdruka)().Reverse().Take(skaits).Reverse()
            Dim n As New List(Of Decimal)
            For Each t In d.Viewer1.Document.Pages.SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)())
                Dim x As Decimal
                If Decimal.TryParse(t.Text, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, x) Then n.Add(x)
            Next
            r.Add(n)
        Next
        Return r
    End Function

    <Fact>
    Public Sub OtherJournalsListTheEntryAndPrintEachSheet()
        For Each pārskats In {204, 205}
            Piesaistīt(pārskats, 2, "2620", "AD+")
            Piesaistīt(pārskats, 5, "6110", "AK+")
        Next
        Piesaistīt(206, 8, "6110", "AK+")
        Grāmatot(New Date(2024, 3, 10), {"2620", "6110", 500D})

        Atvērt("Command5")
        Dim a = Formas.frmSaimnZurnals
        a.CBgads.Text = "2024"
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(a.CBmenesis, 3)
        a.Command1.PerformClick()
        a.Button1.PerformClick()
        a.Button8.PerformClick()
        Assert.All(Izdrukas(3), Sub(n) Assert.Contains(500D, n))

        Atvērt("Command6")
        Dim b = Formas.frmSaimnZurnals_2018
        b.CBgads.Text = "2024"
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(b.CBmenesis, 3)
        ' This journal version is computed with `Button2` instead of `Command1` before printing.
        b.Button2.PerformClick()
        b.Button1.PerformClick()
        b.Button8.PerformClick()
        Assert.All(Izdrukas(3), Sub(n) Assert.Contains(500D, n))

        Atvērt("Command8")
        Dim c = Formas.frmMUzurnals
        ' This journal takes only one date, set to the month's last day.
        c.DateTimePicker1.Value = New Date(2024, 3, 31)
        c.Command1.PerformClick()
        c.ToolStripButton2.PerformClick()
        Assert.All(Izdrukas(2), Sub(n) Assert.Contains(500D, n))

        Atvērt("Command4")
        Dim d = Formas.frmPVNzurn_v2
        d.DateTimePicker1.Value = New Date(2024, 3, 1)
        d.Command1.PerformClick()
        d.ToolStripButton1.PerformClick()
        Assert.Contains(500D, Izdruka())
        d.ToolStripButton2.PerformClick()
        ' `Izdrukas(2)(0)` is the older of the two newest previews, i.e. the one printed by
        ' `ToolStripButton1`.
        Assert.Contains(500D, Izdrukas(2)(0))
        Assert.Empty(Ziņas.Teksti)
    End Sub

    ''' <summary>
    ''' The other statement forms sum the line the sale's income account is linked to, and their
    ''' prints (statement and breakdown) show it.
    ''' </summary>
    <Fact>
    Public Sub EachStatementVersionSumsItsLinkedLineAndPrintsIt()
        ' One sale of 1000 feeds every form: income-turnover links yield 1000 on the income side,
        ' and debit-balance links on 2310 yield its 1000 debit balance.
        Piesaistīt(210, 10, "6110", "AK+")
        Piesaistīt(211, 20, "6110", "AK+")
        Piesaistīt(212, 20, "6110", "AK+")
        Piesaistīt(220, 10, "6110", "AK+")
        Piesaistīt(201, 10, "2310", "SD+")
        Piesaistīt(240, 100, "2310", "SD+")
        Grāmatot(New Date(2024, 3, 10), {"2310", "6110", 1000D})
        Dim no = New Date(2024, 1, 1), līdz = New Date(2024, 12, 31)

        Atvērt("Command11")
        Dim a = Formas.frmpar001v2
        a.DateTimePicker1.Value = no : a.DateTimePicker2.Value = līdz
        a.Command1.PerformClick()
        Assert.Equal(1000D, CDec(a.IGrid1.Cells(1, 4).Value))
        a.ToolStripButton1.PerformClick()
        a.ToolStripButton2.PerformClick()
        Assert.All(Izdrukas(2), Sub(n) Assert.Contains(1000D, n))

        Atvērt("Command12")
        Dim b = Formas.frmpar001v3
        b.DateTimePicker1.Value = no : b.DateTimePicker2.Value = līdz
        b.Command1.PerformClick()
        Assert.Equal(1000D, CDec(b.IGrid1.Cells("1a", "Parskgbeigas").Value))
        b.Button3.PerformClick()
        Assert.Contains(1000D, Izdruka())
        ' Drukāt prints the statement through its FastReport text in the code database.
        b.Button1.PerformClick()
        ' The comparison uses the grid cell's displayed `Text`, so the print must format the
        ' number exactly as the grid shows it.
        Dim teksti = FastReportPreviewTexts()
        Assert.Contains(b.IGrid1.Cells("1a", "Parskgbeigas").Text, teksti)
        Assert.Contains("Neto apgrozījums", teksti)

        Atvērt("Command13")
        Dim c = Formas.frmpar011
        c.DateTimePicker1.Value = no : c.DateTimePicker2.Value = līdz
        c.Command1.PerformClick()
        Assert.Equal(1000D, CDec(c.IGrid1.Cells("1", "5").Value))
        c.ToolStripButton1.PerformClick()
        c.ToolStripButton2.PerformClick()
        Assert.All(Izdrukas(2), Sub(n) Assert.Contains(1000D, n))

        Atvērt("Command14")
        Dim d = Formas.frmpar011v2
        d.DateTimePicker1.Value = no : d.DateTimePicker2.Value = līdz
        d.Command1.PerformClick()
        Assert.Equal(1000D, CDec(d.IGrid1.Cells("1a", "5").Value))
        d.ToolStripButton1.PerformClick()
        d.ToolStripButton2.PerformClick()
        Assert.All(Izdrukas(2), Sub(n) Assert.Contains(1000D, n))

        Atvērt("Command15")
        Dim e = Formas.frmpar02
        e.DateTimePicker1.Value = no : e.DateTimePicker2.Value = līdz
        e.Command1.PerformClick()
        e.ToolStripButton1.PerformClick()
        Assert.Contains(1000D, Izdruka())

        Atvērt("Command16")
        Dim f = Formas.frmpar02v1
        f.DateTimePicker1.Value = no : f.DateTimePicker2.Value = līdz
        f.Command1.PerformClick()
        f.ToolStripButton1.PerformClick()
        f.ToolStripButton2.PerformClick()
        Assert.All(Izdrukas(2), Sub(n) Assert.Contains(1000D, n))

        Atvērt("Command19")
        Dim g = Formas.frmbiedribas_ienizdp_2022
        g.DateTimePicker1.Value = no : g.DateTimePicker2.Value = līdz
        g.Command1.PerformClick()
        Assert.Equal(1000D, CDec(g.IGrid1.Cells("IE-1", "PP").Value))
        g.Button1.PerformClick()
        Assert.Contains(1000D, Izdruka())

        Atvērt("Command18")
        Dim h = Formas.frmbiedribas_bilance_2022
        ' This balance form is given only the end date.
        h.DateTimePicker2.Value = līdz
        h.Command1.PerformClick()
        Assert.Equal(1000D, CDec(h.IGrid1.Cells("A1-1", "PP").Value))
        h.Button1.PerformClick()
        Assert.Contains(1000D, Izdruka())
        Assert.Empty(Ziņas.Teksti)
    End Sub

    ''' <summary>
    ''' The cash declaration lists each partner's cash received in the month from the linked cash
    ''' accounts; with no cash account linked it says so and lists nothing.
    ''' </summary>
    <Fact>
    Public Sub CashDeclarationListsThePartnersCashOrSaysNoAccountIsLinked()
        ' With no cash account linked, the window must list nothing and raise exactly that one
        ' message. `Assert.Equal` compares the whole sequence, so any extra dialog fails the test.
        DatuIevade.AddAccount("2610", "Kase", "EUR", 1, 1, "", "", 0, 0, 1)
        Grāmatot(New Date(2024, 3, 10), {"2610", "2310", 8000D})
        Atvērt("Command9")
        Dim f = Formas.frmpar11
        f.DateTimePicker1.Value = New Date(2024, 3, 1)
        f.Command1.PerformClick()
        Assert.Equal(0, f.IGrid1.Rows.Count)
        Assert.Equal({"Šim pārskatam nav piesaistīti skaidrās naudas konti"}, Ziņas.Teksti)

        Piesaistīt(202, 1, "2610", "AD+")
        f.Text1.Text = "1000"
        f.Command1.PerformClick()
        Assert.Equal(8000D, CDec(f.IGrid1.Cells(0, "5").Value))
        f.ToolStripButton1.PerformClick()
        Assert.Contains(8000D, Izdruka())
    End Sub

    <Fact>
    Public Sub AccountLinksAreListedPrintedAndDeleted()
        ' The two links come back with row 0 holding the 2310 link and row 1 the 6110 one, with
        ' codes shown as words: D "Debets", K "Kredīts", A "Apgrozījums", S "Saldo".
        Piesaistīt(200, 1, "6110", "AK+")
        Piesaistīt(200, 1, "2310", "SD-")
        Dim f = Piesaiste()
        Assert.Equal(2, f.IGrid2.Rows.Count)
        Assert.Equal({"Kredīts", "+", "Apgrozījums"}, {f.IGrid2.Cells(1, "Puse").Value, f.IGrid2.Cells(1, "Zime").Value, f.IGrid2.Cells(1, "Veids").Value})
        Assert.Equal({"Debets", "-", "Saldo"}, {f.IGrid2.Cells(0, "Puse").Value, f.IGrid2.Cells(0, "Zime").Value, f.IGrid2.Cells(0, "Veids").Value})

        f.Command4.PerformClick()
        Dim teksti = PreviewTexts()
        Assert.Contains("6110", teksti)
        Assert.Contains("Saldo", teksti)

        ' Selecting row 0 picks the 2310 link, so `Command3` leaves only 6110.
        f.IGrid2.SetCurCell(0, "Parskkonts")
        f.Command3.PerformClick()
        Assert.Equal(1, f.IGrid2.Rows.Count)
        Assert.Equal("6110", f.IGrid2.Cells(0, "Parskkonts").Value)

        ' Opened again, the window lists the accounts of the statement's first line.
        f.Close()
        f = Piesaiste()
        ' Choosing statement 200 in the reopened window reloads its list, showing the deletion was
        ' saved.
        f.ComboBox1.SelectedValue = 200
        Assert.Equal(1, f.IGrid2.Rows.Count)
        Assert.Equal("6110", f.IGrid2.Cells(0, "Parskkonts").Value)
        Assert.Empty(Ziņas.Teksti)
    End Sub

    ''' <summary>
    ''' Atskrindsumma's Skaitisana: turnover sums one side over the period, a balance line takes only
    ''' the side it names when that side is larger, and "-" subtracts.
    ''' </summary>
    <Fact>
    Public Sub StatementLinesSumTurnoverAndBalanceByTheirSkaitisana()
        Piesaistīt(200, 1, "6110", "AK+")
        Piesaistīt(200, 1, "6110", "AD-")
        Piesaistīt(201, 1, "2310", "SD+")
        Piesaistīt(201, 2, "2310", "SK+")
        Grāmatot(New Date(2024, 3, 10), {"2310", "6110", 1000D})
        Grāmatot(New Date(2024, 3, 15), {"6110", "2310", 150D})
        Grāmatot(New Date(2024, 3, 20), {"2620", "2310", 1000D})
        Dim no = New Date(2024, 1, 1), līdz = New Date(2024, 12, 31)
        Assert.Equal(850D, DatuIegūšana.Atskrindsumma(200, 1, no, līdz))
        Assert.Equal(0D, DatuIegūšana.Atskrindsumma(201, 1, no, līdz))
        Assert.Equal(150D, DatuIegūšana.Atskrindsumma(201, 2, no, līdz))
        ' Turnover counts only the period: the sale before it is left out.
        Assert.Equal(-150D, DatuIegūšana.Atskrindsumma(200, 1, New Date(2024, 3, 12), līdz))
    End Sub

    <Fact>
    Public Sub MistakesAreRefusedWithTheWindowsOwnMessages()
        ' With no account selected, `Command2` must save nothing, which is checked by counting
        ' `Parskchild` rows directly in the database.
        Dim k = Piesaiste()
        k.ComboBox1.SelectedValue = 200
        k.TextBox1.Text = "1"
        k.Command1.PerformClick()
        k.cb_Account.SelectedIndex = -1
        k.Command2.PerformClick()
        Assert.Equal(0, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM Parskchild")))

        Atvērt("Command2")
        Dim f = Formas.frmpvn08
        ' Exporting with the year 2017 must be refused with the message that this variant applies
        ' from 2018.
        f.ComboBox1.Text = "2017"
        f.ToolStripButton3.PerformClick()
        f.TabControl1.SelectedIndex = 4
        ' With the grid emptied, `Button5` has no row to delete.
        f.IGridPVN2.Rows.Clear()
        f.Button5.PerformClick()

        Atvērt("Command3")
        Dim g = Formas.frmpvn09
        g.ComboBox1.Text = "2024"
        ' Checking `CheckBox2` with an amount of 0 must be refused before export.
        g.CheckBox2.Checked = True
        g.NumericUpDown2.Value = 0
        g.ToolStripButton3.PerformClick()

        ' Exactly four messages, in the order the mistakes were made. `Contains` is used because
        ' `Dialogi` prefixes a non-`MessageBox` window's text with its type name and joins its
        ' labels.
        Assert.Equal(4, Ziņas.Teksti.Count)
        Assert.Contains("Nav izvēlēts konts !", Ziņas.Teksti(0))
        Assert.Contains("Šis eksporta variants ir spēkā sākot ar 2018.gada 1.janvāri!", Ziņas.Teksti(1))
        Assert.Contains("Nav izvēlēta rinda nodzēšanai !", Ziņas.Teksti(2))
        Assert.Contains("neesat ievadījis pārskaitāmo summu", Ziņas.Teksti(3))
    End Sub

End Class
