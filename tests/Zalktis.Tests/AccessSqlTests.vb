''' <summary>
''' The Access SQL forms the program sends, run through its own data code (DAL, Apkope.SQLizpilde)
''' on a company database: each group fails when the stand-in stops translating one of them.
''' </summary>
<Collection("Database")>
Public Class AccessSqlTests
    Inherits CompanyDatabase

    Private Shared Function Scalar(sql As String) As Object
        Return DAL.SelectScalar("tests", sql)
    End Function

    <Fact>
    Public Sub DateLiteralsAndDateParametersCompareInTimeOrder()
        AddEntry(New Date(2024, 1, 31, 15, 0, 0), "2310", "6110", 1D)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE Datums = #01/31/2024 03:00:00 PM#")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE Datums > #2024-01-31# AND Datums < #01/31/2024 23:59:59 PM#")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE Datums <= #01/31/2024 11:59:59 PM# AND Datums >= #01/31/2024 00:00:00 AM#")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE Datums < #1/31/2024 2:59 PM#")))
        Assert.Equal(1, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM Hrono WHERE Datums BETWEEN ? AND ?", {"@No", "@Lidz"}, {New Date(2024, 1, 31), New Date(2024, 1, 31, 15, 0, 0)})))
        Assert.Equal(New Date(2024, 1, 31, 15, 0, 0), Scalar("SELECT Datums FROM Hrono"))
    End Sub

    <Fact>
    Public Sub DateFunctionsReadTheStoredDates()
        AddEntry(New Date(2024, 1, 31, 15, 0, 0), "2310", "6110", 1D)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE YEAR(Datums) = '2024' AND MONTH(Datums) = 1 AND DAY(Datums) = 31")))
        Assert.Equal(1, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM Hrono WHERE YEAR(Datums) = ?", {"@Gads"}, {"2024"})))
        Assert.Equal("01/31/2024", Scalar("SELECT FORMAT(Datums, ""MM\/DD\/YYYY"") FROM Hrono"))
        Assert.Equal("202401|31012024|20240131|15:00", Scalar("SELECT FORMAT(Datums, 'YYYYMM') & '|' & FORMAT(Datums,'DDMMYYYY') & '|' & format(Datums,'yyyyMMdd') & '|' & FORMAT(Datums, 'hh:mm') FROM Hrono"))
    End Sub

    <Fact>
    Public Sub ParametersTakeTheirValuesByPosition()
        DAL.CRUD("tests", "INSERT INTO Projekts (Kods, Nosaukums, Piezimes) VALUES (@c, @b, @a)", {"@a", "@b", "@c"}, {"K1", "Nosaukums", "P"})
        Assert.Equal("P", Scalar("SELECT Piezimes FROM Projekts WHERE Kods = 'K1'"))
        ' A name used twice in the text takes one value.
        Assert.Equal(1, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM Projekts WHERE Kods = @k OR Nosaukums = @k", {"@k"}, {"K1"})))
    End Sub

    <Fact>
    Public Sub AccessFunctionsGiveAccessResults()
        Assert.Equal("jā", Scalar("SELECT IIF(2 > 1, 'jā', 'nē')"))
        Assert.Equal(13D, Scalar("SELECT Val('12abc') + 1"))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Atslega WHERE VAL(Value) > 500")))
        Assert.Equal(2.5D, Scalar("SELECT CCur(2.5) + CDbl('0')"))
        Assert.Equal(3D, Scalar("SELECT InStr('abcd', 'c')"))
        Assert.Equal(7D, Scalar("SELECT Len('versija')"))
        ' Access rounds half to even.
        Assert.Equal("2|4|1.3", Scalar("SELECT ROUND(2.5) & '|' & ROUND(3.5) & '|' & ROUND(1.26, 1)"))
    End Sub

    <Fact>
    Public Sub TextJoinsAndComparesAsInAccess()
        For Each vards In {"Bērzs", "apple", "Ābols"}
            DAL.CRUD("tests", "INSERT INTO Projekts (Kods, Nosaukums, Piezimes) VALUES (?, ?, '')", {"@Kods", "@Nosaukums"}, {vards, "SIA " & vards})
        Next
        Assert.Equal("SIA Ābols (Ābols)", Scalar("SELECT Nosaukums + ' (' + Kods + ')' FROM Projekts WHERE Kods = 'ābols'"))
        Assert.Equal("Ābols-", Scalar("SELECT Kods & '-' FROM Projekts WHERE Nosaukums LIKE '%ĀBO%'"))
        Dim dt = DAL.GetDataTable("tests", "SELECT Kods FROM Projekts ORDER BY Kods")
        Assert.Equal({"Ābols", "apple", "Bērzs"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Kods"))).ToArray())
    End Sub

    <Fact>
    Public Sub TopAndUnionAllSelectAsInAccess()
        AddEntry(New Date(2024, 1, 1), "2310", "6110", 0.1D)
        AddEntry(New Date(2024, 1, 2), "2310", "6110", 0.2D)
        AddEntry(New Date(2024, 1, 3), "2310", "6110", 0.3D)
        Assert.Equal(2, DAL.GetDataTable("tests", "SELECT TOP 2 HronoID FROM Hrono ORDER BY HronoID").Rows.Count)
        Assert.Equal(0.3D, Scalar("SELECT Summa FROM Hronokont WHERE HronoID IN (SELECT TOP 1 HronoID FROM Hrono ORDER BY Datums DESC)"))

        Dim dt = DAL.GetDataTable("tests", "SELECT 0 AS Suma FROM Hrono WHERE HronoID = 1 UNION ALL SELECT SUM(SummaLVL) AS Suma FROM Hronokont")
        Assert.Equal(GetType(Decimal), dt.Columns("Suma").DataType)
        Assert.Equal(0.6D, dt.Rows(1)("Suma"))
    End Sub

    <Fact>
    Public Sub InsertsGiveTheirIdentityAndJoinsNameSharedColumnsByTable()
        AddEntry(New Date(2024, 1, 1), "2310", "6110", 1D)
        DAL.CRUD("tests", "INSERT INTO Projekts (Kods, Nosaukums, Piezimes) VALUES ('P1', 'P', '')")
        DAL.CRUD("tests", "INSERT INTO Projekts (Kods, Nosaukums, Piezimes) VALUES ('P2', 'P', '')")
        Assert.Equal(2, CInt(Scalar("SELECT @@IDENTITY")))

        Dim dt = DAL.GetDataTable("tests", "SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID")
        Assert.Equal(1, dt.Rows(0)("Hrono.HronoID"))
        Assert.Equal(1, dt.Rows(0)("Hronokont.HronoID"))
        Assert.Equal(0, dt.Rows(0)("Hronokont.Tips"))
        Assert.Equal(1, dt.Rows(0)("Kontets"))
    End Sub

    <Fact>
    Public Sub DataDefinitionRunsAsTheUpgradesWriteIt()
        For Each komanda In {"CREATE TABLE Jauna (JaunaID COUNTER)", "CREATE UNIQUE INDEX JaunaIDIndex ON Jauna (JaunaID) WITH PRIMARY",
                         "ALTER TABLE Jauna ADD COLUMN Nosaukums TEXT(5) NOT NULL", "ALTER TABLE Jauna ADD COLUMN Summa CURRENCY NOT NULL",
                         "ALTER TABLE Jauna ADD COLUMN Datums Date NOT NULL", "ALTER TABLE Jauna ADD COLUMN Ir YESNO", "ALTER TABLE Jauna ADD COLUMN Piezimes MEMO",
                         "INSERT INTO Jauna (Nosaukums, Summa, Datums, Ir, Piezimes) VALUES ('Ābols', 1.25, #02/29/2024#, True, '007')",
                         "ALTER TABLE Jauna ADD COLUMN Skaits INTEGER NOT NULL", "UPDATE Jauna SET Skaits = 0",
                         "ALTER TABLE Jauna ALTER COLUMN Nosaukums TEXT(100) NOT NULL", "ALTER TABLE Jauna DROP COLUMN Ir",
                         "DROP INDEX JaunaIDIndex ON Jauna", "ALTER TABLE Jauna DROP CONSTRAINT JaunaRelacija"}
            Apkope.SQLizpilde(komanda, "tests")
        Next
        Dim row = DAL.GetDataTable("tests", "SELECT * FROM Jauna WHERE Nosaukums = 'ĀBOLS'").Rows(0)
        Assert.Equal({"JaunaID", "Nosaukums", "Summa", "Datums", "Piezimes", "Skaits"}, row.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
        Assert.Equal({CObj(1), "Ābols", 1.25D, New Date(2024, 2, 29), "007", 0}, row.ItemArray)
        Assert.Equal(1, Apkope.SQLizpilde("INSERT INTO Jauna (Nosaukums, Summa, Datums, Piezimes, Skaits) VALUES ('Bērzs', 0, #03/01/2024#, '', 0)", "tests"))
        Assert.Equal(2, CInt(Scalar("SELECT @@IDENTITY")))
    End Sub

    <Fact>
    Public Sub TransactionsCommitOrRollBack()
        Apkope.SQLizpilde("BEGIN TRANSACTION", "tests")
        DatuIevade.SetAtslega("Company", "SIA Atcelts")
        Apkope.SQLizpilde("ROLLBACK TRANSACTION", "tests")
        Assert.Equal("", DatuIegūšana.GetAtslega("Company"))
        Apkope.SQLizpilde("BEGIN TRANSACTION", "tests")
        DatuIevade.SetAtslega("Company", "SIA Paliek")
        Apkope.SQLizpilde("COMMIT TRANSACTION", "tests")
        Assert.Equal("SIA Paliek", DatuIegūšana.GetAtslega("Company"))
    End Sub

End Class
