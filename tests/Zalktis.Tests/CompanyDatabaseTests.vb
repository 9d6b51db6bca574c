''' <summary>The program's data code on a company database made from the shipped script.</summary>
<Collection("Database")>
Public Class CompanyDatabaseTests
    Inherits CompanyDatabase

    ''' <summary>
    ''' UpdateDatabase runs inside the domain that RunAsProgram creates. It opens DataFile there and
    ''' stores DBupdate's result under "DBupdate", which the caller reads back with GetData. It then
    ''' closes the connection it opened in that domain.
    ''' </summary>
    Private Shared Sub UpdateDatabase()
        OpenProgramDatabase()
        AppDomain.CurrentDomain.SetData("DBupdate", Apkope.DBupdate())
        DBcnn.Close()
    End Sub

    <Fact>
    Public Sub ShippedScriptGivesADatabaseApkopeAccepts()
        ' DBkontrole checks the connection the base constructor opened. The update then runs in
        ' the program's domain, and the version key is read afterwards on this connection, so it
        ' shows what the update left in the file.
        Assert.True(Apkope.DBkontrole())
        Assert.True(RunAsProgram(AddressOf UpdateDatabase).GetData("DBupdate"))
        Assert.Equal("547", DatuIegūšana.GetAtslega("versija"))
        ' Keys are found whatever their letter case, as in Access.
        Assert.Equal("EUR", DatuIegūšana.GetAtslega("bilancesvaluta"))
    End Sub

    <Fact>
    Public Sub DBkontroleRefusesAFileWithoutTheCompanyTables()
        Dim other = DataFile & ".other"
        ' This file holds only an Atslega table, so the connection opens it, but it has none of
        ' the company tables.
        RunSqlite(other, "CREATE TABLE Atslega (Key TEXT, Value TEXT);")
        Assert.True(DAL.OpenAccessDBConnection("tests", other))
        Assert.False(Apkope.DBkontrole())
        ' The shared DBcnn now points at this other file, so it is closed before that file is
        ' deleted.
        DBcnn.Close()
        IO.File.Delete(other)
    End Sub

    <Fact>
    Public Sub DBupdateBringsAnOlderDatabaseToVersion547()
        ' The row is added before Sknauda is dropped, so the update must re-add the column for an
        ' existing row; the row reads 0 there afterwards. Setting versija to 544 makes the file
        ' look older, and the update must bring it to 547.
        DAL.CRUD("tests", "INSERT INTO Algassaraksts (Numurs, DDskaits, Komentari, AprMenesis, IzmMenesis, Sknauda) VALUES ('1', 21, '', #01/31/2025#, #02/05/2025#, 0)")
        Apkope.SQLizpilde("ALTER TABLE Algassaraksts DROP COLUMN Sknauda", "tests")
        DatuIevade.SetAtslega("versija", "544")

        Assert.True(RunAsProgram(AddressOf UpdateDatabase).GetData("DBupdate"))

        Assert.Equal("547", DatuIegūšana.GetAtslega("versija"))
        Assert.Equal(0, DAL.SelectScalar("tests", "SELECT Sknauda FROM Algassaraksts"))
        ' In LIKE, _ matches one character, so this counts log notes naming any 2025.2.54x
        ' version.
        Assert.Equal(2, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM Sistemzurnals WHERE Piezimes LIKE '%2025.2.54_%'")))
    End Sub

    <Fact>
    Public Sub DalReadsAndWritesThroughTheSharedConnection()
        ' OleDb binds by position: the names do not have to match the markers.
        Assert.Equal(1, DAL.CRUD("tests", "INSERT INTO Projekts (Kods, Nosaukums, Piezimes) VALUES (?, ?, ?)", {"@c", "@a", "@b"}, {"P1", "Māja", "x"}))
        ' The values bind by position, against the order of the names: @Piezimes gets "jauns" and
        ' @Kods gets "P1".
        Assert.Equal(1, DAL.CRUD("tests", "UPDATE Projekts SET Piezimes = @Piezimes WHERE Kods = @Kods", {"@Kods", "@Piezimes"}, {"jauns", "P1"}))
        Assert.Equal("jauns", DAL.SelectScalar("tests", "SELECT Piezimes FROM Projekts WHERE Kods = ?", {"@Kods"}, {"P1"}))

        Dim dt = DAL.GetDataTable("tests", "SELECT ProjektsID, Nosaukums FROM Projekts")
        Assert.Equal(GetType(Integer), dt.Columns("ProjektsID").DataType)
        Assert.Equal("Māja", dt.Rows(0)("Nosaukums"))
    End Sub

    <Fact>
    Public Sub SaldoaprSumsTheEntriesWithinItsDateBounds()
        ' With these entries, DTA is 0.1 + 0.2 = 0.3. The 5 at 17:00 on the end day falls after
        ' the 16:00 bound, and the 100 at 10:00 falls before the start.
        AddEntry(New Date(2024, 1, 10, 10, 0, 0), "2310", "6110", 100D)
        AddEntry(New Date(2024, 1, 10, 15, 0, 0), "2310", "6110", 0.1D)
        AddEntry(New Date(2024, 1, 31, 15, 0, 0), "2310", "6110", 0.2D)
        AddEntry(New Date(2024, 1, 31, 17, 0, 0), "2310", "6110", 5D)
        AddEntry(New Date(2024, 1, 20, 15, 0, 0), "2311", "6110", 7D, "USD")
        Dim sakums = New Date(2024, 1, 10)
        Dim beigas = New Date(2024, 1, 31)

        ' S: before 14:00 of the start day; A: from 14:00 of the start day to 16:00 of the end day;
        ' B: everything before 16:00 of the end day.
        Assert.Equal(100D, DatuIegūšana.Saldoapr("DTS", "2310", sakums, beigas, "Ls", -1))
        Assert.Equal(0.3D, DatuIegūšana.Saldoapr("DTA", "2310", sakums, beigas, "Ls", -1))
        Assert.Equal(100.3D, DatuIegūšana.Saldoapr("DTB", "2310", sakums, beigas, "Ls", -1))
        ' 2310 is only ever debited here, so its credit side is 0.
        Assert.Equal(0D, DatuIegūšana.Saldoapr("KTB", "2310", sakums, beigas, "Ls", -1))
        ' L matches the account as a prefix; another currency sums Summa of that currency only.
        Assert.Equal(107.3D, DatuIegūšana.Saldoapr("DLB", "231", sakums, beigas, "Ls", 1))
        ' The "Ls" sum above is 100.3 + 7 = 107.3 and counts the USD entry; the USD sum takes only
        ' its 7.
        Assert.Equal(7D, DatuIegūšana.Saldoapr("DLB", "231", sakums, beigas, "USD", 1))
        ' -107.1 is the credits 100 + 0.1 + 7, a credit balance, which leaves out both entries of
        ' 31 January.
        Assert.Equal(-107.1D, DatuIegūšana.Saldo("6110", beigas, -1))
    End Sub

    <Fact>
    Public Sub LoginDataAddsTheFirstAdministratorUnderItsNewID()
        Dim hash = Zalktis_Citi.SHA.GenerateSHA256String("Parole1")
        Dim id = LoginData.AddFirstAdminLietotajs("anna@example.lv", "Anna", "Bērziņa", hash)

        Assert.True(id > 0)
        Assert.Equal(id, CInt(DAL.SelectScalar("tests", "SELECT LietotajsID FROM LietotajsHistory")))
        ' Once one administrator exists, a second call returns -1 instead of an ID.
        Assert.Equal(-1, LoginData.AddFirstAdminLietotajs("cits@example.lv", "Cits", "Admins", hash))
        Assert.True(LoginData.CheckPSW(id, "Parole1"))
        ' The check is case-sensitive: "parole1" fails against the hash of "Parole1".
        Assert.False(LoginData.CheckPSW(id, "parole1"))
    End Sub

    <Fact>
    Public Sub ZdbCopiesTheCompanyDatabaseIntoANewVistaDBFileThatDalWorksOn()
        Dim vdb = DataFile & ".vdb6"
        ' The steps run in order: make the empty VistaDB file, update its schema, then copy every
        ' table from DataFile into it.
        Assert.True(Zalktis_ZDB.CreateVDB(vdb))
        Assert.True(Zalktis_ZDB.UpdateVDBwRelax(vdb))
        Assert.True(Zalktis_ZDB.ExportAllTablesFromAccessToVistaDB(DataFile, vdb))
        Sistēmdati.DBrežīms = ZalktisDBType.VistaDB
        Sistēmdati.DBVistaDBcnn = "Data Source = '" & vdb & "'; Open Mode = SingleProcessReadWrite;"
        ' Finally sets the mode back to Access, so a failed assert leaves later DAL calls on
        ' Access.
        Try
            ' After the copy, the key appears as "VERSIJA", in the columns Keyy and Valuee.
            Assert.Equal("547", DAL.SelectScalar("tests", "SELECT Valuee FROM Atslega WHERE Keyy = @Keyy", {"@Keyy"}, {"VERSIJA"}))
            Assert.Equal(1, DAL.CRUD("tests", "UPDATE Account SET Nosaukums = @Nosaukums WHERE Konts = @Konts", {"@Nosaukums", "@Konts"}, {"Plāns", "0"}))
            Dim konti = DAL.GetDataTable("tests", "SELECT AccountID, Nosaukums FROM Account")
            Assert.Equal(GetType(Integer), konti.Columns("AccountID").DataType)
            Assert.Equal("Plāns", konti.Rows(0)("Nosaukums"))
        Finally
            Sistēmdati.DBrežīms = ZalktisDBType.AccessDB
        End Try
        Assert.True(Zalktis_ZDB.PackVistaDB(vdb, "tests"))
        IO.File.Delete(vdb)
    End Sub

    Private Shared Sub ReadCodeDatabase()
        ' This runs in the program's domain, whose ApplicationBase is the test folder. The unit
        ' code found for 'gab.' is handed back under "Units".
        AppDomain.CurrentDomain.SetData("Units", DBVistaDB.GetDTFromDBCode("tests", "SELECT UneceCode FROM Units WHERE MervienibaLV = 'gab.'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub CodeDatabaseLiesNextToTheProgram()
        Assert.Equal("C62", RunAsProgram(AddressOf ReadCodeDatabase).GetData("Units"))
    End Sub

End Class
