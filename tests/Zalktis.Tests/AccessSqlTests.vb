''' <summary>
''' The Access SQL forms the program sends, run on a company database through OleDb commands on
''' the shared DBcnn as the program runs them: each group fails when the stand-in stops
''' translating one of them (with an exception, where DAL would open its error window).
''' </summary>
<Collection("Database")>
Public Class AccessSqlTests
    Inherits CompanyDatabase

    Private Shared Function Scalar(sql As String, ParamArray values As Object()) As Object
        Using cmd = DBcnn.CreateCommand()
            cmd.CommandText = sql
            For Each v In values
                cmd.Parameters.AddWithValue("@p", v)
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Binds values as Scalar does and returns ExecuteNonQuery's count of affected rows, which the
    ''' data definition test checks for an insert (1).
    ''' </summary>
    Private Shared Function Run(sql As String, ParamArray values As Object()) As Integer
        Using cmd = DBcnn.CreateCommand()
            cmd.CommandText = sql
            For Each v In values
                cmd.Parameters.AddWithValue("@p", v)
            Next
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>The rows as a DataTable is filled from them: names, field types and values.</summary>
    Private Shared Function Query(sql As String) As DataTable
        ' Columns take the reader's field types instead of types inferred from the values, so a
        ' test can assert the type a UNION gives a column.
        Dim dt As New DataTable
        Using cmd = DBcnn.CreateCommand()
            cmd.CommandText = sql
            Using r = cmd.ExecuteReader()
                For i = 0 To r.FieldCount - 1
                    dt.Columns.Add(r.GetName(i), r.GetFieldType(i))
                Next
                While r.Read()
                    Dim values(r.FieldCount - 1) As Object
                    ' GetValues fills the array in column order, DBNull included, matching the
                    ' columns added above.
                    r.GetValues(values)
                    dt.Rows.Add(values)
                End While
            End Using
        End Using
        Return dt
    End Function

    <Fact>
    Public Sub DateLiteralsAndDateParametersCompareInTimeOrder()
        ' One entry stamped at 15:00. Each count below is 1 when the bounds enclose that time and
        ' 0 when they do not.
        AddEntry(New Date(2024, 1, 31, 15, 0, 0), "2310", "6110", 1D)
        ' The literal is month first with a 12-hour clock, so 03:00:00 PM equals the stored 15:00.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE Datums = #01/31/2024 03:00:00 PM#")))
        ' Mixed forms: an ISO date (its midnight) as the lower bound and a 24-hour time with a PM
        ' suffix as the upper; 15:00 lies between them.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE Datums > #2024-01-31# AND Datums < #01/31/2024 23:59:59 PM#")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE Datums <= #01/31/2024 11:59:59 PM# AND Datums >= #01/31/2024 00:00:00 AM#")))
        ' 2:59 PM is one minute before the entry, so strict less-than counts nothing.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE Datums < #1/31/2024 2:59 PM#")))
        ' BETWEEN includes both ends: the upper parameter equals the stored time exactly.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE Datums BETWEEN ? AND ?", New Date(2024, 1, 31), New Date(2024, 1, 31, 15, 0, 0))))
        Assert.Equal(New Date(2024, 1, 31, 15, 0, 0), Scalar("SELECT Datums FROM Hrono"))
    End Sub

    <Fact>
    Public Sub DateFunctionsReadTheStoredDates()
        AddEntry(New Date(2024, 1, 31, 15, 0, 0), "2310", "6110", 1D)
        ' YEAR is compared with the text '2024' and still matches, so the number and the text
        ' compare as equal.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE YEAR(Datums) = '2024' AND MONTH(Datums) = 1 AND DAY(Datums) = 31")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Hrono WHERE YEAR(Datums) = ?", "2024")))
        ' The backslash makes the slash print as it stands rather than as the date separator.
        Assert.Equal("01/31/2024", Scalar("SELECT FORMAT(Datums, ""MM\/DD\/YYYY"") FROM Hrono"))
        ' Function names and format tokens are not case-sensitive here: format with yyyyMMdd gives
        ' the same digits as upper case, and hh gives the 24-hour 15, not 03.
        Assert.Equal("202401|31012024|20240131|15:00", Scalar("SELECT FORMAT(Datums, 'YYYYMM') & '|' & FORMAT(Datums,'DDMMYYYY') & '|' & format(Datums,'yyyyMMdd') & '|' & FORMAT(Datums, 'hh:mm') FROM Hrono"))
    End Sub

    <Fact>
    Public Sub ParametersTakeTheirValuesByPosition()
        ' Values go in by position: @c takes the first, ? the second, @a the third, so Piezimes
        ' gets P although no name matches.
        Run("INSERT INTO Projekts (Kods, Nosaukums, Piezimes) VALUES (@c, ?, @a)", "K1", "Nosaukums", "P")
        Assert.Equal("P", Scalar("SELECT Piezimes FROM Projekts WHERE Kods = 'K1'"))
        ' A name used twice in the text takes one value; True is Access's -1.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Projekts WHERE Kods = @k OR Nosaukums = @k", "K1")))
        ' The sum comes back as Decimal -1.
        Assert.Equal(-1D, Scalar("SELECT ? + 0", True))
    End Sub

    <Fact>
    Public Sub AccessFunctionsGiveAccessResults()
        Assert.Equal("jā", Scalar("SELECT IIF(2 > 1, 'jā', 'nē')"))
        ' Val reads the leading digits and stops at the first letter: 12 + 1 = 13, returned as
        ' Decimal.
        Assert.Equal(13D, Scalar("SELECT Val('12abc') + 1"))
        ' Counts the Atslega rows whose Value text reads as a number above 500; the assertion
        ' expects exactly one in the fresh company database.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Atslega WHERE VAL(Value) > 500")))
        ' CCur(2.5) plus CDbl('0') stays 2.5 and arrives as Decimal.
        Assert.Equal(2.5D, Scalar("SELECT CCur(2.5) + CDbl('0')"))
        ' InStr counts from 1, so c in abcd is at 3.
        Assert.Equal(3D, Scalar("SELECT InStr('abcd', 'c')"))
        Assert.Equal(7D, Scalar("SELECT Len('versija')"))
        ' Access rounds half to even.
        Assert.Equal("2|4|1.3", Scalar("SELECT ROUND(2.5) & '|' & ROUND(3.5) & '|' & ROUND(1.26, 1)"))
    End Sub

    <Fact>
    Public Sub TextJoinsAndComparesAsInAccess()
        ' Three codes that differ in case and in the long mark. Each name is a prefix plus its
        ' code.
        For Each vards In {"Bērzs", "apple", "Ābols"}
            Run("INSERT INTO Projekts (Kods, Nosaukums, Piezimes) VALUES (?, ?, '')", vards, "SIA " & vards)
        Next
        ' 'ābols' matches the stored Ābols regardless of case, and + joins text as & does.
        Assert.Equal("SIA Ābols (Ābols)", Scalar("SELECT Nosaukums + ' (' + Kods + ')' FROM Projekts WHERE Kods = 'ābols'"))
        ' LIKE with % wildcards is also not case-sensitive and finds the same row; & appends the
        ' dash.
        Assert.Equal("Ābols-", Scalar("SELECT Kods & '-' FROM Projekts WHERE Nosaukums LIKE '%āBO%'"))
        ' The sort ignores case and treats the long mark as a later difference. Ābols sorts as a
        ' and comes before apple because b precedes p; Bērzs follows.
        Dim dt = Query("SELECT Kods FROM Projekts ORDER BY Kods")
        Assert.Equal({"Ābols", "apple", "Bērzs"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Kods"))).ToArray())
    End Sub

    <Fact>
    Public Sub TopAndUnionAllSelectAsInAccess()
        ' Three entries on consecutive days with 0.1, 0.2 and 0.3. The assertions take their
        ' HronoIDs to be 1, 2 and 3.
        AddEntry(New Date(2024, 1, 1), "2310", "6110", 0.1D)
        AddEntry(New Date(2024, 1, 2), "2310", "6110", 0.2D)
        AddEntry(New Date(2024, 1, 3), "2310", "6110", 0.3D)
        Assert.Equal(2, Query("SELECT TOP 2 HronoID FROM Hrono ORDER BY HronoID").Rows.Count)
        ' TOP 1 in a subquery ordered by newest date picks the third entry, whose amount is 0.3.
        Assert.Equal(0.3D, Scalar("SELECT Summa FROM Hronokont WHERE HronoID IN (SELECT TOP 1 HronoID FROM Hrono ORDER BY Datums DESC)"))

        ' The first SELECT gives the integer 0 for entry 1, the second the total 0.1 + 0.2 + 0.3 =
        ' 0.6. The union's column is Decimal, so the second row holds 0.6 exactly.
        Dim dt = Query("SELECT 0 AS Suma FROM Hrono WHERE HronoID = 1 UNION ALL SELECT SUM(SummaLVL) AS Suma FROM Hronokont")
        Assert.Equal(GetType(Decimal), dt.Columns("Suma").DataType)
        Assert.Equal(0.6D, dt.Rows(1)("Suma"))

        ' The bank statement (arbanka1) orders its union, a query with no name, by Hrono.HronoID.
        dt = Query("SELECT * FROM (SELECT Hrono.HronoID, Datums FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID < 3 " &
                   "UNION ALL SELECT Hrono.HronoID, Datums FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = 3) ORDER BY Hrono.HronoID DESC")
        ' Entries 1 and 2 come from the first part and 3 from the second. The descending order
        ' gives 3, 2, 1 although the outer query names the column through the inner table.
        Assert.Equal({3, 2, 1}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("HronoID"))).ToArray())

        ' The payment control list (frmsasaite) reads Hrono.Rezerve1 of named queries a and b, and
        ' beside them, after UNION ALL, of the tables themselves.
        Run("UPDATE Hrono SET Rezerve1 = 'S' & HronoID")
        ' After the update each Rezerve1 is 'S' followed by its id. The first part gives entries 2
        ' and 3, with b's column named through Hrono, and the second gives entry 1; ordering by
        ' the text gives S1, S2, S3.
        dt = Query("SELECT a.HronoID, Hrono.Rezerve1 FROM (SELECT HronoID FROM Hrono WHERE HronoID > 1) AS a, " &
                   "(SELECT Hrono.HronoID, Hrono.Rezerve1 FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID) AS b WHERE a.HronoID = b.HronoID " &
                   "UNION ALL SELECT Hrono.HronoID, Hrono.Rezerve1 FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = 1 ORDER BY Rezerve1")
        Assert.Equal({"S1", "S2", "S3"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Rezerve1"))).ToArray())

        ' Its print (arsasaite) reads CStr(dread("HronoID2")) and CStr(dread("Datums2")) of a union
        ' whose first SELECT gives '' AS HronoID2, '' AS Datums2 and whose second gives numbers and
        ' dates: Jet makes the first column text and gives the dates as dates.
        Dim values As New List(Of String)
        Using cmd = DBcnn.CreateCommand()
            cmd.CommandText = "SELECT * FROM (SELECT HronoID, Datums, '' AS HronoID2, '' AS Datums2 FROM Hrono WHERE HronoID = 2) " &
                              "UNION ALL SELECT * FROM (SELECT HronoID, Datums, HronoID AS HronoID2, Datums AS Datums2 FROM Hrono WHERE HronoID <> 2) ORDER BY Datums, HronoID"
            Using dread = cmd.ExecuteReader()
                While dread.Read()
                    values.Add(CStr(dread("HronoID2")) & " " & CStr(dread("Datums2")))
                End While
            End Using
        End Using
        ' Entry 2 gives two empty texts and so a lone space. Entries 1 and 3 give their number and
        ' their date as CStr writes a Date read straight from the table.
        Assert.Equal({"1 " & CStr(CDate(Scalar("SELECT Datums FROM Hrono WHERE HronoID = 1"))), " ", "3 " & CStr(CDate(Scalar("SELECT Datums FROM Hrono WHERE HronoID = 3")))}, values.ToArray())
    End Sub

    <Fact>
    Public Sub SumsAddMoneyToTheCent()
        AddEntry(New Date(2024, 1, 1), "2310", "6110", 0.01D)
        ' 100000000000000.01 needs more significant digits than a Double keeps, so only a decimal
        ' sum returns exactly 0.01 after the two large amounts cancel.
        AddEntry(New Date(2024, 1, 2), "2310", "6110", 100000000000000D)
        AddEntry(New Date(2024, 1, 3), "2310", "6110", -100000000000000D)
        Assert.Equal(0.01D, Scalar("SELECT SUM(SummaLVL) FROM Hronokont"))
    End Sub

    <Fact>
    Public Sub InsertsGiveTheirIdentityAndJoinsNameSharedColumnsByTable()
        AddEntry(New Date(2024, 1, 1), "2310", "6110", 1D)
        Run("INSERT INTO Projekts (Kods, Nosaukums, Piezimes) VALUES ('P1', 'P', '')")
        Run("INSERT INTO Projekts (Kods, Nosaukums, Piezimes) VALUES ('P2', 'P', '')")
        ' @@IDENTITY is the counter from the connection's last insert: the second Projekts row, 2.
        Assert.Equal(2, CInt(Scalar("SELECT @@IDENTITY")))

        Dim dt = Query("SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID")
        ' HronoID is in both tables, so SELECT * names each copy with its table, and Tips is
        ' prefixed the same way. Kontets, in one table only, keeps its bare name.
        Assert.Equal(1, dt.Rows(0)("Hrono.HronoID"))
        Assert.Equal(1, dt.Rows(0)("Hronokont.HronoID"))
        Assert.Equal(0, dt.Rows(0)("Hronokont.Tips"))
        Assert.Equal(1, dt.Rows(0)("Kontets"))
    End Sub

    <Fact>
    Public Sub DataDefinitionRunsAsTheUpgradesWriteIt()
        ' Order matters: Skaits is filled before its type changes, and Nosaukums is widened only
        ' after the five-letter value went in. The table ends up without the Ir column and its
        ' index.
        For Each komanda In {"CREATE TABLE Jauna (JaunaID COUNTER)", "CREATE UNIQUE INDEX JaunaIDIndex ON Jauna (JaunaID) WITH PRIMARY",
                         "ALTER TABLE Jauna ADD COLUMN Nosaukums TEXT(5) NOT NULL", "ALTER TABLE Jauna ADD COLUMN Summa CURRENCY NOT NULL",
                         "ALTER TABLE Jauna ADD COLUMN Datums Date NOT NULL", "ALTER TABLE Jauna ADD COLUMN Ir YESNO", "ALTER TABLE Jauna ADD COLUMN Piezimes MEMO",
                         "INSERT INTO Jauna (Nosaukums, Summa, Datums, Ir, Piezimes) VALUES ('Ābols', 1.25, #02/29/2024#, True, '007')",
                         "ALTER TABLE Jauna ADD COLUMN Skaits INTEGER NOT NULL", "UPDATE Jauna SET Skaits = 0",
                         "ALTER TABLE Jauna ALTER COLUMN Nosaukums TEXT(100) NOT NULL", "ALTER TABLE Jauna ALTER COLUMN Skaits CURRENCY NOT NULL",
                         "ALTER TABLE Jauna DROP COLUMN Ir",
                         "DROP INDEX JaunaIDIndex ON Jauna", "ALTER TABLE Jauna DROP CONSTRAINT JaunaRelacija"}
            Run(komanda)
        Next
        ' Text comparison ignores case, so ĀBOLS finds Ābols.
        Dim row = Query("SELECT * FROM Jauna WHERE Nosaukums = 'ĀBOLS'").Rows(0)
        Assert.Equal({"JaunaID", "Nosaukums", "Summa", "Datums", "Piezimes", "Skaits"}, row.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
        ' CURRENCY reads as Decimal and MEMO keeps 007 as text. Skaits, changed from INTEGER to
        ' CURRENCY, now reads 0 as Decimal.
        Assert.Equal({CObj(1), "Ābols", 1.25D, New Date(2024, 2, 29), "007", 0D}, row.ItemArray)
        Assert.Equal(1, Run("INSERT INTO Jauna (Nosaukums, Summa, Datums, Piezimes, Skaits) VALUES ('Bērzs', 0, #03/01/2024#, '', 0)"))
        ' The counter goes on from 1 to 2.
        Assert.Equal(2, CInt(Scalar("SELECT @@IDENTITY")))
    End Sub

    <Fact>
    Public Sub TransactionsCommitOrRollBack()
        Run("BEGIN TRANSACTION")
        Run("INSERT INTO Atslega ([Key], [Value]) VALUES ('Company', 'SIA Atcelts')")
        Run("ROLLBACK TRANSACTION")
        ' The rolled-back insert leaves no row, while the committed one below stays.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Atslega WHERE Key = 'Company'")))
        Run("BEGIN TRANSACTION")
        Run("INSERT INTO Atslega ([Key], [Value]) VALUES ('Company', 'SIA Paliek')")
        Run("COMMIT TRANSACTION")
        Assert.Equal("SIA Paliek", Scalar("SELECT Value FROM Atslega WHERE Key = 'Company'"))
    End Sub

End Class
