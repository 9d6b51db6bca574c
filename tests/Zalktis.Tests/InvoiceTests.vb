Imports System.Windows.Forms

''' <summary>
''' Invoices and waybills: the invoice (Frmrekins) and the universal invoice (frmunirekins) entered
''' and saved through their windows as the menu opens them, the journal and the invoice list
''' (frmreksaraksti) that show them, their prints read from the documents the preview gets, the
''' invoice settings window, the payment links and the e-mail through the Outlook stand-in; then the
''' VAT rules and the mistakes the windows refuse with their own messages.
''' </summary>
<Collection("Database")>
Public Class InvoiceTests
    Inherits CompanyDatabase
    Implements IDisposable

    ''' <summary>
    ''' PersonalID that the constructor's AddPersonal call returns for the buyer; every test that
    ''' saves or sends an invoice uses it as the client.
    ''' </summary>
    Private ReadOnly Klients As Integer
    ''' <summary>
    ''' Collects the message texts the windows show during a test. It is cleared at the end of the
    ''' constructor so setup messages never reach a test's asserts, and it is disposed in Dispose.
    ''' </summary>
    Private ReadOnly Ziņas As New Dialogi()
    ''' <summary>
    ''' Shared invoice date. The journal and invoice-list tests filter from one day before to one
    ''' day after it, so the saved invoice falls inside the range.
    ''' </summary>
    Private Shared ReadOnly Datums As New Date(2024, 5, 14)

    ''' <summary>
    ''' Default form instances. Windows opened by the menu or by AtvertGramatojumu are read back
    ''' through here instead of through a local variable.
    ''' </summary>
    Private Shared ReadOnly Property Formas As Global.Zalktis.My.MyProject.MyForms
        Get
            Return Global.Zalktis.My.MyProject.Forms
        End Get
    End Property

    Public Sub New()
        ' The main window must exist first, because Atvērt and the menu tests show every other
        ' window inside it.
        OpenMainWindow()
        Sistēmdati.BilancesValuta = "EUR"
        Sistēmdati.BilancesValutaKods = "EUR"
        Sistēmdati.LietID = 1
        ' The VAT keys give a 21 % default and three rates (21, 12, 5). The frmpzpar keys choose
        ' the accounts that the posting asserts check later: 2310 debit, 6110 credit for revenue
        ' and discount, and 5721 for VAT.
        DatuIevade.SetAtslega("Company", "SIA Zalktis tests")
        DatuIevade.SetAtslega("PVNlikme", "21")
        DatuIevade.SetAtslega("PVNLikmjuSkaits", "3")
        DatuIevade.SetAtslega("PVNLikmes1", "21")
        DatuIevade.SetAtslega("PVNLikmes2", "12")
        DatuIevade.SetAtslega("PVNLikmes3", "5")
        DatuIevade.SetAtslega("frmpzpar-izejppr-debkopej", "2310")
        DatuIevade.SetAtslega("frmpzpar-izejppr-kredienem", "6110")
        DatuIevade.SetAtslega("frmpzpar-izejppr-kredatlaide", "6110")
        DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn21", "5721")
        DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn12", "5721")
        ' A Personal record with the same name as the Company key. Its return value is not kept.
        DatuIevade.AddPersonal(-1, "SIA Zalktis tests", "Rīga", "Brīvības 1", "", "", "", "", "", "40000000001", "", "", 2, 0, "", "", 0, "", "LV-1050", 0, "", "", 1, 0, 0)
        ' Each account the invoice settings keys name must exist before an invoice posts to it.
        DatuIevade.AddAccount("2310", "Pircēju parādi", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("2620", "Norēķinu konts bankā", "EUR", 1, 2, "", "", 0, 0, 1)
        DatuIevade.AddAccount("6110", "Ieņēmumi no pakalpojumiem", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("5721", "PVN", "EUR", 1, 0, "", "", 0, 0, 1)
        ' The buyer has a registration number, a VAT number and a valid e-mail address. The e-mail
        ' tests expect the mail to go to this address.
        Klients = DatuIevade.AddPersonal(-1, "SIA Pircējs", "Rīga", "Iela 1", "", "", "", "", "", "40001234567", "LV40001234567", "", 0, 0, "gramatvediba@pircejs.lv", "", 0, "", "LV-1001", 0, "", "", 1, 0, 0)
        ' Clears anything the setup calls showed, so each test starts with no messages.
        Ziņas.Teksti.Clear()
    End Sub

    ''' <summary>
    ''' Shadows the base Dispose but still calls it last. Child windows are closed first, while the
    ''' main window and the database still exist.
    ''' </summary>
    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot, because closing a form removes it from Application.OpenForms
        ' while the loop runs. frmMain is skipped and released separately.
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot Formas.frmMain).ToList()
            f.Close()
            f.Dispose()
        Next
        ' Clearing the default instance makes the next test's OpenMainWindow build a new main
        ' window instead of reusing this one.
        Formas.frmMain = Nothing
        Ziņas.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>Shows a window inside the main window, as the menu does.</summary>
    Private Shared Function Atvērt(Of T As Form)(forma As T) As T
        ' ParaditF shows the form the way the menu does. DoEvents then lets pending Load and Shown
        ' work finish before the test reads or sets controls.
        Zalktis_Citi.Dažādi.ParaditF(forma)
        Application.DoEvents()
        Return forma
    End Function

    ''' <summary>Puts a value in a goods grid cell as the user's edit does, with the form's AfterCommitEdit.</summary>
    Private Shared Sub Labot(forma As Form, režģis As TenTec.Windows.iGridLib.iGrid, rinda As Integer, kolonna As String, vērtība As Object)
        ' Only the cell value is set here. The form's own handler is then called by reflection, so
        ' its recalculation runs as it would after a user edit.
        režģis.Cells(rinda, kolonna).Value = vērtība
        ' The handler is found by name: the grid's Name followed by "_AfterCommitEdit", as a
        ' private instance method. If a grid has no such method, GetMethod returns Nothing and the
        ' Invoke call throws.
        forma.GetType().GetMethod(režģis.Name & "_AfterCommitEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(forma, {režģis, New TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs(rinda, režģis.Cols(kolonna).Index)})
    End Sub

    ''' <summary>The texts of a printed document's pages.</summary>
    Private Shared Function Izdruka(dokuments As GrapeCity.ActiveReports.Document.SectionDocument) As List(Of String)
        ' Text items are flattened page by page, in page order. Callers that find a value by its
        ' position, such as kājene below, depend on the report keeping its item order.
        Return dokuments.Pages.SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)()).Select(Function(t) t.Text).ToList()
    End Function

    ''' <summary>The document of the newest preview window.</summary>
    Private Shared Function Priekšskatījums() As GrapeCity.ActiveReports.Document.SectionDocument
        ' Takes the last frmpirmsdruka among the MDI children. If no preview is open, Last throws,
        ' so every print step must open one first.
        Return Formas.frmMain.MdiChildren.OfType(Of frmpirmsdruka)().Last().Viewer1.Document
    End Function

    Private Shared Function Skaits(sql As String) As Integer
        ' Used both for COUNT queries and for single values such as Tips or PersonalID. CInt fails
        ' if the query returns no row.
        Return CInt(DAL.SelectScalar("tests", sql))
    End Function

    Private Shared Function Summa(d As Decimal) As String
        ' Two decimals, as the prints show amounts. The format follows the current culture's
        ' decimal separator, so print texts are compared in the same culture.
        Return d.ToString("0.00")
    End Function

    ''' <summary>
    ''' A sales invoice entered in the invoice window: one goods line a (quantity, price) pair, then
    ''' saved; returns the new HronoID.
    ''' </summary>
    Private Function Rēķins(numurs As String, ParamArray rindas As Decimal()()) As Integer
        ' Each call opens a new Frmrekins rather than the default instance. The type selector
        ' keeps whatever value the window starts with.
        Dim f = Atvērt(New Frmrekins())
        f.DateTimePicker1.Value = Datums
        f.tb_DocNr.Text = numurs
        f.cbx_Klients.SelectedValue = Klients
        Aizpildīt(f, rindas)
        f.btn_Save.PerformClick()
        ' The new entry is taken as the highest HronoID. This holds only while no other entry is
        ' saved with a higher ID.
        Return CInt(DAL.SelectScalar("tests", "SELECT MAX(HronoID) FROM Hrono"))
    End Function

    Private Shared Sub Aizpildīt(f As Frmrekins, rindas As Decimal()())
        ' The grid is cleared first, so any row the window starts with does not add to the totals.
        f.IGrid1.Rows.Clear()
        For Each r In rindas
            ' Command2 appends one empty goods row, so the new row's index is the last one.
            f.Command2.PerformClick()
            Dim i = f.IGrid1.Rows.Count - 1
            f.IGrid1.Cells(i, "Nosaukums").Value = "Pakalpojums " & (i + 1)
            f.IGrid1.Cells(i, "Daudzums").Value = r(0)
            ' The price is set last, through Labot, so the recalculation already sees the
            ' quantity. For example, 2 x 50 gives a line of 100.
            Labot(f, f.IGrid1, i, "Cena", r(1))
        Next
    End Sub

    <Fact>
    Public Sub InvoiceSavedInFrmrekinsIsInTheJournalTheInvoiceListAndItsPrint()
        ' 2 x 50 and 1 x 30: 130.00 net, 27.30 VAT at 21 %, 157.30 in all.
        Dim id = Rēķins("R-1", {2D, 50D}, {1D, 30D})
        ' The two lines give 100 + 30 = 130 net and 21 % of 130 = 27.30 VAT. The asserts then
        ' check one revenue posting per goods line and one VAT posting, on the accounts the
        ' constructor configured.
        Assert.Empty(Ziņas.Teksti)
        Assert.Equal(8, Skaits("SELECT Tips FROM Hrono WHERE HronoID = " & id))
        Assert.Equal(2, Skaits("SELECT COUNT(*) FROM Hronokont WHERE Tips = 1 AND DKonts = '2310' AND KKonts = '6110' AND HronoID = " & id))
        Assert.Equal(27.3D, CDec(DAL.SelectScalar("tests", "SELECT SummaLVL FROM Hronokont WHERE Tips = 3 AND DKonts = '2310' AND KKonts = '5721' AND HronoID = " & id)))

        ' The journal's range brackets Datums by a day each side, and Command1 loads it. The
        ' invoice's HronoID must appear in column "1" of the first row.
        Dim h = Atvērt(Formas.frmhrono)
        h.DateTimePicker1.Value = Datums.AddDays(-1)
        h.DateTimePicker2.Value = Datums.AddDays(1)
        h.Command1.PerformClick()
        Assert.Equal(3, h.IGrid2.Rows.Count)
        Assert.Equal(id, CInt(h.IGrid2.Cells(0, "1").Value))

        ' The invoice list loads through Command4. Columns "8", "9" and "10" hold net, VAT and
        ' total: 130, 27.30 and 157.30.
        Dim s = Atvērt(New frmreksaraksti())
        s.DateTimePicker1.Value = Datums.AddDays(-1)
        s.DateTimePicker2.Value = Datums.AddDays(1)
        s.Command4.PerformClick()
        Assert.Equal(1, s.igr_InvoiceTable.Rows.Count)
        Assert.Equal(id, CInt(s.igr_InvoiceTable.Cells(0, "1").Value))
        Assert.Equal({130D, 27.3D, 157.3D}, {CDec(s.igr_InvoiceTable.Cells(0, "8").Value), CDec(s.igr_InvoiceTable.Cells(0, "9").Value), CDec(s.igr_InvoiceTable.Cells(0, "10").Value)})
        ' The list print must carry the invoice total 157.30.
        s.Menu_RekinuSaraksts.PerformClick()
        Assert.Contains(Summa(157.3D), Izdruka(Priekšskatījums()))

        ' Reopening loads the saved invoice into the default Frmrekins. Template 0 then prints it,
        ' with the number, the second line's name, the VAT and the total.
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, False)
        Dim f = Formas.Frmrekins
        Assert.Equal("R-1", f.tb_DocNr.Text)
        f.cb_PrintTemplate.SelectedIndex = 0
        f.btn_Print.PerformClick()
        Dim teksti = Izdruka(Priekšskatījums())
        Assert.Contains("Rēķins Nr.  R-1", teksti)
        Assert.Contains("Pakalpojums 2", teksti)
        Assert.Contains(Summa(27.3D), teksti)
        Assert.Contains(Summa(157.3D), teksti)
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub InvoiceListWithQuantitiesTotalsEachProductOnItsOwn()
        ' Two lines, 2 x 50 and 1 x 30, are listed with the quantities report.
        Rēķins("R-1", {2D, 50D}, {1D, 30D})
        Dim s = Atvērt(New frmreksaraksti())
        s.DateTimePicker1.Value = Datums.AddDays(-1)
        s.DateTimePicker2.Value = Datums.AddDays(1)
        s.Command4.PerformClick()
        s.Menu_RekSarArDaudzumiem.PerformClick()
        ' Each product's footer (amount, quantity) follows its one line: 2 x 50, then 1 x 30.
        Dim teksti = Izdruka(Priekšskatījums())
        ' Finds the heading text of a product, then skips nine items and takes two: the amount and
        ' the quantity of its footer. For Pakalpojums 1 this gives 100.00 and "2". The offset
        ' depends on the report's fixed item order.
        Dim kājene = Function(prece As String) teksti.Skip(teksti.IndexOf("Pr./Pak.nosaukums:" & prece) + 9).Take(2)
        Assert.Equal({Summa(100D), "2"}, kājene("Pakalpojums 1"))
        Assert.Equal({Summa(30D), "1"}, kājene("Pakalpojums 2"))
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub PurchaseInvoicePostsTheCostAndItsVatAgainstTheCreditor()
        ' The purchase accounts and their frmpzpar-ienrek keys are set before the window opens.
        DatuIevade.AddAccount("5310", "Parādi piegādātājiem", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("7550", "Pakalpojumu izdevumi", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.SetAtslega("frmpzpar-ienrek-debizdev", "7550")
        DatuIevade.SetAtslega("frmpzpar-ienrek-debpvn21", "5721")
        DatuIevade.SetAtslega("frmpzpar-ienrek-kredkopej", "5310")
        Dim f = Atvērt(New Frmrekins())
        ' The window is switched to type value 9 before any data is entered. The saved Hrono row
        ' is then looked up by that Tips and its DocNr.
        f.cb_InvoiceTips.SelectedValue = 9
        f.DateTimePicker1.Value = Datums
        f.tb_DocNr.Text = "P-1"
        f.cbx_Klients.SelectedValue = Klients
        Aizpildīt(f, {New Decimal() {1D, 200D}})
        f.btn_Save.PerformClick()
        Assert.Empty(Ziņas.Teksti)

        Dim id = CInt(DAL.SelectScalar("tests", "SELECT HronoID FROM Hrono WHERE Tips = 9 AND DocNr = 'P-1'"))
        ' One line of 200: the cost posts 7550 debit against 5310 credit, and 21 % of 200 = 42
        ' posts 5721 debit against 5310.
        Assert.Equal(200D, CDec(DAL.SelectScalar("tests", "SELECT SummaLVL FROM Hronokont WHERE Tips = 1 AND DKonts = '7550' AND KKonts = '5310' AND HronoID = " & id)))
        Assert.Equal(42D, CDec(DAL.SelectScalar("tests", "SELECT SummaLVL FROM Hronokont WHERE Tips = 3 AND DKonts = '5721' AND KKonts = '5310' AND HronoID = " & id)))
    End Sub

    <Fact>
    Public Sub AmountAfterDiscountTypedBesideAFreeLineGivesTheTotals()
        ' Line 1 is free (discount 100 %); line 2's amount after discount is typed as 40:
        ' 40.00 net, 8.40 VAT at 21 %, 48.40 in all.
        Dim f = Atvērt(New Frmrekins())
        Aizpildīt(f, {New Decimal() {2D, 50D}, New Decimal() {1D, 30D}})
        Labot(f, f.IGrid1, 0, "Atlaide", 100D)
        Labot(f, f.IGrid1, 1, "SummaVAL", 40D)
        Assert.Equal(40D, CDec(f.IGrid1.Cells(1, "Summa").Value))
        ' IGrid2 rows 1, 2 and 3 hold net, VAT and total: 0 + 40 = 40, 21 % of 40 = 8.40, and
        ' 48.40.
        Assert.Equal({40D, 8.4D, 48.4D}, {CDec(f.IGrid2.Cells(1, "SummaVAL").Value), CDec(f.IGrid2.Cells(2, "SummaVAL").Value), CDec(f.IGrid2.Cells(3, "SummaVAL").Value)})
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub InvoiceWithNoVatRateSetTakesTheDefault21Percent()
        ' An empty VAT rate key falls back to 21 %: one line of 100 posts 21 as VAT.
        DatuIevade.SetAtslega("PVNlikme", "")
        Dim id = Rēķins("R-1", {1D, 100D})
        Assert.Equal(21D, CDec(DAL.SelectScalar("tests", "SELECT SummaLVL FROM Hronokont WHERE Tips = 3 AND DKonts = '2310' AND KKonts = '5721' AND HronoID = " & id)))
    End Sub

    <Fact>
    Public Sub UniversalInvoiceKeepsAVatLineForEachRateAndPrintsThem()
        Dim f = Atvērt(New frmunirekins())
        f.DateTimePicker1.Value = Datums
        f.txtFields.Text = "U-1"
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(f.ComboBox1, Klients)
        ' A row is added only if the window opened with none, so row 0 always exists.
        If f.IGrid1.Rows.Count = 0 Then f.Command2.PerformClick()
        f.IGrid1.Cells(0, "Nosaukums").Value = "Remonts"
        ' The rate is written before Labot on Cena, so the recalculation uses it. The two lines
        ' are 100 at 21 % (VAT 21) and 50 at 12 % (VAT 6), giving a total of 150 + 27 = 177.
        f.IGrid1.Cells(0, "PVN%").Value = 21
        Labot(f, f.IGrid1, 0, "Cena", 100D)
        f.Command2.PerformClick()
        f.IGrid1.Cells(1, "Nosaukums").Value = "Grāmata"
        f.IGrid1.Cells(1, "PVN%").Value = 12
        Labot(f, f.IGrid1, 1, "Cena", 50D)
        ' 100 at 21 % and 50 at 12 %: VAT 21.00 and 6.00, 177.00 in all.
        Assert.Equal(177D, CDec(f.IGrid2.Cells(3, "SummaVAL").Value))
        ' Button3 saves. The entry is then found by Tips 17 and DocNr U-1.
        f.Button3.PerformClick()
        Assert.Empty(Ziņas.Teksti)

        Dim id = CInt(DAL.SelectScalar("tests", "SELECT HronoID FROM Hrono WHERE Tips = 17 AND DocNr = 'U-1'"))
        Assert.Equal(2, Skaits("SELECT COUNT(*) FROM Hronokont WHERE Tips = 1 AND HronoID = " & id))
        ' There is one VAT posting per rate. They are sorted ascending, so the 12 % amount 6 comes
        ' before the 21 % amount 21.
        Assert.Equal({6D, 21D}, DAL.GetDataTable("tests", "SELECT SummaLVL FROM Hronokont WHERE Tips = 3 AND KKonts = '5721' AND HronoID = " & id & " ORDER BY SummaLVL").Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))).ToArray())

        ' The saved entry reopens in the default frmunirekins instance, so f is pointed there
        ' before Button4 prints it.
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, True)
        f = Formas.frmunirekins
        f.Button4.PerformClick()
        Dim teksti = Izdruka(Priekšskatījums())
        Assert.Contains("Remonts", teksti)
        Assert.Contains(Summa(177D), teksti)
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub PaymentLinkedInTheDialogIsPrintedWithTheUniversalInvoice()
        Dim f = Atvērt(New frmunirekins())
        f.DateTimePicker1.Value = Datums
        f.txtFields.Text = "U-2"
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(f.ComboBox1, Klients)
        If f.IGrid1.Rows.Count = 0 Then f.Command2.PerformClick()
        f.IGrid1.Cells(0, "Nosaukums").Value = "Remonts"
        Labot(f, f.IGrid1, 0, "Cena", 100D)
        f.Button3.PerformClick()
        ' This is the only Tips 17 entry in this test, so the query without DocNr finds it.
        Dim id = CInt(DAL.SelectScalar("tests", "SELECT HronoID FROM Hrono WHERE Tips = 17"))
        ' A payment of 60.50 three days later is posted 2620 debit against 2310 credit for the
        ' same client. The dialog offers it as linkable.
        AddEntry(Datums.AddDays(3), "2620", "2310", 60.5D, "EUR", Klients)

        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, True)
        f = Formas.frmunirekins
        ' Button7 opens the link dialog as an MDI child. Exactly one payment must be offered.
        f.Button7.PerformClick()
        Dim d = Formas.frmMain.MdiChildren.OfType(Of frmunirekinsdialog)().Single()
        Assert.Equal(1, d.IGrid2.Rows.Count)
        ' Selecting the payment fills txt_Summa with its amount. btn_Piesaistit then stores a
        ' Piesaiste row of 60.50 against this invoice and lists it in IGrid1.
        d.IGrid2.SetCurCell(0, 0)
        Assert.Equal(Summa(60.5D), d.txt_Summa.Text)
        d.btn_Piesaistit.PerformClick()
        Assert.Equal(1, d.IGrid1.Rows.Count)
        Assert.Equal(60.5D, CDec(DAL.SelectScalar("tests", "SELECT PiesaisteSumma FROM Piesaiste WHERE InvoiceHronoID = " & id)))

        ' After linking, the universal invoice print must show the linked amount.
        f.Button4.PerformClick()
        Assert.Contains(Summa(60.5D), Izdruka(Priekšskatījums()))
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub WaybillTemplatePrintsTheGoodsLinesAndTheTotal()
        ' One line of 3 x 10 = 30, plus 21 % VAT of 6.30, gives 36.30. Template index 4 prints
        ' that total and the line name.
        Dim id = Rēķins("P-1", {3D, 10D})
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, False)
        Dim f = Formas.Frmrekins
        f.cb_PrintTemplate.SelectedIndex = 4
        f.btn_Print.PerformClick()
        Dim teksti = Izdruka(Priekšskatījums())
        Assert.Contains("Pakalpojums 1", teksti)
        Assert.Contains(Summa(36.3D), teksti)
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub InvoiceSentByEmailLandsAsAnEmlWithItsPdf()
        ' The sending mode is chosen in the invoice settings window: 2 sends through Outlook.
        Dim u = Atvērt(Formas.frmrekins_uzst)
        ' The settings row is found by its Tag, not by position. Single throws if the row is
        ' missing or appears twice.
        Dim rinda = Enumerable.Range(0, u.IGrid1.Rows.Count).Single(Function(i) CStr(u.IGrid1.Rows(i).Tag) = "automatizetais-epasta-sutisanas-veids")
        u.IGrid1.Cells(rinda, "Vertiba").Value = "2"
        ' Saving the settings window must write the chosen value to the key it reads.
        u.btn_Save.PerformClick()
        Assert.Equal("2", DatuIegūšana.GetAtslega("automatizetais-epasta-sutisanas-veids"))

        Dim id = Rēķins("E-1", {1D, 100D})
        ' The folder where the mail must appear as .eml files. The files present before sending
        ' are recorded, so only a file this send created is counted.
        Dim mape = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Zalktis", "Outlook")
        IO.Directory.CreateDirectory(mape)
        Dim pirms = IO.Directory.GetFiles(mape, "*.eml")
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, True)
        ' Sends the reopened invoice from the default Frmrekins.
        Formas.Frmrekins.btn_SendEmail.PerformClick()

        Dim jaunas = IO.Directory.GetFiles(mape, "*.eml").Except(pirms).ToList()
        Assert.Single(jaunas)
        Dim vēstule = MimeKit.MimeMessage.Load(jaunas(0))
        ' The file is deleted once it is loaded, so later runs do not count it as new.
        IO.File.Delete(jaunas(0))
        Assert.Equal("gramatvediba@pircejs.lv", vēstule.To.Mailboxes.Single().Address)
        Dim pdf = vēstule.Attachments.OfType(Of MimeKit.MimePart)().Single()
        Using saturs As New IO.MemoryStream()
            pdf.Content.DecodeTo(saturs)
            ' The single attachment is decoded and must start with the PDF header bytes.
            Assert.StartsWith("%PDF", Text.Encoding.ASCII.GetString(saturs.ToArray(), 0, 4))
        End Using
        ' Each send is logged once against the entry's HronoID. The test also expects the message
        ' shown after the send.
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM EPastsZurnals WHERE HronoID = " & id))
        Assert.Contains("Šī vēstule jau ir izsūtīta!", Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub UniversalInvoiceSentByEmailCarriesItsHtmlAndPdf()
        ' Here the send mode is set straight through the key instead of through the settings
        ' window.
        DatuIevade.SetAtslega("automatizetais-epasta-sutisanas-veids", "2")
        Dim f = Atvērt(New frmunirekins())
        f.DateTimePicker1.Value = Datums
        f.txtFields.Text = "U-3"
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(f.ComboBox1, Klients)
        If f.IGrid1.Rows.Count = 0 Then f.Command2.PerformClick()
        f.IGrid1.Cells(0, "Nosaukums").Value = "Remonts"
        Labot(f, f.IGrid1, 0, "Cena", 100D)
        f.Button3.PerformClick()
        ' This is the only Tips 17 entry in this test.
        Dim id = CInt(DAL.SelectScalar("tests", "SELECT HronoID FROM Hrono WHERE Tips = 17"))
        Dim mape = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Zalktis", "Outlook")
        IO.Directory.CreateDirectory(mape)
        Dim pirms = IO.Directory.GetFiles(mape, "*.eml")
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, True)
        ' Button6 sends the reopened universal invoice.
        Formas.frmunirekins.Button6.PerformClick()

        Dim jaunas = IO.Directory.GetFiles(mape, "*.eml").Except(pirms).ToList()
        Assert.Single(jaunas)
        Dim vēstule = MimeKit.MimeMessage.Load(jaunas(0))
        IO.File.Delete(jaunas(0))
        Assert.Equal("Dok.Nr.U-3", vēstule.Subject)
        Dim pielikumi = vēstule.Attachments.OfType(Of MimeKit.MimePart)().ToList()
        ' Two attachments in this order: an .htm version first, then the .pdf.
        Assert.Equal({".htm", ".pdf"}, pielikumi.Select(Function(p) IO.Path.GetExtension(p.FileName)).ToArray())
        Using saturs As New IO.MemoryStream()
            pielikumi(0).Content.DecodeTo(saturs)
            Dim html = Text.Encoding.UTF8.GetString(saturs.ToArray())
            Assert.Contains("Remonts", html)
            ' One line of 100 at the default 21 % gives 121.00 in the HTML.
            Assert.Contains(Summa(121D), html)
        End Using
        Using saturs As New IO.MemoryStream()
            pielikumi(1).Content.DecodeTo(saturs)
            Assert.StartsWith("%PDF", Text.Encoding.ASCII.GetString(saturs.ToArray(), 0, 4))
        End Using
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM EPastsZurnals WHERE HronoID = " & id))
        ' Exactly one message, so the send raised no other warning.
        Assert.Equal({"Šī vēstule jau ir izsūtīta!"}, Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub SalesInvoiceTurnedIntoAUniversalInvoiceOpensInItsWindow()
        Dim id = Rēķins("R-5", {1D, 80D})
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, True)
        ' btn_riki changes the saved entry's Tips to 17. Reopening the same HronoID then loads it
        ' into frmunirekins.
        Formas.Frmrekins.btn_riki.PerformClick()
        Assert.Equal(17, Skaits("SELECT Tips FROM Hrono WHERE HronoID = " & id))

        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, True)
        Dim u = Formas.frmunirekins
        Assert.Equal("R-5", u.txtFields.Text)
        Assert.Equal(21, CInt(u.IGrid1.Cells(0, "PVN%").Value))
        ' The number and the 21 % rate carry over: 80 + 16.80 = 96.80 in total.
        Assert.Equal(96.8D, CDec(u.IGrid2.Cells(3, "SummaVAL").Value))
    End Sub

    <Fact>
    Public Sub EditingAnInvoiceReplacesItsLinesAndTheListCanDeleteIt()
        Dim id = Rēķins("R-7", {1D, 100D}, {1D, 20D})
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, True)
        Dim f = Formas.Frmrekins
        ' Refills the reopened invoice with one line of 2 x 100 before saving.
        Aizpildīt(f, {New Decimal() {2D, 100D}})
        f.btn_Save.PerformClick()
        ' The save replaced the first version's lines instead of adding a second entry. All
        ' postings sum to 200 + 42 = 242.
        Assert.Equal(1, Skaits("SELECT COUNT(*) FROM Hrono"))
        Assert.Equal(242D, CDec(DAL.SelectScalar("tests", "SELECT SUM(SummaLVL) FROM Hronokont WHERE HronoID = " & id)))

        Dim s = Atvērt(New frmreksaraksti())
        s.DateTimePicker1.Value = Datums.AddDays(-1)
        s.DateTimePicker2.Value = Datums.AddDays(1)
        s.Command4.PerformClick()
        ' The current cell marks the row to delete. Storno removes it from the list and empties
        ' both Hrono and Hronokont.
        s.igr_InvoiceTable.SetCurCell(0, "6")
        s.btn_Storno.PerformClick()
        Assert.Equal(0, s.igr_InvoiceTable.Rows.Count)
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Hrono"))
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Hronokont"))
    End Sub

    <Fact>
    Public Sub PurchaseEInvoiceWithoutPrepaidAmountOrBankAccountIsImportedFromTheList()
        ' NMR holds the same number the XML names as AccountingCustomerParty. The supplier's
        ' number is not in Personal beforehand.
        DatuIevade.SetAtslega("NMR", "40001234567")
        DatuIevade.SetAtslega("frmpzpar-ienrek-debizdev", "7550")
        DatuIevade.SetAtslega("frmpzpar-ienrek-kredkopej", "5310")
        ' The rate key and account 5722 are named 18, while the XML line states 21 %.
        DatuIevade.SetAtslega("frmpzpar-ienrek-debpvn18", "5722")
        For Each k In {({"7550", "Izdevumi"}), ({"5310", "Piegādātāji"}), ({"5722", "Priekšnodoklis"})}
            DatuIevade.AddAccount(k(0), k(1), "EUR", 1, 0, "", "", 0, 0, 1)
        Next
        ' Builds a party block with an endpoint, a name, country LV and a company ID from one
        ' number. It is used for both supplier and customer.
        Dim puse = Function(tips As String, nr As String) "<cac:" & tips & "><cac:Party><cbc:EndpointID schemeID=""9939"">LV" & nr & "</cbc:EndpointID>" &
            "<cac:PartyName><cbc:Name>SIA " & nr & "</cbc:Name></cac:PartyName><cac:PostalAddress><cac:Country><cbc:IdentificationCode>LV</cbc:IdentificationCode></cac:Country></cac:PostalAddress>" &
            "<cac:PartyLegalEntity><cbc:CompanyID>" & nr & "</cbc:CompanyID></cac:PartyLegalEntity></cac:Party></cac:" & tips & ">"
        ' A unique temp name, so parallel or earlier runs never collide.
        Dim fails = IO.Path.Combine(IO.Path.GetTempPath(), "e-rekins-" & Guid.NewGuid().ToString("N") & ".xml")
        ' There is no PrepaidAmount, and PaymentMeans carries only a code, with no account. The
        ' one line is 2 x 50.00 = 100.00, with tax 21.00 and 121.00 payable.
        IO.File.WriteAllText(fails, "<Invoice xmlns=""urn:oasis:names:specification:ubl:schema:xsd:Invoice-2"" xmlns:cac=""urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2""" &
            " xmlns:cbc=""urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2""><cbc:ID>E-5</cbc:ID><cbc:IssueDate>2024-05-14</cbc:IssueDate><cbc:DueDate>2024-05-28</cbc:DueDate>" &
            "<cbc:InvoiceTypeCode>380</cbc:InvoiceTypeCode><cbc:DocumentCurrencyCode>EUR</cbc:DocumentCurrencyCode><cbc:BuyerReference>-</cbc:BuyerReference>" &
            puse("AccountingSupplierParty", "40003000000") & puse("AccountingCustomerParty", "40001234567") &
            "<cac:PaymentMeans><cbc:PaymentMeansCode>30</cbc:PaymentMeansCode></cac:PaymentMeans><cac:TaxTotal><cbc:TaxAmount currencyID=""EUR"">21.00</cbc:TaxAmount></cac:TaxTotal>" &
            "<cac:LegalMonetaryTotal><cbc:LineExtensionAmount currencyID=""EUR"">100.00</cbc:LineExtensionAmount><cbc:TaxExclusiveAmount currencyID=""EUR"">100.00</cbc:TaxExclusiveAmount>" &
            "<cbc:TaxInclusiveAmount currencyID=""EUR"">121.00</cbc:TaxInclusiveAmount><cbc:PayableAmount currencyID=""EUR"">121.00</cbc:PayableAmount></cac:LegalMonetaryTotal>" &
            "<cac:InvoiceLine><cbc:ID>1</cbc:ID><cbc:InvoicedQuantity unitCode=""H87"">2</cbc:InvoicedQuantity><cbc:LineExtensionAmount currencyID=""EUR"">100.00</cbc:LineExtensionAmount>" &
            "<cac:Item><cbc:Name>Galds</cbc:Name><cac:SellersItemIdentification><cbc:ID>G-1</cbc:ID></cac:SellersItemIdentification><cac:ClassifiedTaxCategory><cbc:ID>S</cbc:ID>" &
            "<cbc:Percent>21</cbc:Percent></cac:ClassifiedTaxCategory></cac:Item><cac:Price><cbc:PriceAmount currencyID=""EUR"">50.00</cbc:PriceAmount></cac:Price></cac:InvoiceLine></Invoice>")
        Try
            ' The file path is queued in Ziņas.Faili ahead of the import click.
            Ziņas.Faili.Enqueue(fails)
            Atvērt(New frmreksaraksti()).cms_EInvoice_ImportFile.PerformClick()
        Finally
            IO.File.Delete(fails)
        End Try

        Assert.Contains(Ziņas.Teksti, Function(t) t.Contains("E-rēķins importēts veiksmīgi!"))
        ' All postings of the imported entry together must equal 121, the payable amount.
        Assert.Equal(121D, CDec(DAL.SelectScalar("tests", "SELECT SUM(k.SummaLVL) FROM Hrono h INNER JOIN Hronokont k ON h.HronoID = k.HronoID WHERE h.Docnr = 'E-5'")))
    End Sub

    <Fact>
    Public Sub DiscountComesOffTheLineBeforeVatAndNoVatRateLeavesNone()
        Dim f = Atvērt(New Frmrekins())
        Aizpildīt(f, {New Decimal() {2D, 100D}})
        ' A 15 % discount on 2 x 100 leaves 170. VAT is applied after the discount.
        Labot(f, f.IGrid1, 0, "Atlaide", 15D)
        ' 200 less 15 % is 170.00; 21 % VAT of it 35.70; 205.70 in all.
        Assert.Equal({170D, 35.7D, 205.7D}, {CDec(f.IGrid2.Cells(1, "SummaVAL").Value), CDec(f.IGrid2.Cells(2, "SummaVAL").Value), CDec(f.IGrid2.Cells(3, "SummaVAL").Value)})

        ' Setting Postenis on VAT row 2 to -1 brings VAT to 0, and the total falls to the net 170.
        Labot(f, f.IGrid2, 2, "Postenis", -1D)
        Assert.Equal({0D, 170D}, {CDec(f.IGrid2.Cells(2, "SummaVAL").Value), CDec(f.IGrid2.Cells(3, "SummaVAL").Value)})

        ' A universal invoice takes three different rates, and a fourth is refused.
        Dim u = Atvērt(New frmunirekins())
        ' Four rows are added with rates 21, 12, 5 and 0. The check runs only when Labot triggers
        ' the recalculation.
        u.IGrid1.Rows.Clear()
        For Each likme In {21, 12, 5, 0}
            u.Command2.PerformClick()
            u.IGrid1.Cells(u.IGrid1.Rows.Count - 1, "PVN%").Value = likme
        Next
        Labot(u, u.IGrid1, 0, "Cena", 10D)
        Assert.Contains("Universālajā rēķina ir iespējami 3 dažādas PVN likmes", Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub InvoiceWithoutNumberOrClientIsRefusedAndNothingIsSaved()
        Dim f = Atvērt(New Frmrekins())
        f.cbx_Klients.SelectedValue = Klients
        Aizpildīt(f, {New Decimal() {1D, 10D}})
        ' With no document number, the save shows only this message and stops.
        f.btn_Save.PerformClick()
        Assert.Equal({"Nav ievadīti dokumenta numurs"}, Ziņas.Teksti)

        f.tb_DocNr.Text = "R-9"
        ' Once the number is filled in, the first list entry is still not accepted as a client.
        ' Neither attempt writes a Hrono row.
        f.cbx_Klients.SelectedIndex = 0
        f.btn_Save.PerformClick()
        Assert.Equal("Nav norādīts klients no klientu saraksta!", Ziņas.Teksti.Last())
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Hrono"))
    End Sub

    <Fact>
    Public Sub ClientSavedInTheCardTheInvoiceOpensIsOfferedByItAtOnce()
        ' The window is opened through the menu, so it is the only Frmrekins MDI child.
        Formas.frmMain.mnurekins.PerformClick()
        Dim f = Formas.frmMain.MdiChildren.OfType(Of Frmrekins)().Single()
        ' Maximized, so the card covers it: closing the card raises no Activated here.
        f.WindowState = FormWindowState.Maximized
        ' Command4 opens the client card in the default frmjklienti. DoEvents lets the save's
        ' follow-up work run before the combo is checked.
        f.Command4.PerformClick()
        Dim k = Formas.frmjklienti
        k.Text1.Text = "SIA Jauns klients"
        k.Text3.Text = "40003000001"
        k.ToolStripButtonSaglabat.PerformClick()
        Application.DoEvents()
        Dim id = Skaits("SELECT PersonalID FROM Personal WHERE NmrNr = '40003000001'")
        ' The new client's PersonalID must already be in the combo's DataSource table, without
        ' reopening the invoice window.
        Assert.Contains(id, CType(f.cbx_Klients.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("PersonalID"))))
    End Sub

    <Fact>
    Public Sub EInvoiceEmailAndPaymentLinkMistakesAreRefusedWithTheirMessages()
        Dim f = Atvērt(New Frmrekins())
        ' Type value 9 is refused for an e-invoice before anything else is checked.
        f.cb_InvoiceTips.SelectedValue = 9
        f.btn_EInvoice.PerformClick()
        Assert.Equal({"Var saglabāt tikai pārdošanas rēķinus!"}, Ziņas.Teksti)

        ' A goods line needs a name and a unit before an e-invoice is made of it.
        f.cb_InvoiceTips.SelectedValue = 8
        f.cbx_Klients.SelectedValue = Klients
        f.IGrid1.Rows.Clear()
        ' One empty goods row, with no name or unit, is enough to be refused.
        f.Command2.PerformClick()
        f.btn_EInvoice.PerformClick()
        Assert.StartsWith("Rēķina rindu pozīcijām jābūt aizpildītām", Ziņas.Teksti.Last())

        ' The send mode key is not set in this test, so sending is refused by the settings check.
        f.btn_SendEmail.PerformClick()
        Assert.Equal("Uzstādījumos ir iestatīts, ka nesūtīsiet e-vēstules.", Ziņas.Teksti.Last())

        DatuIevade.SetAtslega("automatizetais-epasta-sutisanas-veids", "2")
        ' Passing Klients instead of -1 rewrites that same client, here with the address
        ' "pircejs". The address check rejects it by name.
        DatuIevade.AddPersonal(Klients, "SIA Pircējs", "Rīga", "Iela 1", "", "", "", "", "", "40001234567", "LV40001234567", "", 0, 0, "pircejs", "", 0, "", "LV-1001", 0, "", "", 1, 0, 0)
        f.btn_SendEmail.PerformClick()
        Assert.StartsWith("Klienta e-pasta adresei pircejs ir nederīgs formāts!", Ziņas.Teksti.Last())

        ' Tag -1 gives the dialog no saved invoice, so linking is disabled and the label explains
        ' why.
        Dim d = Atvērt(New frmunirekinsdialog() With {.Tag = -1})
        Assert.False(d.btn_Piesaistit.Enabled)
        Assert.Equal("Rēķins nav iegrāmatots.", d.Label1.Text)
    End Sub

    <Fact>
    Public Sub InvoiceWithNoClientChosenFromTheListIsRefused()
        Dim f = Atvērt(New Frmrekins())
        f.tb_DocNr.Text = "R-10"
        Aizpildīt(f, {New Decimal() {1D, 10D}})
        ' With no selection at all, the save is refused the same way as in the test above, and
        ' nothing is saved.
        f.cbx_Klients.SelectedIndex = -1
        f.btn_Save.PerformClick()
        Assert.Equal("Nav norādīts klients no klientu saraksta!", Ziņas.Teksti.Last())
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Hrono"))
    End Sub

    <Fact>
    Public Sub StoredLineWithoutAPriceOpensWithItsSumPerUnit()
        Dim id = Rēķins("R-11", {4D, 25D})
        ' After Cena is zeroed on the stored goods posting, the window derives the price from the
        ' line sum: 100 / 4 = 25.
        Apkope.SQLizpilde("UPDATE Hronokont SET Cena = 0 WHERE Tips = 1 AND HronoID = " & id, "tests")
        Zalktis_Citi.Dažādi.AtvertGramatojumu(id, False)
        Assert.Equal(25D, CDec(Formas.Frmrekins.IGrid1.Cells(0, "Cena").Value))
    End Sub

    <Fact>
    Public Sub UniversalInvoiceTheMailerFailedToSendIsNotReportedAsSent()
        ' The mailer is pointed at port 1 on the local machine, where the test expects the send to
        ' fail. The sent message must not appear, and no log row is written.
        DatuIevade.SetAtslega("automatizetais-epasta-sutisanas-veids", "1")
        DatuIevade.SetAtslega("Epasts-Adrese", "rekini@zalktis.lv")
        DatuIevade.SetAtslega("Epasts-ServeraAdrese", "127.0.0.1")
        DatuIevade.SetAtslega("Epasts-ServeraPorts", "1")
        Dim f = Atvērt(New frmunirekins())
        f.DateTimePicker1.Value = Datums
        f.txtFields.Text = "U-4"
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(f.ComboBox1, Klients)
        If f.IGrid1.Rows.Count = 0 Then f.Command2.PerformClick()
        f.IGrid1.Cells(0, "Nosaukums").Value = "Remonts"
        Labot(f, f.IGrid1, 0, "Cena", 100D)
        f.Button3.PerformClick()
        Zalktis_Citi.Dažādi.AtvertGramatojumu(CInt(DAL.SelectScalar("tests", "SELECT HronoID FROM Hrono WHERE Tips = 17")), True)
        Formas.frmunirekins.Button6.PerformClick()
        Assert.DoesNotContain("Šī vēstule jau ir izsūtīta!", Ziņas.Teksti)
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM EPastsZurnals"))
    End Sub

End Class
