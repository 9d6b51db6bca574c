''' <summary>
''' Žurnāls-virsgrāmata, money: cash and bank orders, the cash book, bank documents, advance
''' reports, receipt lists, utility invoices and car trip cards, each through its own window as
''' the menu opens it (the form's default instance, which the reports read) on a fresh company
''' database.
''' </summary>
<Collection("Database")>
Public Class MoneyTests
    Inherits CompanyDatabase
    Implements IDisposable

    ''' <summary>
    ''' ID of the buyer made in the constructor; Orderis uses it as the order's person when none is
    ''' given, and Grāmatot writes every entry to it.
    ''' </summary>
    Private ReadOnly Klients As Integer
    ''' <summary>
    ''' Second person, used as the employee of the advance report, the driver of the trip card and
    ''' the agent of the invoice in the agent summary.
    ''' </summary>
    Private ReadOnly Darbinieks As Integer
    ''' <summary>
    ''' Each form shown through Atvērt is kept here so that AizvērtLogus can dispose it after the
    ''' test and no window is carried into the next one.
    ''' </summary>
    Private ReadOnly Atvērtās As New List(Of System.Windows.Forms.Form)

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this setup runs again on each fresh company
    ''' database: the balance currency, the company name, a small EUR chart of accounts and two
    ''' people.
    ''' </summary>
    Public Sub New()
        ' The balance currency is set before the accounts are added, because every account below
        ' is created in EUR.
        Sistēmdati.BilancesValuta = "EUR"
        Sistēmdati.BilancesValutaKods = "EUR"
        DatuIevade.SetAtslega("Company", "SIA Zalktis tests")
        ' These are the only accounts the tests post to. Orderis finds an account by its code, and
        ' FindString matches a prefix, so each code here must be unique as a prefix.
        DatuIevade.AddAccount("2610", "Kase", "EUR", 1, 1, "", "", 0, 0, 1)
        DatuIevade.AddAccount("2620", "Norēķinu konts bankā", "EUR", 1, 2, "", "", 0, 0, 1)
        DatuIevade.AddAccount("2380", "Norēķini par avansiem", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("2310", "Pircēju parādi", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("5310", "Norēķini ar piegādātājiem", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("6110", "Ieņēmumi", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("7150", "Administrācijas izdevumi", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("5721", "PVN", "EUR", 1, 0, "", "", 0, 0, 1)
        ' AddPersonal returns the new person's ID. That ID, not the name, is what the order's
        ' IGrid2 and the agent tests use.
        Klients = DatuIevade.AddPersonal(-1, "SIA Pircējs", "Rīga", "Iela 1", "", "", "", "", "", "40001234567", "", "", 0, 0, "", "", 0, "", "LV-1001", 0, "", "", 1, 0, 0)
        Darbinieks = DatuIevade.AddPersonal(-1, "Bērziņš", "Rīga", "Iela 2", "", "", "", "", "", "32111111114", "", "", 4, 0, "", "", 0, "Jānis", "LV-1001", 0, "", "", 1, 0, 0)
    End Sub

    ''' <summary>
    ''' A shortcut to the project's default form instances. Reading a property gives the same
    ''' instance until it is disposed or set to Nothing, so a window the test fills is the one the
    ''' report classes read.
    ''' </summary>
    Private Shared ReadOnly Property Formas As Global.Zalktis.My.MyProject.MyForms
        Get
            Return Global.Zalktis.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Shows a window the way the program does, so its Load runs.</summary>
    Private Function Atvērt(Of T As System.Windows.Forms.Form)(forma As T) As T
        ' Show raises Load. DoEvents then lets the messages Load queued run before the test
        ' touches any control.
        forma.Show()
        System.Windows.Forms.Application.DoEvents()
        ' Recorded only after it is shown, so that AizvērtLogus disposes exactly the windows this
        ' test opened.
        Atvērtās.Add(forma)
        Return forma
    End Function

    ''' <summary>
    ''' Flattens every page of a report that has already run into the texts of its TextItems, in
    ''' page order. Asserts compare whole strings, so a value must appear exactly as printed, for
    ''' example "70.00".
    ''' </summary>
    Private Shared Function DokumentaTeksti(atskaite As GrapeCity.ActiveReports.SectionReport) As List(Of String)
        Return atskaite.Document.Pages.SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)()).Select(Function(t) t.Text).ToList()
    End Function

    ''' <summary>A cash or bank order entered and saved in frmkasesord; returns its HronoID.</summary>
    Private Function Orderis(tips As Integer, konts As String, datums As Date, numurs As String, rindasKonts As String, summa As Decimal, Optional personalID As Integer = -1) As Integer
        ' Fills the default frmkasesord the way a user does, in this order: the kind of document,
        ' the account, the date, the number, the person, the reason, then one amount row, which is
        ' saved.
        Dim f = Atvērt(Formas.frmkasesord)
        f.JaunsDokuments(tips)
        ' FindString returns the first item that starts with konts, so "2610" selects the "2610
        ' Kase" entry.
        f.Combo6.SelectedIndex = f.Combo6.FindString(konts)
        f.DateTimePicker1.Value = datums
        f.Text1.Text = numurs
        ' Column 0 of IGrid2 holds a person ID. The default of -1 falls back to Klients.
        f.IGrid2.Cells(0, 0).Value = If(personalID = -1, Klients, personalID)
        f.Combo1.Text = "Pamatojums " & numurs
        ' Command2 adds the amount row. Without it row 0 of IGrid1 does not exist, and
        ' PārbaudītDatus reports that no amount row was entered.
        f.Command2.PerformClick()
        f.IGrid1.Cells(0, "1").Value = summa
        f.IGrid1.Cells(0, "3").Value = rindasKonts
        ' Saglabat returns the HronoID of the saved document. Tests use it to reopen the document,
        ' link it or query it.
        Return f.Saglabat()
    End Function

    ''' <summary>
    ''' Writes one journal entry straight through DatuIevade, without any window: a header for
    ''' Klients dated datums, and one line that debits debets and credits kredīts for summa.
    ''' </summary>
    Private Sub Grāmatot(datums As Date, debets As String, kredīts As String, summa As Decimal, pamatojums As String)
        ' AddHrono returns the new header's ID. AddHronoKont needs it to attach the line.
        Dim ID = DatuIevade.AddHrono("tests", -1, 1, datums, datums, datums, 0, "Čeks", "1", "EUR", Klients, pamatojums, "", "", "", "", "", -1)
        DatuIevade.AddHronoKont(-1, ID, debets, 0D, kredīts, "0", summa, summa, "", 0D, "", "", "", 0.0, "", "", "")
    End Sub

    <Fact>
    Public Sub CashOrdersSavedShowInTheCashBookWithTheirBalance()
        ' The receipt on 5 March falls before the period chosen below, and the payment on 20 March
        ' falls inside it.
        Orderis(4, "2610", New Date(2025, 3, 5), "KIEO-1", "2310", 100D)
        Orderis(5, "2610", New Date(2025, 3, 20), "KIZO-1", "5310", 30D)
        ' Each saved order becomes one Hrono header of its kind, here 4 and 5.
        Assert.Equal(2, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM Hrono WHERE Tips IN (4, 5)")))
        ' The receipt's line debits cash 2610 against the row account 2310 that was entered in the
        ' order.
        Assert.Equal("2310", DAL.SelectScalar("tests", "SELECT KKonts FROM Hronokont WHERE DKonts = '2610'"))

        Dim kase = Atvērt(Formas.frmkasear)
        ' The list read through KontsSarakstsPieCombo1 is indexed in step with Combo1's items, so
        ' the position of "2610" in it is the combo index to select.
        kase.Combo1.SelectedIndex = kase.KontsSarakstsPieCombo1.IndexOf("2610")
        kase.DateTimePicker1.Value = New Date(2025, 3, 10)
        kase.DateTimePicker2.Value = New Date(2025, 3, 31)
        ' An empty string means the selection passes the checks. Otherwise the message is
        ' returned, as in the reversed-period case below.
        Assert.Equal("", kase.PārbaudītAtlasi())
        ' arkase takes its account and period from the frmkasear default instance filled above.
        Dim grāmata As New arkase
        grāmata.Run()
        Dim teksti = DokumentaTeksti(grāmata)
        ' Opening balance before 10 March is the receipt; in the period only the payment.
        Assert.Equal("100.00", grāmata.Label12.Text)
        ' Only the 30.00 payment falls between 10 and 31 March.
        Assert.Equal("30.00", grāmata.Label23.Text)
        ' The closing balance is the opening 100 minus the 30 paid out, which gives 70.
        Assert.Equal("70.00", grāmata.Label27.Text)
        Assert.Contains("70.00", teksti)
        Assert.Contains("KIZO-1", teksti)
        ' The receipt is dated before the period, so it counts only in the opening balance and is
        ' not listed.
        Assert.DoesNotContain("KIEO-1", teksti)
    End Sub

    <Fact>
    Public Sub CashBookListsEveryDocumentOfABusyPeriod()
        ' The day is 1 + n Mod 28. For n = 1 to 27 this gives 2 to 28 August, and for n = 28 it
        ' gives 1 August, so all 502 entries fall inside the 1–31 August period.
        For n As Integer = 1 To 502
            Grāmatot(New Date(2025, 8, 1 + n Mod 28), "2610", "6110", 1D, "Ieņēmumi " & n)
        Next
        Dim kase = Atvērt(Formas.frmkasear)
        kase.Combo1.SelectedIndex = kase.KontsSarakstsPieCombo1.IndexOf("2610")
        kase.DateTimePicker1.Value = New Date(2025, 8, 1)
        kase.DateTimePicker2.Value = New Date(2025, 8, 31)
        Dim grāmata As New arkase
        ' Dialogi collects any message box shown while the report runs. The empty list proves that
        ' the long period ran without a single one.
        Using zinas As New Dialogi
            grāmata.Run()
            Assert.Empty(zinas.Teksti)
        End Using
        ' Each entry prints as its counter-account and amount joined by a hyphen. Counting 502 of
        ' them proves that no document was dropped from the busy period.
        Assert.Equal(502, DokumentaTeksti(grāmata).FindAll(Function(t) t = "6110-1.00").Count)
    End Sub

    <Fact>
    Public Sub OrdersRegisterListsOnlyTheChosenKindOfOrder()
        ' One order of each kind in the same month, so that the register's filter is the only
        ' thing that can leave one out.
        Orderis(4, "2610", New Date(2025, 3, 5), "KIEO-7", "2310", 12.5D)
        Orderis(5, "2610", New Date(2025, 3, 6), "KIZO-7", "5310", 4D)
        Dim kase = Atvērt(Formas.frmkasear)
        kase.Combo1.SelectedIndex = kase.KontsSarakstsPieCombo1.IndexOf("2610")
        kase.DateTimePicker1.Value = New Date(2025, 3, 1)
        kase.DateTimePicker2.Value = New Date(2025, 3, 31)
        ' Combo2 chooses the kind of order that arkase2 lists. Index 1 keeps the kind-4 order and
        ' drops the kind-5 one, as the two asserts below show.
        kase.Combo2.SelectedIndex = 1
        Dim saraksts As New arkase2
        saraksts.Run()
        Dim teksti = DokumentaTeksti(saraksts)
        Assert.Contains("KIEO-7", teksti)
        Assert.DoesNotContain("KIZO-7", teksti)
    End Sub

    <Fact>
    Public Sub BankDocumentsAreListedInTheBankStatement()
        ' Kinds 2 and 3 are the bank documents, both on account 2620.
        Orderis(2, "2620", New Date(2025, 4, 2), "BANK-1", "2310", 250D)
        Orderis(3, "2620", New Date(2025, 4, 3), "BANK-2", "5310", 40D)
        ' An incoming bank document debits the bank account.
        Assert.Equal("2620", DAL.SelectScalar("tests", "SELECT DKonts FROM Hronokont, Hrono WHERE Hrono.HronoID = Hronokont.HronoID AND Docnr = 'BANK-1'"))

        Dim banka = Atvērt(Formas.frmbankaAR)
        ' frmbankaAR preselects the bank account on Load. Combo1.Tag carries that account's
        ' currency code.
        Assert.Equal("2620 Norēķinu konts bankā", banka.Combo1.Text)
        Assert.Equal("EUR", banka.Combo1.Tag)
        banka.DateTimePicker1.Value = New Date(2025, 4, 1)
        banka.DateTimePicker2.Value = New Date(2025, 4, 30)
        Dim izraksts As New arbanka
        izraksts.Run()
        Dim teksti = DokumentaTeksti(izraksts)
        Assert.Contains("BANK-1", teksti)
        Assert.Contains("BANK-2", teksti)
        ' Nothing was posted before April in the fresh database, so the statement runs from 0: 250
        ' in and 40 out.
        Assert.Equal("250.00", izraksts.Label22.Text)
        Assert.Equal("40.00", izraksts.Label25.Text)
        ' The closing balance is 250 − 40 = 210.
        Assert.Equal("210.00", izraksts.Label24.Text)

        ' The bank book lists the same documents, each with its counter-account.
        Dim gramata As New arbanka1
        gramata.Run()
        teksti = DokumentaTeksti(gramata)
        Assert.Contains("BANK-1", teksti)
        ' Each counter-account carries the letter of its side. The incoming document's 2310 sits
        ' on the credit side (K), and the outgoing one's 5310 on the debit side (D).
        Assert.Contains("K2310", teksti)
        Assert.Contains("D5310", teksti)
    End Sub

    <Fact>
    Public Sub EditingAnOpenedOrderRewritesTheSameDocument()
        ' The saved ID is kept, so the test can reopen the same order and check that saving again
        ' keeps it.
        Dim ID = Orderis(5, "2610", New Date(2025, 5, 2), "KIZO-9", "7150", 15D)
        ' Closing the shown default instance disposes it, so the next read of Formas.frmkasesord
        ' makes a new, empty window.
        Formas.frmkasesord.Close()
        ' The closed window is no longer one this test should dispose.
        Atvērtās.Clear()

        Dim f = Atvērt(Formas.frmkasesord)
        ' Both calls take the saved ID and bring the order back into the form. The title and the
        ' row account asserted below show that it came back.
        f.uzstādījumi(ID)
        f.uzstādītlabojumu(ID)
        Assert.Equal("Kases izdevumu orderis", f.Text)
        Assert.Equal("7150", f.IGrid1.Cells(0, "3").Value)
        f.IGrid1.Cells(0, "1").Value = 18D
        ' The same ID comes back, so the save rewrote the existing document and did not add a
        ' second one.
        Assert.Equal(ID, f.Saglabat())

        ' Still one kind-5 header after the second save.
        Assert.Equal(1, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM Hrono WHERE Tips = 5")))
        ' A payment order credits the cash account.
        Assert.Equal(18D, CDec(DAL.SelectScalar("tests", "SELECT Summa FROM Hronokont WHERE DKonts = '7150' AND KKonts = '2610'")))
        ' For a kind-5 order, Izdruka returns an arkizo report that has already run, carrying the
        ' order's number.
        Dim izdruka As GrapeCity.ActiveReports.SectionReport = f.Izdruka(False)
        Assert.IsType(Of arkizo)(izdruka)
        Assert.Contains("KIZO-9", DokumentaTeksti(izdruka))
    End Sub

    <Fact>
    Public Sub OrderChecksRefuseWhatCannotBeSaved()
        Dim f = Atvērt(Formas.frmkasesord)
        f.JaunsDokuments(4)
        ' Index 0 is the first account in the list. Which one it is does not matter, because every
        ' check below fails before the account is used.
        f.Combo6.SelectedIndex = 0
        f.Text1.Text = "KIEO-2"
        ' PārbaudītDatus stops at the first failing check. Each message below appears only once
        ' the check before it has been satisfied: person, amount rows, row account, then the
        ' locked period.
        Assert.Equal("Nav norādīts klients no klientu saraksta!", f.PārbaudītDatus())
        f.IGrid2.Cells(0, 0).Value = Klients
        Assert.Equal("Nav ievadīta neviena summas rinda !", f.PārbaudītDatus())
        f.Command2.PerformClick()
        f.IGrid1.Cells(0, "1").Value = 10D
        ' 9999 is not in the chart of accounts made by the constructor.
        f.IGrid1.Cells(0, "3").Value = "9999"
        Assert.Equal("Nav norādīts konts no kontu plāna summas rindā 1!", f.PārbaudītDatus())
        f.IGrid1.Cells(0, "3").Value = "2310"
        ' The escaped slash in the format is written literally, so the date reads like 2025/03/06
        ' whatever the culture's date separator. A lock date of tomorrow puts the order's date
        ' inside the locked period.
        DatuIevade.SetAtslega("Beigbilance", Date.Now.AddDays(1).ToString("yyyy\/MM\/dd"))
        Assert.StartsWith("Nav iespējams iegrāmatojums noblokētā laika periodā.", f.PārbaudītDatus())
        ' The checks only return messages; none of them wrote a document.
        Assert.Equal(0, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM Hrono")))

        ' The cash book and the bank window refuse a reversed period.
        Dim kase = Atvērt(Formas.frmkasear)
        kase.DateTimePicker1.Value = New Date(2025, 2, 1)
        ' The end date is a month before the start date.
        kase.DateTimePicker2.Value = New Date(2025, 1, 1)
        Assert.Equal("Perioda sākuma datums ir vēlāks par beigu datumu!", kase.PārbaudītAtlasi())
    End Sub

    <Fact>
    Public Sub AdvanceReportShowsWhatTheEmployeeReceivedAndSpent()
        ' 50 is paid out of cash to the employee, debiting the advance account 2380.
        Orderis(5, "2610", New Date(2025, 6, 2), "KIZO-A", "2380", 50D, Darbinieks)
        ' 20 spent on goods credits 2380 back.
        Grāmatot(New Date(2025, 6, 10), "7150", "2380", 20D, "Kancelejas preces")

        Dim avanss = Atvērt(Formas.Frmavans)
        avanss.Text1.Text = "AV-1"
        avanss.cbxDarbinieks.SelectedValue = Darbinieks
        avanss.cbxAvNorKonts.SelectedValue = "2380"
        avanss.DateTimePicker1.Value = New Date(2025, 6, 1)
        avanss.DateTimePicker2.Value = New Date(2025, 6, 30)
        ' Aprekinat fills the labels from the journal. The opening balance is 0, 50 was received
        ' and 20 spent, so the balance is 50 − 20 = 30.
        avanss.Aprekinat()
        Assert.Equal("0.00", avanss.Label6.Text)
        Assert.Equal("50.00", avanss.Label10.Text)
        Assert.Equal("20.00", avanss.Label11.Text)
        Assert.Equal("30.00", avanss.Label12.Text)
        ' A positive ID means the advance report was written.
        Dim ID = avanss.Saglabat()
        Assert.True(ID > 0)

        ' aravans reads the saved report from the default Frmavans that is still open.
        Dim pārskats As New aravans
        pārskats.Run()
        Dim teksti = DokumentaTeksti(pārskats)
        Assert.Contains("Kancelejas preces", teksti)
        Assert.Contains("AV-1", teksti)
        Assert.Contains("30.00", teksti)

        Dim saraksts = Atvērt(Formas.frmavansusaraksti)
        ' The list shows the one saved report.
        Assert.Equal(1, saraksts.IGrid1.Rows.Count)
        Assert.Equal("AV-1", saraksts.IGrid1.Cells(0, 1).Value)
        ' The surname and the first name, given to AddPersonal separately, appear joined in one
        ' cell.
        Assert.Equal("Bērziņš Jānis", saraksts.IGrid1.Cells(0, 2).Value)
        Dim drukāts As New aravansusaraksti
        ' Uzstadijumi hands the list window to the printed report, whose texts then include the
        ' advance account.
        drukāts.Uzstadijumi(saraksts)
        drukāts.Run()
        Assert.Contains("2380", DokumentaTeksti(drukāts))

        ' With the number cleared, PārbaudītDatus refuses the report before anything else.
        avanss.Text1.Text = ""
        Assert.Equal("Nav ievadīts avansa norēķinu pārskata numurs!", avanss.PārbaudītDatus())
    End Sub

    <Fact>
    Public Sub AdvanceReportSavedFromItsListShowsInTheListAtOnce()
        ' OpenMainWindow opens frmMain, and the menu item opens Frmavans as the program does.
        OpenMainWindow()
        Formas.frmMain.mnuavanss.PerformClick()
        Dim avanss = Formas.Frmavans
        avanss.Text1.Text = "AV-1"
        avanss.cbxAvNorKonts.SelectedValue = "2380"
        ' ToolStripButton1 saves AV-1, and ToolStripButton4 opens the list of advance reports.
        avanss.ToolStripButton1.PerformClick()
        avanss.ToolStripButton4.PerformClick()
        Dim saraksts = Formas.frmavansusaraksti
        saraksts.IGrid1.SetCurCell(0, 1)
        ' The list's ToolStripButton1 acts on its current row, set just above, and hands AV-1 back
        ' to Frmavans.
        saraksts.ToolStripButton1.PerformClick()
        avanss.Text1.Text = "AV-2"
        avanss.ToolStripButton1.PerformClick()
        ' Only DoEvents runs between the save and the assert, so the open list must refresh row 0
        ' through the save itself.
        System.Windows.Forms.Application.DoEvents()
        Assert.Equal("AV-2", saraksts.IGrid1.Cells(0, 1).Value)
    End Sub

    <Fact>
    Public Sub AdvanceReportSavedAfterItsListIsOpenedShowsInTheMaximizedList()
        OpenMainWindow()
        Formas.frmMain.mnuavanss.PerformClick()
        Dim avanss = Formas.Frmavans
        avanss.ToolStripButton4.PerformClick()
        Dim saraksts = Formas.frmavansusaraksti
        ' Maximized behind Frmavans: no Activated reaches it when Frmavans saves or closes.
        saraksts.WindowState = System.Windows.Forms.FormWindowState.Maximized
        avanss.Text1.Text = "AV-1"
        avanss.cbxAvNorKonts.SelectedValue = "2380"
        avanss.ToolStripButton1.PerformClick()
        ' Saving and then closing Frmavans must update the maximized list. The assert holds only
        ' if that refresh does not wait for the list to be activated.
        avanss.Close()
        System.Windows.Forms.Application.DoEvents()
        Assert.Equal("AV-1", saraksts.IGrid1.Cells(0, 1).Value)
    End Sub

    <Fact>
    Public Sub ReceiptsAreListedWithTheirTotals()
        ' A receipt as frmkvits writes it (whose window opens only inside the main window): Tips 20,
        ' a goods line of Tips 1 and a VAT line of Tips 3.
        Dim ID = DatuIevade.AddHrono("frmkvits", 0, 1, New Date(2025, 7, 3), New Date(2025, 7, 3), New Date(2025, 7, 3), 20, "Kvīts", "KV-1", "EUR", Klients, "", "KV", "", "", "", "", -1)
        ' The goods line: 100 debited to cash 2610 and credited to income 6110.
        DatuIevade.AddHronoKont(-1, ID, "2610", 1D, "6110", "0", 100D, 100D, "Konsultācija", 1, 0D, "gab.", "", 100D, "", "", "")
        ' The VAT line: 21, which is 21 % of 100, credited to 5721.
        DatuIevade.AddHronoKont(-1, ID, "2610", 0D, "5721", "0", 21D, 21D, "21", 3, "", "", "", 0, "", "", "")

        Dim saraksti = Atvērt(Formas.frmkvitssaraksti)
        saraksti.DateTimePicker1.Value = New Date(2025, 7, 1)
        saraksti.DateTimePicker2.Value = New Date(2025, 7, 31)
        saraksti.ParaditSarakstu()
        Assert.Equal(1, saraksti.IGrid1.Rows.Count)
        ' Column 5 holds the receipt number.
        Assert.Equal("KV-1", saraksti.IGrid1.Cells(0, 5).Value)
        ' arkvitssaraksti prints column 7 under "Neto" and 9 under "Kopā".
        Assert.Equal(100D, CDec(saraksti.IGrid1.Cells(0, 7).Value))
        ' Column 8 holds the VAT, and column 9 the total 100 + 21 = 121.
        Assert.Equal(21D, CDec(saraksti.IGrid1.Cells(0, 8).Value))
        Assert.Equal(121D, CDec(saraksti.IGrid1.Cells(0, 9).Value))

        ' Not posted receipts only: this one is posted, so none.
        saraksti.Check1.Checked = False
        saraksti.ParaditSarakstu()
        Assert.Equal(0, saraksti.IGrid1.Rows.Count)
        ' The box is checked again and the list refilled, so the report has KV-1 to print.
        saraksti.Check1.Checked = True
        saraksti.ParaditSarakstu()
        Dim atskaite As New arkvitssaraksti
        atskaite.Run()
        Assert.Contains("KV-1", DokumentaTeksti(atskaite))
    End Sub

    <Fact>
    Public Sub ReceiptTakesItsVatAccountFromTheSchemeAndIsSavedAndPrinted()
        ' The receipts' posting scheme (Rēķinu un noliktavas dok. kontējumu shēmas) and the usual VAT rate.
        DatuIevade.SetAtslega("PVNlikme", "21")
        DatuIevade.SetAtslega("PVNLikmjuSkaits", "1")
        DatuIevade.SetAtslega("PVNLikmes1", "21")
        ' These keys make up the receipt's posting scheme: the debit account of the total, the
        ' credit account of the income and the credit account of the VAT at 21 %.
        DatuIevade.SetAtslega("frmkvits-debkopej", "2610")
        DatuIevade.SetAtslega("frmkvits-kredienem", "6110")
        DatuIevade.SetAtslega("frmkvits-kredpvn21", "5721")
        ' frmkvits opens only inside the main window, so the main window comes first.
        OpenMainWindow()
        Using ziņas As New Dialogi()
            Dim kvits = Formas.frmkvits
            ' ParaditF shows the window the way the program does.
            Zalktis_Citi.Dažādi.ParaditF(kvits)
            System.Windows.Forms.Application.DoEvents()
            ' A new receipt's VAT line is credited to the scheme's account for its rate.
            Assert.Equal("5721", kvits.IGrid2.Cells(2, 4).Value)
            kvits.txtFields.Text = "KV-9"
            ' The buyer is chosen by the start of its name in Combo4.
            kvits.Combo4.SelectedIndex = kvits.Combo4.FindString("SIA Pircējs")
            ' Command2 adds the goods row that row 0 of IGrid1 is filled on.
            kvits.Command2.PerformClick()
            kvits.IGrid1.Cells(0, 1).Value = "Konsultācija"
            kvits.IGrid1.Cells(0, 4).Value = 100D
            ' Setting Cells values in code raises none of the grid's edit events. The private
            ' AfterCommitEdit handler is therefore called through reflection, for column 4 of row
            ' 0, as a user's committed edit would call it.
            kvits.GetType().GetMethod("IGrid1_AfterCommitEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(kvits, {kvits.IGrid1, New TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs(0, 4)})
            kvits.ToolStripButton1.PerformClick()
            Assert.Empty(ziņas.Teksti)
            Dim ID = CInt(DAL.SelectScalar("tests", "SELECT HronoID FROM Hrono WHERE Tips = 20 AND Docnr = 'KV-9'"))
            ' The VAT line of the saved receipt carries 21, which is 21 % of 100, and it is posted
            ' to the 5721 taken from the scheme.
            Assert.Equal(21D, CDec(DAL.SelectScalar("tests", "SELECT SummaLVL FROM Hronokont WHERE Tips = 3 AND DKonts = '2610' AND KKonts = '5721' AND HronoID = " & ID)))

            ' The receipt is reopened from the journal into frmkvits, and ToolStripButton2 opens
            ' the preview that PreviewTexts reads.
            Zalktis_Citi.Dažādi.AtvertGramatojumu(ID, True)
            Formas.frmkvits.ToolStripButton2.PerformClick()
            Dim teksti = PreviewTexts()
            Assert.Contains("Konsultācija", teksti)
            ' The total printed is 100 + 21 = 121.00.
            Assert.Contains("121.00", teksti)
            Assert.Empty(ziņas.Teksti)
        End Using
    End Sub

    <Fact>
    Public Sub MedicalReceiptIsRegisteredAndListed()
        Dim med = Atvērt(Formas.frmkvitsmed)
        med.DateTimePicker3.Value = New Date(2025, 8, 4)
        ' A receipt of kind V in series AB. Its number range is from 123 to 130.
        med.Combo1.Text = "V"
        med.Text1.Text = "AB"
        med.Text2.Text = "123"
        med.Text3.Text = "130"
        med.Text4.Text = "Jānis Bērziņš"
        med.Text5.Text = "321111-11114"
        med.Text6.Text = "Zobārstniecība"
        ' 2 × 25 = 50 net. At the 21 % chosen in Combo5 the VAT is 10.50 and the total 60.50, as
        ' asserted below.
        med.Text7.Text = "2"
        med.Text8.Text = "25"
        med.Combo5.Text = "21"
        Dim ID = med.Saglabat()
        Assert.True(ID > 0)
        Dim rinda = DAL.GetDataTable("tests", "SELECT * FROM KvitsIzlietojums, KvitsIzlietojumsDetal WHERE KvitsIzlietojums.KvitsIzlietojumsID = KvitsIzlietojumsDetal.KvitsIzlietojumsID").Rows(0)
        ' The personal code is stored without its hyphen: "321111-11114" becomes "32111111114".
        Assert.Equal("32111111114", rinda("PersonasKods"))
        ' A receipt of kind V is one number: the range collapses to its first number.
        Assert.Equal(123, CInt(rinda("NumursLidz")))
        Assert.Equal(10.5D, CDec(rinda("PvnSumma")))
        Assert.Equal(60.5D, CDec(rinda("KvitsIzlietojums.Summa")))
        ' Only the length of the stored hash is checked, 64 characters.
        Assert.Equal(64, CStr(rinda("Hash")).Length)

        med.DateTimePicker1.Value = New Date(2025, 8, 1)
        med.DateTimePicker2.Value = New Date(2025, 8, 31)
        med.ParaditSarakstu()
        Assert.Equal(1, med.IGrid1.Rows.Count)
        ' Column 10 holds the name typed in Text4.
        Assert.Equal("Jānis Bērziņš", med.IGrid1.Cells(0, 10).Value)

        ' Changing only the last digit makes the same code fail validation.
        med.Text5.Text = "321111-11115"
        Assert.Equal("Nederīgs personas kods!", med.PārbaudītDatus())
    End Sub

    <Fact>
    Public Sub UtilityInvoicesAreMadeFromTheMeterReadings()
        ' kr1 is the name shown on Label1 once uzstadijumi(1) has run. The frmkomunrek keys set
        ' the debit account of the total and the VAT account.
        DatuIevade.SetAtslega("kr1", "Upes ielas 98 namu saimniecība")
        DatuIevade.SetAtslega("kr0", "1")
        DatuIevade.SetAtslega("frmkomunrek-debkopej", "2310")
        DatuIevade.SetAtslega("frmkomunrek-kredpvn21", "5721")
        Dim rēķini = Atvērt(Formas.frmkomunalrek1)
        rēķini.uzstadijumi(1)
        Assert.Equal("Upes ielas 98 namu saimniecība", rēķini.Label1.Text)
        rēķini.DateTimePicker1.Value = New Date(2025, 9, 30)
        rēķini.Text1.Text = "2025. gada septembris"
        ' Command2 adds the meter row that the cells below fill.
        rēķini.Command2.PerformClick()
        With rēķini.IGrid1
            .Cells(0, "Klients").Value = Klients
            .Cells(0, "Nosaukums").Value = "Ūdens"
            .Cells(0, "Mervieniba").Value = "m3"
            ' The reading goes from 100 to 110, so 10 m3 are billed at 1.50, which is 15.00 net.
            .Cells(0, "No").Value = 100D
            .Cells(0, "Lidz").Value = 110D
            .Cells(0, "Cena").Value = 1.5D
            .Cells(0, "PVN").Value = 21
            .Cells(0, "Konts").Value = "6110"
        End With
        ' IzrakstitRekinus returns the HronoIDs of the invoices it made, one for each billable
        ' row.
        Dim izrakstīti = rēķini.IzrakstitRekinus()
        Assert.Equal(1, izrakstīti.Count)
        ' The invoice is written as a kind-17 document.
        Assert.Equal(17, CInt(DAL.SelectScalar("tests", "SELECT Tips FROM Hrono WHERE HronoID = ?", {"@ID"}, {izrakstīti(0)})))
        ' The reading billed is the next reading from; the billed one is kept.
        Assert.Equal(110D, CDec(DAL.SelectScalar("tests", "SELECT KSDaudzumsNo FROM KomSaimn")))
        Assert.Equal(100D, CDec(DAL.SelectScalar("tests", "SELECT KSBDaudzumsNo FROM KomSaimnBerns")))

        Dim rēķins As New arkomunrek1
        rēķins.ID = izrakstīti(0)
        rēķins.Run()
        Dim teksti = DokumentaTeksti(rēķins)
        Assert.Contains("Ūdens", teksti)
        Assert.Contains("Pakalpojuma sniegšanas periods: 2025. gada septembris", teksti)
        ' VAT 21 % of 10 m3 × 1.50 = 15.00, and the total with it.
        Assert.Contains("3.15", teksti)
        Assert.Contains("18.15", teksti)

        ' The next month the meter has not moved: nothing to invoice.
        Assert.Equal(0, rēķini.IzrakstitRekinus().Count)
        ' A "to" reading below the "from" reading, with its negative quantity, is refused. The
        ' message counts rows from 1.
        rēķini.IGrid1.Cells(0, "Lidz").Value = 105D
        rēķini.IGrid1.Cells(0, "Daudzums").Value = -5D
        Assert.Equal("Rindā 1 rādījums līdz ir mazāks par rādījumu no!", rēķini.PārbaudītSarakstu())
    End Sub

    <Fact>
    Public Sub CarTripCardIsSavedWithItsTrips()
        ' The trip card is entered and saved in its list window, which also shows the saved cards
        ' in IGrid1.
        Dim celazimes = Atvērt(Formas.frmautomasinu_celazimes_saraksti)
        celazimes.Text1.Text = "CZ-1"
        celazimes.DateTimePicker1.Value = New Date(2025, 10, 1)
        celazimes.DateTimePicker2.Value = New Date(2025, 10, 31)
        celazimes.Combo1.SelectedValue = Darbinieks
        celazimes.Text2.Text = "Škoda Octavia"
        celazimes.Text3.Text = "AB-1234"
        celazimes.Text4.Text = "15000"
        celazimes.Text5.Text = "Dīzeļdegviela"
        celazimes.Text6.Text = "20"
        celazimes.Text7.Text = "40"
        celazimes.Text8.Text = "25"
        ' Two trips in October: 90 + 75.5 = 165.5 km.
        For Each brauciens In {New Object() {New Date(2025, 10, 2), "Rīga - Jelgava - Rīga", 90D}, New Object() {New Date(2025, 10, 9), "Rīga - Ogre - Rīga", 75.5D}}
            ' Command2 appends a trip row, and r is the index of that new last row.
            celazimes.Command2.PerformClick()
            Dim r = celazimes.IGrid2.Rows.Count - 1
            celazimes.IGrid2.Cells(r, "Datums").Value = brauciens(0)
            celazimes.IGrid2.Cells(r, "Marsruts").Value = brauciens(1)
            celazimes.IGrid2.Cells(r, "Km").Value = brauciens(2)
        Next
        Dim ID = celazimes.Saglabat()
        Assert.True(ID > 0)
        ' The saved card's BDegviela is 35.
        Assert.Equal(35D, CDec(DAL.SelectScalar("tests", "SELECT BDegviela FROM AC")))
        Assert.Equal(2, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM ACdetala WHERE ACID = ?", {"@ACID"}, {ID})))
        Assert.Equal(1, celazimes.IGrid1.Rows.Count)
        ' Column 7 of the list shows the card's total of 165.5 km.
        Assert.Equal(165.5D, CDec(celazimes.IGrid1.Cells(0, 7).Value))

        celazimes.uzstadijumi(ID)
        ' The odometer at the end is the start plus the trips: 15000 + 165.5 = 15165.5.
        Assert.Equal("15165.5", celazimes.Label15.Text)
        ' The second trip is moved to November, outside the card's October period. The message
        ' counts rows from 1.
        celazimes.IGrid2.Cells(1, "Datums").Value = New Date(2025, 11, 1)
        Assert.Equal("Brauciena rindā 2 datums nav ceļazīmes periodā!", celazimes.PārbaudītDatus())
    End Sub

    <Fact>
    Public Sub AgentSummaryCollectsThePaymentsOfTheAgentsInvoices()
        ' A kind-8 invoice of 80 to Klients.
        Dim rēķins = DatuIevade.AddHrono("tests", -1, 1, New Date(2025, 11, 3), New Date(2025, 11, 3), New Date(2025, 11, 3), 8, "Rēķins", "R-1", "EUR", Klients, "", "", "", "", "", "", -1)
        DatuIevade.AddHronoKont(-1, rēķins, "2310", 1D, "6110", "0", 80D, 80D, "Prece", 1D, "", "", "", 80.0, "", "", "")
        ' AddPZrekviziti puts Darbinieks on the invoice, and that is the agent the summary groups
        ' by.
        DatuIevade.AddPZrekviziti(rēķins, -1, "", "", "", "", "", "", Darbinieks, 0)
        Dim maksa = Orderis(4, "2610", New Date(2025, 11, 5), "KIEO-AG", "2310", 80D)
        ' The cash receipt is tied to the invoice for its full 80, so the summary can reach the
        ' payment through the invoice's agent.
        DatuIevade.AddPiesaiste(-1, maksa, rēķins, 80D, 0, New Date(2025, 11, 5), 0)

        Dim kopsavilkums = Atvērt(Formas.Frmkases_agentukopsavilkums)
        kopsavilkums.DateTimePicker1.Value = New Date(2025, 11, 15)
        ' Index 1 picks the agent. The printed report's "Bērziņš Jānis" shows that it is
        ' Darbinieks.
        kopsavilkums.CB_Agents.SelectedIndex = 1
        kopsavilkums.ParaditSarakstu()
        Assert.Equal(1, kopsavilkums.IGrid1.Rows.Count)
        Assert.Equal("KIEO-AG", kopsavilkums.IGrid1.Cells(0, 4).Value)
        Assert.Equal(80D, CDec(kopsavilkums.IGrid1.Cells(0, 7).Value))
        Dim atskaite As New arkases_agentukopsavilkums
        atskaite.Run()
        Assert.Contains("Bērziņš Jānis", DokumentaTeksti(atskaite))

        ' With the date a month later, the 5 November payment is no longer listed.
        kopsavilkums.DateTimePicker1.Value = New Date(2025, 12, 15)
        kopsavilkums.ParaditSarakstu()
        Assert.Equal(0, kopsavilkums.IGrid1.Rows.Count)
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test, so the windows of one test are gone before the next
    ''' test's constructor runs.
    ''' </summary>
    Private Sub AizvērtLogus() Implements IDisposable.Dispose
        For Each forma In Atvērtās
            ' A window closed during the test is already disposed, and it is skipped here.
            If Not forma.IsDisposed Then forma.Dispose()
        Next
        ' The main window, where a test opened it, goes with the windows inside it.
        For Each forma In System.Windows.Forms.Application.OpenForms.OfType(Of frmMain)().ToList()
            ' The windows inside the main window are disposed first.
            For Each logs In forma.MdiChildren
                logs.Dispose()
            Next
            ' Setting a My.Forms default instance to Nothing disposes it, so the next test's
            ' OpenMainWindow starts from a new main window.
            Formas.frmMain = Nothing
        Next
        ' The base class's Dispose runs last, once no window is left.
        MyBase.Dispose()
    End Sub

End Class
