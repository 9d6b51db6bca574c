''' <summary>
''' Pamatdati → Administratora rīki → Dažādu datu imports un eksports: each import window reads a
''' file made in the format its code parses (chosen through its file dialog) or, for Obratec, the
''' answer of the local replacement of the service, and posts the documents into the company
''' database, where the journal (Hrono) lists them; a file in another format is refused with the
''' window's own message; Zalktis datu eksports writes what Zalktis datu imports reads back. Each
''' window is the default instance its menu item opens; settings are entered in the import's own
''' settings window.
''' </summary>
<Collection("Database")>
Public Class ImportTests
    Inherits CompanyDatabase
    Implements IDisposable

    ''' <summary>
    ''' Records what the windows show instead of showing it: the texts of their messages (Teksti)
    ''' and a queue of paths (Faili) that the next file dialogs answer with. Disposed in Aizvērt.
    ''' </summary>
    Private ReadOnly Zinas As New Dialogi()
    ''' <summary>
    ''' A fresh folder under the temp path for each test instance, so the files one test writes
    ''' never meet another's. The Guid in "N" form keeps the name free of dashes and braces.
    ''' </summary>
    Private ReadOnly Mape As String = IO.Path.Combine(IO.Path.GetTempPath(), "zalktis-imports-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' PersonalID of the customer added in the constructor. Tests compare the PersonalID of
    ''' imported documents with it to prove that the import matched an existing customer rather than
    ''' adding one.
    ''' </summary>
    Private ReadOnly Klients As Integer

    ''' <summary>
    ''' Gives the My.Forms default instances, the same ones the menu items open. Reading a property
    ''' creates its form if none exists.
    ''' </summary>
    Private Shared ReadOnly Property Formas As Global.Zalktis.My.MyProject.MyForms
        Get
            Return Global.Zalktis.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Runs before each test. Every import reads these accounts and both parties, so they must
    ''' exist before any window opens.
    ''' </summary>
    Public Sub New()
        ' Must exist before Fails writes into it and before the frmDatuImportsNoObratec test makes
        ' it the current directory.
        IO.Directory.CreateDirectory(Mape)
        Sistēmdati.BilancesValuta = "EUR"
        Sistēmdati.BilancesValutaKods = "EUR"
        Sistēmdati.LietID = 1
        ' The company's name and registration number. The sales/purchase side of some imports is
        ' decided by whether a party's number equals this one, e.g. 40000000001 as seller makes a
        ' sales invoice.
        DatuIevade.SetAtslega("Company", "SIA Testa uzņēmums")
        DatuIevade.SetAtslega("NMR", "40000000001")
        ' Revenue, VAT, input VAT, supplier and expense accounts, each in EUR. The settings and
        ' files of the tests below post only on these numbers.
        For Each k In {({"2310", "Pircēju parādi"}), ({"5310", "Piegādātāji"}), ({"5721", "PVN"}), ({"5722", "Priekšnodoklis"}),
                       ({"6110", "Ieņēmumi"}), ({"6120", "Ieņēmumi bez PVN"}), ({"7550", "Izdevumi"})}
            DatuIevade.AddAccount(k(0), k(1), "EUR", 1, 0, "", "", 0, 0, 1)
        Next
        ' The company itself as a party, with the same registration number as the "NMR" key above.
        ' Its ID is not kept.
        DatuIevade.AddPersonal(-1, "SIA Testa uzņēmums", "Rīga", "Brīvības 1", "", "", "", "", "", "40000000001", "LV40000000001", "", 2, 0, "", "", 0, "", "LV-1001", 0, "", "", 1, 0, 0)
        ' The one existing customer. Files that name it by registration or VAT number, with or
        ' without the "LV" prefix, must land on this ID.
        Klients = DatuIevade.AddPersonal(-1, "SIA Pircējs", "Rīga", "Tirgus 5", "", "", "", "", "", "40000000002", "LV40000000002", "", 0, 0, "", "", 0, "", "LV-1002", 0, "", "", 1, 0, 0)
    End Sub

    ''' <summary>
    ''' Disposes every open form, the main window included, so that no window of one test survives
    ''' into the next.
    ''' </summary>
    Private Sub Aizvērt() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        ' Setting a My.Forms property to Nothing drops the default instance, so the next access to
        ' frmMain builds a new one.
        Formas.frmMain = Nothing
        ' Released before the folder is removed and the base class disposed.
        Zinas.Dispose()
        ' rm, since Mono's own delete cannot remove the "c:\datubaze\log" folder the Obratec client makes.
        Process.Start("rm", "-rf """ & Mape & """").WaitForExit()
        ' Last, after all windows that might still use the database are gone.
        MyBase.Dispose()
    End Sub

    ''' <summary>Shows a window so that its Load runs, as the menu's Dažādi.ParaditF does.</summary>
    Private Shared Function Atvērt(Of T As Form)(forma As T) As T
        ' Show raises Load, which is where these windows fill their grids and read their settings.
        ' DoEvents lets the queued window messages run before the test presses buttons.
        forma.Show()
        Application.DoEvents()
        Return forma
    End Function

    ''' <summary>Writes a data file for an import and queues it as the answer of the next file dialog.</summary>
    Private Function Fails(nosaukums As String, saturs As String) As String
        ' Files live in the test's own folder and are named by the caller, so a second file with
        ' an already used name overwrites the first.
        Dim ceļš = IO.Path.Combine(Mape, nosaukums)
        IO.File.WriteAllText(ceļš, saturs)
        ' Queued, not passed: the window's open-file dialog takes the next path from Zinas.Faili.
        ' Each file written this way answers exactly one dialog, in write order.
        Zinas.Faili.Enqueue(ceļš)
        ' The path is returned for tests that queue the same file again or check afterwards that
        ' the import removed it.
        Return ceļš
    End Function

    ''' <summary>
    ''' Used both for COUNT(*) and for reading a single integer column such as Tips or PersonalID of
    ''' one document.
    ''' </summary>
    Private Shared Function Skaits(sql As String) As Integer
        Return CInt(DAL.SelectScalar("tests", sql))
    End Function

    ''' <summary>The journal as "DocNr DKonts-KKonts Summa" lines, one per posting line.</summary>
    Private Shared Function Žurnāls() As List(Of String)
        ' Ordering by HronoID and then HronokontID gives documents and their lines in the order
        ' they were written. This lets the tests compare the whole journal as an ordered sequence.
        Dim t = DAL.GetDataTable("tests", "SELECT h.Docnr, k.DKonts, k.KKonts, k.SummaLVL FROM Hrono h INNER JOIN Hronokont k ON h.HronoID = k.HronoID ORDER BY h.HronoID, k.HronokontID")
        ' InvariantCulture fixes a dot as the separator, so 30.5 reads "30.50" whatever the user's
        ' culture. Each posting line gives one string, e.g. "R-1 2310-6110 100.00".
        Return t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Docnr")) & " " & CStr(r("DKonts")) & "-" & CStr(r("KKonts")) & " " & CDec(r("SummaLVL")).ToString("0.00", Globalization.CultureInfo.InvariantCulture)).ToList()
    End Function

    Private Sub Ziņa(teksts As String)
        ' Passes if any recorded message, not only the last, contains the text as a substring.
        Assert.Contains(Zinas.Teksti, Function(t) t.Contains(teksts))
    End Sub

    ''' <summary>Enters the values of an import's settings window (its grid rows by key order) and saves them.</summary>
    Private Shared Sub Iestatīt(forma As Form, ParamArray vērtības As String())
        ' Opening the settings window runs its Load, which fills its grid with the setting rows
        ' before values are written.
        Atvērt(forma)
        ' Looks up the grid named "Dgv" among the window's direct child controls only.
        Dim režģis = DirectCast(forma.Controls("Dgv"), DataGridView)
        ' The number of values must equal the number of setting rows. A window with a different
        ' row count fails here rather than saving shifted values.
        Assert.Equal(vērtības.Length, režģis.Rows.Count)
        For i = 0 To vērtības.Length - 1
            ' Values go into the "Vertiba" column row by row, so the order of the arguments is the
            ' order of the rows on screen.
            režģis.Rows(i).Cells("Vertiba").Value = vērtības(i)
        Next
        ' Saving through the button stores the values the way a user's save would, so the import
        ' windows read them back.
        DirectCast(forma.Controls("btn_Save"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub ZalktisExportIsReadBackByZalktisImportIntoAnotherDatabase()
        ' A project whose code P-7 must reach the second database with the invoice that refers to
        ' it.
        Dim projekts = DatuIevade.AddProjekts(-1, "P-7", "Projekts", "")
        ' R-1: an invoice of 10 March with a due date, the customer and the project. The import is
        ' expected to carry its type 8 across.
        Dim id = DatuIevade.AddHrono("tests", -1, 1, New Date(2024, 3, 10), New Date(2024, 3, 10), New Date(2024, 3, 24), 8, "Rēķins", "R-1", "EUR", Klients, "Pakalpojumi", "", "", "", "", "Tirgus 5", projekts)
        ' Its two lines: 100.00 net on 2310-6110 and 21.00 VAT on 2310-5721.
        DatuIevade.AddHronoKont(-1, id, "2310", 1, "6110", "0", 100D, 100D, "Konsultācija", 1, "", "", "", 100D, "21", "", "")
        DatuIevade.AddHronoKont(-1, id, "2310", 0, "5721", "0", 21D, 21D, "21", 3, "", "", "", 0D, "21", "", "")
        ' G-1: a posting of 20 March with no project (-1), then one line of 30.50 on 7550-5310.
        id = DatuIevade.AddHrono("tests", -1, 1, New Date(2024, 3, 20), New Date(2024, 3, 20), New Date(1900, 1, 1), 0, "Grāmatojums", "G-1", "EUR", Klients, "Avanss", "", "", "", "", "", -1)
        DatuIevade.AddHronoKont(-1, id, "7550", 0, "5310", "0", 30.5D, 30.5D, "", 0, "", "", "", 0D, "", "", "")
        ' G-2 is dated 2 April, outside the March range below, and has no lines. The export must
        ' leave it out, hence "2 grāmatojumi" and not 3.
        DatuIevade.AddHrono("tests", -1, 1, New Date(2024, 4, 2), New Date(2024, 4, 2), New Date(1900, 1, 1), 0, "Grāmatojums", "G-2", "EUR", Klients, "Aprīlis", "", "", "", "", "", -1)

        Dim eksports = Atvērt(Formas.frmZalktis_Dokumentu_Eksports)
        eksports.DateTimePicker1.Value = New Date(2024, 3, 1)
        eksports.DateTimePicker2.Value = New Date(2024, 3, 31)
        ' The export's save dialog takes its path from the queue. Nothing is written to this path
        ' beforehand.
        Dim fails = IO.Path.Combine(Mape, "eksports.xml")
        Zinas.Faili.Enqueue(fails)
        eksports.Button1.PerformClick()
        Ziņa("Failā ir ierakstīti 2 grāmatojumi!")

        ' A second company's database, opened as the program opens one, reads the file back.
        Dim otrs = IO.Path.Combine(Mape, "otrs.zal")
        ' A second database built from the program's schema script, empty of this test's data.
        RunSqlite(otrs, IO.File.ReadAllText(RepositoryFile("Zalktis/Data/Zalktis.sql")))
        ' From here the "tests" connection, used by every DAL call and by the import, points to
        ' the second database.
        Assert.True(DAL.OpenAccessDBConnection("tests", otrs))
        ' The same file is queued again, this time as the import's open dialog answer.
        Zinas.Faili.Enqueue(fails)
        Atvērt(Formas.frmZalktis_Dokumentu_Imports).Button1.PerformClick()
        Ziņa("Ir veikti 2 grāmatojumu ierakstu saglabāšana!")
        Ziņa("Dati no šī faila ir saglabāti datubāzē!")

        ' Only the March documents with lines are read back, in their original order. G-2 does not
        ' appear.
        Assert.Equal({"R-1 2310-6110 100.00", "R-1 2310-5721 21.00", "G-1 7550-5310 30.50"}, Žurnāls())
        ' Skaits reads the Tips column here, not a count.
        Assert.Equal(8, Skaits("SELECT Tips FROM Hrono WHERE Docnr = 'R-1'"))
        Assert.Equal("SIA Pircējs", DAL.SelectScalar("tests", "SELECT p.Name FROM Hrono h INNER JOIN Personal p ON h.PersonalID = p.PersonalID WHERE h.Docnr = 'R-1'"))
        Assert.Equal("P-7", DAL.SelectScalar("tests", "SELECT p.Kods FROM Hrono h INNER JOIN Projekts p ON h.ProjektsID = p.ProjektsID WHERE h.Docnr = 'R-1'"))
        ' The second database must hold account 6110 under its name from the first database.
        Assert.Equal("Ieņēmumi", DAL.SelectScalar("tests", "SELECT Nosaukums FROM Account WHERE Konts = '6110'"))
        ' Restores the connection to the test's own database file, so that anything run after the
        ' test uses the first database again.
        DBcnn.Close()
        Assert.True(DAL.OpenAccessDBConnection("tests", DataFile))
    End Sub

    <Fact>
    Public Sub ZalktisImportRefusesAFileThatIsNoZalktisFile()
        ' Well-formed XML with a document element, but the root is not the one the import expects.
        Fails("cits.xml", "<Cits><Dokuments><HronoDocNr>1</HronoDocNr></Dokuments></Cits>")
        Atvērt(Formas.frmZalktis_Dokumentu_Imports).Button1.PerformClick()
        ' Exactly one message, the refusal. No success message follows it.
        Assert.Equal({"Šis nav Zalktis Dokumentu importa fails"}, Zinas.Teksti)
        ' Nothing may be written when the file is refused.
        Assert.Equal(0, Skaits("SELECT COUNT(*) FROM Hrono"))
    End Sub

    <Fact>
    Public Sub StoraHouseDocumentsArePostedWithTheirRowsJoinedById()
        ' Builds one row of the report; rows that share nr belong to one document numbered "N-" &
        ' nr. The field tags are taken as they stand from the format the window parses.
        Dim rinda = Function(nr As Integer, dk As String, kk As String, summa As String) "<Report_Row><t113.1.7>" & nr & "</t113.1.7><t113.3.7>2024-03-05</t113.3.7><t113.16.7>2024-03-19</t113.16.7>" &
                                                                                    "<t113.4.7>SH</t113.4.7><t113.5.7>N-" & nr & "</t113.5.7><t102.3.8>40000000002</t102.3.8><t102.4.8>SIA Pircējs</t102.4.8>" &
                                                                                    "<t100.3.10>EUR</t100.3.10><t106.3.1>" & dk & "</t106.3.1><t106.3.2>" & kk & "</t106.3.2><t0.1.4>" & summa & "</t0.1.4><t107.2.14>Preces</t107.2.14></Report_Row>"
        ' Three rows: two for document 1 (net and VAT) and one for document 2. They must be joined
        ' into two documents, N-1 with two lines and N-2 with one.
        Fails("storahouse.xml", "<?xml version=""1.0""?>" & vbLf & "<DmCtrlDocs>" & vbLf & rinda(1, "2310", "6110", "100.00") & vbLf & rinda(1, "2310", "5721", "21.00") & vbLf & rinda(2, "2310", "6110", "50.50") & vbLf & "</DmCtrlDocs>")
        Dim f = Atvērt(Formas.frmDazaduDatuImportsEksports)
        f.Button1.PerformClick()
        ' The grid shows one line per report row, not per document.
        Assert.Equal(3, f.IGrid1.Rows.Count)
        ' Button2 posts what Button1 loaded. The single message confirms the posting.
        f.Button2.PerformClick()
        Assert.Equal({"Iegrāmatošana ir pabeigta !"}, Zinas.Teksti)
        Assert.Equal({"N-1 2310-6110 100.00", "N-1 2310-5721 21.00", "N-2 2310-6110 50.50"}, Žurnāls())
        ' Registration number 40000000002 in the file matches the existing customer, so no new
        ' party is added.
        Assert.Equal(Klients, Skaits("SELECT PersonalID FROM Hrono WHERE Docnr = 'N-2'"))

        ' The file contains Report_Row elements, but its root is not the expected one, so it is
        ' still refused.
        Fails("cits.xml", "<Cits><Report_Row/></Cits>")
        f.Button1.PerformClick()
        Assert.Equal("Šis nav xml fails no StoraHouse", Zinas.Teksti.Last())
    End Sub

    <Fact>
    Public Sub Sales7InvoicesArePostedAndAnUnknownClientIsAdded()
        ' Semicolon-separated with a header line. The amounts come once with a decimal comma
        ' ("100,00") and once with a dot ("40.00"), and both must read as numbers.
        Fails("sales7.csv", "Datums;Numurs;Klients;PVNkods;Netosumma;PVNsumma;PrDebets;PrKredits;PVNDebets;PVNKredits;Komentars" & vbLf &
                            "10.03.2024;S7-1;SIA Pircējs;LV40000000002;100,00;21,00;2310;6110;2310;5721;Preces" & vbLf &
                            "11.03.2024;S7-2;SIA Jauns;40000000003;40.00;0;2310;6120;;;""Bez PVN; eksports""" & vbLf)
        Dim f = Atvērt(Formas.frmDatuImportsNoSales7)
        ' Button1 reads the file chosen in the dialog into the grid, one row per data line.
        f.Button1.PerformClick()
        Assert.Equal(2, f.IGrid1.Rows.Count)
        f.Button2.PerformClick()
        Ziņa("Iegrāmatošana ir pabeigta !")
        ' S7-1 posts its net and VAT lines, S7-2 only its net line on 6120, which makes three
        ' lines in all.
        Assert.Equal({"S7-1 2310-6110 100.00", "S7-1 2310-5721 21.00", "S7-2 2310-6120 40.00"}, Žurnāls())
        ' S7-1 names the customer by its VAT number with the "LV" prefix and is matched to the
        ' existing party.
        Assert.Equal(Klients, Skaits("SELECT PersonalID FROM Hrono WHERE Docnr = 'S7-1'"))
        ' 40000000003 matches no party, so "SIA Jauns" is added and the document refers to it.
        Assert.Equal("SIA Jauns", DAL.SelectScalar("tests", "SELECT p.Name FROM Hrono h INNER JOIN Personal p ON h.PersonalID = p.PersonalID WHERE h.Docnr = 'S7-2'"))

        ' A header without the columns the import needs. The message lists every missing column,
        ' in the window's own order.
        Fails("cits.csv", "Datums;Numurs;Summa" & vbLf & "10.03.2024;1;5" & vbLf)
        f.Button1.PerformClick()
        Assert.Equal("Šis nav Sales7 datu fails: tajā nav kolonnu Klients, PVNkods, Netosumma, PrDebets, PrKredits.", Zinas.Teksti.Last())
        ' Rows loaded from the earlier file are cleared when a file is refused.
        Assert.Equal(0, f.IGrid1.Rows.Count)
    End Sub

    <Fact>
    Public Sub NorgateDocumentsAreReadFromXmlAndRefusedWithoutTheirAccounts()
        ' One document with net 200.00, VAT 42.00 and its accounts. The payment term in Apmtermins
        ' must end up as the document's Dateterm.
        Fails("norgate.xml", "<Dokumenti><Dokuments><Datums>2024-03-12</Datums><Numurs>T-1</Numurs><Klients>SIA Pircējs</Klients><PVNkods>40000000002</PVNkods>" &
                             "<Netosumma>200.00</Netosumma><PVNsumma>42.00</PVNsumma><PrDebets>2310</PrDebets><PrKredits>6110</PrKredits><PVNDebets>2310</PVNDebets><PVNKredits>5721</PVNKredits>" &
                             "<Apmtermins>2024-03-26</Apmtermins></Dokuments></Dokumenti>")
        Dim f = Atvērt(Formas.frmDatuImportsNoNorgate)
        f.Button1.PerformClick()
        ' Button1 loads, Button2 posts. No message is asserted here.
        f.Button2.PerformClick()
        Assert.Equal({"T-1 2310-6110 200.00", "T-1 2310-5721 42.00"}, Žurnāls())
        Assert.Equal(New Date(2024, 3, 26), CDate(DAL.SelectScalar("tests", "SELECT Dateterm FROM Hrono WHERE Docnr = 'T-1'")).Date)

        ' Has the root and document elements, but no PrDebets/PrKredits, so the refusal names
        ' those two columns.
        Fails("bez-kontiem.xml", "<Dokumenti><Dokuments><Datums>2024-03-12</Datums><Numurs>T-2</Numurs><Klients>SIA Pircējs</Klients><PVNkods>40000000002</PVNkods>" &
                                 "<Netosumma>10</Netosumma></Dokuments></Dokumenti>")
        f.Button1.PerformClick()
        Assert.Equal("Šis nav Norgate/Tilde datu fails: tajā nav kolonnu PrDebets, PrKredits.", Zinas.Teksti.Last())
        ' Neither expected element is present, so the message names the elements rather than
        ' columns.
        Fails("cits.xml", "<Cits><Rinda><A>1</A></Rinda></Cits>")
        f.Button1.PerformClick()
        Assert.Equal("Šis nav Norgate/Tilde datu fails: tajā nav elementu Dokumenti un Dokuments.", Zinas.Teksti.Last())
    End Sub


    ''' <summary>A DAIS Win_PNS line: the fields its reader takes by position (0-based), the rest empty.</summary>
    Private Shared Function DaisRinda(datums As String, numurs As String, klients As String, pvn As String, neto As String, kods As String) As String
        ' 22 empty fields. The reader takes fields by index, so a line must be at least as long as
        ' the highest index it reads.
        Dim lauki = Enumerable.Repeat("", 22).ToArray()
        lauki(2) = datums : lauki(3) = numurs : lauki(5) = klients : lauki(7) = pvn : lauki(8) = neto
        ' Fixed accounts in the file itself (net 2310-6110, VAT 2310-5721), currency EUR and a
        ' description. Field 19 carries the client's code.
        lauki(11) = "2310" : lauki(12) = "6110" : lauki(13) = "2310" : lauki(14) = "5721" : lauki(15) = "EUR" : lauki(18) = "Preces" : lauki(19) = kods
        Return String.Join(";", lauki)
    End Function

    <Fact>
    Public Sub DaisSalesDocumentsArePostedOnTheAccountsOfTheFile()
        ' D-1 with VAT 21.00 and a code with the "LV" prefix. D-2 with VAT 0 and the code without
        ' it.
        Fails("dais.txt", DaisRinda("05/03/2024", "D-1", "SIA Pircējs", "21.00", "100.00", "LV40000000002") & vbLf &
                          DaisRinda("06/03/2024", "D-2", "SIA Pircējs", "0", "30.00", "40000000002") & vbLf)
        Dim f = Atvērt(Formas.frmDatuImportsNoDAIS)
        f.Button1.PerformClick()
        ' One grid row per line of the file.
        Assert.Equal(2, f.IGrid1.Rows.Count)
        f.Button2.PerformClick()
        Assert.Equal("Iegrāmatošana ir pabeigta !", Zinas.Teksti.Last())
        ' The accounts come from the file, not from settings. D-2's zero VAT writes no VAT line.
        Assert.Equal({"D-1 2310-6110 100.00", "D-1 2310-5721 21.00", "D-2 2310-6110 30.00"}, Žurnāls())
        ' Both code forms match the existing customer, so both documents carry its ID.
        Assert.Equal(2, Skaits("SELECT COUNT(*) FROM Hrono WHERE PersonalID = " & Klients))
    End Sub

    <Fact>
    Public Sub AlgoregoDropsTheIsnLinesAndAddsTheNewClient()
        ' Same line layout as the DAIS reader. The second line is numbered "ISN" and must be
        ' dropped on reading.
        Fails("algorego.txt", DaisRinda("07/03/2024", "A-1", "SIA Jauns", "10.50", "50.00", "LV40000000003") & vbLf &
                              DaisRinda("07/03/2024", "ISN", "SIA Jauns", "0", "1.00", "LV40000000003") & vbLf)
        Dim f = Atvērt(Formas.frmDatuImportsNoAlgorego)
        ' Confirms the window's caption.
        Assert.Equal("Datu imports no Algorego", f.Text)
        f.Button1.PerformClick()
        ' Only A-1 is loaded; the "ISN" line never reaches the grid.
        Assert.Equal(1, f.IGrid1.Rows.Count)
        f.Button2.PerformClick()
        ' Net 50.00 and VAT 10.50 of A-1 on the file's accounts.
        Assert.Equal({"A-1 2310-6110 50.00", "A-1 2310-5721 10.50"}, Žurnāls())
        ' The new party is stored with the VAT code from the file, "LV" prefix included.
        Assert.Equal("LV40000000003", DAL.SelectScalar("tests", "SELECT p.PvnNr FROM Hrono h INNER JOIN Personal p ON h.PersonalID = p.PersonalID WHERE h.Docnr = 'A-1'"))
    End Sub

    <Fact>
    Public Sub EdiSoftOrderIsPostedAtTheGoodsPriceWithVat()
        ' Stock and cost-of-sales accounts that the order's cost line posts on.
        DatuIevade.AddAccount("2110", "Preces noliktavā", "EUR", 1, 0, "", "", 0, 0, 1)
        DatuIevade.AddAccount("7210", "Pārdoto preču pašizmaksa", "EUR", 1, 0, "", "", 0, 0, 1)
        ' The product the order's EAN refers to, found again through that barcode.
        DatuIevade.AddPrece("P1", "Galds", "0", 2, "gab", "", "4750000000010", Now, "", "", "", "", 0, 0D)
        ' A price row for the product. The posting below is built from the 12.5 in it: 2 × 12.5 =
        ' 25.00.
        DatuIevade.AddPreceCena(DatuIegūšana.DabutPrecuSarakstsIDNoSvitrkods("4750000000010"), "EUR", 8D, 12.5D, 11D, 10D, 9D)
        ' Eight settings in row order: accounts 2310, 5721, 6110, 7210 and 2110, then three
        ' further values.
        Iestatīt(Formas.frmDatuImportsNoEdiSoft01, "2310", "5721", "6110", "7210", "2110", "1", "0", "1")
        Dim f = Atvērt(Formas.frmDatuImportsNoEdiSoft)
        ' Buyer ILN 40000000002 is the existing customer's number. The delivery point's name must
        ' end up in the document's Kadr column.
        Fails("order.xml", "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<Document-Order>" & vbLf &
                           "  <Order-Header>" & vbLf & "    <OrderNumber>ORD-1</OrderNumber>" & vbLf & "    <OrderDate>2024-03-15</OrderDate>" & vbLf & "  </Order-Header>" & vbLf &
                           "  <Order-Parties>" & vbLf & "    <Buyer>" & vbLf & "      <ILN>40000000002</ILN>" & vbLf & "    </Buyer>" & vbLf &
                           "    <Seller>" & vbLf & "      <ILN>40000000001</ILN>" & vbLf & "    </Seller>" & vbLf &
                           "    <DeliveryPoint>" & vbLf & "      <ILN>4750000000099</ILN>" & vbLf & "      <Name>Veikals Rīgā</Name>" & vbLf & "    </DeliveryPoint>" & vbLf & "  </Order-Parties>" & vbLf &
                           "  <Order-Lines>" & vbLf & "    <Line>" & vbLf & "      <LineNumber>1</LineNumber>" & vbLf & "      <EAN>4750000000010</EAN>" & vbLf &
                           "      <ItemDescription>Galds</ItemDescription>" & vbLf & "      <OrderedQuantity>2</OrderedQuantity>" & vbLf & "    </Line>" & vbLf & "  </Order-Lines>" & vbLf &
                           "</Document-Order>")
        f.Button1.PerformClick()
        Assert.Equal(1, f.IGrid1.Rows.Count)
        ' This window posts through its tool strip button, not Button2.
        f.ToolStripButton1.PerformClick()
        Assert.Equal("Iegrāmatošana ir pabeigta !", Zinas.Teksti.Last())
        Assert.Equal({"ORD-1 2310-6110 25.00", "ORD-1 7210-2110 0.00", "ORD-1 2310-5721 5.25"}, Žurnāls())
        Assert.Equal(New Date(2024, 3, 15), CDate(DAL.SelectScalar("tests", "SELECT Datums FROM Hrono WHERE Docnr = 'ORD-1'")).Date)
        Assert.Equal("Veikals Rīgā", DAL.SelectScalar("tests", "SELECT Kadr FROM Hrono WHERE Docnr = 'ORD-1'"))

        ' A document of another type than an order is refused by its root element.
        Fails("cits.xml", "<Document-Invoice><Invoice-Header/></Document-Invoice>")
        f.Button1.PerformClick()
        Assert.Equal("Šis nav 'ORDER' xml fails no EdiSoft sistēmas", Zinas.Teksti.Last())
    End Sub

    <Fact>
    Public Sub MozelloOrderIsPostedNetOfItsVatLine()
        ' Seven settings: six accounts (net, VAT and zero-VAT debit/credit pairs), then the text
        ' stored as the document's Pamatojums.
        Iestatīt(Formas.frmDatuImportsNoMozelloUzstadijumi, "2310", "6110", "2310", "5721", "2310", "6120", "Mozello pasūtījums")
        Dim f = Atvērt(Formas.frmDatuImportsNoMozello)
        ' Posting with nothing loaded only gives a message.
        f.Button2.PerformClick()
        Assert.Equal("Nav neviena ieimportēta ieraksta!", Zinas.Teksti.Last())
        ' A file with too few columns is loaded first. No message is asserted for it, only that
        ' the valid file read next replaces it.
        Fails("cits.csv", """Order ID"",""Total""" & vbLf & """M-0"",""1""" & vbLf)
        f.Button1.PerformClick()
        ' One order in three lines: a header line with the total 24.20, a goods line and a VAT
        ' line of 4.20.
        Dim mozello = Fails("mozello.csv", """Order ID"",""Created at"",""Currency"",""Name"",""Company ID"",""VAT ID"",""Payment method"",""Payment reference"",""Discount Code"",""Shipping address"",""Total"",""Product name"",""Product quantity"",""Product price"",""Product SKU""" & vbLf &
                             """M-1"",""2024-03-05"",""EUR"",""SIA Pircējs"",""40000000002"",""LV40000000002"",""Karte"",""123"","""",""Tirgus 5, Rīga"",""24.20"","""","""","""",""""" & vbLf &
                             """M-1"","""",""EUR"","""","""","""","""","""","""","""","""",""Galds"",""2"",""24.20"",""G1""" & vbLf &
                             """M-1"","""",""EUR"","""","""","""","""","""","""","""","""",""PVN 21%"",""1"",""4.20"",""""" & vbLf)
        f.Button1.PerformClick()
        ' The data table keeps every line of the file, three here, and the grid shows all 15
        ' header columns.
        Assert.Equal(3, f.dt.Rows.Count)
        Assert.Equal(15, f.Dgv.Columns.Count)
        ' The three lines are grouped by Order ID into one posting.
        f.Button2.PerformClick()
        Assert.Equal("Iegrāmatošana ir pabeigta ar 1 grāmatojumiem!", Zinas.Teksti.Last())
        ' 24.20 total − 4.20 VAT line = 20.00 net on 2310-6110. The 4.20 goes to 2310-5721.
        Assert.Equal({"M-1 2310-6110 20.00", "M-1 2310-5721 4.20"}, Žurnāls())
        ' The text given as the last setting.
        Assert.Equal("Mozello pasūtījums", DAL.SelectScalar("tests", "SELECT Pamatojums FROM Hrono WHERE Docnr = 'M-1'"))
        ' Loaded again after the save, with the emptied grid dragged sideways first, the grid shows each of the file's lines above its new-row line.
        Dim ritjosla = CType(GetType(DataGridView).GetProperty("HorizontalScrollBar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f.Dgv), ScrollBar)
        ' OnScroll is protected, so it is reached by reflection. The EndScroll event at the bar's
        ' Maximum stands for a user dragging the bar to its far end.
        GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ritjosla, {New ScrollEventArgs(ScrollEventType.EndScroll, ritjosla.Maximum)})
        ' The same file answers the next dialog, since the earlier one took it off the queue.
        Zinas.Faili.Enqueue(mozello)
        f.Button1.PerformClick()
        ' The header line has no product name, hence the "". The new-row line is excluded by
        ' IsNewRow.
        Assert.Equal({"", "Galds", "PVN 21%"}, f.Dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells("Product name").Value)))
    End Sub

    <Fact>
    Public Sub MozelloOrderWithANewCompanyIdFindsTheCustomerByItsVatId()
        ' The same settings as the test above.
        Iestatīt(Formas.frmDatuImportsNoMozelloUzstadijumi, "2310", "6110", "2310", "5721", "2310", "6120", "Mozello pasūtījums")
        Dim f = Atvērt(Formas.frmDatuImportsNoMozello)
        ' Company ID 40000000009 matches no party, but VAT ID LV40000000002 is the existing
        ' customer's.
        Fails("mozello.csv", """Order ID"",""Created at"",""Currency"",""Name"",""Company ID"",""VAT ID"",""Payment method"",""Payment reference"",""Discount Code"",""Shipping address"",""Total"",""Product name"",""Product quantity"",""Product price"",""Product SKU""" & vbLf &
                             """M-2"",""2024-03-06"",""EUR"",""SIA Pircējs"",""40000000009"",""LV40000000002"",""Karte"",""124"","""",""Tirgus 5, Rīga"",""12.10"","""","""","""",""""" & vbLf &
                             """M-2"","""",""EUR"","""","""","""","""","""","""","""","""",""Krēsls"",""1"",""12.10"",""K1""" & vbLf &
                             """M-2"","""",""EUR"","""","""","""","""","""","""","""","""",""PVN 21%"",""1"",""2.10"",""""" & vbLf)
        f.Button1.PerformClick()
        f.Button2.PerformClick()
        Assert.Equal("Iegrāmatošana ir pabeigta ar 1 grāmatojumiem!", Zinas.Teksti.Last())
        ' The customer is found by its VAT ID once the company ID fails.
        Assert.Equal(Klients, CInt(DAL.SelectScalar("tests", "SELECT PersonalID FROM Hrono WHERE Docnr = 'M-2'")))
        ' Still only the company and the customer, so no party was added for the unknown company
        ' ID.
        Assert.Equal(2, Skaits("SELECT COUNT(*) FROM Personal"))
    End Sub

    ''' <summary>
    ''' One purchase document from a supplier not yet in the database: 50.00 net, 10.50 VAT at 21%
    ''' and a link in InvoiceContentText that must be stored with the document.
    ''' </summary>
    Private Const CostPocketFails As String = "<E_Invoice><Header><Date>2024-03-07</Date><Version>1.2</Version></Header>" &
        "<XDocs><XDoc><RowNo>1</RowNo><IssuedDate>2024-03-07</IssuedDate><DocumentNumber>CP-1</DocumentNumber><SupplierName>SIA Degviela</SupplierName>" &
        "<SupplierRegCode>40000000005</SupplierRegCode><SupplierVATNumber>LV40000000005</SupplierVATNumber></XDoc></XDocs>" &
        "<Invoice><InvoiceInformation><InvoiceContentText>https://costpocket.example/cp-1</InvoiceContentText></InvoiceInformation>" &
        "<ItemEntry><RowNo>1</RowNo><Description>Degviela</Description><ItemSum>50.00</ItemSum><VAT><VATRate>21</VATRate><VATSum>10.50</VATSum></VAT><ItemTotal>60.50</ItemTotal></ItemEntry></Invoice>" &
        "<CustomInformation><RowNo>1</RowNo><comment>Auto</comment></CustomInformation></E_Invoice>"

    <Fact>
    Public Sub CostPocketPurchaseInvoiceIsPostedWithItsLink()
        ' Fourteen settings, alternating expense/input VAT debits with 5310 credits.
        Iestatīt(Formas.frmDatuImportsNoCostPocketUzstadijumi, "7550", "5310", "5722", "5310", "7550", "5310", "5722", "5310", "7550", "5310", "5722", "5310", "7550", "5310")
        Fails("costpocket.xml", CostPocketFails)
        Dim f = Atvērt(Formas.frmDatuImportsNoCostPocket)
        f.Button1.PerformClick()
        ' One document row.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        f.Button2.PerformClick()
        ' 50.00 net on 7550-5310 and 10.50 VAT on 5722-5310.
        Assert.Equal({"CP-1 7550-5310 50.00", "CP-1 5722-5310 10.50"}, Žurnāls())
        ' The link from InvoiceContentText lands in the Links column.
        Assert.Equal("https://costpocket.example/cp-1", DAL.SelectScalar("tests", "SELECT Links FROM Hrono WHERE Docnr = 'CP-1'"))
        ' The supplier is added under its name from the file.
        Assert.Equal("SIA Degviela", DAL.SelectScalar("tests", "SELECT p.Name FROM Hrono h INNER JOIN Personal p ON h.PersonalID = p.PersonalID WHERE h.Docnr = 'CP-1'"))

        ' An E_Invoice without a Header element. The message only has to start with the expected
        ' text.
        Fails("cits.xml", "<E_Invoice><Invoice><Nr>1</Nr></Invoice></E_Invoice>")
        f.Button1.PerformClick()
        Assert.Contains(Zinas.Teksti, Function(t) t.StartsWith("Izvēlētā importa failā nav nodes Header"))
    End Sub

    <Fact>
    Public Sub PayTraqSalesInvoicesArePostedAndAListWithoutPartiesIsRefused()
        ' Fourteen settings: six accounts, the document text, then seven empty values.
        Iestatīt(Formas.frmDatuImportsNoPayTaqUzstadijumi, "2310", "6110", "2310", "5721", "2310", "6120", "PayTraq rēķins", "", "", "", "", "", "", "")
        Dim f = Atvērt(Formas.frmDatuImportsNoPayTaq)
        ' A list with neither a client nor a supplier column. Button1 reads it, and Button2 then
        ' refuses to post.
        Fails("cits.csv", """Datums"",""Summa""" & vbLf & """2024-03-08"",""1""" & vbLf)
        f.Button1.PerformClick()
        f.Button2.PerformClick()
        Assert.Equal("Datos gan nav klientu, gan nav piegadātāju! Datu kļūda!", Zinas.Teksti.Last())

        ' PT-1 with 21.00 VAT and PT-2 with zero VAT. The latter posts on the zero-VAT account
        ' 6120.
        Fails("paytraq.csv", """Datums"",""Veids"",""Dokumenta Nr."",""Klients"",""PVN reģistrācijas Nr."",""Kopā bez PVN"",""Nodoklis""" & vbLf &
                             """2024-03-08"",""Rēķins"",""PT-1"",""SIA Pircējs"",""LV40000000002"",""100.00"",""21.00""" & vbLf &
                             """2024-03-09"",""Rēķins"",""PT-2"",""SIA Pircējs"",""LV40000000002"",""15.00"",""0""" & vbLf)
        f.Button1.PerformClick()
        ' The window shows the columns of the file read last, not those of the one before.
        Assert.Equal({"Datums", "Veids", "Dokumenta Nr.", "Klients", "PVN reģistrācijas Nr.", "Kopā bez PVN", "Nodoklis"}, f.Dgv.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
        ' Two invoices give two postings.
        f.Button2.PerformClick()
        Assert.Equal("Iegrāmatošana ir pabeigta ar 2 grāmatojumiem!", Zinas.Teksti.Last())
        ' PT-2 has no VAT line because its tax is 0.
        Assert.Equal({"PT-1 2310-6110 100.00", "PT-1 2310-5721 21.00", "PT-2 2310-6120 15.00"}, Žurnāls())
    End Sub

    <Fact>
    Public Sub UniFiedPostPurchaseEInvoiceIsPostedAndAFileWithoutHeaderRefused()
        ' Twenty-six settings: row 1 is 5722, row 2 is 5310, every other row 7550.
        Iestatīt(Formas.frmDatuImportsNoUnifiedPostUzstadijumi, Enumerable.Range(0, 26).Select(Function(i) If(i = 1, "5722", If(i = 2, "5310", "7550"))).ToArray())
        Dim f = Atvērt(Formas.frmDatuImportsNoUniFiedPost)
        ' Me is needed because the local fails, declared in the same statement, hides the Fails
        ' method (VB ignores case). The file holds one purchase invoice of 40.00 net and 8.40 VAT.
        Dim fails = Me.Fails("unifiedpost.xml", "<E_Invoice><Header><Date>2024-03-14</Date><FileId>U1</FileId><Version>1.2</Version></Header>" &
            "<Invoice invoiceId=""U-1""><InvoiceParties><SellerParty><Name>SIA Papīrs</Name><RegNumber>40000000006</RegNumber><VATRegNumber>LV40000000006</VATRegNumber></SellerParty>" &
            "<BuyerParty><Name>SIA Testa uzņēmums</Name><RegNumber>40000000001</RegNumber></BuyerParty></InvoiceParties>" &
            "<InvoiceInformation><DocumentName>Rēķins</DocumentName><InvoiceNumber>U-1</InvoiceNumber><InvoiceDate>2024-03-14</InvoiceDate></InvoiceInformation>" &
            "<InvoiceSumGroup><InvoiceSum>40.00</InvoiceSum><TotalVATSum>8.40</TotalVATSum><TotalSum>48.40</TotalSum><Currency>EUR</Currency></InvoiceSumGroup>" &
            "<InvoiceItem><InvoiceItemGroup><ItemEntry><Description>Papīrs</Description><ItemReserve><InformationName>TaxCode</InformationName><InformationContent>S</InformationContent></ItemReserve>" &
            "<ItemDetailInfo><ItemUnit>gab</ItemUnit><ItemAmount>4</ItemAmount><ItemPrice>10.00</ItemPrice></ItemDetailInfo><ItemSum>40.00</ItemSum>" &
            "<VAT><VATRate>21</VATRate><VATSum>8.40</VATSum></VAT><ItemTotal>48.40</ItemTotal></ItemEntry></InvoiceItemGroup></InvoiceItem>" &
            "<PaymentInfo><Currency>EUR</Currency><PayDueDate>2024-03-28</PayDueDate></PaymentInfo></Invoice>" &
            "<Footer><TotalNumberInvoices>1</TotalNumberInvoices></Footer></E_Invoice>")
        ' The receiving folder comes from the registry through Zalktis_C, which answers only the
        ' program itself; the test hands the file to the reader that Button1 calls for each file there.
        LasītEinvoice(f, fails)
        ' One grid row for the one invoice.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        f.Button2.PerformClick()
        Assert.Equal("Visi 1 rēķini saglabāti!", Zinas.Teksti.Last())
        ' 40.00 net on 7550-5310 and 8.40 VAT on 5722-5310.
        Assert.Equal({"U-1 7550-5310 40.00", "U-1 5722-5310 8.40"}, Žurnāls())
        ' Type 9, the same type that TaviRekini's purchase is stored with below.
        Assert.Equal(9, Skaits("SELECT Tips FROM Hrono WHERE Docnr = 'U-1'"))
        ' The file is gone from its folder once its invoice has been saved.
        Assert.False(IO.File.Exists(fails))

        ' Again Me.Fails because of the local fails. An E_Invoice without a Header is refused by
        ' the same reader.
        LasītEinvoice(f, Me.Fails("cits.xml", "<E_Invoice><Invoice><Nr>1</Nr></Invoice></E_Invoice>"))
        Assert.Contains(Zinas.Teksti, Function(t) t.StartsWith("Izvēlētā importa failā nav nodes Header"))
    End Sub

    Private Sub LasītEinvoice(f As frmDatuImportsNoUniFiedPost, fails As String)
        ' Fails queued the path, but the reader is called directly and opens no dialog. Clearing
        ' the queue keeps that path from answering a later dialog.
        Zinas.Faili.Clear()
        ' GetInfoFromEinvoice is not public, hence the reflection call with the file's path as its
        ' one argument.
        GetType(frmDatuImportsNoUniFiedPost).GetMethod("GetInfoFromEinvoice", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {fails})
    End Sub

    <Fact>
    Public Sub WooCommerceCompletedOrdersArePostedAndOtherXmlIsRefused()
        ' Four accounts: the net and the VAT debit/credit pairs.
        Iestatīt(Formas.frmDatuImportsNoWooCommerceUzstadijumi, "2310", "6110", "2310", "5721")
        ' An order with subtotal 10.00, shipping 3.00, tax 2.73 and total 15.73 = 10.00 + 3.00 +
        ' 2.73. The billing company fields hold "-".
        Dim pasūtījums = Function(nr As Integer, datums As String) "<Order><Order_Number>" & nr & "</Order_Number><Completed_Date>" & datums & "</Completed_Date>" &
            "<Billing_First_Name>Anna</Billing_First_Name><Billing_Last_Name>Kalniņa</Billing_Last_Name><Billing_Company>-</Billing_Company><Billing_Company_Reg_No>-</Billing_Company_Reg_No>" &
            "<Billing_Company_Vat_No>-</Billing_Company_Vat_No><Shipping_Method_Title>Kurjers</Shipping_Method_Title><Order_Subtotal>10.00</Order_Subtotal><Order_Shipping>3.00</Order_Shipping>" &
            "<Order_Total_Tax>2.73</Order_Total_Tax><Order_Total>15.73</Order_Total><Products><Product><Name>Krūze</Name></Product></Products></Order>"
        ' Order 502 has "-" as its completed date and must be left out.
        Fails("woo.xml", "<Orders>" & pasūtījums(501, "2024-03-16") & pasūtījums(502, "-") & "</Orders>")
        Dim f = Atvērt(Formas.frmDatuImportsNoWooCommerce)
        f.Button1.PerformClick()
        ' Only order 501 is loaded.
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        f.Button2.PerformClick()
        Assert.Equal("Visi 1 rēķini saglabāti!", Zinas.Teksti.Last())
        ' 10.00 + 3.00 shipping = 13.00 net and 2.73 VAT, under the order number as document
        ' number.
        Assert.Equal({"501 2310-6110 13.00", "501 2310-5721 2.73"}, Žurnāls())
        ' No error message was shown along the way.
        Assert.DoesNotContain(Zinas.Teksti, Function(t) t.StartsWith("frmzinojums:"))
        ' With no company given, the party's name is built from first name, last name and the "-"
        ' of the company field.
        Assert.Equal("Anna Kalniņa -", DAL.SelectScalar("tests", "SELECT p.Name FROM Hrono h INNER JOIN Personal p ON h.PersonalID = p.PersonalID WHERE h.Docnr = '501'"))

        ' Orders without Products/Product elements are refused.
        Fails("cits.xml", "<Orders><Order><Order_Number>1</Order_Number></Order><Order><Order_Number>2</Order_Number></Order></Orders>")
        f.Button1.PerformClick()
        Assert.Contains(Zinas.Teksti, Function(t) t.StartsWith("Izvēlētā importa failā no WooCommerces nav nodes Order, Products vai Product!"))
    End Sub

    ''' <summary>An e-invoice (standard 1.2) with one item line.</summary>
    Private Shared Function EInvoice(id As String, pārdevējs As String, pārdevējaNr As String, pircējs As String, pircējaNr As String, likme As String, neto As String, pvn As String, kopā As String) As String
        ' Seller and buyer are set by the caller, and the tests below put the company on one side
        ' or the other. The VAT sum appears both as the total and on the single item line.
        Return "<?xml version=""1.0"" encoding=""UTF-8""?><E_Invoice><Header><Date>2024-03-09</Date><FileId>1</FileId><Version>1.2</Version></Header>" &
            "<Invoice invoiceId=""" & id & """><InvoiceParties><SellerParty><Name>" & pārdevējs & "</Name><RegNumber>" & pārdevējaNr & "</RegNumber></SellerParty>" &
            "<BuyerParty><Name>" & pircējs & "</Name><RegNumber>" & pircējaNr & "</RegNumber></BuyerParty></InvoiceParties>" &
            "<InvoiceInformation><DocumentName>Rēķins</DocumentName><InvoiceNumber>" & id & "</InvoiceNumber><InvoiceDate>2024-03-09</InvoiceDate><DueDate>2024-03-23</DueDate></InvoiceInformation>" &
            "<InvoiceSumGroup><TotalVATSum>" & pvn & "</TotalVATSum><TotalSum>" & kopā & "</TotalSum></InvoiceSumGroup>" &
            "<InvoiceItem><InvoiceItemGroup><ItemEntry><Description>Konsultācija</Description><ItemDetailInfo><ItemUnit>h</ItemUnit><ItemAmount>2</ItemAmount><ItemPrice>5</ItemPrice></ItemDetailInfo>" &
            "<ItemSum>" & neto & "</ItemSum><VAT><VATRate>" & likme & "</VATRate><VATSum>" & pvn & "</VATSum></VAT></ItemEntry></InvoiceItemGroup></InvoiceItem>" &
            "<PaymentInfo><Currency>EUR</Currency></PaymentInfo></Invoice><Footer><TotalNumberInvoices>1</TotalNumberInvoices></Footer></E_Invoice>"
    End Function

    ''' <summary>The 23 accounts of the Estonian 1.2 settings window, in its row order.</summary>
    Private Shared ReadOnly EstonijasKonti As String() = {"2310", "5310", "5722", "5310", "2310", "5310", "5722", "5310", "2310", "5310", "5722", "5310",
                                                          "7550", "5310", "2310", "6110", "5721", "6110", "5721", "6110", "5721", "2310", "6120"}

    <Fact>
    Public Sub Estonian12SalesInvoiceIsPostedByTheCompanysSide()
        ' The same 23 accounts serve this window and the TaviRekini test.
        Iestatīt(Formas.frmDatuImportsNoEstonia12xmlUzstadijumi, EstonijasKonti)
        ' The company is the seller, so E-1 is a sale to the existing customer: 100.00 net and
        ' 21.00 VAT at 21%.
        Fails("e-invoice.xml", EInvoice("E-1", "SIA Testa uzņēmums", "40000000001", "SIA Pircējs", "40000000002", "21", "100.00", "21.00", "121.00"))
        Dim f = Atvērt(Formas.frmDatuImportsNoEstonia12xml)
        f.Button1.PerformClick()
        ' The type is chosen from which side the company is on.
        Assert.Equal("Pārdošana", f.DataGridView1.Rows(0).Cells("RekTips").Value)
        f.Button2.PerformClick()
        Assert.Equal("Visi 1 rēķini saglabāti!", Zinas.Teksti.Last())
        ' The journal the test expects: 100.00 on 2310-6110, and 21.00 on 5722-5721.
        Assert.Equal({"E-1 2310-6110 100.00", "E-1 5722-5721 21.00"}, Žurnāls())
        ' Type 8 with the existing customer as party.
        Assert.Equal(Klients, Skaits("SELECT PersonalID FROM Hrono WHERE Docnr = 'E-1' AND Tips = 8"))

        ' The root is not E_Invoice. The failure reaches the user as a frmzinojums message
        ' carrying the XML reader's own error text.
        Fails("cits.xml", "<Invoice><Nr>1</Nr></Invoice>")
        f.Button1.PerformClick()
        Assert.Contains(Zinas.Teksti, Function(t) t.StartsWith("frmzinojums:") AndAlso t.Contains("There is an error in XML document"))
    End Sub

    <Fact>
    Public Sub TaviRekiniPurchaseWithoutVatIsPostedOnTheNoVatAccounts()
        Iestatīt(Formas.frmDatuImportsNoEstonia12xmlUzstadijumi, EstonijasKonti)
        ' The company is the buyer, with zero VAT, so the purchase has a single line of 35.00.
        Fails("tavi.xml", EInvoice("TR-1", "SIA Grāmatas", "40000000007", "SIA Testa uzņēmums", "40000000001", "0", "35.00", "0", "35.00"))
        Dim f = Atvērt(Formas.frmDatuImportsNoTaviRekini)
        f.Button1.PerformClick()
        ' The company's number on the buyer side makes it a purchase.
        Assert.Equal("Pirkšana", f.DataGridView1.Rows(0).Cells("RekTips").Value)
        f.Button2.PerformClick()
        ' Zero VAT writes no VAT line.
        Assert.Equal({"TR-1 7550-5310 35.00"}, Žurnāls())
        ' The supplier is added and stored with the purchase, which has type 9.
        Assert.Equal("SIA Grāmatas", DAL.SelectScalar("tests", "SELECT p.Name FROM Hrono h INNER JOIN Personal p ON h.PersonalID = p.PersonalID WHERE h.Tips = 9"))
    End Sub

    <Fact>
    Public Sub Sistema1InvoicesOfTheCompanyArePostedAndAnotherCompanysFileIsRefused()
        ' The company's VAT number. The file's Enterprise RegNr is compared with it to accept or
        ' refuse the file.
        DatuIevade.SetAtslega("PVN", "LV40000000001")
        ' Eight accounts: net and VAT pairs for the 21% and zero-VAT cases.
        Iestatīt(Formas.frmDatuImportsNoSistema01Uzstadijumi, "2310", "6110", "2310", "5721", "2310", "6120", "2310", "5721")
        ' Two invoices for the given enterprise number. 101 is a 21% sale: 80.00 + 16.80 = 96.80.
        ' 102 is an export at 0%.
        Dim saturs = Function(uzņēmums As String) "<CellaPPRExport Version=""1""><Enterprise><RegNr>" & uzņēmums & "</RegNr><Name>SIA Testa uzņēmums</Name></Enterprise>" &
            "<PPR><Series>CE</Series><Nr>101</Nr><Date>2024-03-11</Date><CustomerName>SIA Pircējs</CustomerName><CustomerRegNr>40000000002</CustomerRegNr><TransactionType>Pārdošana</TransactionType>" &
            "<ArrivalPlace>Rīga</ArrivalPlace><Amount>80.00</Amount><TotalAmount>96.80</TotalAmount><DueDate>2024-03-25</DueDate><VAT><Rate>21</Rate><VAT_Text>16.80</VAT_Text></VAT></PPR>" &
            "<PPR><Series>CE</Series><Nr>102</Nr><Date>2024-03-12</Date><CustomerName>SIA Ārzemes</CustomerName><CustomerRegNr>EE100000001</CustomerRegNr><TransactionType>Eksports</TransactionType>" &
            "<ArrivalPlace>Tallina</ArrivalPlace><Amount>40.00</Amount><TotalAmount>40.00</TotalAmount><DueDate>2024-03-26</DueDate><VAT><Rate>0</Rate><VAT_Text>0</VAT_Text></VAT></PPR></CellaPPRExport>"
        Fails("sis1.xml", saturs("LV40000000001"))
        Dim f = Atvērt(Formas.frmDatuImportsNoSis01)
        f.Button1.PerformClick()
        ' One row per PPR element.
        Assert.Equal(2, f.Dgv.Rows.Count)
        f.Button2.PerformClick()
        Assert.Equal("Visi 2 rēķini saglabāti!", Zinas.Teksti.Last())
        ' 101 posts 80.00 net on 6110 and 16.80 VAT. 102 posts 40.00 on 6120 and still writes a
        ' VAT line of 0.00.
        Assert.Equal({"101 2310-6110 80.00", "101 2310-5721 16.80", "102 2310-6120 40.00", "102 2310-5721 0.00"}, Žurnāls())

        ' The same content under another company's number.
        Fails("cits.xml", saturs("LV40000000009"))
        f.Button1.PerformClick()
        Assert.Contains(Zinas.Teksti, Function(t) t.StartsWith("Izvēlētā importa failā nav atbilstošs klienta rreģ.Nr. LV40000000009"))
        ' Rows of the accepted file are cleared when the next one is refused.
        Assert.Equal(0, f.Dgv.Rows.Count)
    End Sub

    ''' <summary>A flat invoice list of Sistēma nr.2 (and Horizon) with one invoice.</summary>
    Private Shared Function Saraksts(nr As String, eu As String, neto As String, pvn As String) As String
        ' The amount fields name the VAT case: net_eu for an EU supply, net_21 with vat_21 for the
        ' 21% rate. The other amount fields are fixed at 0.
        Return "<Rekini><Rekins><dat>2024-03-13</dat><id_num>40000000002</id_num><vat_num>LV40000000002</vat_num><company>Pircējs</company><comp_type>SIA</comp_type>" &
            "<legal_addr>Rīga</legal_addr><num>" & nr & "</num><must_pay>2024-03-27</must_pay><services>Pakalpojumi</services><descript>Marts</descript><comment>-</comment>" &
            "<net_t1ex1>0</net_t1ex1><net_penalt>0</net_penalt><net_eu>" & eu & "</net_eu><net_21>" & neto & "</net_21><vat_21>" & pvn & "</vat_21><sum_bc>0</sum_bc></Rekins></Rekini>"
    End Function

    <Fact>
    Public Sub Sistema2InvoiceIsPostedOnTheAccountsOfItsVatRateFromDecimalDotsInTheUsersCulture()
        ' XML writes a dot, whatever the culture of the program that reads it.
        InTheUsersCulture(
            Sub()
                ' Ten accounts for this window's rate cases.
                Iestatīt(Formas.frmDatuImportsNoSistema02Uzstadijumi, "2310", "6110", "2310", "5721", "2310", "6120", "2310", "5721", "2310", "6120")
                ' 80.50 net and 16.91 VAT, written with dots.
                Fails("sis2.xml", Saraksts("S2-1", "0", "80.50", "16.91"))
                Dim f = Atvērt(Formas.frmDatuImportsNoSis02)
                f.Button1.PerformClick()
                f.Button2.PerformClick()
                ' Both amounts keep their cents, so the dot was read as a decimal separator.
                Assert.Equal({"S2-1 2310-6110 80.50", "S2-1 2310-5721 16.91"}, Žurnāls())
                ' Matched to the existing customer by its registration or VAT number.
                Assert.Equal(Klients, Skaits("SELECT PersonalID FROM Hrono WHERE Docnr = 'S2-1'"))
            End Sub)
    End Sub

    <Fact>
    Public Sub HorizonInvoiceListPostsAnEuSupplyWithItsZeroVatLine()
        ' The same settings window and accounts serve the Horizon import.
        Iestatīt(Formas.frmDatuImportsNoSistema02Uzstadijumi, "2310", "6110", "2310", "5721", "2310", "6120", "2310", "5721", "2310", "6120")
        ' Only net_eu is set: 75.00 with no VAT.
        Fails("horizon.xml", Saraksts("H-1", "75.00", "0", "0"))
        Dim f = Atvērt(Formas.frmDatuImportsNoHorizon)
        ' The caption tells this window apart from frmDatuImportsNoSis02, which reads the same
        ' list.
        Assert.Equal("Datu imports no Horizon/rēķinu saraksta", f.Text)
        f.Button1.PerformClick()
        f.Button2.PerformClick()
        ' The EU supply posts on the zero-VAT account 6120 and still writes a 0.00 VAT line.
        Assert.Equal({"H-1 2310-6120 75.00", "H-1 2310-5721 0.00"}, Žurnāls())
    End Sub

    <Fact>
    Public Sub ObratecInvoicesAreReadFromTheServiceAndARefusalIsShown()
        ' Listening on port 0 lets the system choose a free port. The listener is stopped at once
        ' so that the local server can bind that port.
        Dim zonde As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        zonde.Start()
        Dim ports = CType(zonde.LocalEndpoint, Net.IPEndPoint).Port
        zonde.Stop()
        ' The folder the local server answers from.
        Dim dati = IO.Path.Combine(Mape, "Services")
        IO.Directory.CreateDirectory(dati)
        ' Two invoices. OB-1, updated 18 March, has 200.00 excl. and 242.00 incl. VAT. OB-0,
        ' updated 10 February, falls before the chosen start date of 1 March.
        IO.File.WriteAllText(IO.Path.Combine(dati, "SalesInvoices.json"),
            "[{""ID"":1,""Number"":""OB-1"",""CurrencyCode"":""EUR"",""ShipmentStartDate"":""2024-03-18"",""PaymentDueDate"":""2024-04-01"",""Updated"":""2024-03-18T10:00:00""," &
            """Customer"":{""Code"":""K1"",""Name"":""SIA Pircējs"",""RegistrationNo"":""40000000002"",""VATRegistrationNo"":""LV40000000002""}," &
            """Total"":{""total_excl_vat"":200.0,""total_incl_vat"":242.0,""currency"":""EUR""}}," &
            " {""ID"":2,""Number"":""OB-0"",""CurrencyCode"":""EUR"",""Updated"":""2024-02-10T10:00:00"",""Customer"":{""Name"":""SIA Vecs""},""Total"":{""total_excl_vat"":1.0,""total_incl_vat"":1.0}}]")
        ' Started on the chosen port, with the folder whose JSON file it returns.
        Dim serviss As New LocalServices.LocalServer(ports, dati)
        serviss.Start()
        ' Kept so the Finally block can restore the current directory for the tests that follow.
        Dim iepriekš = Environment.CurrentDirectory
        ' The client keeps its last answer in the folder "c:/datubaze/log" it makes, here relative to
        ' the test's folder.
        Environment.CurrentDirectory = Mape
        Try
            Dim f = Atvērt(Formas.frmDatuImportsNoObratec)
            ' The window talks to the local server instead of the public service.
            f.txtAdrese.Text = "http://127.0.0.1:" & ports & "/api"
            f.txtKods.Text = "zalktis"
            f.txtAtslega.Text = "atslega"
            ' Accounts for the net and VAT postings.
            f.txtDebets.Text = "2310" : f.txtKredits.Text = "6110" : f.txtPVNDebets.Text = "2310" : f.txtPVNKredits.Text = "5721"
            f.DateTimePicker1.Value = New Date(2024, 3, 1)
            f.Button1.PerformClick()
            ' Only OB-1 is after the start date.
            Assert.Equal(1, f.Dgv.Rows.Count)
            f.Button2.PerformClick()
            Assert.Equal("Visi 1 rēķini saglabāti!", Zinas.Teksti.Last())
            ' 242.00 − 200.00 = 42.00 VAT, posted on 2310-5721 beside the 200.00 net.
            Assert.Equal({"OB-1 2310-6110 200.00", "OB-1 2310-5721 42.00"}, Žurnāls())
            ' Matched to the existing customer by its registration or VAT number.
            Assert.Equal(Klients, Skaits("SELECT PersonalID FROM Hrono WHERE Docnr = 'OB-1'"))
            ' The key typed into the window is stored as a setting when invoices are read.
            Assert.Equal("atslega", DatuIegūšana.GetAtslega("Obratec-klientaatslega"))

            ' With no key, the read is refused before any request. The message joins the window's
            ' heading and the reason with a CR-LF.
            f.txtAtslega.Text = ""
            f.Button1.PerformClick()
            Assert.Equal("Obratec rēķinus nolasīt neizdevās!" & vbCrLf & "Nav klienta koda vai atslēgas.", Zinas.Teksti.Last())
        Finally
            ' Restored even when an assertion fails, and the server stopped, so neither outlives
            ' the test.
            Environment.CurrentDirectory = iepriekš
            serviss.Stop()
        End Try
    End Sub

End Class
