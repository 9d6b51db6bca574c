''' <summary>
''' Noliktava: goods and groups, production from a recipe, the warehouse documents and reports, each
''' through its own screen on a company database made from the shipped script. The screens open as
''' their menu items open them (the default instance, or a new one where the menu makes one) and
''' are used through their controls; dialogs the program shows are answered by DialogaAtbilde.
''' </summary>
<Collection("Database")>
Public Class NoliktavaTests
    Inherits CompanyDatabase
    Implements IDisposable

    ''' <summary>
    ''' Each form opened through Atvert, disposed in Aizvert after the test.
    ''' </summary>
    Private ReadOnly Formas As New List(Of Form)
    ''' <summary>
    ''' IDs of the supplier that Sanemt selects in frmpz14 and of the buyer of the outgoing
    ''' waybills.
    ''' </summary>
    Private ReadOnly Piegadatajs, Pircejs As Integer

    Public Sub New()
        ' The balance currency comes from the key that the shipped script wrote into the database,
        ' not from a fixed value.
        Sistēmdati.BilancesValuta = DatuIegūšana.GetAtslega("Bilancesvaluta")
        Sistēmdati.BilancesValutaKods = Sistēmdati.BilancesValuta
        ' Each entry is a code, a name and a number passed as the account's fifth argument, so one
        ' loop adds the whole chart of accounts.
        For Each konts In {({"2110", "Preces noliktavā", "4"}), ({"2120", "Preces veikalā", "4"}), ({"5310", "Piegādātāji", "0"}), ({"2310", "Pircēji", "0"}),
                           ({"6110", "Ieņēmumi no pārdošanas", "0"}), ({"7110", "Pārdoto preču izmaksas", "0"}), ({"5721", "Priekšnodoklis", "0"}),
                           ({"5722", "PVN maksājumiem", "0"}), ({"8110", "Citi ieņēmumi", "0"}), ({"7610", "Norakstītās preces", "0"}), ({"2140", "Uzcenojums", "0"})}
            DatuIevade.AddAccount(konts(0), konts(1), "EUR", 1, CInt(konts(2)), "", "", 0, 0, 1)
        Next
        ' The posting-scheme keys of the warehouse documents, with a single VAT rate of 21 %, so
        ' that every waybill below takes 21 %.
        For Each atslega In {({"frmpzpar-ienppr-kredkopej", "5310"}), ({"frmpzpar-ienppr-debpvn21", "5721"}), ({"frmpzpar-izejppr-debkopej", "2310"}),
                             ({"frmpzpar-izejppr-kredienem", "6110"}), ({"frmpzpar-izejppr-debiepirkc", "7110"}), ({"frmpzpar-izejppr-kredpvn21", "5722"}),
                             ({"frmpzpar-izejppr-kredatlaide", "6110"}), ({"frmpzpar-norakts-debizdev", "7610"}), ({"frmpzpar-pienakts-kredienem", "8110"}),
                             ({"PVNLikmjuSkaits", "1"}), ({"PVNLikmes1", "21"}), ({"PVNlikme", "21"})}
            DatuIevade.SetAtslega(atslega(0), atslega(1))
        Next
        ' The ID of this first person is not kept. Only the supplier and the buyer are used by ID.
        Klients("Mūsu firma", 2)
        Piegadatajs = Klients("Piegādātājs", 0)
        Pircejs = Klients("Pircējs", 0)
        ' P1, "Galds", is the goods item that every test receives, sells or produces.
        DatuIevade.AddPrece("P1", "Galds", "0", 2, "gab", "", "", Now, "", "", "", "", 0, 0D)
    End Sub

    Private Shared Function Klients(nosaukums As String, tips As Integer) As Integer
        ' The same address and the same code for every person. Only the name and the kind differ.
        Return DatuIevade.AddPersonal(-1, nosaukums, "Rīga", "Iela 1", "", "", "", "", "", "4000", "", "", tips, 0, "", "", 0, "", "LV-1001", 0, "", "", 1, 0, 0)
    End Function

    ''' <summary>
    ''' Show raises Load. DoEvents runs what Load queued before the test fills the controls.
    ''' </summary>
    Private Function Atvert(Of T As Form)(forma As T) As T
        forma.Show()
        Application.DoEvents()
        Formas.Add(forma)
        Return forma
    End Function

    ''' <summary>
    ''' Types text into a grid cell and commits it, as a user's edit does: RequestEdit and
    ''' AfterCommitEdit run, and a drop-down cell takes the value of the item shown by that text.
    ''' </summary>
    Private Shared Sub Ievadit(rezgis As TenTec.Windows.iGridLib.iGrid, rinda As Integer, kolonna As String, teksts As String)
        ' StartEdit is not public, so it is called through reflection with the text.
        ' CommitEditCurCell then commits the edit, and the grid's own edit events run as they
        ' would for a user.
        rezgis.SetCurCell(rinda, kolonna)
        GetType(TenTec.Windows.iGridLib.iGrid).GetMethod("StartEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rezgis, {teksts})
        rezgis.CommitEditCurCell()
        ' DoEvents lets the handlers that the commit queued finish before the next cell is filled.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs darbiba and answers each dialog it opens: a question with atbilde, an input box by
    ''' typing ievade and pressing OK. Returns the texts of the dialogs in the order they came.
    ''' </summary>
    Private Shared Function DialogaAtbilde(darbiba As Action, Optional atbilde As DialogResult = DialogResult.OK, Optional ievade As String = Nothing) As List(Of String)
        ' Questions get atbilde, and an input box takes the queued ievade. Teksti is returned from
        ' inside the Using, after darbiba has finished.
        Using dialogi As New Dialogi With {.Atbilde = atbilde}
            If ievade IsNot Nothing Then dialogi.Ievades.Enqueue(ievade)
            darbiba()
            Return dialogi.Teksti
        End Using
    End Function

    ''' <summary>
    ''' Previews already read, so that Priekšskats picks the one preview opened since the last call.
    ''' </summary>
    Private ReadOnly Skatiti As New HashSet(Of Form)

    ''' <summary>The texts of the preview the program opened last (frmpirmsdruka with the report's pages).</summary>
    Private Function Priekšskats() As List(Of String)
        ' Single throws if there is no unread preview or more than one, so each print step must
        ' open exactly one preview.
        Dim forma = Global.Zalktis.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmpirmsdruka).Single(Function(f) Not Skatiti.Contains(f))
        Skatiti.Add(forma)
        Return forma.Viewer1.Document.Pages.Cast(Of GrapeCity.ActiveReports.Document.Section.Page).SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)).Select(Function(x) x.Text).ToList()
    End Function

    Private Shared Function Skaitlis(sql As String, ParamArray vertibas As Object()) As Decimal
        ' The parameters are named @p0, @p1… in the order given, matching the order of the ? marks
        ' in sql.
        Return CDec(DAL.SelectScalar("tests", sql, vertibas.Select(Function(v, i) "@p" & i).ToArray(), vertibas))
    End Function

    ''' <summary>Receives 10 of P1 (or the goods named) at 5.00 on an incoming waybill (frmpz14), 21 % VAT.</summary>
    Private Sub Sanemt(numurs As String, Optional drukat As Boolean = False, Optional prece As String = "Galds")
        Dim pz14 = Atvert(Global.Zalktis.My.MyProject.Forms.frmpz14)
        pz14.Text2.Text = numurs
        ' Combo4's items carry person IDs as VB6 ItemData, and the loop selects the item whose ID
        ' is the supplier's.
        For i As Integer = 0 To pz14.Combo4.Items.Count - 1
            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(pz14.Combo4, i) = Piegadatajs Then pz14.Combo4.SelectedIndex = i
        Next
        ' 10 units at 5.00 make 50.00 net. With 21 % VAT that is 10.50, or 60.50 in all, the total
        ' the printed waybill must show.
        Ievadit(pz14.IGrid1, 0, "2", prece)
        Ievadit(pz14.IGrid1, 0, "4", "10")
        Ievadit(pz14.IGrid1, 0, "Cena", "5")
        If drukat Then
            pz14.btn_Print.PerformClick()
            Dim teksti = Priekšskats()
            Assert.Contains("Galds", teksti)
            ' Printed names can carry surrounding spaces, so they are trimmed before the compare.
            Assert.Contains("Piegādātājs", teksti.Select(Function(x) x.Trim))
            Assert.Contains("60.50", teksti)
        End If
        ' The waybill is saved after any preview, so a printed test still writes the document.
        pz14.btn_Save.PerformClick()
    End Sub

    <Fact>
    Public Sub ReceiptAndIssueLeaveStockAndValueInTheWarehouseReport()
        ' The stock starts at 10 of P1 worth 50.00.
        Sanemt("IP-1", drukat:=True)

        ' The outgoing waybill as its menu item makes it: a new form each time.
        Dim pz15 = Atvert(New frmpz15)
        pz15.Text2.Text = "IZ-1"
        pz15.cbx_Customer.SelectedValue = Pircejs
        Ievadit(pz15.IGrid1, 0, "Nosaukums", "Galds")
        ' The warehouse price comes from the stock: 50.00 for 10 gives 5.00 a unit.
        Assert.Equal(5D, CDec(pz15.IGrid1.Cells(0, "NolCena").Value))
        Ievadit(pz15.IGrid1, 0, "Daudzums", "4")
        Ievadit(pz15.IGrid1, 0, "Cena", "8")
        ' 4 at 8.00 gives 32.00.
        Assert.Equal(32D, CDec(pz15.IGrid1.Cells(0, "Summaaratl").Value))
        pz15.btn_Print.PerformClick()
        Assert.Contains(Priekšskats(), Function(x) x.Contains("IZ-1"))
        pz15.btn_Save.PerformClick()
        ' After saving, the form clears for a new document, and Label5 reads "Jauns".
        Assert.Equal("Jauns", pz15.Label5.Text)

        Dim pz01 = Atvert(Global.Zalktis.My.MyProject.Forms.frmpz01)
        ' Command1 fills the turnover report for the goods that moved.
        pz01.Command1.PerformClick()
        Assert.Equal(1, pz01.IGrid1.Rows.Count)
        Assert.Equal("P1", pz01.IGrid1.Cells(0, 0).Value)
        ' In 10 worth 50; out 4 at the 5.00 unit price, worth 20; left 10 − 4 = 6 worth 50 − 20 =
        ' 30.
        Assert.Equal({10D, 50D, 4D, 20D, 6D, 5D, 30D}, {6, 8, 9, 11, 12, 13, 14}.Select(Function(k) CDec(pz01.IGrid1.Cells(0, k).Value)))

        pz01.Command2.PerformClick()
        Dim teksti = Priekšskats()
        Assert.Contains("Preču apgrozījumu pārskats", teksti)
        ' The number is formatted with the current culture, so the match holds whatever decimal
        ' separator the printed report uses.
        Assert.Contains((30D).ToString("0.00"), teksti)
        ' The write-off and the sale are posted: the warehouse keeps 6 at 30.00, the buyer owes 38.72.
        Assert.Equal(6D, DatuIegūšana.Precu_daudzuma_atlikums(Now, "2110", "P1"))
        Assert.Equal(30D, DatuIegūšana.Precu_vertibas_atlikums(Now, "2110", "P1"))
        ' The buyer owes 32 × 1.21 = 38.72.
        Assert.Equal(38.72D, Skaitlis("SELECT SUM(SummaLVL) FROM Hronokont WHERE DKonts = '2310'"))
    End Sub

    <Fact>
    Public Sub WaybillWritesOneCentInTheSingular()
        ' 1 at 1.00 with 21 % VAT: 1.21 in all, in words "... 21 cents" (template 4, arpavad11).
        Dim pz15 = Atvert(New frmpz15)
        pz15.Text2.Text = "IZ-2"
        pz15.cbx_Customer.SelectedValue = Pircejs
        ' Index 1 picks the print template that the comment above refers to.
        pz15.cbx_PrintTemplates.SelectedIndex = 1
        Ievadit(pz15.IGrid1, 0, "Nosaukums", "Galds")
        Ievadit(pz15.IGrid1, 0, "Daudzums", "1")
        Ievadit(pz15.IGrid1, 0, "Cena", "1")
        pz15.btn_Print.PerformClick()
        ' 1 × 1.00 with 21 % VAT is 1.21, and the amount in words must end in " 21 cents".
        Assert.Contains(Priekšskats(), Function(x) x.EndsWith(" 21 cents"))
    End Sub

    <Fact>
    Public Sub WaybillWithNoVatRateSetTakesTheDefault21Percent()
        ' The default VAT rate key is emptied, so only the program's own default can give a rate.
        DatuIevade.SetAtslega("PVNlikme", "")
        Dim pz15 = Atvert(New frmpz15)
        Ievadit(pz15.IGrid1, 0, "Nosaukums", "Galds")
        Ievadit(pz15.IGrid1, 0, "Daudzums", "1")
        Ievadit(pz15.IGrid1, 0, "Cena", "100")
        ' 100 × 21 % = 21 on the VAT row of IGrid2.
        Assert.Equal(21D, CDec(pz15.IGrid2.Cells("rindaPVN", "SummaVAL").Value))
    End Sub

    <Fact>
    Public Sub SavedReceiptIsInTheJournalAndTheDocumentList()
        Sanemt("IP-2")
        ' The saved receipt leaves an empty new one behind, its totals with it.
        Assert.Equal(0D, CDec(Global.Zalktis.My.MyProject.Forms.frmpz14.IGrid2.Cells(2, "Summa").Value))
        ' The saved incoming waybill is a kind-11 document.
        Dim hronoID = CInt(Skaitlis("SELECT HronoID FROM Hrono WHERE Tips = 11 AND Docnr = ?", "IP-2"))
        Assert.Equal(1D, Skaitlis("SELECT GadaID FROM Hrono WHERE HronoID = ?", hronoID))
        ' The receipt is posted as two lines.
        Assert.Equal(2D, Skaitlis("SELECT COUNT(*) FROM Hronokont WHERE HronoID = ?", hronoID))

        Dim saraksts = Atvert(Global.Zalktis.My.MyProject.Forms.frmpzsaraksti)
        ' Combo1 index 1 chooses the kind of document that Command1 lists.
        saraksts.Combo1.SelectedIndex = 1
        saraksts.Command1.PerformClick()
        Assert.Equal(1, saraksts.IGrid1.Rows.Count)
        Assert.Equal("IP-2", saraksts.IGrid1.Cells(0, "6").Value)
        ' Net 50, VAT 10.50 and total 50 + 10.5 = 60.5.
        Assert.Equal({50D, 10.5D, 60.5D}, {"8", "9", "10"}.Select(Function(k) CDec(saraksts.IGrid1.Cells(0, k).Value)))
        saraksts.Command4.PerformClick()
        ' Commas are turned into points, so "60,50" printed under a comma-decimal culture still
        ' matches.
        Assert.Contains("60.50", Priekšskats().Select(Function(t) t.Replace(",", ".")))

        ' Opened again for editing, the receipt comes back into frmpz14 with its line.
        saraksts.IGrid1.SetCurCell(0, "1")
        ' Command2 opens the current row's document in the default frmpz14.
        saraksts.Command2.PerformClick()
        Dim pz14 = Global.Zalktis.My.MyProject.Forms.frmpz14
        Assert.Equal("IP-2", pz14.Text2.Text)
        Assert.Equal("P1", pz14.IGrid1.Cells(0, "2").Value)
        Assert.Equal(10D, CDec(pz14.IGrid1.Cells(0, "4").Value))
        ' Label5 starts with the HronoID of the document being edited.
        Assert.StartsWith(CStr(hronoID), pz14.Label5.Text)
    End Sub

    <Fact>
    Public Sub GoodsListSavesNewGoodsWithItsPrice()
        ' A new instance, as the menu item makes one.
        Dim saraksts = Atvert(New frmprecusaraksts)
        ' Command1 appends an empty row for the new goods, and n is its index.
        saraksts.Command1.PerformClick()
        Dim n = saraksts.IGrid4.Rows.Count - 1
        ' Columns 2, 1, 3 and 5 take the code, the name, the unit and the price. Command2 saves
        ' the list.
        Ievadit(saraksts.IGrid4, n, "2", "P2")
        Ievadit(saraksts.IGrid4, n, "1", "Krēsls")
        Ievadit(saraksts.IGrid4, n, "3", "gab")
        Ievadit(saraksts.IGrid4, n, "5", "12.5")
        saraksts.Command2.PerformClick()

        ' The new goods is saved with the same PakPreGru 2 that AddPrece gave P1.
        Assert.Equal(2D, Skaitlis("SELECT PakPreGru FROM Prece WHERE PreceID = ?", "P2"))
        Assert.Equal(12.5D, Skaitlis("SELECT Cena_pard FROM PreceCena, Prece WHERE PreceSarakstsID = Prece.ID AND PreceID = ? AND ValutaKods = 'EUR'", "P2"))
        ' After the save the list holds both goods, P1 first.
        Assert.Equal({"Galds", "Krēsls"}, Enumerable.Range(0, saraksts.IGrid4.Rows.Count).Select(Function(i) CStr(saraksts.IGrid4.Cells(i, "1").Value)))

        ' Command4 opens the preview of the list.
        saraksts.Command4.PerformClick()
        Assert.Contains("Krēsls", Priekšskats())
    End Sub

    <Fact>
    Public Sub GroupAddedInTheGroupListGroupsTheGoods()
        Dim grupas = Atvert(Global.Zalktis.My.MyProject.Forms.frmprecugrupa)
        ' Command1 asks for the group's name in an input box, and the name is typed in by
        ' DialogaAtbilde.
        DialogaAtbilde(Sub() grupas.Command1.PerformClick(), ievade:="Mēbeles")
        Assert.Equal("Mēbeles", grupas.IGrid1.Cells(0, 1).Value)

        Dim saraksts = Atvert(New frmprecusaraksts)
        Assert.Equal("Mēbeles", saraksts.IGrid3.Cells(2, "1").Value)
        ' The group is set through the drop-down cell by the text shown, which selects the group's
        ' item.
        Ievadit(saraksts.IGrid4, 0, "Grupa", "Mēbeles")
        saraksts.Command2.PerformClick()
        ' Selecting the group's row in IGrid3 limits IGrid4 to that group's goods. DoEvents lets
        ' the selection handler run.
        saraksts.IGrid3.SetCurCell(2, "1")
        Application.DoEvents()
        Assert.Equal(1, saraksts.IGrid4.Rows.Count)
        Assert.Equal("P1", saraksts.IGrid4.Cells(0, "2").Value)
    End Sub

    ''' <summary>
    ''' Frmreceptes opens as a child of frmMain and shows it, which only the program itself can do:
    ''' this part runs in the program's own application domain, from its menu.
    ''' </summary>
    Private Shared Sub KopetRecepti()
        ' Showing frmMain raises its start-up dialogs, and DialogaAtbilde answers each with OK.
        DialogaAtbilde(Sub() Global.Zalktis.My.MyProject.Forms.frmMain.Show())
        ' The database list frmMain opens on its start closes the connection; the user then opens
        ' the company database again.
        OpenProgramDatabase()
        ' The currency is read again from the reopened company database.
        Sistēmdati.BilancesValuta = DatuIegūšana.GetAtslega("Bilancesvaluta")
        Global.Zalktis.My.MyProject.Forms.frmMain.RecepšuSarakstsToolStripMenuItem.PerformClick()
        Dim receptes = Global.Zalktis.My.MyProject.Forms.Frmreceptes
        ' The current cell is set on row 0 of column 2, where R1 is listed.
        receptes.iGrid1.SetCurCell(0, "2")
        ' ToolStripButton4 asks whether to copy the current recipe, and the question is answered
        ' Yes.
        Dim jautajumi = DialogaAtbilde(Sub() receptes.ToolStripButton4.PerformClick(), DialogResult.Yes)
        ' The results are stored in the domain's data, because the test reads them from the other
        ' side of RunAsProgram through GetData.
        AppDomain.CurrentDomain.SetData("Jautajumi", jautajumi.ToArray())
        AppDomain.CurrentDomain.SetData("Receptes", Enumerable.Range(0, receptes.iGrid1.Rows.Count).Select(Function(i) CStr(receptes.iGrid1.Cells(i, "2").Value)).ToArray())
        ' The main window and the connection are closed before control returns to the test's
        ' domain.
        Global.Zalktis.My.MyProject.Forms.frmMain.Dispose()
        DBcnn.Close()
    End Sub

    <Fact>
    Public Sub RecipeListCopiesARecipe()
        DatuIevade.AddPrece("K1", "Koks", "0", 2, "m", "", "", Now, "", "", "", "", 0, 0D)
        Dim recepte = DatuIevade.AddRcpSaraksts(-1, "R1", "Galds no koka", "", Now, "P1", 2D, 10D)
        ' One recipe line: 6 of K1.
        DatuIevade.AddRcp(-1, recepte, "K1", 6D)

        ' RunAsProgram returns the domain that KopetRecepti ran in, whose data holds the question
        ' and the recipe numbers.
        Dim programma = RunAsProgram(AddressOf KopetRecepti)
        Assert.Equal({"Vai kopēt recepti ar Nr. 'R1' ?"}, DirectCast(programma.GetData("Jautajumi"), String()))
        ' The copy takes the original's number with "-Kopija" added.
        Assert.Equal({"R1", "R1-Kopija"}, DirectCast(programma.GetData("Receptes"), String()))
        ' The copy carries the original line's quantity of 6.
        Assert.Equal(6D, Skaitlis("SELECT Daudzums FROM Rcp, RcpSaraksts WHERE Rcp.RcpSarakstsID = RcpSaraksts.RcpSarakstsID AND RcpNr = 'R1-Kopija'"))
    End Sub

    <Fact>
    Public Sub ProductionActTakesTheMaterialsOfTheRecipe()
        DatuIevade.AddPrece("K1", "Koks", "0", 2, "m", "", "", Now, "", "", "", "", 0, 0D)
        Dim recepte = DatuIevade.AddRcpSaraksts(-1, "R1", "Galds no koka", "", Now, "P1", 2D, 10D)
        DatuIevade.AddRcp(-1, recepte, "K1", 6D)

        ' 30 m of wood at 2.00 in the warehouse; the recipe makes 2 tables of 6 m with 10 % more costs.
        Dim pienemsana = Atvert(Global.Zalktis.My.MyProject.Forms.Frmpz11)
        pienemsana.Text2.Text = "PA-1"
        Ievadit(pienemsana.IGrid1, 0, "1", "Koks")
        Ievadit(pienemsana.IGrid1, 0, "3", "30")
        ' 30 m at 2.00 makes 60.00 of wood in stock.
        Ievadit(pienemsana.IGrid1, 0, "4", "2")
        pienemsana.btn_Save.PerformClick()

        Dim razosana = Atvert(Global.Zalktis.My.MyProject.Forms.frmpz16)
        razosana.text2.Text = "RA-1"
        ' Each combo is set by the start of an account code.
        razosana.cbStarpkonts.SelectedIndex = razosana.cbStarpkonts.FindString("7110")
        razosana.cbPapaildIzmaksuKonts.SelectedIndex = razosana.cbPapaildIzmaksuKonts.FindString("8110")
        razosana.Combo3.SelectedIndex = razosana.Combo3.FindString("2120")
        Ievadit(razosana.IGrid1, 1, "1", "Galds")
        ' 4 tables, on row 1 of the act.
        Ievadit(razosana.IGrid1, 1, "3", "4")
        ' The recipe's material appears on row 3.
        Assert.Equal("K1", razosana.IGrid1.Cells(3, "Kods").Value)
        ' 4 tables from a recipe for 2 take 2 × 6 = 12 m. At 2.00 a metre that is 24.00.
        Assert.Equal({12D, 2D, 24D}, {"3", "4", "5"}.Select(Function(k) CDec(razosana.IGrid1.Cells(3, k).Value)))
        ' 10 % of 24 is 2.4, so the tables are worth 24 + 2.4 = 26.4.
        Assert.Equal({2.4D, 26.4D}, {"6", "5"}.Select(Function(k) CDec(razosana.IGrid1.Cells(1, k).Value)))
        razosana.btn_Save.PerformClick()

        ' 30 − 12 = 18 m of wood are left in 2110. The 4 tables are in 2120, at 26.4.
        Assert.Equal(18D, DatuIegūšana.Precu_daudzuma_atlikums(Now, "2110", "K1"))
        Assert.Equal(4D, DatuIegūšana.Precu_daudzuma_atlikums(Now, "2120", "P1"))
        Assert.Equal(26.4D, DatuIegūšana.Precu_vertibas_atlikums(Now, "2120", "P1"))
    End Sub

    <Fact>
    Public Sub TransferMovesTheStockToTheOtherWarehouse()
        Sanemt("IP-3")
        Dim parvietosana = Atvert(Global.Zalktis.My.MyProject.Forms.frmpz13)
        parvietosana.Text2.Text = "PP-1"
        ' Val reads the leading account code of each combo's text. The transfer runs from 2110 to
        ' 2120 by default.
        Assert.Equal("2110", CStr(Val(parvietosana.Combo3.Text)))
        Assert.Equal("2120", CStr(Val(parvietosana.Combo1.Text)))
        Ievadit(parvietosana.IGrid1, 0, "0", "P1")
        Ievadit(parvietosana.IGrid1, 0, "3", "3")
        ' 3 at 5.00 makes 15.00.
        Assert.Equal(15D, CDec(parvietosana.IGrid1.Cells(0, "5").Value))
        parvietosana.btn_Save.PerformClick()

        Dim inventarizacija = Atvert(Global.Zalktis.My.MyProject.Forms.frmpz05)
        inventarizacija.Combo1.SelectedIndex = inventarizacija.Combo1.FindString("2120")
        inventarizacija.Command1.PerformClick()
        Assert.Equal(1, inventarizacija.IGrid1.Rows.Count)
        Assert.Equal({3D, 5D, 15D}, {"4", "5", "6"}.Select(Function(k) CDec(inventarizacija.IGrid1.Cells(0, k).Value)))
        ' 10 − 3 = 7 stay in 2110.
        Assert.Equal(7D, DatuIegūšana.Precu_daudzuma_atlikums(Now, "2110", "P1"))
    End Sub

    <Fact>
    Public Sub InventoryActNumbersItsRowsAndCountsThem()
        ' A second goods item, so the act has two rows to number.
        DatuIevade.AddPrece("P2", "Krēsls", "0", 2, "gab", "", "", Now, "", "", "", "", 0, 0D)
        Sanemt("IP-5")
        Sanemt("IP-6", prece:="Krēsls")
        Dim inventarizacija = Atvert(Global.Zalktis.My.MyProject.Forms.frmpz05)
        ' Command1 fills the act, and Command2 prints it.
        inventarizacija.Command1.PerformClick()
        inventarizacija.Command2.PerformClick()
        Dim teksti = Priekšskats()
        ' The text printed after each code is that row's number: P1 1 and P2 2.
        Assert.Equal({"1", "2"}, {"P1", "P2"}.Select(Function(kods) teksti(teksti.IndexOf(kods) + 1)))
        Assert.Equal("2", teksti(teksti.IndexOf("Ierakstu daudzums:") + 1))
    End Sub

    <Fact>
    Public Sub DocumentWithoutNumberIsRefusedAndNothingSaved()
        Dim pz14 = Atvert(Global.Zalktis.My.MyProject.Forms.frmpz14)
        Ievadit(pz14.IGrid1, 0, "2", "Galds")
        ' A number is missing, so saving shows exactly one message.
        Dim zinojumi = DialogaAtbilde(Sub() pz14.btn_Save.PerformClick())
        Assert.Equal({"Nav ievadīti dokumenta numurs"}, zinojumi)
        Assert.Equal(0D, Skaitlis("SELECT COUNT(*) FROM Hrono"))
    End Sub

    <Fact>
    Public Sub WriteOffBeyondTheStockIsRefusedWhenTheSettingForbidsIt()
        Sanemt("IP-4")
        ' With the setting at 2, a write-off beyond the stock is refused.
        DatuIevade.SetAtslega("pz-bridinatparnegativuatlikumu", "2")
        Dim norakstisana = Atvert(Global.Zalktis.My.MyProject.Forms.frmpz12)
        norakstisana.Text2.Text = "NA-1"
        Ievadit(norakstisana.IGrid1, 0, "1", "Galds")
        ' 12 is more than the 10 in stock.
        Ievadit(norakstisana.IGrid1, 0, "3", "12")
        ' The first message is answered Yes. The document is still refused, with the second
        ' message.
        Dim zinojumi = DialogaAtbilde(Sub() norakstisana.btn_Save.PerformClick(), DialogResult.Yes)
        Assert.Equal(2, zinojumi.Count)
        Assert.StartsWith("Preces 'Galds' atlikums noliktavā ir 10", zinojumi(0))
        Assert.Equal("Dokuments netiek saglabāts!", zinojumi(1))
        Assert.Equal(0D, Skaitlis("SELECT COUNT(*) FROM Hrono WHERE Tips = 14"))

        ' Within the stock the write-off goes through, at the average price.
        Ievadit(norakstisana.IGrid1, 0, "3", "2")
        norakstisana.btn_Save.PerformClick()
        Assert.Equal(10D, Skaitlis("SELECT SummaLVL FROM Hronokont, Hrono WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.Tips = 14 AND DKonts = '7610' AND KKonts = '2110'"))
    End Sub

    <Fact>
    Public Sub GoodsCodeAlreadyInUseIsRefused()
        Dim saraksts = Atvert(New frmprecusaraksts)
        saraksts.Command1.PerformClick()
        ' Typed in lower case, "p1" is still refused as P1's code, so the check ignores case.
        Ievadit(saraksts.IGrid4, saraksts.IGrid4.Rows.Count - 1, "2", "p1")
        Dim zinojumi = DialogaAtbilde(Sub() saraksts.Command2.PerformClick())
        Assert.Equal({"Prece ar kodu 'p1' jau ir sarakstā!"}, zinojumi)
        ' Still only P1 in the goods list.
        Assert.Equal(1D, Skaitlis("SELECT COUNT(*) FROM Prece WHERE PakPreGru = 2"))
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test, so the forms this test opened go first.
    ''' </summary>
    Private Sub Aizvert() Implements IDisposable.Dispose
        For Each f In Formas
            f.Dispose()
        Next
        ' The windows inside frmMain are disposed too.
        For Each f In Global.Zalktis.My.MyProject.Forms.frmMain.MdiChildren
            f.Dispose()
        Next
        ' The base class's Dispose runs last, once the windows are gone.
        MyBase.Dispose()
    End Sub

End Class
