''' <summary>
''' Pamatlīdzekļi on a company database made from the shipped script: groups (frmplgrupa), the
''' asset list (frmplsaraksts) and card (frmpl), depreciation (Frmplnol), the reports of
''' frmplatskaites with their settings, and the receipt and write-off acts, each window opened as
''' its menu item or button opens it; then the depreciation rules and the refused mistakes.
''' </summary>
<Collection("Database")>
Public Class PamatlidzekliTests
    Inherits CompanyDatabase
    Implements IDisposable

    ''' <summary>
    ''' Zinas is created anew for each test, and its Teksti holds the texts of the messages the
    ''' program showed during the test, in the order they were shown. Every assert on messages reads
    ''' from it, and AizvertLogus disposes it.
    ''' </summary>
    Private ReadOnly Zinas As New Dialogi()
    ''' <summary>
    ''' These are the IDs of the two personal records the constructor adds. Uznemums is chosen on
    ''' every card's Combo2, and the asset list later shows its name. Darbiniece is picked in the
    ''' report settings as the inventory commission member.
    ''' </summary>
    Private ReadOnly Uznemums, Darbiniece As Integer

    ''' <summary>
    ''' This is the My.Forms default instance collection. A window read through it is the same
    ''' instance the program's own buttons open and fill, and it stays alive between helper calls
    ''' until the test ends.
    ''' </summary>
    Private Shared ReadOnly Property Formas As Global.Zalktis.My.MyProject.MyForms
        Get
            Return Global.Zalktis.My.MyProject.Forms
        End Get
    End Property

    Public Sub New()
        ' The main window must exist first, because Atvert shows every window inside it.
        OpenMainWindow()
        Sistēmdati.BilancesValuta = "EUR"
        Sistēmdati.LietID = 1
        DatuIevade.SetAtslega("Company", "SIA Testa uzņēmums")
        ' The returned ID is kept, so cards can select this record by value rather than by its
        ' place in a list.
        Uznemums = DatuIevade.AddPersonal(-1, "SIA Testa uzņēmums", "Rīga", "Brīvības 1", "", "", "", "", "", "40000000001", "", "", 2, 0, "", "", 0, "", "LV-1001", 0, "", "", 1, 0, 0)
        Darbiniece = DatuIevade.AddPersonal(-1, "Bērziņa", "Rīga", "", "", "", "", "", "", "", "", "", 4, 0, "", "", 0, "Anna", "", 0, "", "", 1, 0, 0)
    End Sub

    Private Sub AizvertLogus() Implements IDisposable.Dispose
        ' OpenForms is copied with ToList before closing, because closing a form changes that
        ' collection while it is being enumerated. The main window is left out of the loop and
        ' released separately below.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot Formas.frmMain).ToList()
            f.Close()
            f.Dispose()
        Next
        ' Setting a My.Forms default instance to Nothing lets it be disposed, and the next access
        ' builds a fresh window. This way no test sees another test's main window, fields or grid.
        Formas.frmMain = Nothing
        Zinas.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>Shows a window inside the main window, as its menu item does.</summary>
    Private Shared Function Atvert(Of T As Form)(forma As T) As T
        ' DoEvents runs the pending window messages, so the window is loaded and its lists filled
        ' before the test sets any control.
        Zalktis_Citi.Dažādi.ParaditF(forma)
        Application.DoEvents()
        Return forma
    End Function

    ''' <summary>The numbers among a print's texts, in the order they were placed.</summary>
    Private Shared Function Skaitli(teksti As List(Of String)) As List(Of Decimal)
        ' d only serves as TryParse's output. Texts that are not numbers in the current culture,
        ' such as titles and names, are dropped, so {"Dators", "1200", "20"} gives {1200, 20} in
        ' print order.
        Dim d As Decimal
        Return teksti.Where(Function(t) Decimal.TryParse(t, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, d)).
            Select(Function(t) Decimal.Parse(t, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture)).ToList()
    End Function

    Private Shared Function Summas(sql As String) As Decimal()
        ' Each row's first column becomes a Decimal, in the order the query returns the rows. This
        ' is also used for PLdatikods, and an empty result gives an empty array.
        Return DAL.GetDataTable("tests", sql).Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))).ToArray()
    End Function

    ''' <summary>A group added in frmplgrupa; returns its PLgrupaID.</summary>
    Private Shared Function Grupa(kods As String, nosaukums As String) As Integer
        ' frmplgrupa stays open after the click, so repeated calls reuse the same window and its
        ' grid.
        Dim f = Atvert(Formas.frmplgrupa)
        f.TextBox1.Text = kods
        f.TextBox2.Text = nosaukums
        f.Command1.PerformClick()
        ' The new ID is taken as the largest PLgrupaID. This holds because each insert gets a
        ' larger ID and nothing else adds a group between the click and this query.
        Return CInt(DAL.SelectScalar("tests", "SELECT MAX(PLgrupaID) FROM PLgrupa"))
    End Function

    ''' <summary>
    ''' A new asset entered on its card, opened from the asset list, with its acquisition entry
    ''' (code 1) and saved; returns the card.
    ''' </summary>
    Private Function Pamatlidzeklis(invnr As String, nosaukums As String, grupaID As Integer, datums As Date, cena As Decimal, Optional likme As Decimal = 20D) As frmpl
        ' Command1 on the asset list opens an empty card in the frmpl default instance, which the
        ' following lines fill.
        Atvert(Formas.frmplsaraksts).Command1.PerformClick()
        Dim k = Formas.frmpl
        k.Combo1.SelectedValue = grupaID
        k.Text1.Text = invnr
        k.Text3.Text = nosaukums
        k.DateTimePicker1.Value = datums
        k.Text4.Text = "Rēķins 7"
        ' Rate 20 on a cost of 1200 gives 1200 × 20 / 100 / 12 = 20 a month, the figure the
        ' depreciation asserts expect.
        k.Text5.Text = likme.ToString()
        ' The tax test's numbers come from this 35: 35% of 1200 is 420.
        k.Text6.Text = "35"
        k.Combo2.SelectedValue = Uznemums
        ' The acquisition entry must be in the card's list before saving, because Command1 stores
        ' the card together with the entries listed.
        Ieraksts(k, datums, 1, cena)
        k.Command1.PerformClick()
        Return k
    End Function

    ''' <summary>
    ''' An entry only joins the card's list here and is stored when the card is next saved with
    ''' Command1, which is why callers click Command1 after Ieraksts. Codes seen in these tests: 1
    ''' acquisition, 3 write-off, 5 residual value, 10 financial depreciation, 11 tax depreciation.
    ''' </summary>
    Private Shared Sub Ieraksts(k As frmpl, datums As Date, kods As Integer, summa As Decimal)
        k.DateTimePicker2.Value = datums
        k.Combo4.SelectedValue = kods
        k.Text7.Text = summa.ToString()
        k.Command5.PerformClick()
    End Sub

    ''' <summary>Frmplnol run on a date: financial depreciation, or tax depreciation, or deleting.</summary>
    Private Shared Sub Nolietot(datums As Date, Optional nodoklu As Boolean = False, Optional dzest As Boolean = False)
        Dim f = Atvert(Formas.Frmplnol)
        ' All four options are set on every call, because the default instance keeps the last
        ' run's choices. Option1/Option2 pick the kind of depreciation, and Option3/Option4 pick
        ' computing or deleting.
        f.Option1.Checked = Not nodoklu
        f.Option2.Checked = nodoklu
        f.Option3.Checked = Not dzest
        f.Option4.Checked = dzest
        f.DateTimePicker1.Value = datums
        f.Command1.PerformClick()
    End Sub

    Private Shared Function Atskaites(no As Date, lidz As Date) As frmplatskaites
        ' Only the period is set here, so each caller presses the button of the report it needs.
        Dim a = Atvert(Formas.frmplatskaites)
        a.DateTimePicker1.Value = no
        a.DateTimePicker2.Value = lidz
        Return a
    End Function

    <Fact>
    Public Sub AssetDepreciatedOverThreeMonthsShowsItsBookValueAndCardEntries()
        Dim k = Pamatlidzeklis("PL-1", "Dators", Grupa("1", "Datortehnika"), New Date(2024, 1, 15), 1200D)
        ' The purchase is on 15 January, and each run on a month end adds one code-10 entry for
        ' that month.
        For Each d In {New Date(2024, 2, 29), New Date(2024, 3, 31), New Date(2024, 4, 30)}
            Nolietot(d)
        Next
        Assert.Equal(Enumerable.Repeat("Pamatlīdzekļu nolietojuma aprēķins veiksmīgi pabeigts 1 pamatlīdzekļiem !", 3), Zinas.Teksti)
        ' 1200 at 20% a year is 20 a month.
        Assert.Equal({20D, 20D, 20D}, Summas("SELECT PLsumminus FROM PLdati WHERE PLdatikods = 10 ORDER BY PLdatidatums"))

        ' From February to April: cost 1200 at the start, depreciation 0 then, book value 1200; 60 in
        ' the period; at the end cost 1200, depreciation 60, book value 1140.
        Atskaites(New Date(2024, 2, 1), New Date(2024, 4, 30)).Command4.PerformClick()
        ' Decimals are compared through Double, so that 1200 and 1200.00 give the same text.
        ' Joining with spaces and using Contains finds the ten values as one consecutive row among
        ' all the numbers of the print.
        Dim n = Skaitli(PreviewTexts())
        Dim rinda As Decimal() = {1200D, 0D, 1200D, 0D, 60D, 0D, 0D, 1200D, 60D, 1140D}
        Assert.Contains(String.Join(" ", rinda.Select(Function(x) CDbl(x))), String.Join(" ", n.Select(Function(x) CDbl(x))))

        ' The card lists the purchase and each month's depreciation with the value left after it.
        k.Command2.PerformClick()
        Dim kartite = PreviewTexts()
        Assert.Contains("Dators", kartite)
        ' Each of the three depreciation entries carries this calculation text: (1200 − residual
        ' 0) × 20 / 100 / 12 × 1 month = 20.
        Assert.Equal(3, kartite.LongCount(Function(t) t = "Aprēķins: (1200-likv.vērt.:0)x20:100:12x1"))
        n = Skaitli(kartite)
        ' Book values 1180, 1160 and 1140 follow one after another. A missing value gives IndexOf
        ' −1, which fails one of these comparisons.
        Assert.True(n.IndexOf(1180D) < n.IndexOf(1160D) AndAlso n.IndexOf(1160D) < n.IndexOf(1140D) AndAlso n.IndexOf(1180D) >= 0)
        Assert.Equal(3, Zinas.Teksti.Count)
    End Sub

    <Fact>
    Public Sub GroupsAreAddedRenamedAndDeleted()
        ' The groups are added out of code order, yet the grid lists them by code, which is in
        ' column "1".
        Grupa("2", "Transports")
        Dim ID = Grupa("1", "Datori")
        Dim f = Formas.frmplgrupa
        Assert.Equal({"1", "2"}, {CStr(f.IGrid1.Cells(0, "1").Value), CStr(f.IGrid1.Cells(1, "1").Value)})

        ' Choosing a row loads its name into TextBox2, and Command3 then saves the edit onto that
        ' row's group.
        f.IGrid1.SetCurCell(0, "2")
        Assert.Equal("Datori", f.TextBox2.Text)
        f.TextBox2.Text = "Datortehnika"
        f.Command3.PerformClick()
        Assert.Equal("Datortehnika", DAL.SelectScalar("tests", "SELECT PLgrupanosaukums FROM PLgrupa WHERE PLgrupaID = " & ID))

        ' After sorting, row 1 is "Transports". The confirmation is recorded, and the counts after
        ' it show the deletion went ahead.
        f.IGrid1.SetCurCell(1, "2")
        f.Command2.PerformClick()
        Assert.Equal({"Vai izdzēst grupu 'Transports' no saraksta?"}, Zinas.Teksti)
        Assert.Equal(1, f.IGrid1.Rows.Count)
        Assert.Equal(1, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM PLgrupa")))
    End Sub

    <Fact>
    Public Sub AssetListShowsTheChosenGroupAndReopensEditsAndDeletesACard()
        Dim datori = Grupa("1", "Datortehnika")
        Pamatlidzeklis("PL-2", "Printeris", datori, New Date(2024, 1, 10), 300D)
        Pamatlidzeklis("PL-1", "Dators", datori, New Date(2024, 1, 15), 1200D)
        Pamatlidzeklis("T-1", "Auto", Grupa("2", "Transports"), New Date(2024, 1, 20), 9000D)
        ' One run on 29 February gives each of the three assets its first month.
        Nolietot(New Date(2024, 2, 29))

        Dim s = Atvert(Formas.frmplsaraksts)
        ' Choosing a group filters the list to it. PL-1 comes before PL-2 although it was added
        ' later, so the list is ordered by inventory number.
        s.Combo1.SelectedValue = datori
        Assert.Equal({"PL-1", "PL-2"}, {CStr(s.IGrid1.Cells(0, "1").Value), CStr(s.IGrid1.Cells(1, "1").Value)})
        ' Columns 6 to 8 hold cost, depreciation and book value: 1200, 20 and 1200 − 20 = 1180.
        Assert.Equal({1200D, 20D, 1180D}, {CDec(s.IGrid1.Cells(0, "6").Value), CDec(s.IGrid1.Cells(0, "7").Value), CDec(s.IGrid1.Cells(0, "8").Value)})
        Assert.Equal("SIA Testa uzņēmums", s.IGrid1.Cells(0, "9").Value)

        ' The card reopens with its fields and entries; an entry taken out is deleted on saving.
        s.IGrid1.SetCurCell(0, "1")
        s.Command2.PerformClick()
        Dim k = Formas.frmpl
        Assert.Equal({"Dators", "20", "Rēķins 7"}, {k.Text3.Text, k.Text5.Text, k.Text4.Text})
        Assert.Equal(New Date(2024, 1, 15), k.DateTimePicker1.Value)
        ' The two entries are the acquisition and the February depreciation.
        Assert.Equal(2, k.IGrid1.Rows.Count)
        k.IGrid1.SetCurCell(1, "1")
        ' Row 1 is the depreciation entry. Command6 removes it from the list, and saving deletes
        ' it, so the list's depreciation column drops to 0.
        k.Command6.PerformClick()
        k.Text3.Text = "Portatīvais dators"
        k.Command1.PerformClick()
        Assert.Equal("Portatīvais dators", CStr(s.IGrid1.Cells(0, "3").Value))
        Assert.Equal(0D, CDec(s.IGrid1.Cells(0, "7").Value))

        ' Deleting the asset takes its card entries with it.
        s.IGrid1.SetCurCell(0, "1")
        s.Command3.PerformClick()
        Assert.Equal("Vai izdzēst pamatlīdzekli 'Portatīvais dators' ar visiem tā kartītes ierakstiem?", Zinas.Teksti.Last())
        ' The list is still filtered to Datortehnika, so only PL-2 remains.
        Assert.Equal(1, s.IGrid1.Rows.Count)
        ' If any card entries were left behind by the deleted asset, they would show here as rows
        ' whose asset no longer exists.
        Assert.Equal(0, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM PLdati WHERE PLsarakstsID NOT IN (SELECT PLsarakstsID FROM PLsaraksts)")))
    End Sub

    <Fact>
    Public Sub AssetListPrintShowsTheAssetsAtThePeriodEndUnderItsTitle()
        Dim datori = Grupa("1", "Datortehnika")
        Pamatlidzeklis("PL-1", "Dators", datori, New Date(2024, 1, 15), 1200D)
        Pamatlidzeklis("PL-2", "Printeris", datori, New Date(2024, 1, 10), 300D)
        ' PL-3 is bought on 1 June, after the 31 March period end, so it must not be listed.
        Pamatlidzeklis("PL-3", "Serveris", datori, New Date(2024, 6, 1), 5000D)

        Dim a = Atskaites(New Date(2024, 1, 1), New Date(2024, 3, 31))
        a.Text1.Text = "Inventāra saraksts"
        a.Command1.PerformClick()
        Dim t = PreviewTexts()
        Assert.Contains("Inventāra saraksts", t)
        Assert.Contains("Dators", t)
        Assert.DoesNotContain("Serveris", t)
        ' 1500 is the two listed costs added: 1200 + 300.
        Assert.Contains(1500D, Skaitli(t))
        Assert.Empty(Zinas.Teksti)
    End Sub

    <Fact>
    Public Sub InventoryActNamesTheCommissionChosenInTheSettings()
        Pamatlidzeklis("PL-1", "Dators", Grupa("1", "Datortehnika"), New Date(2024, 1, 15), 1200D)
        Dim a = Atskaites(New Date(2024, 1, 1), New Date(2024, 3, 31))
        ' Button9 opens the settings window. DoEvents lets it fill its person list before a value
        ' is chosen from it.
        a.Button9.PerformClick()
        Dim u = Formas.frmplUzstadijumi
        Application.DoEvents()
        u.ComboBox1.SelectedValue = Darbiniece
        u.btn_Save.PerformClick()
        ' The commission member is kept under a key as the person's ID in text form, and the act
        ' reads it from there.
        Assert.Equal(CStr(Darbiniece), DatuIegūšana.GetAtslega("frmplatskaites-invkom-1"))

        a.Button4.PerformClick()
        Dim visi = FastReportPreviewTexts()
        Assert.Contains("Pamatlīdzekļu inventarizācijas akts", visi)
        Assert.Contains("Dators", visi)
        ' The expected text keeps the leading space it is printed with.
        Assert.Contains(" Anna Bērziņa", visi)
    End Sub

    <Fact>
    Public Sub ReceiptAndWriteOffActsArePrintedWithTheAssetAndKept()
        Dim k = Pamatlidzeklis("PL-1", "Dators", Grupa("1", "Datortehnika"), New Date(2024, 1, 15), 1200D)
        ' One run to 31 March charges February and March together: 2 × 20 = 40, the depreciation
        ' the write-off act shows.
        Nolietot(New Date(2024, 3, 31))
        ' The write-off entry on 10 April becomes the act's date once the card is saved.
        Ieraksts(k, New Date(2024, 4, 10), 3, 0D)
        k.Command1.PerformClick()

        k.Command3.PerformClick()
        Dim s = Formas.frmPLsanemsanasakts
        ' The receipt act takes name, inventory number, acquisition date and cost from the card.
        ' The cost is shown with two decimals in the current culture.
        Assert.Equal({"Dators", "PL-1", "15.01.2024", (1200D).ToString("0.00")}, {s.Label5.Text, s.Label7.Text, s.Label9.Text, s.Label22.Text})
        s.TextBox1.Text = "S-1"
        s.ComboBox1.Text = "Anna Bērziņa"
        s.Command1.PerformClick()
        Dim t = PreviewTexts()
        Assert.Contains("Pamatlīdzekļu saņemšanas akts - rīkojums", t)
        Assert.Contains("S-1", t)
        Assert.Contains("Anna Bērziņa", t)

        k.Command4.PerformClick()
        Dim n = Formas.frmPLnorakstisanasakts
        Assert.Equal({"10.04.2024", (1200D).ToString("0.00"), (40D).ToString("0.00")}, {n.Label9.Text, n.Label22.Text, n.Label20.Text})
        n.TextBox1.Text = "N-1"
        n.TextBox3.Text = "Nav remontējams"
        n.ComboBox1.Text = "Anna Bērziņa"
        n.Command1.PerformClick()
        t = PreviewTexts()
        Assert.Contains("Komisijas slēdziens: Nav remontējams", t)
        Assert.Contains("N-1", t)

        ' The acts reopen with what they were printed with.
        n.Close()
        k.Command4.PerformClick()
        Assert.Equal({"N-1", "Nav remontējams"}, {Formas.frmPLnorakstisanasakts.TextBox1.Text, Formas.frmPLnorakstisanasakts.TextBox3.Text})
        ' There is one PLakts row per printed act: receipt and write-off.
        Assert.Equal(2, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM PLakts")))
        ' The only message is the depreciation run's.
        Assert.Equal(1, Zinas.Teksti.Count)
    End Sub

    <Fact>
    Public Sub TaxDepreciationIsChargedOnceAYearOnTheValueLeft()
        Pamatlidzeklis("PL-1", "Dators", Grupa("1", "Datortehnika"), New Date(2024, 1, 15), 1200D)
        Nolietot(New Date(2024, 12, 31), nodoklu:=True)
        ' A second run on the same year end charges nothing, and its message (item 1) reports 0
        ' assets. Its text has no space before "!", unlike the financial run's.
        Nolietot(New Date(2024, 12, 31), nodoklu:=True)
        Nolietot(New Date(2025, 12, 31), nodoklu:=True)
        ' 35% of 1200, nothing more in the same year, then 35% of the 780 left.
        Assert.Equal({420D, 273D}, Summas("SELECT PLsumminus FROM PLdati WHERE PLdatikods = 11 ORDER BY PLdatidatums"))
        Assert.Equal("Pamatlīdzekļu nolietojuma aprēķins veiksmīgi pabeigts 0 pamatlīdzekļiem!", Zinas.Teksti(1))

        Atskaites(New Date(2025, 1, 1), New Date(2025, 12, 31)).Command5.PerformClick()
        ' Command5 prints the tax values for 2025, where the value left is 1200 − 420 − 273 = 507.
        Assert.Contains(1200D - 420D - 273D, Skaitli(PreviewTexts()))
    End Sub

    <Fact>
    Public Sub FinancialDepreciationStopsAtTheResidualValueAndSkipsWrittenOffAssets()
        Dim g = Grupa("1", "Datortehnika")
        Dim k = Pamatlidzeklis("PL-1", "Dators", g, New Date(2024, 1, 15), 1200D, likme:=50D)
        ' Code 5 on the purchase date sets a residual value of 200, so only 1200 − 200 = 1000 can
        ' be depreciated.
        Ieraksts(k, New Date(2024, 1, 15), 5, 200D)
        k.Command1.PerformClick()
        Dim norakstits = Pamatlidzeklis("PL-2", "Printeris", g, New Date(2024, 1, 10), 300D)
        ' The printer is written off on 1 February, before any run, so it never gets a
        ' depreciation entry.
        Ieraksts(norakstits, New Date(2024, 2, 1), 3, 0D)
        norakstits.Command1.PerformClick()

        ' 30 months at 50% of 1000 would be 1250; only the 1000 above the residual value is charged.
        Nolietot(New Date(2026, 7, 31))
        ' From the January 2024 purchase to July 2026 the charge would be 1000 × 50 / 100 / 12 ×
        ' 30 = 1250. It is capped at 1000 in one entry, and the single value also shows the
        ' printer got none.
        Assert.Equal({1000D}, Summas("SELECT PLsumminus FROM PLdati WHERE PLdatikods = 10"))
        Nolietot(New Date(2026, 8, 31))
        ' A month later no asset is left to charge: the computer is at its residual value and the
        ' printer is written off.
        Assert.Equal("Pamatlīdzekļu nolietojuma aprēķins veiksmīgi pabeigts 0 pamatlīdzekļiem !", Zinas.Teksti.Last())
    End Sub

    <Fact>
    Public Sub DeletingDepreciationTakesOnlyThatDaysEntriesOfTheChosenKind()
        Pamatlidzeklis("PL-1", "Dators", Grupa("1", "Datortehnika"), New Date(2024, 1, 15), 1200D)
        Nolietot(New Date(2024, 2, 29))
        Nolietot(New Date(2024, 3, 31))
        Nolietot(New Date(2024, 3, 31), nodoklu:=True)
        ' Option1 stays checked here, because nodoklu is False, so only the financial entry of 31
        ' March is deleted. The February financial entry and the tax entry of that day remain.
        Nolietot(New Date(2024, 3, 31), dzest:=True)
        Assert.Equal("Nodzēšanas operācija veiksmīgi izpildīta!", Zinas.Teksti.Last())
        Assert.Equal({10D, 11D}, Summas("SELECT PLdatikods FROM PLdati WHERE PLdatikods >= 10 ORDER BY PLdatikods"))
    End Sub

    <Fact>
    Public Sub MistakesAreRefusedWithTheProgramsMessages()
        Dim g = Grupa("1", "Datortehnika")
        Pamatlidzeklis("PL-1", "Dators", g, New Date(2024, 1, 15), 1200D)

        ' frmplgrupa is still open from Grupa with code "1", so only the name is missing.
        Formas.frmplgrupa.TextBox2.Text = ""
        Formas.frmplgrupa.Command1.PerformClick()
        Assert.Equal("Nav ievadīts grupas kods vai nosaukums!" & vbCrLf & "Mēģiniet vēlreiz!", Zinas.Teksti.Last())
        ' Row 0 is the group holding PL-1, so its deletion is refused with that count.
        Formas.frmplgrupa.IGrid1.SetCurCell(0, "2")
        Formas.frmplgrupa.Command2.PerformClick()
        Assert.Equal("Šo grupu nevar izdzēst, jo tajā ir 1 pamatlīdzekļi.", Zinas.Teksti.Last())

        ' The asset list is still open from Pamatlidzeklis, so its button opens a new, unsaved
        ' card.
        Formas.frmplsaraksts.Command1.PerformClick()
        Dim k = Formas.frmpl
        ' Command2 prints the card, which is refused until the card is stored.
        k.Command2.PerformClick()
        Assert.Equal("Vispirms saglabājiet pamatlīdzekļa kartīti!", Zinas.Teksti.Last())
        k.Text3.Text = "Otrs dators"
        k.Command1.PerformClick()
        Assert.Equal("Nav ievadīts pamatlīdzekļa inventāra numurs vai nosaukums!", Zinas.Teksti.Last())
        k.Text1.Text = "PL-1"
        k.Command1.PerformClick()
        ' The inventory number already belongs to the first asset, so nothing new is stored and
        ' the count stays 1.
        Assert.Equal("Pamatlīdzeklis ar inventāra numuru 'PL-1' jau ir sarakstā!", Zinas.Teksti.Last())
        Assert.Equal(1, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM PLsaraksts")))

        Dim a = Atskaites(New Date(2024, 1, 1), New Date(2024, 3, 31))
        ' Index 1 of Combo3 is a selection that matches no asset, so the report is refused before
        ' any preview window opens.
        a.Combo3.SelectedIndex = 1
        a.Command2.PerformClick()
        Assert.Equal("Ar šādiem atlases nosacījumiem nav neviena pamatlīdzekļa. Mainiet atlases nosacījumus.", Zinas.Teksti.Last())
        Assert.Empty(Application.OpenForms.OfType(Of frmpirmsdruka)())
    End Sub

End Class
