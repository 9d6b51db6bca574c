''' <summary>
''' The Žurnāls-virsgrāmata jobs on a company database made from the shipped schema script: a
''' posting and a payment order saved through their forms, and the journal, account turnover,
''' general ledger, client turnover and currency-difference screens and reports that read them.
''' Each window is the default instance its menu item opens.
''' </summary>
<Collection("Database")>
Public Class LedgerTests
    Inherits CompanyDatabase
    Implements IDisposable

    Private ReadOnly Zinas As New Dialogi()
    ''' <summary>
    ''' Set once in the constructor to the id AddPersonal returned for the supplier, not the own
    ''' company added before it. Every posting, payment order and client filter in the tests selects
    ''' this client.
    ''' </summary>
    Private ReadOnly Klients As Integer

    ''' <summary>The program's default form instances (its My.Forms), which the ledger reports read.</summary>
    Private Shared ReadOnly Property Formas As Global.Zalktis.My.MyProject.MyForms
        Get
            ' Read afresh on each call, so after AizvērtLogus sets frmMain to Nothing the next
            ' access gets a new default instance, as VB default instances are created on first
            ' use.
            Return Global.Zalktis.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup and AizvērtLogus bracket every
    ''' test. The main window is opened before the system data and keys are set.
    ''' </summary>
    Public Sub New()
        OpenMainWindow()
        Sistēmdati.BilancesValuta = DatuIegūšana.GetAtslega("Bilancesvaluta")
        Sistēmdati.LietID = 1
        Sistēmdati.LietName = "Grāmatvede"
        DatuIevade.SetAtslega("Company", "SIA Testa uzņēmums")
        ' Valpelna and Valzaudej name the gain and loss accounts 8150 and 8250 added below. The
        ' currency difference test expects the gain to be credited to 8150.
        DatuIevade.SetAtslega("Valpelna", "8150")
        DatuIevade.SetAtslega("Valzaudej", "8250")
        DatuIevade.AddAccount("2620", "Norēķinu konts", "EUR", 1, 2, "", "", 0, 0, 1)
        ' 2621 is the only account kept in USD. The currency ledger and currency difference tests
        ' post to it, and one test deletes it to leave no currency account.
        DatuIevade.AddAccount("2621", "Norēķinu konts USD", "USD", 1, 2, "", "", 0, 0, 1)
        ' 53 is the group account that the sub-account turnover test selects, with 5310 and 5320
        ' counted under it.
        DatuIevade.AddAccount("53", "Norēķini ar piegādātājiem", "EUR", 0, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("5310", "Piegādātāji", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("5320", "Citi piegādātāji", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("7550", "Pakalpojumu izdevumi", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("8150", "Valūtas kursu peļņa", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("8250", "Valūtas kursu zaudējumi", "EUR", 1, 0, "", "", 0, 0, 1)
        ' The own company (Tips 2) is the client of postings on accounts not kept per client.
        DatuIevade.AddPersonal(-1, "SIA Testa uzņēmums", "Rīga", "Brīvības 1", "", "", "", "", "", "40000000001", "", "", 2, 0, "", "", 0, "", "LV-1001", 0, "", "", 1, 0, 0)
        Klients = DatuIevade.AddPersonal(-1, "SIA Piegādātājs", "Rīga", "Tirgus 5", "", "", "", "", "", "40000000002", "", "", 0, 0, "", "", 0, "", "LV-1002", 0, "", "", 1, 0, 0)
        ' Only the currency is added here, with no rate. Tests that need a rate add it with Kurss,
        ' and RateSavedInTheWindowThePostingOpensIsUsedAtOnce depends on there being none on its
        ' date.
        DAL.CRUD("tests", "INSERT INTO Nauda (Kods, Nosaukums, Sika, NosaukumsDaudz, SikaDaudz) VALUES (?, ?, ?, ?, ?)", {"@Kods", "@Nosaukums", "@Sika", "@NosaukumsDaudz", "@SikaDaudz"}, {"USD", "ASV dolārs", "cents", "dolāri", "centi"})
    End Sub

    Private Sub AizvērtLogus() Implements IDisposable.Dispose
        ' ToList copies OpenForms first, because disposing a form removes it from that collection,
        ' which would change it during the loop.
        For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
            f.Dispose()
        Next
        ' The next test starts with a main window of its own.
        Formas.frmMain = Nothing
        ' Zinas is disposed before the base class releases the company database.
        Zinas.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Shows a window so that its Load runs, as Dažādi.ParaditF does inside the main window; a
    ''' document reopened through Dažādi.AtvertGramatojumu then fills the same default instance.
    ''' </summary>
    Private Shared Function Atvērt(Of T As System.Windows.Forms.Form)(forma As T) As T
        ' Show runs the form's Load. DoEvents then lets queued window messages run before the
        ' caller sets controls or clicks buttons.
        forma.Show()
        System.Windows.Forms.Application.DoEvents()
        Return forma
    End Function


    ''' <summary>A USD rate (USD per EUR, as Naudaskurss keeps it) on one date.</summary>
    Private Shared Sub Kurss(datums As Date, rate As Decimal)
        ' The values follow the order of the ? placeholders (rate, date, currency). The rate is
        ' USD per EUR, so 100 USD at 1.25 books as 100 / 1.25 = 80 EUR.
        DAL.CRUD("tests", "INSERT INTO Naudaskurss (Rate, Datums, Valutaskods) VALUES (?, ?, ?)", {"@Rate", "@Datums", "@Valuta"}, {rate, datums, "USD"})
    End Sub

    ''' <summary>
    ''' Enters a posting in frmgrama as a user does, one (amount, debit, credit) line each, and
    ''' saves it; returns the new HronoID.
    ''' </summary>
    Private Function Gramatot(datums As Date, numurs As String, ParamArray rindas As Object()()) As Integer
        ' This is the default instance, so anything a test set on Formas.frmgrama beforehand
        ' carries into this posting. For example, Combo5 = "USD" makes the lines USD amounts.
        Dim f = Atvērt(Formas.frmgrama)
        f.DateTimePicker1.Value = datums
        f.Text1.Text = numurs
        f.cbx_Klients.SelectedValue = Klients
        f.Text2.Text = "Pakalpojumi " & numurs
        For Each r In rindas
            ' Command2 appends an empty line, so the new line is the last row. Column "1" holds
            ' the amount, "3" the debit account and "4" the credit account.
            f.Command2.PerformClick()
            Dim i = f.IGrid1.Rows.Count - 1
            f.IGrid1.Cells(i, "1").Value = CDec(r(0))
            f.IGrid1.Cells(i, "3").Value = r(1)
            f.IGrid1.Cells(i, "4").Value = r(2)
        Next
        f.ToolStripButton1.PerformClick()
        ' This is the highest id in Hrono. It is the new posting's id only when the save went
        ' through; after a refused save it is the earlier posting's id.
        Return CInt(DAL.SelectScalar("tests", "SELECT MAX(HronoID) FROM Hrono"))
    End Function

    ''' <summary>
    ''' For COUNT(*) and similar single-value queries whose result converts to Integer.
    ''' </summary>
    Private Shared Function Skaits(sql As String) As Integer
        Return CInt(DAL.SelectScalar("tests", sql))
    End Function

    ''' <summary>The numbers a report printed, read from its pages.</summary>
    Private Shared Function Skaitli(rep As GrapeCity.ActiveReports.SectionReport) As List(Of Decimal)
        Dim r As New List(Of Decimal)
        For Each p In rep.Document.Pages
            ' Every text item on every page is tried, including page numbers and totals, so
            ' callers use Assert.Contains and neither order nor duplicates matter.
            For Each t In p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)()
                Dim d As Decimal
                ' Parsing uses the current culture, so an item printed as "120,50" counts only if
                ' the culture's decimal separator is the comma.
                If Decimal.TryParse(t.Text, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, d) Then r.Add(d)
            Next
        Next
        Return r
    End Function

    <Fact>
    Public Sub PostingSavedInFrmgramaIsListedInTheJournal()
        ' Two lines, 100 and 20.50, so the journal report's total is 100 + 20.50 = 120.50.
        Dim id = Gramatot(New Date(2024, 3, 10), "G-1", {100D, "7550", "5310"}, {20.5D, "5310", "2620"})
        Assert.Empty(Zinas.Teksti)
        ' A posting saved from frmgrama is Tips 0 with Kontets 1. Payment orders are Tips 1 and
        ' currency difference postings Tips 99 in the tests below.
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Hrono WHERE Tips = 0 AND Kontets = 1 AND Docnr = 'G-1'"))
        Assert.Equal(2, Skaits("SELECT COUNT(*) FROM Hronokont WHERE HronoID = " & id))

        Dim h = Atvērt(Formas.frmhrono)
        h.DateTimePicker1.Value = New Date(2024, 3, 1)
        h.DateTimePicker2.Value = New Date(2024, 3, 31)
        h.Command1.PerformClick()
        ' One journal row per posting line, in entry order: row 0 is the 7550 debit line, and
        ' column "13" holds the client's name.
        Assert.Equal(2, h.IGrid2.Rows.Count)
        Assert.Equal(id, CInt(h.IGrid2.Cells(0, "1").Value))
        Assert.Equal("7550", h.IGrid2.Cells(0, "8").Value)
        Assert.Equal("SIA Piegādātājs", h.IGrid2.Cells(1, "13").Value)

        Dim rep As New arhrono()
        ' Uzstadijumi hands the report the window's period and filters before Run builds its
        ' pages.
        rep.Uzstadijumi(h)
        rep.Run()
        Assert.Contains(120.5D, Skaitli(rep))
        Assert.Empty(Zinas.Teksti)
    End Sub

    <Fact>
    Public Sub JournalPrintedFromItsWindowShowsDatesAndAmountsInTheUsersFormat()
        ' The expected texts use day.month.year dates and a decimal comma, as the culture set for
        ' this block formats them.
        InTheUsersCulture(
            Sub()
                Gramatot(New Date(2024, 3, 10), "G-1", {100D, "7550", "5310"}, {20.5D, "5310", "2620"})
                Dim h = Atvērt(Formas.frmhrono)
                h.DateTimePicker1.Value = New Date(2024, 3, 1)
                h.DateTimePicker2.Value = New Date(2024, 3, 31)
                h.Command1.PerformClick()
                h.btnDrukat.PerformClick()
                ' These are the texts of the print preview that btnDrukat opened.
                Dim druka = PreviewTexts()
                Assert.Contains("10.03.2024", druka)
                Assert.Contains("20,50", druka)
                Assert.Contains("120,50", druka)
                Assert.Empty(Zinas.Teksti)
            End Sub)
    End Sub

    <Fact>
    Public Sub AccountTurnoverShowsBalancesAndLinesOfThePeriod()
        ' The February line credits 5310 with 50. It lies before the period, so it forms the
        ' opening balance in the March turnover.
        Gramatot(New Date(2024, 2, 20), "G-1", {50D, "7550", "5310"})
        Gramatot(New Date(2024, 3, 10), "G-2", {100D, "7550", "5310"}, {20.5D, "5310", "2620"})

        Dim f = Atvērt(Formas.frmkontapgr)
        f.DateTimePicker1.Value = New Date(2024, 3, 1)
        f.DateTimePicker2.Value = New Date(2024, 3, 31)
        f.cb_Account.SelectedValue = "5310"
        f.Command1.PerformClick()
        ' Grid rows are opening, turnover and closing; columns 1 and 2 are debit and credit.
        ' Opening is 0 / 50, turnover is 20.50 / 100, and closing credit is 50 + 100 − 20.50 =
        ' 129.50.
        Assert.Equal({0D, 50D}, {CDec(f.IGrid2.Cells(0, 1).Value), CDec(f.IGrid2.Cells(0, 2).Value)})
        Assert.Equal({20.5D, 100D}, {CDec(f.IGrid2.Cells(1, 1).Value), CDec(f.IGrid2.Cells(1, 2).Value)})
        Assert.Equal({0D, 129.5D}, {CDec(f.IGrid2.Cells(2, 1).Value), CDec(f.IGrid2.Cells(2, 2).Value)})
        ' Only the two March lines are listed; the February line is not.
        Assert.Equal(2, f.IGrid1.Rows.Count)

        Dim rep As New arkontapgr()
        rep.Uzstadijumi(f)
        rep.Run()
        Dim n = Skaitli(rep)
        Assert.Contains(20.5D, n)
        Assert.Contains(100D, n)
        Assert.Empty(Zinas.Teksti)
    End Sub

    <Fact>
    Public Sub GeneralLedgerSumsEveryAccountAndItsCounterAccounts()
        Gramatot(New Date(2024, 2, 20), "G-1", {50D, "7550", "5310"})
        Gramatot(New Date(2024, 3, 10), "G-2", {100D, "7550", "5310"}, {20.5D, "5310", "2620"})

        Dim f = Atvērt(Formas.frmvirsg)
        f.DateTimePicker1.Value = New Date(2024, 3, 1)
        f.DateTimePicker2.Value = New Date(2024, 3, 31)
        f.Command1.PerformClick()
        ' Only accounts with entries are listed, in code order. 5320, 2621, 8150 and 8250 have
        ' none.
        Assert.Equal({"2620", "5310", "7550"}, Enumerable.Range(0, f.IGrid1.Rows.Count).Select(Function(i) CStr(f.IGrid1.Cells(i, "1").Value)).ToArray())
        ' Opening balances 50 / 50, turnover 120.50 on both sides, closing 150 / 150.
        Assert.Equal({50D, 50D, 120.5D, 120.5D, 150D, 150D}, Enumerable.Range(0, 6).Select(Function(i) CDec(f.IGrid2.Cells(i \ 2, 1 + i Mod 2).Value)).ToArray())

        Dim rep As New arvirsgr()
        rep.Run()
        Assert.Contains(120.5D, Skaitli(rep))

        ' The expanded ledger: 5310 against 2620 (debit 20.50) and 7550 (credit 100), closing credit 129.50.
        Dim izv As New arvirsgr1()
        izv.Run()
        Dim n = Skaitli(izv)
        Assert.Contains(20.5D, n)
        Assert.Contains(129.5D, n)
        Assert.Empty(Zinas.Teksti)
    End Sub

    <Fact>
    Public Sub LedgerInACurrencyGivesTheClosingBalanceOnlyOfTheAccountsKeptInIt()
        ' A rate of 1.25 on the posting date lets the USD posting below be converted to euros.
        Kurss(New Date(2024, 3, 10), 1.25D)
        Gramatot(New Date(2024, 3, 10), "G-1", {50D, "7550", "5310"})
        Dim g = Atvērt(Formas.frmgrama)
        g.DateTimePicker1.Value = New Date(2024, 3, 10)
        ' Setting Combo5 on the default frmgrama before Gramatot makes G-2 a USD posting, because
        ' Gramatot reuses this same instance.
        g.Combo5.SelectedItem = "USD"
        Gramatot(New Date(2024, 3, 10), "G-2", {100D, "2621", "2620"})

        Dim f = Atvērt(Formas.frmvirsg)
        f.DateTimePicker1.Value = New Date(2024, 3, 1)
        f.DateTimePicker2.Value = New Date(2024, 3, 31)
        f.ComboBox1.SelectedItem = "USD"
        f.Command1.PerformClick()
        ' 2621 closes at 100 USD; the euro accounts listed after it have no USD balance of their own.
        Dim usd = Enumerable.Range(0, f.IGrid1.Rows.Count).ToDictionary(Function(i) CStr(f.IGrid1.Cells(i, "1").Value),
            Function(i) {CDec(f.IGrid1.Cells(i, "ValutasAileD").Value), CDec(f.IGrid1.Cells(i, "ValutasAileK").Value)})
        ' The 100 USD debited to 2621 give a USD closing of 100 debit and 0 credit.
        Assert.Equal({100D, 0D}, usd("2621"))
        Assert.Equal({0D, 0D}, usd("5310"))
        Assert.Equal({0D, 0D}, usd("7550"))
    End Sub

    <Fact>
    Public Sub PaymentOrderIsSavedAndOpensByItsType()
        Dim f = Atvērt(Formas.frmmu)
        f.DateTimePicker1.Value = New Date(2024, 3, 12)
        f.Combo1.SelectedValue = "2620"
        f.Command6.PerformClick()
        f.cbx_Klients.SelectedValue = Klients
        ' The amount is written in the current culture, so the form reads back 75.25 whatever the
        ' separator.
        f.Text3.Text = (75.25D).ToString()
        f.Combo2.SelectedValue = "5310"
        f.Text2.Text = "Par rēķinu 12"
        f.ToolStripButton1.PerformClick()
        Assert.Empty(Zinas.Teksti)

        Dim id = CInt(DAL.SelectScalar("tests", "SELECT HronoID FROM Hrono WHERE Tips = 1"))
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Hronokont WHERE DKonts = '5310' AND KKonts = '2620' AND SummaLVL = 75.25 AND HronoID = " & id))
        Assert.Equal("Maksājuma uzdevums", DAL.SelectScalar("tests", "SELECT DocName FROM Hrono WHERE HronoID = " & id))
        ' After a successful save the amount box is expected to be empty again.
        Assert.Equal("", f.Text3.Text)

        ' Reopening by HronoID fills the same default frmmu instance f, which the next asserts
        ' read.
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, False)
        Assert.Equal("2620", f.Combo1.SelectedValue)
        Assert.Equal("5310", f.Combo2.SelectedValue)
        Assert.Equal(75.25D, CDec(f.Text3.Text))
    End Sub

    <Fact>
    Public Sub ClientTurnoverAndClientsTurnoverOfAnAccount()
        Gramatot(New Date(2024, 2, 20), "G-1", {50D, "7550", "5310"})
        Gramatot(New Date(2024, 3, 10), "G-2", {100D, "7550", "5310"}, {20.5D, "5310", "2620"})

        ' A new instance rather than the default one; Atvērt works on any form.
        Dim f = Atvērt(New frmklientapgr())
        f.DateTimePicker1.Value = New Date(2024, 3, 1)
        f.DateTimePicker2.Value = New Date(2024, 3, 31)
        f.IGrid4.Cells(0, 0).Value = "5310"
        ' Setting Value from code is not a user edit, so the handler a committed edit would run is
        ' called here by name.
        Dialogi.Izsaukt(f, "IGrid4_AfterCommitEdit")
        f.IGrid3.Cells(0, 0).Value = Klients
        Dialogi.Izsaukt(f, "IGrid3_AfterCommitEdit")
        f.Command1.PerformClick()
        ' Label4 shows the chosen account's currency.
        Assert.Equal("EUR", f.Label4.Text)
        ' This is the client's share of 5310 in March: debit 20.50 and credit 100, with a closing
        ' credit of 129.50.
        Assert.Equal({20.5D, 100D}, {CDec(f.IGrid2.Cells(1, 1).Value), CDec(f.IGrid2.Cells(1, 2).Value)})
        Assert.Equal(129.5D, CDec(f.IGrid2.Cells(2, 2).Value))
        Assert.Equal(2, f.IGrid1.Rows.Count)

        ' This report is built from the window f after f has run its query.
        Dim akts As New arklientapgr2()
        akts.Uzstadijumi(f)
        akts.Run()
        Assert.Contains(129.5D, Skaitli(akts))

        Dim k = Atvērt(Formas.frmklientuapgr)
        k.DateTimePicker1.Value = New Date(2024, 3, 1)
        k.DateTimePicker2.Value = New Date(2024, 3, 31)
        k.IGrid3.Cells(0, 0).Value = "5310"
        k.Command1.PerformClick()
        Assert.Equal(1, k.IGrid1.Rows.Count)
        Assert.Equal("SIA Piegādātājs", k.IGrid1.Cells(0, "1").Value)
        ' Columns "2" to "7" are opening, turnover and closing, each as debit then credit: 0 / 50,
        ' 20.50 / 100, 0 / 129.50.
        Assert.Equal({0D, 50D, 20.5D, 100D, 0D, 129.5D}, Enumerable.Range(2, 6).Select(Function(i) CDec(k.IGrid1.Cells(0, CStr(i)).Value)).ToArray())
        Assert.Empty(Zinas.Teksti)
    End Sub

    <Fact>
    Public Sub MatchingLinksAPaymentToAnInvoiceOfTheClient()
        ' The invoice credits 5310 with 100 and the payment debits it with 60. Both are for
        ' Klients.
        Dim rekins = Gramatot(New Date(2024, 3, 5), "R-7", {100D, "7550", "5310"})
        Dim maksajums = Gramatot(New Date(2024, 3, 12), "MU-7", {60D, "5310", "2620"})

        Dim f = Atvērt(Formas.frmsasaite)
        f.DateTimePicker1.Value = New Date(2024, 3, 1)
        f.IGrid3.Cells(0, 0).Value = "5310"
        Dialogi.Izsaukt(f, "IGrid3_AfterCommitEdit")
        f.IGrid4.Cells(0, 0).Value = Klients
        Dialogi.Izsaukt(f, "IGrid4_AfterCommitEdit")
        ' IGrid1 lists the client's debit documents (only the payment) and IGrid2 the credit
        ' documents (only the invoice).
        Assert.Equal({maksajums}, Enumerable.Range(0, f.IGrid1.Rows.Count).Select(Function(i) CInt(f.IGrid1.Cells(i, "1").Value)).ToArray())
        Assert.Equal({rekins}, Enumerable.Range(0, f.IGrid2.Rows.Count).Select(Function(i) CInt(f.IGrid2.Cells(i, "1").Value)).ToArray())
        ' The link is made between the current rows of both grids, so both must be set before
        ' Command1.
        f.IGrid1.CurRow = f.IGrid1.Rows(0)
        f.IGrid2.CurRow = f.IGrid2.Rows(0)
        f.Command1.PerformClick()
        Assert.Empty(Zinas.Teksti)
        ' The whole payment of 60 is linked to the 100 invoice.
        Assert.Equal(60D, CDec(DAL.SelectScalar("tests", "SELECT SasummaLVL FROM Sasaite WHERE HronoIDD = " & maksajums & " AND HronoIDK = " & rekins)))
        ' The invoice row now shows its amount 100 in column "6" and the 60 linked to it in column
        ' "7".
        Assert.Equal({100D, 60D}, {CDec(f.IGrid2.Cells(0, "6").Value), CDec(f.IGrid2.Cells(0, "7").Value)})

        ' The debit documents' print lists the payment with the invoice it is linked to.
        f.ParādītVisusDebetaDokumentusPēcUzdotāKritērijaPiesaistotVisusKredītaDokumentusJaIrToolStripMenuItem.PerformClick()
        Dim druka = PreviewTexts()
        Assert.Contains("MU-7", druka)
        Assert.Contains("R-7", druka)
        Assert.Empty(Zinas.Teksti)
    End Sub

    <Fact>
    Public Sub CurrencyDifferenceIsPostedOnTheCurrencyAccount()
        ' 100 USD bought at 1.25 USD per EUR are 80 EUR; at 1.00 on 31.03 they are worth 100 EUR.
        Kurss(New Date(2024, 3, 10), 1.25D)
        Kurss(New Date(2024, 3, 31), 1D)
        Dim g = Atvērt(Formas.frmgrama)
        g.DateTimePicker1.Value = New Date(2024, 3, 10)
        ' Set on the default frmgrama so Gramatot's posting is in USD.
        g.Combo5.SelectedItem = "USD"
        Gramatot(New Date(2024, 3, 10), "G-1", {100D, "2621", "2620"})
        Assert.Equal(80D, CDec(DAL.SelectScalar("tests", "SELECT SummaLVL FROM Hronokont WHERE DKonts = '2621'")))

        Dim f = Atvērt(Formas.frmvalkurss)
        f.DateTimePicker1.Value = New Date(2024, 3, 31)
        ' Row 4, column 1 shows −20, the booked 80 minus the 100 the USD are now worth.
        Assert.Equal(-20D, CDec(f.IGrid1.Cells(4, 1).Value))
        f.ToolStripDropDownButton1.PerformClick()
        ' The test expects this message after the click, together with the Tips 99 posting that
        ' debits 2621 and credits 8150, the Valpelna account.
        Assert.Contains("Valūtu kursa starpības grāmatojums jau saglabāts !", Zinas.Teksti)
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.Tips = 99 AND DKonts = '2621' AND KKonts = '8150' AND SummaLVL = 20"))

        ' Its statement (arvalkurss) in the preview: the difference and the posting it was booked as.
        f.ToolStripDropDownButton2.PerformClick()
        Dim izzina = PreviewTexts()
        ' The expected text is formatted in the current culture, so it matches the statement's
        ' separator.
        Assert.Contains((-20D).ToString("0.00"), izzina)
        Assert.Contains("D2621 K8150", izzina)
    End Sub

    <Fact>
    Public Sub RateSavedInTheWindowThePostingOpensIsUsedAtOnce()
        ' frmgrama is opened through the main menu, as a user does, rather than through Atvērt.
        Formas.frmMain.mnugrâmatojumi.PerformClick()
        Dim g = Formas.frmgrama
        g.DateTimePicker1.Value = New Date(2024, 3, 10)
        g.Command2.PerformClick()
        g.IGrid1.Cells(0, "1").Value = 100D
        ' No USD rate on the date: the window opens frmValuta on it.
        g.Combo5.SelectedItem = "USD"
        Dim v = Formas.frmValuta
        v.txtkurss.Text = "1.25"
        v.Command1.PerformClick()
        System.Windows.Forms.Application.DoEvents()
        Assert.Equal(80D, CDec(g.IGrid1.Cells(0, "2").Value))
    End Sub

    <Fact>
    Public Sub PostingIsRefusedWithoutClientOrWithAnAccountOutsideTheChart()
        Dim f = Atvērt(Formas.frmgrama)
        f.Text1.Text = "G-9"
        f.Command2.PerformClick()
        f.IGrid1.Cells(0, "1").Value = 10D
        f.IGrid1.Cells(0, "3").Value = "7550"
        f.IGrid1.Cells(0, "4").Value = "5310"
        f.ToolStripButton1.PerformClick()
        ' No client has been chosen yet, so this is the only message, and the save is refused.
        Assert.Equal({"Nav norādīts klients no klientu saraksta!"}, Zinas.Teksti)

        f.cbx_Klients.SelectedValue = Klients
        ' 5399 is not in the chart. Last() is read because the earlier client message stays in the
        ' list.
        f.IGrid1.Cells(0, "4").Value = "5399"
        f.ToolStripButton1.PerformClick()
        Assert.Equal("Nav norādīts kredīta konts no kontu plāna!", Zinas.Teksti.Last())
        ' Neither attempt saved a posting.
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Hrono"))
    End Sub

    <Fact>
    Public Sub LockedPeriodRefusesSavingAndEditing()
        Dim id = Gramatot(New Date(2024, 3, 10), "G-1", {10D, "7550", "5310"})
        ' Beigbilance closes the period up to 31 March. G-1, saved before the lock, stays; G-2 on
        ' 20 March is refused.
        DatuIevade.SetAtslega("Beigbilance", "2024/03/31")
        Gramatot(New Date(2024, 3, 20), "G-2", {10D, "7550", "5310"})
        Assert.StartsWith("Nav iespējams iegrāmatojums noblokētā laika periodā.", Zinas.Teksti.Last())
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Hrono"))

        ' Reopening the locked posting is refused, with a message naming its HronoID.
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, True)
        Assert.StartsWith("Nav iespējams atvērt šo grāmatojumu ar unikālo kārtas numuru: " & id, Zinas.Teksti.Last())
    End Sub

    <Fact>
    Public Sub EditingAPostingReplacesItsLines()
        Dim id = Gramatot(New Date(2024, 3, 10), "G-1", {10D, "7550", "5310"}, {5D, "7550", "5310"})
        ' Reopening fills the default frmgrama, read below through Formas.
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, True)
        Dim f = Formas.frmgrama
        Assert.Equal("G-1", f.Text1.Text)
        Assert.Equal(2, f.IGrid1.Rows.Count)
        ' The edit removes the 5 line and changes the 10 to 12.
        f.IGrid1.Rows.RemoveAt(1)
        f.IGrid1.Cells(0, "1").Value = 12D
        f.ToolStripButton1.PerformClick()
        Assert.Empty(Zinas.Teksti)
        ' Saving keeps the same Hrono row and replaces its lines: one Hronokont row remains, with
        ' amount 12.
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Hrono"))
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Hronokont WHERE HronoID = " & id & " AND SummaLVL = 12"))
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Hronokont"))
    End Sub

    <Fact>
    Public Sub JournalFiltersNarrowTheLines()
        Gramatot(New Date(2024, 3, 10), "G-1", {100D, "7550", "5310"}, {20.5D, "5310", "2620"})
        Gramatot(New Date(2024, 3, 11), "G-2", {7D, "7550", "5320"})
        Dim h = Atvērt(Formas.frmhrono)
        h.DateTimePicker1.Value = New Date(2024, 3, 1)
        h.DateTimePicker2.Value = New Date(2024, 3, 31)
        ' The account filter keeps the 7550 lines (100 in G-1, 7 in G-2), and the document filter
        ' G-2 leaves only the 7 line in column "12".
        h.IGrid4.Cells(0, 0).Value = "7550"
        h.TextBox1.Text = "G-2"
        h.Command1.PerformClick()
        Assert.Equal(1, h.IGrid2.Rows.Count)
        Assert.Equal(7D, CDec(h.IGrid2.Cells(0, "12").Value))
    End Sub

    <Fact>
    Public Sub TurnoverWithSubAccountsTakesBothSidesOfALineBetweenThem()
        ' The 30 line moves from 5320 to 5310, both under 53; the 10 line debits 7550 from 5310.
        Gramatot(New Date(2024, 3, 1), "G-1", {30D, "5310", "5320"}, {10D, "7550", "5310"})
        Dim f = Atvērt(Formas.frmkontapgr)
        f.DateTimePicker1.Value = New Date(2024, 3, 1)
        f.DateTimePicker2.Value = New Date(2024, 3, 31)
        f.cb_Account.SelectedValue = "53"
        ' Check1 includes the sub-accounts of 53. Turnover debit is 30 (5310) and credit is 30
        ' (5320) + 10 (5310) = 40.
        f.Check1.Checked = True
        f.Command1.PerformClick()
        ' A posting dated on the first day belongs to the turnover, not the opening balance.
        Assert.Equal({0D, 0D}, {CDec(f.IGrid2.Cells(0, 1).Value), CDec(f.IGrid2.Cells(0, 2).Value)})
        Assert.Equal({30D, 40D}, {CDec(f.IGrid2.Cells(1, 1).Value), CDec(f.IGrid2.Cells(1, 2).Value)})
        Assert.Equal(2, f.IGrid1.Rows.Count)
        ' The line between two sub-accounts shows 30 on both sides, in columns "10" and "11".
        Dim r = Enumerable.Range(0, 2).Single(Function(i) CStr(f.IGrid1.Cells(i, "9").Value) = "5320")
        Assert.Equal({30D, 30D}, {CDec(f.IGrid1.Cells(r, "10").Value), CDec(f.IGrid1.Cells(r, "11").Value)})
    End Sub

    <Fact>
    Public Sub CurrencyDifferenceWindowWithoutACurrencyAccountDoesNotWarnAgainWhenReactivated()
        ' Removing every USD account leaves the window with no currency account.
        DAL.CRUD("tests", "DELETE FROM Account WHERE Valuta = 'USD'")
        Dim f = Atvērt(Formas.frmvalkurss)
        ' Messages from the first opening are cleared, so only a second activation could add any.
        Zinas.Teksti.Clear()
        Dialogi.Izsaukt(f, "frmvalkurss_Activated")
        Assert.Empty(Zinas.Teksti)
    End Sub

    <Fact>
    Public Sub PaymentOrderWithoutAmountAndCurrencyDifferenceWithoutRateAreRefused()
        Dim m = Atvērt(Formas.frmmu)
        m.Combo1.SelectedValue = "2620"
        m.Text1.Text = "MU-1"
        m.cbx_Klients.SelectedValue = Klients
        m.Combo2.SelectedValue = "5310"
        m.ToolStripButton1.PerformClick()
        ' No amount was entered in Text3, so this is the only message.
        Assert.Equal({"Nav ievadīta maksājuma summa !"}, Zinas.Teksti)

        Dim f = Atvērt(Formas.frmvalkurss)
        ' No USD rate exists in this test, so no difference can be computed; the assert below
        ' checks that no posting was saved.
        f.ToolStripDropDownButton1.PerformClick()
        Assert.StartsWith("Valūtas kurss nav ievadīts!", Zinas.Teksti.Last())
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Hrono"))
    End Sub

End Class
