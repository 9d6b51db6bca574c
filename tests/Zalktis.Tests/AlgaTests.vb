''' <summary>
''' The Alga jobs on a company database made from the shipped schema script: employee cards and their
''' period windows, the working time sheet, a month's payroll list worked out by the AlguLikmes
''' rates and its reports, the social insurance report, royalty lists and other payments, each
''' through the window its menu item opens (the default instance, which the reports read).
''' </summary>
<Collection("Database")>
Public Class AlgaTests
    Inherits CompanyDatabase
    Implements IDisposable

    ''' <summary>
    ''' Catches what the windows would show. The tests read the last message from Teksti and queue
    ''' in Faili the file path a save dialog is to return.
    ''' </summary>
    Private ReadOnly Zinas As New Dialogi()
    ''' <summary>
    ''' The payroll month every list here is worked out for.
    ''' </summary>
    Private Shared ReadOnly Marts As New Date(2025, 3, 1)

    ''' <summary>
    ''' Tests reach the windows through these default instances. Dispose clears frmMain so the next
    ''' test's main window is built anew.
    ''' </summary>
    Private Shared ReadOnly Property Formas As Global.Zalktis.My.MyProject.MyForms
        Get
            Return Global.Zalktis.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Runs before each test, since xUnit makes a new instance per test: balance currency EUR and
    ''' the company name and registration number keys.
    ''' </summary>
    Public Sub New()
        Sistēmdati.BilancesValuta = "EUR"
        Sistēmdati.BilancesValutaKods = "EUR"
        DatuIevade.SetAtslega("Company", "SIA Algu tests")
        DatuIevade.SetAtslega("NMR", "40003000001")
    End Sub

    ''' <summary>
    ''' Disposes every open window from a copied list, because disposing changes OpenForms. It then
    ''' clears frmMain so its next use builds a new main window, and the base cleanup runs last.
    ''' </summary>
    Private Sub AizvērtLogus() Implements IDisposable.Dispose
        For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
            f.Dispose()
        Next
        Formas.frmMain = Nothing
        Zinas.Dispose()
        MyBase.Dispose()
    End Sub

    Private Shared Function Atvērt(Of T As System.Windows.Forms.Form)(forma As T) As T
        ' DoEvents lets the window's load and shown handlers run before the test sets its
        ' controls.
        forma.Show()
        System.Windows.Forms.Application.DoEvents()
        Return forma
    End Function

    Private Shared Function Teksti(atskaite As GrapeCity.ActiveReports.SectionReport) As List(Of String)
        ' Text of every text item on every page; the report must already have run so that its
        ' Document has pages.
        Return atskaite.Document.Pages.SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)()).Select(Function(t) t.Text).ToList()
    End Function

    Private Shared Function Skaits(sql As String) As Integer
        ' Also used to read a single integer field, not only counts.
        Return CInt(DAL.SelectScalar("tests", sql))
    End Function

    ''' <summary>An employee saved through the card window; returns the PersonalID.</summary>
    Private Shared Function Darbinieks(vards As String, uzvards As String, pk As String, alga As Decimal, Optional epasts As String = "") As Integer
        ' Jauns clears the card before it is filled. Saglabat returns the new PersonalID, or -1
        ' when the card refuses the data.
        Dim f = Atvērt(Formas.frmdarbinieks)
        f.Jauns()
        f.txtVards.Text = vards
        f.txtUzvards.Text = uzvards
        f.txtPK.Text = pk
        f.txtEpasts.Text = epasts
        f.numAlga.Value = alga
        f.txtAmats.Text = "Grāmatvedis"
        Return f.Saglabat()
    End Function

    ''' <summary>The salary tax book and a forecast non-taxable minimum for the year, as the card's windows save them.</summary>
    Private Shared Sub Gramatina(ID As Integer, neapliekamais As Decimal)
        ' The far-future end leaves the tax book open; the minimum covers the whole year.
        DatuIevade.AddAlgaGramatina(-1, ID, New Date(2025, 1, 1), New Date(9999, 1, 1))
        DatuIevade.AddAlgaNeapliekMin(-1, ID, New Date(2025, 1, 1), New Date(2025, 12, 31), neapliekamais)
    End Sub

    ''' <summary>A payroll list of March 2025 worked out and saved in frmalgusar_saraksti; returns its ID.</summary>
    Private Shared Function AlguSaraksts(numurs As String, Optional apgadajamie As Integer = 0) As Integer
        Dim f = Atvērt(Formas.frmalgusar_saraksti)
        ' The dates are set before Jauns. Aprekinat then works out every row before Saglabat, and
        ' the dependants go only into the first row.
        f.DateTimePicker1.Value = Marts
        f.DateTimePicker2.Value = New Date(2025, 3, 28)
        f.Jauns()
        f.Text1.Text = numurs
        If apgadajamie > 0 Then f.IGrid1.Cells(0, "ApgSk").Value = CDec(apgadajamie)
        f.Aprekinat()
        Return f.Saglabat()
    End Function

    Private Shared Function Alga(PersonalID As Integer, lauks As String) As Decimal
        ' The field name is joined into the SQL text while the PersonalID goes as a parameter; the
        ' value is read as Decimal.
        Return CDec(DAL.SelectScalar("tests", "SELECT " & lauks & " FROM Alga WHERE PersonalID = ?", {"@ID"}, New Object() {PersonalID}))
    End Function

    <Fact>
    Public Sub AlgaMenuOpensItsWindowsAndTheVsaoiReportPrintsToThePreview()
        ' The main window's start shows the database list (frmSplash), which closes the connection:
        ' the company database is opened again after it, as a user opens one.
        Dim galvenais = Formas.frmMain
        galvenais.Show()
        Application.DoEvents()
        ' Each splash is closed from a copied list, since closing removes it from OpenForms.
        For Each ekrāns In Application.OpenForms.OfType(Of frmSplash)().ToList()
            ekrāns.Close()
        Next
        ' Reopens the company database the splash closed.
        Assert.True(DAL.OpenAccessDBConnection("tests", DataFile))
        ' Each menu item should open its window as an MDI child of the main window.
        For Each izvēle In {galvenais.mnudarbin, galvenais.mnudarbalaiks, galvenais.mnualgusar, galvenais.AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem,
                            galvenais.mnunodatskalgam, galvenais.CitasIzmaksasToolStripMenuItem}
            izvēle.PerformClick()
            Application.DoEvents()
        Next
        Dim logi = galvenais.MdiChildren.Select(Function(f) f.GetType()).ToList()
        For Each t In {GetType(frmdarbinieks), GetType(frmalgastabelej1), GetType(frmalgusar_saraksti), GetType(frmalgaAutorligumuIzmaksusar_saraksti), GetType(frmalguatskaites), GetType(frmCitasIzmaksas)}
            Assert.Contains(t, logi)
        Next
        Darbinieks("Jānis", "Bērziņš", "32111111114", 1500D)
        Darbinieks("Pēteris", "Ozols", "32222222220", 1000D)
        ' Two employees and a March list give the VSAOI report rows to print.
        AlguSaraksts("A-03")

        Formas.frmalguatskaites.btnVSAOI.PerformClick()
        Application.DoEvents()
        Dim vsaoi = Formas.frmalguatskaitesVSAOI
        ' The report window opened from the reports window joins the same main window.
        Assert.Same(galvenais, vsaoi.MdiParent)
        vsaoi.DateTimePicker1.Value = New Date(2025, 3, 15)
        ' Command1 fills the report for the month of the chosen day. btnDrukāt then opens a
        ' preview, taken as the last one among the MDI children.
        vsaoi.Command1.PerformClick()
        vsaoi.btnDrukāt.PerformClick()
        Application.DoEvents()
        Dim priekšskats = galvenais.MdiChildren.OfType(Of frmpirmsdruka)().Last()
        Dim lapas = priekšskats.Viewer1.Document.Pages.SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)()).Select(Function(t) t.Text).ToList()
        ' Both employees show in the preview: the first by name, the second by personal code.
        Assert.Contains("Jānis Bērziņš", lapas)
        Assert.Contains("32222222220", lapas)
    End Sub

    <Fact>
    Public Sub EmployeeCardIsSavedWithItsSalaryData()
        Dim ID = Darbinieks("Jānis", "Bērziņš", "32111111114", 1500D, "janis@example.lv")
        Assert.True(ID > 0)
        ' The card saves the person with Tips 4 and keeps the e-mail address in AccessID.
        Assert.Equal(4, Skaits("SELECT Tips FROM Personal WHERE PersonalID = " & ID))
        Assert.Equal("janis@example.lv", DAL.SelectScalar("tests", "SELECT AccessID FROM Personal WHERE PersonalID = " & ID))
        ' The monthly salary is kept in cents under event 10011, as the yearly card reads it.
        Assert.Equal("150000", DatuIegūšana.GetTekstsnoTabulasKlientaNotikums(ID, "10011"))
        ' The position typed on the card is returned for the month.
        Assert.Equal("Grāmatvedis", Zalktis_DAL.DB.GetDarbinieksAmatsProfesija(ID, Marts))

        Dim f = Formas.frmdarbinieks
        ' After Jauns the card's list still holds the saved employee. Selecting it loads the card
        ' back with its monthly salary and personal code.
        f.Jauns()
        f.List1.SelectedIndex = 0
        Assert.Equal(ID, f.KlientsID)
        Assert.Equal("Jānis Bērziņš", f.List1.SelectedItem.ToString())
        Assert.Equal(1500D, f.numAlga.Value)
        Assert.Equal("32111111114", f.txtPK.Text)
    End Sub

    <Fact>
    Public Sub EmployeeCardRefusesAnEmptySurnameAndABadPersonalCode()
        Dim f = Atvērt(Formas.frmdarbinieks)
        f.txtVards.Text = "Anna"
        ' The surname is checked first: with only a first name the save returns -1 with the
        ' missing-name message.
        Assert.Equal(-1, f.Saglabat())
        Assert.Equal("KĻŪDA: Nav ievadīts nosaukums vai uzvārds!", Zinas.Teksti.Last())
        f.txtUzvards.Text = "Liepa"
        ' This personal code fails its check, so the save is refused again and nothing is written
        ' to Personal.
        f.txtPK.Text = "32111111115"
        Assert.Equal(-1, f.Saglabat())
        Assert.Equal("Nederīgs personas kods!", Zinas.Teksti.Last())
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Personal"))
    End Sub

    <Fact>
    Public Sub PeriodWindowsSaveUnderTheEmployeeAndSetHisRates()
        Dim ID = Darbinieks("Pēteris", "Ozols", "32222222220", 1000D)
        Dim karte = Formas.frmdarbinieks
        ' Tag -1 is set on the card's grid before the period window opens. On save the window adds
        ' its row to that grid, as the row count after the click shows.
        karte.IGridVSAOIStatuss.Tag = -1
        Dim statuss = Atvērt(New frmAlgaVSAOIStatussJauns)
        Assert.Equal("Jauna ziņa par VSAOI statusu darbiniekam:Pēteris Ozols", statuss.Text)
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(statuss.ComboBox3, 1)
        statuss.DateTimePickerNo.Value = New Date(2025, 1, 1)
        ' With Lidz unchecked the status has no end date.
        statuss.DateTimePickerLidz.Checked = False
        statuss.ToolStripMenuItem1.PerformClick()
        Assert.Equal(1, karte.IGridVSAOIStatuss.Rows.Count)
        Assert.Equal(1, Skaits("SELECT StatussID FROM AlgaVSAOIStatuss WHERE PersonalID = " & ID))
        ' A pensioner pays the pensioners' rates of the year.
        Dim likmes = Zalktis_Citi.AlguLikmes.IegūtVSAOIlikmes(Marts, ID)
        Assert.Equal(20.77D, likmes.VSAOIDarbaDevējaAktuālāLikme)
        Assert.Equal(9.25D, likmes.VSAOIDarbaŅēmējaAktuālāLikme)

        karte.IGridPrognNeapliekMinimums.Tag = -1
        Dim minimums = Atvērt(New frmAlgaPrognNeaapliekMinJauns)
        minimums.DateTimePickerNo.Value = New Date(2025, 1, 1)
        minimums.DateTimePickerLidz.Value = New Date(2025, 12, 31)
        ' The forecast minimum of 120 for the year lands in the card's grid.
        minimums.numtxt_NeapliekMin.Value = 120
        minimums.ToolStripMenuItem1.PerformClick()
        Assert.Equal(120D, CDec(karte.IGridPrognNeapliekMinimums.Cells(0, "Summa").Value))
        ' The forecast minimum counts only while the tax book is submitted.
        Assert.False(Zalktis_Citi.AlguLikmes.IrIesniegtaAlgasNodGrāmatiņa(Marts, ID))
        karte.IGridAlgaNodGramatina.Tag = -1
        Dim gramatina = Atvērt(New frmAlgaNodGramatinaJauns)
        ' A tax book from February covers March, so once it is saved the minimum of 120 counts.
        gramatina.DateTimePickerNo.Value = New Date(2025, 2, 1)
        gramatina.ToolStripMenuItem1.PerformClick()
        Assert.True(Zalktis_Citi.AlguLikmes.IrIesniegtaAlgasNodGrāmatiņa(Marts, ID))
        Assert.Equal(120D, Zalktis_Citi.AlguLikmes.IegūtNeapliekmin(Marts, ID))
    End Sub

    <Fact>
    Public Sub PeriodWindowRefusesAStartAfterTheEnd()
        Dim ID = Darbinieks("Pēteris", "Ozols", "32222222220", 1000D)
        Formas.frmdarbinieks.IGridVSAOIStatuss.Tag = -1
        Dim statuss = Atvērt(New frmAlgaVSAOIStatussJauns)
        ' The start comes after the end: the window refuses to save and nothing reaches
        ' AlgaVSAOIStatuss.
        statuss.DateTimePickerNo.Value = New Date(2025, 6, 1)
        statuss.DateTimePickerLidz.Value = New Date(2025, 1, 1)
        statuss.DateTimePickerLidz.Checked = True
        statuss.ToolStripMenuItem1.PerformClick()
        Assert.StartsWith("Datums 'No' nevar būt lielāks par datumu 'līdz'", Zinas.Teksti.Last())
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM AlgaVSAOIStatuss"))
    End Sub

    <Fact>
    Public Sub MonthsPayForTwoEmployeesInThePayrollListAndTheVsaoiReport()
        Dim berzins = Darbinieks("Jānis", "Bērziņš", "32111111114", 1500D)
        Dim ozols = Darbinieks("Pēteris", "Ozols", "32222222220", 1000D)
        ' Only the first employee gets a tax book, with a monthly minimum of 100.
        Gramatina(berzins, 100D)
        ' The one dependant goes into row 0, the first employee's row.
        Dim ID = AlguSaraksts("A-03", 1)
        Assert.True(ID > 0)

        ' March 2025 has 21 working days, worked in full: Bērziņš with the tax book, a minimum of
        ' 100 and one dependant (250); Ozols without the tax book.
        Assert.Equal(21D, Alga(berzins, "Plandiena"))
        Assert.Equal(1500D, Alga(berzins, "Faktalgasdiena"))
        ' The employee share is 10.5% and the employer's 23.59% of 1500: 157.5 and 353.85.
        Assert.Equal(157.5D, Alga(berzins, "Socnem"))
        Assert.Equal(353.85D, Alga(berzins, "Socdev"))
        Assert.Equal(250D, Alga(berzins, "Neapliekapg"))
        ' Taxable 1500 − 157.5 − 100 − 250 = 992.5; 25.5% of it is 253.0875, rounded to 253.09.
        Assert.Equal(253.09D, Alga(berzins, "IIN"))
        Assert.Equal(105D, Alga(ozols, "Socnem"))
        Assert.Equal(235.9D, Alga(ozols, "Socdev"))
        Assert.Equal(0D, Alga(ozols, "Neapliekmin"))
        ' Without a tax book no minimum applies: 1000 − 105 = 895, and 25.5% of it is 228.225,
        ' rounded to 228.23.
        Assert.Equal(228.23D, Alga(ozols, "IIN"))
        ' Paid out: 2500 gross less 157.5 + 105 in employee contributions and 253.09 + 228.23 in
        ' tax gives 1756.18, the sum the printed list authorises.
        Assert.Equal(2500D - 262.5D - 481.32D, CDec(Formas.frmalgusar_saraksti.IGrid1.Footer.Cells(0, "Izmaksa").Value))

        Dim atskaites = Atvērt(Formas.frmalguatskaites)
        atskaites.ParaditSarakstus()
        Dim saraksts = atskaites.Izdruka("aralgusaraksts")
        Dim sarakstaTeksti = Teksti(saraksts)
        Assert.Contains("A-03", sarakstaTeksti)
        Assert.Contains("Jānis Bērziņš", sarakstaTeksti)
        Assert.Contains("253.09", sarakstaTeksti)
        Assert.Contains("228.23", sarakstaTeksti)
        Assert.StartsWith("Atļauju izmaksāt 1756.18", CType(saraksts, aralgusaraksts).Label27.Text)

        Dim vsaoi = Atvērt(Formas.frmalguatskaitesVSAOI)
        vsaoi.DateTimePicker1.Value = New Date(2025, 3, 15)
        vsaoi.Command1.PerformClick()
        Assert.Equal("28", vsaoi.Text1.Text)
        ' One row per employee. 511.35 is the employee and employer contributions together, 157.5
        ' + 353.85.
        Assert.Equal(2, vsaoi.IGrid1.Rows.Count)
        Dim rinda = Enumerable.Range(0, 2).First(Function(r) CStr(vsaoi.IGrid1.Cells(r, "PK").Value) = "32111111114")
        Assert.Equal(1500D, CDec(vsaoi.IGrid1.Cells(rinda, "2").Value))
        Assert.Equal(511.35D, CDec(vsaoi.IGrid1.Cells(rinda, "3").Value))
        Assert.Equal(253.09D, CDec(vsaoi.IGrid1.Cells(rinda, "6").Value))
        Dim zinojums As New aralguatskaitesVSAOI2
        zinojums.Run()
        Dim zTeksti = Teksti(zinojums)
        Assert.Contains("Pēteris Ozols", zTeksti)
        ' The second employee's contributions: 105 + 235.9 = 340.90.
        Assert.Contains("340.90", zTeksti)
    End Sub

    <Fact>
    Public Sub YearlyCardListsTheMonthsAndLeavesTheTaxBookEmptyWithoutOne()
        Darbinieks("Pēteris", "Ozols", "32222222220", 1000D)
        ' The profession code is saved on the card again so the yearly card prints it.
        Formas.frmdarbinieks.txtProfKods.Text = "2411 01"
        Formas.frmdarbinieks.Saglabat()
        AlguSaraksts("A-03")
        Dim atskaites = Atvērt(Formas.frmalguatskaites)
        atskaites.ParaditSarakstus()
        Dim karte = CType(atskaites.Izdruka("aralgusaraksts5"), aralgusaraksts5)
        ' Numbers may print with a decimal comma; the replacement lets the assertions use a dot.
        Dim lapas = Teksti(karte).Select(Function(t) t.Replace(","c, "."c)).ToList()
        Assert.Contains("marts", lapas)
        Assert.Contains("228.23", lapas)
        Assert.Equal("2411 01", karte.Label53.Text)
        ' Without a tax book both labels stay empty, and no message was shown.
        Assert.Equal({"", ""}, {karte.Label25.Text, karte.Label21.Text})
        Assert.Empty(Zinas.Teksti)
    End Sub

    ''' <summary>
    ''' The report goes to the tax office's EDS at the address the setting VidEdsUrl names: here the
    ''' local replacement (stubs/LocalServices), in a domain whose configuration names it as a run's
    ''' Zalktis.exe.config does (the test runner's own configuration cannot be changed). Its bearer
    ''' carries the token that the replacement's https port gave (the code database's urlskaitlislv
    ''' names it; Mono trusts its certificate as start.sh makes it), and a bearer with an empty or
    ''' unknown token is refused.
    ''' </summary>
    <Fact>
    Public Sub VsaoiReportIsUploadedToTheTaxOfficeService()
        ' The ports are found by binding to port 0 and stopping at once, so the server in the
        ' other domain can take the same numbers.
        Dim mape = IO.Path.Combine(IO.Path.GetTempPath(), "zalktis-eds-" & Guid.NewGuid().ToString("N"))
        Dim ports As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Dim tlsPorts As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ports.Start()
        tlsPorts.Start()
        Dim port = CType(ports.LocalEndpoint, Net.IPEndPoint).Port
        Dim httpsPort = CType(tlsPorts.LocalEndpoint, Net.IPEndPoint).Port
        ports.Stop()
        tlsPorts.Stop()
        ' cert-sync imports the local services' certificate for the current user, and the test
        ' waits for it before any https request.
        Using sync = Process.Start(New ProcessStartInfo("cert-sync", "--quiet --user """ & RepositoryFile("stubs/LocalServices/LocalServices.crt") & """") With {.UseShellExecute = False})
            sync.WaitForExit()
        End Using
        Dim bin = IO.Path.GetDirectoryName(GetType(AlgaTests).Assembly.Location)
        Dim sava = GetType(AlgaTests).Assembly.Location & ".config"
        ' The configuration is built from the test assembly's own, or an empty one. AddFirst puts
        ' appSettings first, with VidEdsUrl and ErrorLogUrl pointing at the http port.
        Dim konfigurācija = If(IO.File.Exists(sava), System.Xml.Linq.XDocument.Load(sava), New System.Xml.Linq.XDocument(New System.Xml.Linq.XElement("configuration")))
        konfigurācija.Root.AddFirst(New System.Xml.Linq.XElement("appSettings",
            New System.Xml.Linq.XElement("add", New System.Xml.Linq.XAttribute("key", "VidEdsUrl"), New System.Xml.Linq.XAttribute("value", "http://127.0.0.1:" & port)),
            New System.Xml.Linq.XElement("add", New System.Xml.Linq.XAttribute("key", "ErrorLogUrl"), New System.Xml.Linq.XAttribute("value", "http://127.0.0.1:" & port & "/api/v1/Zalktis/"))))
        IO.Directory.CreateDirectory(mape)
        konfigurācija.Save(IO.Path.Combine(mape, "Zalktis.config"))
        Dim domēns = AppDomain.CreateDomain("Zalktis", Nothing, New AppDomainSetup With {.ApplicationBase = bin, .ConfigurationFile = IO.Path.Combine(mape, "Zalktis.config")})
        Try
            ' Values reach the other domain through SetData, and the results come back the same
            ' way after DoCallBack; Augšupielāde reads them by these names.
            domēns.SetData("DataFile", DataFile)
            domēns.SetData("Port", port)
            domēns.SetData("HttpsPort", httpsPort)
            domēns.SetData("Mape", IO.Path.Combine(mape, "Services"))
            domēns.DoCallBack(AddressOf Augšupielāde)
            ' Only the token box (MessageBox.Show(CalculateTalons())) and the EDS reply.
            Dim ziņas = CType(domēns.GetData("Ziņas"), String())
            Assert.Equal(2, ziņas.Length)
            ' The first message is the token, which names the file the service stored under
            ' Tokens; the second is the success reply.
            Assert.True(IO.File.Exists(IO.Path.Combine(mape, "Services", "Tokens", ziņas(0) & ".json")))
            Assert.Contains("Darba devēja ziņojuma nodošana VID EDS ir veiksmīga!", ziņas(1))
            ' The requests with an empty token and with an unknown one both got status 401.
            Assert.Equal("401;401", CStr(domēns.GetData("Atteikts")))
            Dim fails = IO.Directory.GetFiles(IO.Path.Combine(mape, "Services", "Eds")).Single()
            ' The service saved the report under a name that begins with the token.
            Assert.StartsWith(ziņas(0) & "-", IO.Path.GetFileName(fails))
            Dim ziņojums = Newtonsoft.Json.Linq.JObject.Parse(IO.File.ReadAllText(fails))
            Assert.Equal("03", CStr(ziņojums("ParskMen")))
            Dim rinda = ziņojums("Tabula1")(0)
            Assert.Equal("32111111114", CStr(rinda("PersonasKods")))
            Assert.Equal(1500D, CDec(rinda("Ienakumi")))
            Assert.Equal(511.35D, CDec(rinda("Iemaksas")))
            ' One employee without a tax book: 1500 − 157.5 = 1342.5, and 25.5% of it is 342.3375,
            ' rounded to 342.34.
            Assert.Equal(342.34D, CDec(rinda("IeturetaisNodoklis")))
        Finally
            ' The domain is unloaded before the folder holding its configuration and the service's
            ' files is deleted.
            AppDomain.Unload(domēns)
            IO.Directory.Delete(mape, True)
        End Try
    End Sub

    ''' <summary>Runs in the domain of VsaoiReportIsUploadedToTheTaxOfficeService: the March report of
    ''' one employee, sent with btnOnline_vid_eds; then the same report with an empty and an unknown token.</summary>
    Private Shared Sub Augšupielāde()
        ' Static state is per domain, so the connection, settings and default forms start empty
        ' here and are set up again.
        Dim mape = CStr(AppDomain.CurrentDomain.GetData("Mape"))
        Dim httpsPort = CInt(AppDomain.CurrentDomain.GetData("HttpsPort"))
        Dim serveris As New LocalServices.LocalServer(CInt(AppDomain.CurrentDomain.GetData("Port")), mape, httpsPort)
        serveris.Start()
        Using dialogi As New Dialogi
            OpenProgramDatabase()
            ' A copy of the code database whose urlskaitlislv names this test's https port.
            Dim kodi = mape & ".vdb6"
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "kodi.vdb6"), kodi)
            ' The key is deleted and then written again with the https port, so the copy holds one
            ' value for urlskaitlislv.
            RunSqlite(kodi, "DELETE FROM KeyPairs WHERE Atslega = 'urlskaitlislv';")
            Globals.ConnectienStringForCode = "Data Source =" & kodi
            Zalktis_ZDB.SetValueToAtslegaCode("urlskaitlislv", "127.0.0.1:" & httpsPort)
            Sistēmdati.BilancesValuta = "EUR"
            DatuIevade.SetAtslega("NMR", "40003000001")
            DatuIevade.SetAtslega("Phone", "67000000")
            ' A user is added and made the current one, since the certificate and its date are
            ' saved per user through SetAtslegaByUserID.
            DAL.CRUD("tests", "INSERT INTO Lietotajs (Email, Vards, Uzvards, Hash, HashDate, LomaID, Laiks) VALUES ('anna@example.lv', 'Anna', 'Bērziņa', '', ?, 1, ?)", {"@HashDate", "@Laiks"}, New Object() {Date.Now, Date.Now})
            Sistēmdati.LietID = CInt(DAL.SelectScalar("tests", "SELECT MAX(LietotajsID) FROM Lietotajs"))
            DatuIevade.SetAtslegaByUserID("vid-eds-api-sertifikats", "sertifikats")
            DatuIevade.SetAtslegaByUserID("vid-eds-api-datums", "2025-01-01")
            Darbinieks("Jānis", "Bērziņš", "32111111114", 1500D)
            AlguSaraksts("A-03")
            Dim vsaoi = Atvērt(Formas.frmalguatskaitesVSAOI)
            vsaoi.DateTimePicker1.Value = New Date(2025, 3, 15)
            vsaoi.Command1.PerformClick()
            vsaoi.btnOnline_vid_eds.PerformClick()
            ' The dialog texts are copied out while the Dialogi is still open.
            AppDomain.CurrentDomain.SetData("Ziņas", dialogi.Teksti.ToArray())
        End Using
        Dim ziņojums = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(mape, "Eds")).Single())
        ' Posts the saved report twice, with an empty token and with 64 zeros, and keeps each
        ' status code.
        AppDomain.CurrentDomain.SetData("Atteikts", Zalktis_C.Class_VID_EDS.PostDDZv4version1(ziņojums, "sertifikats:").StatusaKods & ";" &
                                                    Zalktis_C.Class_VID_EDS.PostDDZv4version1(ziņojums, "sertifikats:" & New String("0"c, 64)).StatusaKods)
        ' The server stops, the windows are disposed and DBcnn is closed before the callback
        ' returns and the domain unloads.
        serveris.Stop()
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        DBcnn.Close()
    End Sub

    <Fact>
    Public Sub PensionerGoesToItsOwnTableAndAManualRowKeepsItsTaxes()
        Dim ID = Darbinieks("Pēteris", "Ozols", "32222222220", 1000D)
        ' An open-ended pensioner status from January.
        DatuIevade.AddAlgaVSAOISTatuss(-1, ID, New Date(2025, 1, 1), New Date(9999, 1, 1), Zalktis_Citi.AlguLikmes.VSAOIpersona.Pensionārs)
        Dim f = Atvērt(Formas.frmalgusar_saraksti)
        f.DateTimePicker1.Value = Marts
        f.Jauns()
        f.Text1.Text = "A-04"
        f.Aprekinat()
        ' 9.25% of 1000 is 92.5, the pensioners' employee rate.
        Assert.Equal(92.5D, CDec(f.IGrid1.Cells(0, "Socnem").Value))
        ' With Automatisks off, Aprekinat keeps the typed tax of 50, and the row is saved with the
        ' flag 0.
        f.IGrid1.Cells(0, "Automatisks").Value = False
        f.IGrid1.Cells(0, "IIN").Value = 50D
        f.Aprekinat()
        Assert.Equal(50D, CDec(f.IGrid1.Cells(0, "IIN").Value))
        Assert.True(f.Saglabat() > 0)
        Assert.Equal(0, Skaits("SELECT AutomatisksAlguNodAprekins FROM Alga"))

        Dim vsaoi = Atvērt(Formas.frmalguatskaitesVSAOI)
        vsaoi.DateTimePicker1.Value = New Date(2025, 3, 10)
        vsaoi.Command1.PerformClick()
        ' The pensioner is listed in IGrid3, not IGrid1, with the tax typed by hand.
        Assert.Equal(0, vsaoi.IGrid1.Rows.Count)
        Assert.Equal(1, vsaoi.IGrid3.Rows.Count)
        Assert.Equal(50D, CDec(vsaoi.IGrid3.Cells(0, "6").Value))
    End Sub

    <Fact>
    Public Sub VsaoiExportOf2024WritesTheWithheldTaxOfATab6Row()
        ' A unique temp path, queued in Zinas.Faili as the file the export's save dialog returns.
        Dim fails = IO.Path.Combine(IO.Path.GetTempPath(), "zalktis-ddz-" & Guid.NewGuid().ToString("N") & ".xml")
        Dim vsaoi = Atvērt(Formas.frmalguatskaitesVSAOI)
        vsaoi.DateTimePicker1.Value = New Date(2024, 3, 15)
        vsaoi.TabControl1.SelectedTab = vsaoi.TabPage6
        vsaoi.Command4.PerformClick()
        vsaoi.IGrid6.Cells(0, "PK").Value = "32111111114"
        vsaoi.IGrid6.Cells(0, "VU").Value = "Jānis Bērziņš"
        vsaoi.IGrid6.Cells(0, "6").Value = 42.5D
        Zinas.Faili.Enqueue(fails)
        vsaoi.Button3.PerformClick()
        Dim rinda = System.Xml.Linq.XDocument.Load(fails).Root.Element("Tab6").Element("R")
        IO.File.Delete(fails)
        ' The tax is written with two decimals.
        Assert.Equal("42.50", CStr(rinda.Element("IeturetaisNodoklis")))
    End Sub

    <Fact>
    Public Sub PayrollListRefusesALockedMonthAndAMissingNumber()
        Darbinieks("Jānis", "Bērziņš", "32111111114", 1500D)
        Dim f = Atvērt(Formas.frmalgusar_saraksti)
        f.DateTimePicker1.Value = Marts
        f.Jauns()
        f.Aprekinat()
        ' Without a number the save is refused first.
        Assert.Equal(-1, f.Saglabat())
        Assert.Equal("Nav ievadīts algu saraksta numurs!", Zinas.Teksti.Last())
        f.Text1.Text = "A-05"
        ' Books closed through June lock March, so the save is refused again and nothing is
        ' written.
        DatuIevade.SetAtslega("Beigbilance", "2025/06/30")
        Assert.Equal(-1, f.Saglabat())
        Assert.StartsWith("Nav iespējams iegrāmatojums noblokētā laika periodā.", Zinas.Teksti.Last())
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Algassaraksts"))
    End Sub

    <Fact>
    Public Sub TimesheetIsSavedPrintedAndGivesThePayrollItsDays()
        Dim ID = Darbinieks("Jānis", "Bērziņš", "32111111114", 1500D)
        Dim f = Atvērt(Formas.frmalgastabelej1)
        f.DateTimePicker1.Value = Marts
        f.Jauns()
        Assert.Equal(5, f.IGrid1.Rows.Count)
        ' 168 hours is 21 working days × 8 in the first row's total column.
        Assert.Equal(168D, CDec(f.IGrid1.Cells(0, "32").Value))
        ' A working day off: 3 March is a Monday.
        f.IGrid1.Cells(0, "3").Value = "0"
        f.Parrekinat()
        ' With one day at 0 the day count drops to 20, and the printout below shows 160 hours.
        Assert.Equal(20, CInt(f.IGrid1.Cells(0, "33").Value))
        f.Text1.Text = "T-03"
        Dim tabula = f.Saglabat()
        Assert.True(tabula > 0)
        ' Saving writes one Darbatabele row for each grid row.
        Assert.Equal(5, Skaits("SELECT COUNT(*) FROM Darbatabele WHERE DarbatabelessarakstsID = " & tabula))

        Dim izdruka = Teksti(f.Izdruka(False))
        Assert.Contains("Jānis Bērziņš", izdruka)
        Assert.Contains("160", izdruka)
        ' Izdruka(True) prints the saved sheet with its number.
        Dim saglabata = Teksti(f.Izdruka(True))
        Assert.Contains("T-03", saglabata)

        ' The payroll list of the month takes its days from the sheet.
        AlguSaraksts("A-03")
        Assert.Equal(20D, Alga(ID, "Faktdiena"))
        ' Pay for days worked: 1500 × 20 / 21 = 1428.571…, rounded to 1428.57.
        Assert.Equal(1428.57D, Alga(ID, "Faktalgasdiena"))
    End Sub

    <Fact>
    Public Sub TimesheetSavedAgainKeepsItsRows()
        Darbinieks("Jānis", "Bērziņš", "32111111114", 1500D)
        Dim f = Atvērt(Formas.frmalgastabelej1)
        f.DateTimePicker1.Value = Marts
        f.Jauns()
        f.Text1.Text = "T-03"
        Dim tabula = f.Saglabat()
        f.IGrid1.Cells(0, "3").Value = "0"
        ' Saving again returns the same ID and replaces the rows instead of adding to them: still
        ' five.
        Assert.Equal(tabula, f.Saglabat())
        Assert.Equal(tabula, f.Saglabat())
        Assert.Equal(5, Skaits("SELECT COUNT(*) FROM Darbatabele WHERE DarbatabelessarakstsID = " & tabula))
    End Sub

    <Fact>
    Public Sub TimesheetDayTypedWithADecimalCommaGivesThePayrollItsHalfHour()
        ' In the user's culture decimals take a comma; the edit goes through the grid's own edit
        ' path, so the cell parses 7,5 as that culture does.
        InTheUsersCulture(
            Sub()
                Dim ID = Darbinieks("Jānis", "Bērziņš", "32111111114", 1500D)
                Formas.frmdarbinieks.numStundasLikme.Value = 10D
                Formas.frmdarbinieks.Saglabat()
                Dim f = Atvērt(Formas.frmalgastabelej1)
                f.DateTimePicker1.Value = Marts
                f.Jauns()
                ' 7,5 hours on 3 March, typed into the cell and committed as the user's edit is.
                f.IGrid1.SetCurCell(0, "3")
                ' StartEdit is not public; invoking it with the text begins the edit as typing
                ' would, and CommitEditCurCell ends it.
                GetType(TenTec.Windows.iGridLib.iGrid).GetMethod("StartEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.IGrid1, {"7,5"})
                f.IGrid1.CommitEditCurCell()
                f.Text1.Text = "T-03"
                f.Saglabat()
                AlguSaraksts("A-03")
                ' 168 − 8 + 7.5 = 167.5 hours, times the hourly rate of 10 = 1675.
                Assert.Equal(167.5D, Alga(ID, "Faktstunda"))
                Assert.Equal(1675D, Alga(ID, "Faktalgasstunda"))
            End Sub)
    End Sub

    <Fact>
    Public Sub TimesheetRefusesALockedMonth()
        Darbinieks("Jānis", "Bērziņš", "32111111114", 1500D)
        ' Books closed through June lock March, so the timesheet cannot be saved.
        DatuIevade.SetAtslega("Beigbilance", "2025/06/30")
        Dim f = Atvērt(Formas.frmalgastabelej1)
        f.DateTimePicker1.Value = Marts
        f.Jauns()
        f.Text1.Text = "T-03"
        Assert.Equal(-1, f.Saglabat())
        Assert.StartsWith("Nav iespējams iegrāmatojums noblokētā laika periodā.", Zinas.Teksti.Last())
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Darbatabele"))
    End Sub

    <Fact>
    Public Sub PayslipsAreSentToTheEmployeesWithAnAddress()
        Dim berzins = Darbinieks("Jānis", "Bērziņš", "32111111114", 1500D, "janis@example.lv")
        Darbinieks("Pēteris", "Ozols", "32222222220", 1000D)
        AlguSaraksts("A-03")
        DatuIevade.SetAtslega("automatizetais-epasta-sutisanas-veids", "2")
        Dim f = Atvērt(Formas.frmalguatskaites)
        f.ParaditSarakstus()
        ' Only the employee with an address gets a payslip, so one is sent. The message names the
        ' employee without one, and the log gets a row for the one sent.
        Assert.Equal(1, f.SutitLapinas())
        Assert.Contains("Pēteris Ozols", Zinas.Teksti.Last())
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM EPastsZurnals WHERE PersonalID = " & berzins))
        Assert.Null(f.RadioButton1.Tag)
    End Sub

    <Fact>
    Public Sub RoyaltyListIsWorkedOutSavedAndPrinted()
        ' The recipient is entered on the client card, a natural person who receives royalties.
        ID_StarpFormu_Pārnese = -1
        Dim karte = Atvērt(Formas.frmjklienti)
        karte.ComboBox1.SelectedIndex = 1
        karte.Text1.Text = "Kalniņa"
        karte.Text2.Text = "Ilze"
        karte.Text3.Text = "32333333337"
        karte.CheckBox3.Checked = True
        Dim autors = karte.Saglabat()
        Dim saraksti = Atvērt(New frmalgaAutorligumuIzmaksusar_saraksti)
        Dim f = Atvērt(New frmalgaAutorligumuIzmaksuSaraksts)
        ' The recipient saved on the client card is offered in the list's drop-down.
        Assert.NotNull(CType(f.IGrid1.Cols("PersonalID").CellStyle.DropDownControl, TenTec.Windows.iGridLib.iGDropDownList).GetItemByValue(autors, True))
        f.DateTimePicker1.Value = Marts
        f.Text2.Text = "AU-1"
        Dim i = f.PievienotRindu()
        f.IGrid1.Cells(i, "PersonalID").Value = autors
        f.IGrid1.Cells(i, "Summa").Value = 1000D
        f.IGrid1.Cells(i, "AttaisnotoIzdevumuLikme").Value = 25D
        f.IGrid1.Cells(i, "IINLikme").Value = 25.5D
        f.Aprekinat(i)
        ' Expenses of 25% leave 750 taxable; 25.5% of 750 is 191.25, and 1000 − 191.25 = 808.75 is
        ' paid out.
        Assert.Equal(191.25D, CDec(f.IGrid1.Cells(i, "AprekIIN").Value))
        Assert.True(f.Saglabat() > 0)
        Assert.Equal(808.75D, CDec(DAL.SelectScalar("tests", "SELECT Izmaksa FROM AlgaAutorligumuIzmaksa")))
        saraksti.ParaditSarakstu()
        ' The list window shows the saved payout in its fifth column.
        Assert.Equal(808.75D, CDec(saraksti.IGrid1.Cells(0, 4).Value))

        Dim izdruka = f.Izdruka()
        Assert.Contains("Ilze Kalniņa", Teksti(izdruka))
        Assert.StartsWith("Atļauju izmaksāt 808.75", izdruka.Label27.Text)

        ' A row without its recipient is refused.
        f.PievienotRindu()
        Assert.Equal(-1, f.Saglabat())
        Assert.Equal("Nav norādīts autoratlīdzības saņēmējs rindā 2!", Zinas.Teksti.Last())
    End Sub

    <Fact>
    Public Sub RoyaltyListSavedInItsWindowShowsInTheListAtOnce()
        OpenMainWindow()
        Dim autors = DatuIevade.AddPersonal(-1, "Kalniņa", "Rīga", "Iela 3", "", "", "", "", "", "32333333337", "", "", 1, 0, "", "", 0, "Ilze", "LV-1001", 0, "", "", 1, 1, 0)
        Formas.frmMain.AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem.PerformClick()
        Dim saraksti = Formas.frmMain.MdiChildren.OfType(Of frmalgaAutorligumuIzmaksusar_saraksti)().Single()
        saraksti.ToolStripButton1.PerformClick()
        Dim f = Formas.frmMain.MdiChildren.OfType(Of frmalgaAutorligumuIzmaksuSaraksts)().Single()
        f.Text2.Text = "AU-1"
        f.IGrid1.Cells(f.PievienotRindu(), "PersonalID").Value = autors
        ' ToolStripButton4 saves, and the list window shows the new list without being reopened.
        f.ToolStripButton4.PerformClick()
        Application.DoEvents()
        Assert.Equal({"AU-1"}, Enumerable.Range(0, saraksti.IGrid1.Rows.Count).Select(Function(r) CStr(saraksti.IGrid1.Cells(r, 1).Value)))
    End Sub

    <Fact>
    Public Sub OtherPaymentsAreSavedPrintedAndSummedWithRoyalties()
        Dim ID = DatuIevade.AddPersonal(-1, "Kalniņa", "Rīga", "Iela 3", "", "", "", "", "", "32333333337", "", "", 1, 0, "", "", 0, "Ilze", "LV-1001", 0, "", "", 1, 1, 0)
        Dim f = Atvērt(Formas.frmCitasIzmaksas)
        f.ComboBox1.Text = "2025"
        f.ComboBox2.SelectedIndex = 2
        f.Atlasit()
        Dim i = f.Rinda(ID, "Ilze Kalniņa", "32333333337")
        f.IGrid1.Cells(i, "KodsTeksts").Value = "Procentu ienākumi"
        f.IGrid1.Cells(i, 6).Value = 200D
        f.Aprekinat(i)
        ' Without an income code the row is refused; 1009 in column 2 lets it save.
        Assert.Equal(-1, f.Saglabat())
        Assert.Equal("Nav norādīts ienākuma kods rindā 1!", Zinas.Teksti.Last())
        f.IGrid1.Cells(i, 2).Value = 1009
        Assert.Equal(1, f.Saglabat())
        ' 25.5% of 200 is 51.
        Assert.Equal(51D, CDec(DAL.SelectScalar("tests", "SELECT IIN FROM Nealga")))
        f.Atlasit()
        Dim izdruka = Teksti(f.Izdruka())
        Assert.Contains("Ilze Kalniņa", izdruka)
        Assert.Contains("Procentu ienākumi", izdruka)

        Dim autor = DatuIevade.AddAlgaAutorligumuIzmaksuSaraksts(-1, "AU-1", Marts, New Date(2025, 3, 20), "")
        DatuIevade.AddAlgaAutorligumuIzmaksa(-1, autor, ID, 1000D, 25D, 0D, 0D, 0D, 25.5D, 191.25D, 808.75D, 1003)
        Dim kopsavilkums = Atvērt(Formas.frmalguatskaitesZinasParIzmFP)
        kopsavilkums.ComboBox1.Text = "2025"
        kopsavilkums.ComboBox2.SelectedIndex = 2
        kopsavilkums.Atlasit()
        ' The summary holds both payments. The royalty, second, has code 1003 and 750 taxable,
        ' which is 1000 less 25% expenses.
        Assert.Equal(2, kopsavilkums.IGrid1.Rows.Count)
        Assert.Equal(1003, CInt(kopsavilkums.IGrid1.Cells(1, 2).Value))
        Assert.Equal(750D, CDec(kopsavilkums.IGrid1.Cells(1, 16).Value))
        Assert.Contains("Autoratlīdzība", Teksti(kopsavilkums.Izdruka()))
    End Sub

End Class
