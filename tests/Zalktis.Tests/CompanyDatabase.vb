''' <summary>
''' A fresh company database for each test: made from the shipped schema script with the README's
''' command (sqlite3 file.zal &lt; Zalktis/Data/Zalktis.sql) and opened the way the program
''' opens one (DAL.OpenAccessDBConnection on the shared DBcnn).
''' </summary>
Public MustInherit Class CompanyDatabase
    Implements IDisposable

    Protected ReadOnly DataFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "zalktis-" & Guid.NewGuid().ToString("N") & ".zal")

    Protected Sub New()
        RunSqlite(DataFile, IO.File.ReadAllText(RepositoryFile("Zalktis/Data/Zalktis.sql")))
        ' The program-wide state starts as the program's own does (no user, no currency), whatever
        ' an earlier test set in it.
        Sistēmdati = New Datins
        Sistēmdati.DBrežīms = ZalktisDBType.AccessDB
        Assert.True(DAL.OpenAccessDBConnection("tests", DataFile))
    End Sub

    ''' <summary>
    ''' Shows the program's main window, in which the windows open as its menus open them. Its start
    ''' shows the database list (frmSplash), which closes the connection: the list is closed and the
    ''' company database opened again, as a user opens one. The code database (kodi.vdb6) that lies
    ''' next to the program is here the one next to the tests.
    ''' </summary>
    Protected Sub OpenMainWindow()
        Global.Zalktis.My.MyProject.Forms.frmMain.Show()
        Application.DoEvents()
        For Each splash In Application.OpenForms.OfType(Of frmSplash)().ToList()
            splash.Close()
        Next
        Assert.True(DAL.OpenAccessDBConnection("tests", DataFile))
        Globals.ConnectienStringForCode = Globals.ConnectienStringForCode.Substring(0, Globals.ConnectienStringForCode.IndexOf("Data Source =") + 13) &
            IO.Path.Combine(IO.Path.GetDirectoryName(GetType(CompanyDatabase).Assembly.Location), "kodi.vdb6")
    End Sub

    ''' <summary>The texts of the newest preview window's pages (frmpirmsdruka, the section reports' preview).</summary>
    Protected Shared Function PreviewTexts() As List(Of String)
        Return Application.OpenForms.OfType(Of frmpirmsdruka)().Last().Viewer1.Document.Pages.
            SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)()).Select(Function(t) t.Text).ToList()
    End Function

    ''' <summary>The texts of the newest FastReport preview window's pages (frmfr_pirmsdruka).</summary>
    Protected Shared Function FastReportPreviewTexts() As List(Of String)
        Dim preview = Application.OpenForms.OfType(Of frmfr_pirmsdruka)().Last().PreviewControl1
        Dim pages = preview.GetType().GetField("pages", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(preview)
        Dim texts As New List(Of String)
        For Each page In CType(pages, IEnumerable)
            For Each item In CType(page.GetType().GetField("Items").GetValue(page), IEnumerable)
                texts.Add(CStr(item.GetType().GetField("Text").GetValue(item)))
            Next
        Next
        Return texts
    End Function

    ''' <summary>Runs work in the users' culture, which start.sh gives the program (LANG=lv_LV.UTF-8).</summary>
    Protected Shared Sub InTheUsersCulture(work As Action)
        Dim kultūra = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("lv-LV")
        Try
            work()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = kultūra
        End Try
    End Sub

    Friend Shared Function RepositoryFile(relativePath As String) As String
        Dim folder = New IO.FileInfo(GetType(CompanyDatabase).Assembly.Location).Directory
        While Not IO.File.Exists(IO.Path.Combine(folder.FullName, relativePath))
            folder = folder.Parent
        End While
        Return IO.Path.Combine(folder.FullName, relativePath)
    End Function

    Friend Shared Sub RunSqlite(file As String, script As String)
        Dim start As New ProcessStartInfo("sqlite3", """" & file & """") With {.UseShellExecute = False, .RedirectStandardInput = True}
        Using p = Process.Start(start)
            p.StandardInput.Write(script)
            p.StandardInput.Close()
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    ''' <summary>
    ''' Runs work as the program runs: in an application domain that no test runner entered, so
    ''' My.Application.Info is Zalktis's own (its version, its folder). The work opens DataFile
    ''' there with OpenProgramDatabase and hands values back through SetData.
    ''' </summary>
    Protected Function RunAsProgram(work As CrossAppDomainDelegate) As AppDomain
        Dim bin = IO.Path.GetDirectoryName(GetType(CompanyDatabase).Assembly.Location)
        Dim domain = AppDomain.CreateDomain("Zalktis", Nothing, New AppDomainSetup With {.ApplicationBase = bin})
        domain.SetData("DataFile", DataFile)
        domain.DoCallBack(work)
        Return domain
    End Function

    Protected Shared Sub OpenProgramDatabase()
        Sistēmdati.DBrežīms = ZalktisDBType.AccessDB
        DAL.OpenAccessDBConnection("tests", CStr(AppDomain.CurrentDomain.GetData("DataFile")))
    End Sub

    ''' <summary>A journal entry: a Hrono row with one Hronokont line, as the program writes them.</summary>
    Protected Shared Sub AddEntry(datums As Date, debets As String, kredits As String, summa As Decimal, Optional valuta As String = "EUR", Optional personalID As Integer = 1)
        Using cmd = DBcnn.CreateCommand()
            cmd.CommandText = "INSERT INTO Hrono (Kontets, Tips, Datums, DocName, Docnr, PersonalID, Valutaskods, Pamatojums, Fadr, Kadr, GadaID, SagDatums, ProjektsID) " &
                              "VALUES (1, 0, ?, 'Rēķins', '1', ?, ?, '', '', '', 1, ?, -1)"
            cmd.Parameters.AddWithValue("@Datums", datums)
            cmd.Parameters.AddWithValue("@PersonalID", personalID)
            cmd.Parameters.AddWithValue("@Valuta", valuta)
            cmd.Parameters.AddWithValue("@SagDatums", datums)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.CommandText = "INSERT INTO Hronokont (HronoID, DKonts, Ddaudzums, KKonts, PreceID, SummaLVL, Summa, [Text], Tips, Rezerve1, Rezerve2, Rezerve3, Cena, PVN, Partija, AkcizeMarka) " &
                              "SELECT @@IDENTITY, ?, 0, ?, '', ?, ?, '', 0, '', '', '', 0, '', '', ''"
            cmd.Parameters.AddWithValue("@DKonts", debets)
            cmd.Parameters.AddWithValue("@KKonts", kredits)
            cmd.Parameters.AddWithValue("@SummaLVL", summa)
            cmd.Parameters.AddWithValue("@Summa", summa)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DBcnn.Close()
        IO.File.Delete(DataFile)
    End Sub

End Class
