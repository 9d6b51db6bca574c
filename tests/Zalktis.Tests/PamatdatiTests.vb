Imports System.Windows.Forms

''' <summary>
''' Pamatdati and Administratora rīki: clients, the chart of accounts, currencies and their rates,
''' projects, text templates, the main settings, opening balances, document numbering, the
''' posting schemes, the information panel and the logs, each entered through its window as the
''' menu opens it and then found where the program uses it (the invoice and posting windows, the
''' prints, the numbers documents get); then the mistakes those windows refuse.
''' </summary>
<Collection("Database")>
Public Class PamatdatiTests
    Inherits CompanyDatabase
    Implements IDisposable

    ''' <summary>
    ''' Zinas gathers the text of every message the windows raise in Teksti, which tests count to
    ''' tell how many refusals or confirmations a step produced. It also holds Faili, a queue that
    ''' the export test fills with the path it then reads back.
    ''' </summary>
    Private ReadOnly Zinas As New Dialogi()
    ''' <summary>
    ''' PersonalID returned for the second client the constructor adds. The opening-balance and
    ''' e-mail-log tests use it as the partner.
    ''' </summary>
    Private ReadOnly Klients As Integer
    ''' <summary>
    ''' One shared day for postings, rates, numbering and the info panel, so lookups by date land on
    ''' the same day. Some tests add hours or a day to it.
    ''' </summary>
    Private Shared ReadOnly Datums As New Date(2024, 3, 11)

    ''' <summary>
    ''' Shortcut to the project's default form instances. Each property returns the instance already
    ''' open or makes a new one, so a test can reach a window the program itself opened, such as the
    ''' client card or frmValuta.
    ''' </summary>
    Private Shared ReadOnly Property Formas As Global.Zalktis.My.MyProject.MyForms
        Get
            Return Global.Zalktis.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' The main window must be open first, because Izvēlne and Atvērt work through it. EUR as
    ''' balance currency is what the rate arithmetic in the currency test rests on. The two clients
    ''' make Personal start with exactly two rows, which the client-card refusal test counts.
    ''' Clearing Teksti last keeps setup messages out of every count.
    ''' </summary>
    Public Sub New()
        OpenMainWindow()
        Sistēmdati.BilancesValuta = "EUR"
        Sistēmdati.BilancesValutaKods = "EUR"
        Sistēmdati.LietName = "Grāmatvede"
        DatuIevade.AddPersonal(-1, "SIA Testa uzņēmums", "Rīga", "Brīvības 1", "", "", "", "", "", "40000000001", "", "", 2, 0, "", "", 0, "", "LV-1001", 0, "", "", 1, 0, 0)
        Klients = DatuIevade.AddPersonal(-1, "SIA Pircējs", "Rīga", "Iela 1", "", "", "", "", "", "40001234567", "", "", 0, 0, "gramatvediba@pircejs.lv", "", 0, "", "LV-1002", 0, "", "", 1, 0, 0)
        Zinas.Teksti.Clear()
    End Sub

    ''' <summary>
    ''' Open forms are copied with ToList before closing, since closing a form changes
    ''' Application.OpenForms while it is being walked. Setting the main default instance to Nothing
    ''' lets the next test's constructor open a fresh main window.
    ''' </summary>
    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot Formas.frmMain).ToList()
            f.Close()
            f.Dispose()
        Next
        Formas.frmMain = Nothing
        Zinas.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>Shows a window inside the main window, as the menu does.</summary>
    Private Shared Function Atvērt(Of T As Form)(forma As T) As T
        ' DoEvents lets queued window messages from showing the form run before the test reads its
        ' controls.
        Zalktis_Citi.Dažādi.ParaditF(forma)
        Application.DoEvents()
        Return forma
    End Function

    ''' <summary>Opens a window through its menu item; returns the window the item opened.</summary>
    Private Shared Function Izvēlne(Of T As Form)(vienums As ToolStripMenuItem) As T
        ' The window is picked as the last one of type T in MdiChildren. If another window of the
        ' same type is still open, the test relies on the new one being listed last.
        vienums.PerformClick()
        Application.DoEvents()
        Return Formas.frmMain.MdiChildren.OfType(Of T)().Last()
    End Function

    Private Shared Function Skaits(sql As String) As Integer
        ' Serves both COUNT(*) queries and single-ID lookups, converting the scalar with CInt.
        Return CInt(DAL.SelectScalar("tests", sql))
    End Function

    ''' <summary>The values a grid column's drop-down list offers.</summary>
    Private Shared Function Piedāvā(kolonna As TenTec.Windows.iGridLib.iGCol) As List(Of String)
        ' The cast assumes the column's drop-down control is an iGDropDownList; any other kind
        ' fails the test here. Items are returned as strings.
        Return CType(kolonna.CellStyle.DropDownControl, TenTec.Windows.iGridLib.iGDropDownList).Items.Cast(Of TenTec.Windows.iGridLib.iGDropDownListItem).Select(Function(i) CStr(i.Value)).ToList()
    End Function

    ''' <summary>The client IDs a client combo's list holds.</summary>
    Private Shared Function KlientuID(saraksts As ComboBox) As List(Of Integer)
        ' Reads the combo's bound DataTable rather than its displayed items, so it needs a
        ' PersonalID column in that table.
        Return CType(saraksts.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("PersonalID"))).ToList()
    End Function

    <Fact>
    Public Sub ClientEnteredInTheCardIsListedAndOfferedByTheInvoiceAndPostingWindows()
        Dim saraksts = Izvēlne(Of frmKlienti)(Formas.frmMain.mnupartneri)
        ' Maximized, so the card covers it: its closing raises no Activated for the list here.
        saraksts.WindowState = FormWindowState.Maximized
        ' The card that New opens is reached afterwards through the default frmjklienti instance.
        saraksts.ToolStripButtonJauns.PerformClick()
        Dim k = Formas.frmjklienti
        ' Index 0 is the type the later check expects to be stored, Tips = 0.
        k.ComboBox1.SelectedIndex = 0
        k.Text1.Text = "SIA Jauns klients"
        k.Text3.Text = "40003000001"
        k.Text4.Text = "LV40003000001"
        k.Text5.Text = "Brīvības 10"
        k.Text6.Text = "Rīga"
        k.Text11.Text = "info@klients.lv"
        ' A valid save must raise no message at all.
        k.ToolStripButtonSaglabat.PerformClick()
        Assert.Empty(Zinas.Teksti)
        ' The ID is found by registration number. The count after the edit then proves that number
        ' is stored once.
        Dim id = Skaits("SELECT PersonalID FROM Personal WHERE NmrNr = '40003000001'")
        Assert.Equal(0, Skaits("SELECT Tips FROM Personal WHERE PersonalID = " & id))
        Assert.Equal("info@klients.lv", DatuIegūšana.DabutPersonalInfo(id).AccessID)

        ' Single fails if the list shows the new client zero times or twice, so this proves the
        ' list refreshed after saving. The address column joins street and city as "street, city".
        Dim rinda = Enumerable.Range(0, saraksts.IGrid1.Rows.Count).Single(Function(i) CInt(saraksts.IGrid1.Cells(i, "ID").Value) = id)
        Assert.Equal("SIA Jauns klients", saraksts.IGrid1.Cells(rinda, "Nosaukums").Value)
        Assert.Equal("Brīvības 10, Rīga", saraksts.IGrid1.Cells(rinda, "Adrese").Value)

        ' Changed through the list: the card shows the client picked and keeps its type.
        saraksts.IGrid1.SetCurCell(rinda, 0)
        ' SetCurCell chooses the row, so Labot opens this client's card.
        saraksts.ToolStripButtonLabot.PerformClick()
        k = Formas.frmjklienti
        Assert.Equal("40003000001", k.Text3.Text)
        k.Text12.Text = "67000000"
        ' The count of one after this save shows the edit updated the row instead of inserting
        ' another. The grid's current row shows the new phone without reopening the list.
        k.ToolStripButtonSaglabat.PerformClick()
        Assert.Equal("67000000", DAL.SelectScalar("tests", "SELECT Telefons FROM Personal WHERE PersonalID = " & id))
        Assert.Equal("67000000", saraksts.IGrid1.Cells(saraksts.IGrid1.CurRow.Index, "Telefons").Value)
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Personal WHERE NmrNr = '40003000001'"))

        Dim r = Atvērt(New Frmrekins())
        Assert.Contains(id, KlientuID(r.cbx_Klients))
        Assert.Contains(id, KlientuID(Atvērt(Formas.frmgrama).cbx_Klients))
        ' The invoice's client card button opens the card of the client chosen there.
        r.cbx_Klients.SelectedValue = id
        ' Command4 is expected to open the card of the client the combo holds, not an empty card.
        r.Command4.PerformClick()
        Assert.Equal("SIA Jauns klients", Formas.frmjklienti.Text1.Text)
        Assert.Empty(Zinas.Teksti)
    End Sub

    <Fact>
    Public Sub ClientCardRefusesAnotherClientsRegistrationNumberAndAnEmptyName()
        ID_StarpFormu_Pārnese = -1
        Dim k = Atvērt(Formas.frmjklienti)
        k.Text1.Text = "SIA Dubultnieks"
        k.Text3.Text = "40001234567"
        ' Saglabat returns -1 when it refuses. The registration number belongs to the
        ' constructor's second client, so this is the duplicate case and raises one message.
        Assert.Equal(-1, k.Saglabat())
        Assert.Single(Zinas.Teksti)
        k.Text1.Text = ""
        k.Text3.Text = ""
        ' An empty name is refused too, adding the second message. The Personal count shows
        ' neither attempt wrote a row.
        Assert.Equal(-1, k.Saglabat())
        Assert.Equal(2, Zinas.Teksti.Count)
        Assert.Equal(2, Skaits("SELECT COUNT(*) FROM Personal"))
    End Sub

    <Fact>
    Public Sub AccountEnteredInTheChartIsOfferedByThePostingAndInvoiceWindowsAndPrinted()
        Dim f = Izvēlne(Of frmkontuplans)(Formas.frmMain.mnukontuplans)
        ' Two accounts are saved through the window with only number and name filled in.
        For Each k In {New String() {"2310", "Pircēju parādi"}, New String() {"6110", "Ieņēmumi no pakalpojumiem"}}
            f.ToolStripButtonJauns.PerformClick()
            f.Text1.Text = k(0)
            f.Text2.Text = k(1)
            f.ToolStripButtonSaglabat.PerformClick()
        Next
        Assert.Empty(Zinas.Teksti)
        ' Both rows carry the same stored defaults, including the constructor's EUR balance
        ' currency as their currency.
        Assert.Equal(2, Skaits("SELECT COUNT(*) FROM Account WHERE Sinan = 1 AND Tips = 0 AND Valuta = 'EUR' AND Aktivs = 1"))
        ' The grid's number column lists both accounts in ascending order.
        Assert.Equal({"2310", "6110"}, Enumerable.Range(0, f.IGrid1.Rows.Count).Select(Function(i) CStr(f.IGrid1.Cells(i, "1").Value)).ToArray())

        ' Printing opens a preview; PreviewTexts collects its texts for the checks below.
        f.ToolStripButtonDrukat.PerformClick()
        Dim teksti = PreviewTexts()
        Assert.Contains("2310", teksti)
        Assert.Contains("Ieņēmumi no pakalpojumiem", teksti)

        ' The posting window's column "3" and the invoice's Kredits column both draw on the chart.
        Assert.Contains("2310", Piedāvā(Atvērt(Formas.frmgrama).IGrid1.Cols("3")))
        Assert.Contains("6110", Piedāvā(Atvērt(New Frmrekins()).IGrid1.Cols("Kredits")))
    End Sub

    <Fact>
    Public Sub ChartRefusesABadNumberAndKeepsAnAccountThatPostingsUse()
        Dim f = Izvēlne(Of frmkontuplans)(Formas.frmMain.mnukontuplans)
        ' A leading zero, too few digits and a letter are each refused. Saglabat then returns ""
        ' and raises one message, three in all, and no row with the test name is stored.
        For Each nr In {"0123", "7", "12A"}
            f.ToolStripButtonJauns.PerformClick()
            f.Text1.Text = nr
            f.Text2.Text = "Kļūdains"
            Assert.Equal("", f.Saglabat())
        Next
        Assert.Equal(3, Zinas.Teksti.Count)
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Account WHERE Nosaukums = 'Kļūdains'"))

        ' 2620 gets a posting against 2310, so it is in use when the delete is tried.
        DatuIevade.AddAccount("2620", "Norēķinu konts", "EUR", 1, 2, "", "", 0, 0, 1)
        DatuIevade.AddAccount("2310", "Pircēju parādi", "EUR", 1, 0, "", "", 0, 0, 1)
        AddEntry(Datums, "2620", "2310", 100D)
        ' The list is reloaded so the accounts added in code appear. Sorted by number, 2310 is row
        ' 0 and 2620 is row 1.
        f.ParaditSarakstu()
        f.IGrid1.SetCurCell(1, 0)
        Assert.Equal("2620", f.Text1.Text)
        ' Deleting a used account is refused with a fourth message, and the account row stays.
        f.ToolStripButtonDzest.PerformClick()
        Assert.Equal(4, Zinas.Teksti.Count)
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Account WHERE Konts = '2620'"))
    End Sub

    <Fact>
    Public Sub AccountChangedInKontaMainaShowsInTheChartAtOnce()
        DatuIevade.AddAccount("2310", "Pircēju parādi", "EUR", 1, 0, "", "", 0, 0, 1)
        Dim f = Izvēlne(Of frmkontuplans)(Formas.frmMain.mnukontuplans)
        ' Maximized, so the window Konta maiņa opens covers it: closing that one raises no Activated here.
        f.WindowState = FormWindowState.Maximized
        f.ToolStripButtonMaina.PerformClick()
        Dim m = Formas.frmkontamaina
        ' FindString picks the 2310 entry, and Text1 holds the number it becomes.
        m.Combo1.SelectedIndex = m.Combo1.FindString("2310")
        m.Text1.Text = "2311"
        m.Command1.PerformClick()
        ' DoEvents lets the chart's refresh run before its grid is read; only 2311 must remain.
        Application.DoEvents()
        Assert.Equal({"2311"}, Enumerable.Range(0, f.IGrid1.Rows.Count).Select(Function(i) CStr(f.IGrid1.Cells(i, "1").Value)).ToArray())
    End Sub

    <Fact>
    Public Sub AccountMergeWithNoAccountChosenAsksForTheAccountToReplace()
        DatuIevade.AddAccount("2310", "Pircēju parādi", "EUR", 1, 0, "", "", 0, 0, 1)
        Izvēlne(Of frmkontuplans)(Formas.frmMain.mnukontuplans).ToolStripButtonApvienot.PerformClick()
        ' Confirming with no account chosen yields exactly one message, the one asking for the
        ' account to replace.
        Formas.frmkontamaina2.Command1.PerformClick()
        Assert.StartsWith("Nav izvēlēts nomaināms konts", Assert.Single(Zinas.Teksti))
    End Sub

    <Fact>
    Public Sub CurrencyAndRateEnteredInFrmValutaAreUsedByThePostingAndInvoiceWindows()
        Dim v = Izvēlne(Of frmValuta)(Formas.frmMain.mnuValûta)
        ' Option1 is the currency mode. The code is typed in lower case, and the query shows it
        ' stored upper case with the plural small-unit name.
        v.Option1.Checked = True
        v.Text1.Text = "usd"
        v.Text2.Text = "ASV dolārs"
        v.Text3.Text = "cents"
        v.Text4.Text = "dolāri"
        v.Text5.Text = "centi"
        v.Command1.PerformClick()
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Nauda WHERE Kods = 'USD' AND SikaDaudz = 'centi'"))

        ' Option2 switches to rates, and uzstadijumi selects USD for them.
        v.Option2.Checked = True
        v.uzstadijumi("USD")
        v.DateTimePicker1.Value = Datums
        ' The rate is given first with a comma and then with a point; both are accepted without a
        ' message. The second save on the same date replaces the first.
        v.txtkurss.Text = "1,0850"
        v.Command1.PerformClick()
        v.txtkurss.Text = "1.0800"
        v.Command1.PerformClick()
        Assert.Empty(Zinas.Teksti)
        ' One rate a date: the second save replaced the first. With the balance currency EUR the
        ' rate is dollars for one euro, so a dollar is 1 / 1.08 euro.
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Naudaskurss WHERE Valutaskods = 'USD'"))
        ' 1 / 1.08 rounds to 0.925926 at six places, and Valkurss must give the same.
        Assert.Equal(Math.Round(1D / 1.08D, 6), Math.Round(DatuIegūšana.Valkurss("USD", Datums), 6))
        Assert.Equal(1, v.IGrid2.Rows.Count)

        Dim g = Atvērt(Formas.frmgrama)
        g.DateTimePicker1.Value = Datums
        g.Combo5.SelectedItem = "USD"
        Assert.Empty(Zinas.Teksti)
        ' The posting window shows the stored rate for the chosen currency and day in Label6.
        Assert.Equal(CStr(DatuIegūšana.Valkurss("USD", Datums)), g.Label6.Text)
        Assert.Contains("USD", Atvērt(New Frmrekins()).cb_CurrencyCode.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub PostingWithoutARateOpensFrmValutaWhichRefusesAWrongRateOrCode()
        ' USD exists with no rate at all, so choosing it for a posting has nothing to convert
        ' with.
        DAL.CRUD("tests", "INSERT INTO Nauda (Kods, Nosaukums, Sika, NosaukumsDaudz, SikaDaudz) VALUES ('USD', 'ASV dolārs', 'cents', 'dolāri', 'centi')")
        Dim g = Atvērt(Formas.frmgrama)
        g.DateTimePicker1.Value = Datums
        g.Combo5.SelectedItem = "USD"
        ' Choosing it raises one message and opens frmValuta in rate mode, with the currency and
        ' the posting's date already filled in.
        Assert.Single(Zinas.Teksti)
        Dim v = Formas.frmValuta
        Assert.True(v.Visible AndAlso v.Option2.Checked)
        Assert.Equal("USD", v.Combo1.Text)
        Assert.Equal(Datums, v.DateTimePicker1.Value.Date)

        ' Text, zero and a negative rate are each refused with one message, taking the count to
        ' four, and no rate row is written.
        For Each kurss In {"abc", "0", "-1"}
            v.txtkurss.Text = kurss
            v.Command1.PerformClick()
        Next
        Assert.Equal(4, Zinas.Teksti.Count)
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Naudaskurss"))

        v.Option1.Checked = True
        ' A two-letter code is refused as the fifth message.
        v.Text1.Text = "US"
        v.Text2.Text = "Cits"
        v.Command1.PerformClick()
        Assert.Equal(5, Zinas.Teksti.Count)
        ' A currency an account is kept in is not deleted.
        DatuIevade.AddAccount("2621", "Norēķinu konts USD", "USD", 1, 2, "", "", 0, 0, 1)
        v.Text1.Text = "USD"
        v.Command2.PerformClick()
        Assert.Equal(6, Zinas.Teksti.Count)
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Nauda"))
    End Sub

    <Fact>
    Public Sub ProjectsAreSavedListedAndPrintedAndACodeIsKeptOnce()
        Dim f = Izvēlne(Of frmprojektusaraksts)(Formas.frmMain.ProjektuSarakstsToolStripMenuItem)
        ' The third entry reuses P-01 and is the only one refused. The list sorts by code, so P-01
        ' comes first though it was entered second.
        For Each p In {New String() {"P-02", "Noliktava"}, New String() {"P-01", "Jumta remonts"}, New String() {"P-01", "Cits"}}
            f.ToolStripButtonJauns.PerformClick()
            f.Text1.Text = p(0)
            f.Text2.Text = p(1)
            f.ToolStripButtonSaglabat.PerformClick()
        Next
        Assert.Single(Zinas.Teksti)
        Assert.Equal(2, Skaits("SELECT COUNT(*) FROM Projekts"))
        Assert.Equal({"P-01", "P-02"}, Enumerable.Range(0, f.IGrid1.Rows.Count).Select(Function(i) CStr(f.IGrid1.Cells(i, "Kods").Value)).ToArray())
        f.ToolStripButtonDrukat.PerformClick()
        Assert.Contains("Jumta remonts", PreviewTexts())
    End Sub

    <Fact>
    Public Sub TextTemplateSavedIsOfferedAsThePostingsReason()
        Dim f = Izvēlne(Of frmtekstusagatves)(Formas.frmMain.mnutekstusagatves)
        ' Index 6 picks the template group whose first row is stored under the key txtgrampamat0.
        f.Combo1.SelectedIndex = 6
        f.IGrid1.Cells(0, 0).Value = "Par konsultācijām"
        ' Saving happens in the private AfterCommitEdit handler, so it is invoked through
        ' reflection for cell (0, 0), as if the edit had been committed.
        f.GetType().GetMethod("IGrid1_AfterCommitEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(f, {f.IGrid1, New TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs(0, 0)})
        Assert.Equal("Par konsultācijām", DatuIegūšana.GetAtslega("txtgrampamat0"))
        Assert.Contains("Par konsultācijām", Atvērt(Formas.frmgrama).Text2.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub CompanyDataSavedInTheMainSettingsAreReadBackAndMakeTheOwnCompany()
        ' Removing the own-company row makes closing the settings window the step that must create
        ' it again.
        DAL.CRUD("tests", "DELETE FROM Personal WHERE Tips = 2")
        Dim f = Izvēlne(Of frmoptio3)(Formas.frmMain.mnuToolsOptions)
        f.Text1.Text = "SIA Zalktis"
        f.Text2.Text = "40003123456"
        f.Text4.Text = "Rīga"
        f.Text5.Text = "Tirgoņu 5"
        ' Closing the window is what stores the fields. The own company is then found through
        ' PasuPersonalID with the name, number and street just typed.
        f.Close()
        Assert.Equal("SIA Zalktis", DatuIegūšana.GetAtslega("Company"))
        Assert.Equal("40003123456", DatuIegūšana.GetAtslega("NMR"))
        Dim pasu = DatuIegūšana.DabutPersonalInfo(DatuIegūšana.PasuPersonalID())
        Assert.Equal({"SIA Zalktis", "40003123456", "Tirgoņu 5"}, {pasu.Name, pasu.NmrNr, pasu.Adressstreet})

        f = Atvērt(Formas.frmoptio3)
        Assert.Equal("SIA Zalktis", f.Text1.Text)
        Assert.Equal("Tirgoņu 5", f.Text5.Text)
        Assert.Empty(Zinas.Teksti)
    End Sub

    <Fact>
    Public Sub OpeningBalancesEnteredAreListedWithTheirTotalsAndPosted()
        DatuIevade.AddAccount("2620", "Norēķinu konts", "EUR", 1, 2, "", "", 0, 0, 1)
        DatuIevade.AddAccount("5310", "Piegādātāji", "EUR", 1, 0, "", "", 0, 0, 1)
        Dim saraksts = Izvēlne(Of frmSakumaatlik)(Formas.frmMain.mnuatlik)
        ' Command5 opens the window for a new opening balance.
        saraksts.Command5.PerformClick()
        Dim f = Formas.FrmSakumaatlikjauns
        ' The account is chosen by its number through the combo's alternative ID.
        Zalktis_Citi.ComboIeraksts.SetComboAlternatīvsID(f.Combo2, "2620")
        ' With Option1 the account goes on the debit side and '0' on the credit side, as the
        ' stored line shows. Option2 puts 5310 on the credit side with the client as partner.
        f.Option1.Checked = True
        f.Text6.Text = "1500"
        f.Command1.PerformClick()
        Zalktis_Citi.ComboIeraksts.SetComboAlternatīvsID(f.Combo2, "5310")
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(f.Combo1, Klients)
        f.Option2.Checked = True
        f.Text6.Text = "400"
        f.Command1.PerformClick()
        ' Each saved balance is confirmed by the window's own message.
        Assert.Equal(2, Zinas.Teksti.Count)
        Assert.Equal(2, Skaits("SELECT COUNT(*) FROM Hrono WHERE Tips = 100 AND Kontets = 1"))
        Assert.Equal(1500D, CDec(DAL.SelectScalar("tests", "SELECT SummaLVL FROM Hronokont WHERE DKonts = '2620' AND KKonts = '0'")))
        Assert.Equal(Klients, Skaits("SELECT PersonalID FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND KKonts = '5310'"))

        f.Close()
        saraksts.Close()
        saraksts = Atvērt(Formas.frmSakumaatlik)
        Assert.Equal(2, saraksts.IGrid1.Rows.Count)
        ' IGrid2 holds the debit total, the credit total and their difference: 1500 − 400 = 1100.
        Assert.Equal({"1500.00", "400.00", "1100.00"}, {saraksts.IGrid2.Cells(0, 1).Value, saraksts.IGrid2.Cells(1, 1).Value, saraksts.IGrid2.Cells(2, 1).Value})

        ' A balance of 0 is refused.
        saraksts.Command5.PerformClick()
        f = Formas.FrmSakumaatlikjauns
        ' A zero amount is refused as the third message, and the balance count stays at two.
        f.Text6.Text = "0"
        f.Command1.PerformClick()
        Assert.Equal(3, Zinas.Teksti.Count)
        Assert.Equal(2, Skaits("SELECT COUNT(*) FROM Hrono WHERE Tips = 100"))
    End Sub

    <Fact>
    Public Sub NumberingSetInTheWindowGivesThePostingsTheirNumbersUpToTheMaximum()
        Dim f = Izvēlne(Of frmdokautonumuracija)(Formas.frmMain.mnuauton)
        ' Row "0" gets prefix G-, next number 7, three digits, maximum 8 and suffix /24. So the
        ' first number is G-007/24.
        f.IGrid1.Cells("0", "2").Value = "G-"
        f.IGrid1.Cells("0", "3").Value = 7
        f.IGrid1.Cells("0", "4").Value = 3
        f.IGrid1.Cells("0", "5").Value = 8
        f.IGrid1.Cells("0", "6").Value = "/24"
        f.Close()

        Dim g = Atvērt(Formas.frmgrama)
        g.Command6.PerformClick()
        Assert.Equal("G-007/24", g.Text1.Text)
        ' Each click advances the stored counter, so the second number is G-008/24.
        g.Command6.PerformClick()
        Assert.Equal("G-008/24", g.Text1.Text)
        ' Past the maximum no number is given.
        g.Command6.PerformClick()
        ' Past the maximum of 8, Text1 holds "." instead of a number.
        Assert.Equal(".", g.Text1.Text)

        f = Atvērt(Formas.frmdokautonumuracija)
        ' The counter was still advanced to 9 by the refused third click.
        Assert.Equal("9", f.IGrid1.Cells("0", "3").Text)
    End Sub

    <Fact>
    Public Sub PostingSchemeChosenForInvoicesIsKeptAndShownAgain()
        Dim f = Izvēlne(Of frmkontshema)(Formas.frmMain.mnupzparam)
        ' Closing the window stores cells (14, 1) and (8, 2) under their keys, and reopening shows
        ' them again.
        f.IGrid1.Cells(14, 1).Value = "2310"
        f.IGrid1.Cells(8, 2).Value = "6110"
        f.Close()
        Assert.Equal("2310", DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej"))
        Assert.Equal("6110", DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredienem"))
        f = Atvērt(Formas.frmkontshema)
        Assert.Equal("2310", f.IGrid1.Cells(14, 1).Value)
    End Sub

    <Fact>
    Public Sub InfoPanelShowsTheCompanyAndTheBankBalanceOfTheDay()
        DatuIevade.SetAtslega("Company", "SIA Testa uzņēmums")
        DatuIevade.AddAccount("2620", "Norēķinu konts", "EUR", 1, 2, "", "", 0, 0, 1)
        ' Documents are dated at 15:00 of their day, as DatuIevade.AddHrono keeps them.
        AddEntry(Datums.AddHours(15), "2620", "2310", 250D)
        ' The next day's 50 falls after the chosen day, so the bank line shows 250, not 300.
        AddEntry(Datums.AddDays(1).AddHours(15), "2620", "2310", 50D)
        Dim f = Izvēlne(Of frmInfoPanel)(Formas.frmMain.InformācijasPanelisToolStripMenuItem)
        f.DateTimePicker1.Value = Datums
        ' Maps each label in column "1" to its value in column "2". A label repeated in the grid
        ' would make ToDictionary throw.
        Dim rindas = Enumerable.Range(0, f.IGrid1.Rows.Count).ToDictionary(Function(i) CStr(f.IGrid1.Cells(i, "1").Value), Function(i) CStr(f.IGrid1.Cells(i, "2").Value))
        Assert.Equal("SIA Testa uzņēmums", rindas("Uzņēmums"))
        ' The amount is formatted with "0.00" in the current culture and followed by the balance
        ' currency.
        Assert.Equal((250D).ToString("0.00") & " EUR", rindas("Banka 2620 Norēķinu konts"))
    End Sub

    <Fact>
    Public Sub ClearingTheVidCertificateEmptiesTheUsersStoredNameAndDate()
        ' Both values are stored for the current user. Clearing is done from the Datuapmaina tab,
        ' and both keys must then read back as "".
        DatuIevade.SetAtslegaByUserID("vid-eds-api-sertifikats", "sertifikats")
        DatuIevade.SetAtslegaByUserID("vid-eds-api-datums", "01-01-2025")
        Dim f = Izvēlne(Of frmoptio3)(Formas.frmMain.mnuToolsOptions)
        f.DotNetBarTabcontrol1.SelectedTab = f.Datuapmaina
        f.btn_ClearCertificate.PerformClick()
        Assert.Equal({"", ""}, DatuIegūšana.GetMultiKeyValuesbyUserID({"vid-eds-api-sertifikats", "vid-eds-api-datums"}))
    End Sub

    <Fact>
    Public Sub PrintSettingsVisitedTwiceOfferTheTwoSendingMethodsOnce()
        Dim f = Izvēlne(Of frmoptio3)(Formas.frmMain.mnuToolsOptions)
        ' Leaving the Druka tab and entering it again must not add the two sending methods a
        ' second time.
        f.DotNetBarTabcontrol1.SelectedTab = f.Druka
        f.DotNetBarTabcontrol1.SelectedTab = f.Parejiedati
        f.DotNetBarTabcontrol1.SelectedTab = f.Druka
        Assert.Equal(2, f.ComboBox7.Items.Count)
    End Sub

    <Fact>
    Public Sub EmailAndSystemLogsListTheirRowsNewestFirst()
        ' Two entries are logged; the newer, R-2, must head the list. Its row shows the client's
        ' name looked up from the ID, next to the address and subject.
        DatuIevade.AddEPastsZurnals(Klients, "gramatvediba@pircejs.lv", "Rēķins Nr.R-1", 5)
        DatuIevade.AddEPastsZurnals(Klients, "gramatvediba@pircejs.lv", "Rēķins Nr.R-2", 6)
        Dim e = Izvēlne(Of frmepasts_zurnals)(Formas.frmMain.EpastaSūtījumuŽurnālsToolStripMenuItem)
        Assert.Equal(2, e.IGrid1.Rows.Count)
        Assert.Equal({"Rēķins Nr.R-2", "SIA Pircējs", "gramatvediba@pircejs.lv"}, {e.IGrid1.Cells(0, "5").Value, e.IGrid1.Cells(0, "3").Value, e.IGrid1.Cells(0, "4").Value})

        ' The system log's newest row carries this text in column "4".
        DatuIevade.AddSistemzurnals("Grāmatvede", "Kontu plānā konts 2620 nomainīts uz kontu 2621")
        Dim s = Izvēlne(Of frmsistemzurnals)(Formas.frmMain.mnusistemzurnals)
        Assert.Equal("Kontu plānā konts 2620 nomainīts uz kontu 2621", s.IGrid1.Cells(0, "4").Value)
    End Sub

    <Fact>
    Public Sub AuditExportWritesEachPostedLineToTheExcelFileChosen()
        DatuIevade.AddAccount("2310", "Pircēju parādi", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("6110", "Ieņēmumi", "EUR", 1, 0, "", "", 0, 0, 1)
        ' One posting with the second client as partner, and one 2310/6110 line of 121 under it.
        Dim id = DatuIevade.AddHrono("tests", -1, 1, Datums, Datums, Datums, 0, "Grāmatojums", "G-1", "EUR", Klients, "Pakalpojumi", "", "", "", "", "", -1)
        DatuIevade.AddHronoKont(-1, id, "2310", 0, "6110", "0", 121D, 121D, "", 0, "", "", "", 0D, "", "", "")
        ' A fresh name in the temp folder keeps runs from reading an older file.
        Dim fails = IO.Path.Combine(IO.Path.GetTempPath(), "audits-" & Guid.NewGuid().ToString("N") & ".xlsx")
        ' The queued path is what the export is expected to write to, since the test then opens
        ' that file.
        Zinas.Faili.Enqueue(fails)
        Formas.frmMain.mnueksp.PerformClick()
        Application.DoEvents()
        Assert.Contains(Zinas.Teksti, Function(t) t.StartsWith("Pabeigta eksportēšana uz XLSX"))
        Using excel As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(fails))
            Dim lapa = excel.Workbook.Worksheets(1)
            ' Row 1 holds the headers and row 2 the posted line; the amount 121 is read back as
            ' the cell's text "121".
            Assert.Equal({"DokNr", "Partneris", "Debets", "Kredits", "Summa"}, {lapa.Cells(1, 4).Text, lapa.Cells(1, 6).Text, lapa.Cells(1, 9).Text, lapa.Cells(1, 10).Text, lapa.Cells(1, 12).Text})
            Assert.Equal({"G-1", "SIA Pircējs", "2310", "6110", "121"}, {lapa.Cells(2, 4).Text, lapa.Cells(2, 6).Text, lapa.Cells(2, 9).Text, lapa.Cells(2, 10).Text, lapa.Cells(2, 12).Text})
        End Using
        IO.File.Delete(fails)
    End Sub

End Class
