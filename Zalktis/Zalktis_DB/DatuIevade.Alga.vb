Namespace Zalktis_DB
Partial Friend Class DatuIevade

    ''' <summary>
    ''' Writes one row of a period table of an employee (AlgaGramatina, AlgaNeapliekMin,
    ''' AlgaVSAOIStatuss): updates the row whose key column holds ID, or inserts a new row when there
    ''' is none (for example ID -1). The period dates are kept at 15:00, as the other tables keep
    ''' theirs; an open end is the date 1/1/9999 the windows pass. Returns the row's ID, or -1 when
    ''' the write fails.
    ''' </summary>
    Private Shared Function AddAlgaPeriods(ByVal Tabula As String, ByVal Atslega As String, ByVal ID As Integer, ByVal PersonalID As Integer,
                                           ByVal DatumsNo As Date, ByVal DatumsLidz As Date, ByVal Lauks As String, ByVal Vertiba As Object) As Integer
        ' The row count for the given ID chooses between UPDATE and INSERT, and any exception
        ' raised on the way ends in the Catch, so callers get -1 rather than an error.
        Try
            ' Only the date part of the argument survives: for example, 3 March 08:40 becomes 3
            ' March 15:00.
            DatumsNo = New Date(DatumsNo.Year, DatumsNo.Month, DatumsNo.Day, 15, 0, 0)
            DatumsLidz = New Date(DatumsLidz.Year, DatumsLidz.Month, DatumsLidz.Day, 15, 0, 0)
            ' An extra column gives, for example, ", AlgaNeapliekMinimums", so the INSERT column
            ' list reads "(PersonalID, DatumsNo, DatumsLidz, AlgaNeapliekMinimums)"; with no
            ' column the string stays empty.
            Dim laukiem As String = If(Lauks = "", "", ", " & Lauks)
            ' The statements use ? placeholders, so these two lists must stay parallel and in the
            ' same order as the columns named in the SQL text.
            Dim nosaukumi As New List(Of String) From {"@PersonalID", "@DatumsNo", "@DatumsLidz"}
            Dim vērtības As New List(Of Object) From {PersonalID, DatumsNo, DatumsLidz}
            ' The optional column takes the fourth place in both lists, matching the fourth ? of
            ' the UPDATE and the INSERT.
            If Lauks <> "" Then nosaukumi.Add("@" & Lauks) : vērtības.Add(Vertiba)
            ' Table and key column names are joined into the SQL text as the caller passes them;
            ' only the ID goes in as a parameter.
            If CInt(DAL.SelectScalar("AddAlgaPeriods", "SELECT COUNT(*) FROM " & Tabula & " WHERE " & Atslega & " = ?", New String() {"@ID"}, New Object() {ID})) > 0 Then
                ' @ID is appended last because the WHERE placeholder comes after the SET ones: for
                ' AlgaVSAOIStatuss the order is PersonalID, DatumsNo, DatumsLidz, StatussID, ID.
                DAL.CRUD("AddAlgaPeriods", "UPDATE " & Tabula & " SET PersonalID = ?, DatumsNo = ?, DatumsLidz = ?" & If(Lauks = "", "", ", " & Lauks & " = ?") & " WHERE " & Atslega & " = ?",
                         nosaukumi.Concat({"@ID"}).ToArray(), vērtības.Concat({CObj(ID)}).ToArray())
                ' An existing row keeps its key, so the same ID goes back.
                Return ID
            End If
            ' The key column is left out of the INSERT so the database assigns it, and the lists
            ' are passed without @ID.
            DAL.CRUD("AddAlgaPeriods", "INSERT INTO " & Tabula & " (PersonalID, DatumsNo, DatumsLidz" & laukiem & ") VALUES (?, ?, ?" & If(Lauks = "", "", ", ?") & ")",
                     nosaukumi.ToArray(), vērtības.ToArray())
            ' The new key is read with SELECT @@IDENTITY straight after the INSERT.
            Return CInt(DAL.SelectScalar("AddAlgaPeriods", "SELECT @@IDENTITY"))
        Catch ex As Exception
            ' The log text names the table and the ID passed in, for example "AddAlgaPeriods;
            ' AlgaGramatina; ID=-1" for a failed insert.
            Zalktis_Citi.ErrorSystem.KludaEx("AddAlgaPeriods; " & Tabula & "; ID=" & ID, ex)
            Return -1
        End Try
    End Function

    ''' <summary>A period in which the employee's salary tax book is submitted (AlgaGramatina).</summary>
    Friend Shared Function AddAlgaGramatina(ByVal AlgaGramatinaID As Integer, ByVal PersonalID As Integer, ByVal DatumsNo As Date, ByVal DatumsLidz As Date) As Integer
        ' An empty column name and Nothing make both statements write only PersonalID and the two
        ' period dates.
        Return AddAlgaPeriods("AlgaGramatina", "AlgaGramatinaID", AlgaGramatinaID, PersonalID, DatumsNo, DatumsLidz, "", Nothing)
    End Function

    ''' <summary>The forecast monthly non-taxable minimum of a period (AlgaNeapliekMin).</summary>
    Friend Shared Function AddAlgaNeapliekMin(ByVal AlgaNeapliekMinID As Integer, ByVal PersonalID As Integer, ByVal DatumsNo As Date, ByVal DatumsLidz As Date,
                                              ByVal AlgaNeapliekMinimums As Decimal) As Integer
        ' AlgaNeapliekMinimums is the fourth column written for this table.
        Return AddAlgaPeriods("AlgaNeapliekMin", "AlgaNeapliekMinID", AlgaNeapliekMinID, PersonalID, DatumsNo, DatumsLidz, "AlgaNeapliekMinimums", AlgaNeapliekMinimums)
    End Function

    ''' <summary>The social insurance status of a period (AlgaVSAOIStatuss; StatussID as AlguLikmes.VSAOIpersona).</summary>
    Friend Shared Function AddAlgaVSAOISTatuss(ByVal AlgaVSAOIStatussID As Integer, ByVal PersonalID As Integer, ByVal DatumsNo As Date, ByVal DatumsLidz As Date,
                                               ByVal StatussID As Integer) As Integer
        ' StatussID is the fourth column written for this table.
        Return AddAlgaPeriods("AlgaVSAOIStatuss", "AlgaVSAOIStatussID", AlgaVSAOIStatussID, PersonalID, DatumsNo, DatumsLidz, "StatussID", StatussID)
    End Function

    ''' <summary>
    ''' Saves a payroll list header (Algassaraksts): updates the row with AlgassarakstsID or inserts
    ''' one when there is none. Returns the row's ID, or -1 when the write fails.
    ''' </summary>
    Friend Shared Function AddAlgassaraksts(ByVal AlgassarakstsID As Integer, ByVal Numurs As String, ByVal DDskaits As Integer, ByVal Komentari As String,
                                            ByVal AprMenesis As Date, ByVal IzmMenesis As Date, ByVal Sknauda As Boolean) As Integer
        ' The pattern is the same as AddAlgaPeriods, but the column list is fixed here.
        Try
            AprMenesis = New Date(AprMenesis.Year, AprMenesis.Month, AprMenesis.Day, 15, 0, 0)
            IzmMenesis = New Date(IzmMenesis.Year, IzmMenesis.Month, IzmMenesis.Day, 15, 0, 0)
            ' The names follow the UPDATE placeholders with the key last, so taking the first six
            ' leaves exactly the INSERT's parameters.
            Dim nosaukumi As String() = {"@Numurs", "@DDskaits", "@Komentari", "@AprMenesis", "@IzmMenesis", "@Sknauda", "@AlgassarakstsID"}
            ' Numurs is trimmed and then cut to 255 characters, while Komentari is cut but not
            ' trimmed: a 300-character comment keeps its first 255. Sknauda is stored as 1 or 0.
            Dim vērtības As Object() = {Left(Trim(Numurs), 255), DDskaits, Left(Komentari, 255), AprMenesis, IzmMenesis, If(Sknauda, 1, 0), AlgassarakstsID}
            ' A count above zero means the header already exists and is overwritten in place.
            If CInt(DAL.SelectScalar("AddAlgassaraksts", "SELECT COUNT(*) FROM Algassaraksts WHERE AlgassarakstsID = ?", New String() {"@AlgassarakstsID"}, New Object() {AlgassarakstsID})) > 0 Then
                DAL.CRUD("AddAlgassaraksts", "UPDATE Algassaraksts SET Numurs = ?, DDskaits = ?, Komentari = ?, AprMenesis = ?, IzmMenesis = ?, Sknauda = ? WHERE AlgassarakstsID = ?", nosaukumi, vērtības)
                Return AlgassarakstsID
            End If
            ' Take(6) drops @AlgassarakstsID, so a new header gets a key from the database
            ' whatever ID was passed.
            DAL.CRUD("AddAlgassaraksts", "INSERT INTO Algassaraksts (Numurs, DDskaits, Komentari, AprMenesis, IzmMenesis, Sknauda) VALUES (?, ?, ?, ?, ?, ?)",
                     nosaukumi.Take(6).ToArray(), vērtības.Take(6).ToArray())
            ' The key assigned to the inserted header is what the caller receives.
            Return CInt(DAL.SelectScalar("AddAlgassaraksts", "SELECT @@IDENTITY"))
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("AddAlgassaraksts; AlgassarakstsID=" & AlgassarakstsID, ex)
            ' -1 comes back for any exception in the Try, including a failed CInt of a query
            ' result.
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Saves a royalty payout list header (AlgaAutorligumuIzmaksuSaraksts), as AddAlgassaraksts.
    ''' </summary>
    Friend Shared Function AddAlgaAutorligumuIzmaksuSaraksts(ByVal ID As Integer, ByVal Numurs As String, ByVal AprMenesis As Date, ByVal IzmMenesis As Date,
                                                             ByVal Piezimes As String) As Integer
        Try
            ' The accrual and payout months are kept at 15:00 on their day, as in the payroll list
            ' header.
            AprMenesis = New Date(AprMenesis.Year, AprMenesis.Month, AprMenesis.Day, 15, 0, 0)
            IzmMenesis = New Date(IzmMenesis.Year, IzmMenesis.Month, IzmMenesis.Day, 15, 0, 0)
            Dim nosaukumi As String() = {"@Numurs", "@AprMenesis", "@IzmMenesis", "@Piezimes", "@ID"}
            ' Numurs is trimmed and cut to 255 characters, and Piezimes is only cut; ID sits fifth
            ' and last, after the four columns the INSERT uses.
            Dim vērtības As Object() = {Left(Trim(Numurs), 255), AprMenesis, IzmMenesis, Left(Piezimes, 255), ID}
            If CInt(DAL.SelectScalar("AddAlgaAutorligumuIzmaksuSaraksts", "SELECT COUNT(*) FROM AlgaAutorligumuIzmaksuSaraksts WHERE AlgaAutorligumuIzmaksuSarakstsID = ?", New String() {"@ID"}, New Object() {ID})) > 0 Then
                DAL.CRUD("AddAlgaAutorligumuIzmaksuSaraksts", "UPDATE AlgaAutorligumuIzmaksuSaraksts SET Numurs = ?, AprMenesis = ?, IzmMenesis = ?, Piezimes = ? WHERE AlgaAutorligumuIzmaksuSarakstsID = ?", nosaukumi, vērtības)
                Return ID
            End If
            ' Take(4) keeps Numurs, AprMenesis, IzmMenesis and Piezimes in the order of the INSERT
            ' placeholders.
            DAL.CRUD("AddAlgaAutorligumuIzmaksuSaraksts", "INSERT INTO AlgaAutorligumuIzmaksuSaraksts (Numurs, AprMenesis, IzmMenesis, Piezimes) VALUES (?, ?, ?, ?)",
                     nosaukumi.Take(4).ToArray(), vērtības.Take(4).ToArray())
            ' The new list's key is returned for the payout rows that point to it through
            ' AlgaAutorligumuIzmaksuSarakstsID.
            Return CInt(DAL.SelectScalar("AddAlgaAutorligumuIzmaksuSaraksts", "SELECT @@IDENTITY"))
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("AddAlgaAutorligumuIzmaksuSaraksts; ID=" & ID, ex)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Saves one payout row of a royalty list (AlgaAutorligumuIzmaksa), as AddAlgassaraksts.
    ''' </summary>
    Friend Shared Function AddAlgaAutorligumuIzmaksa(ByVal ID As Integer, ByVal SarakstsID As Integer, ByVal PersonalID As Integer, ByVal Summa As Decimal,
                                                     ByVal AttaisnotoIzdevumuLikme As Decimal, ByVal NeapliekamieMinimumi As Decimal, ByVal VSAOILikme As Decimal,
                                                     ByVal AprekVSAOI As Decimal, ByVal IINLikme As Decimal, ByVal AprekIIN As Decimal, ByVal Izmaksa As Decimal,
                                                     ByVal IINKods As Integer) As Integer
        Try
            ' Twelve names with @ID last; @SarakstsID binds to the column
            ' AlgaAutorligumuIzmaksuSarakstsID through its position, not its name.
            Dim nosaukumi As String() = {"@SarakstsID", "@PersonalID", "@Summa", "@AttaisnotoIzdevumuLikme", "@NeapliekamieMinimumi", "@VSAOILikme",
                                         "@AprekVSAOI", "@IINLikme", "@AprekIIN", "@Izmaksa", "@IINKods", "@ID"}
            ' The amounts and rates are written as passed and nothing is computed here, and no
            ' dates are involved, so nothing is reset to 15:00.
            Dim vērtības As Object() = {SarakstsID, PersonalID, Summa, AttaisnotoIzdevumuLikme, NeapliekamieMinimumi, VSAOILikme, AprekVSAOI, IINLikme, AprekIIN, Izmaksa, IINKods, ID}
            If CInt(DAL.SelectScalar("AddAlgaAutorligumuIzmaksa", "SELECT COUNT(*) FROM AlgaAutorligumuIzmaksa WHERE AlgaAutorligumuIzmaksaID = ?", New String() {"@ID"}, New Object() {ID})) > 0 Then
                DAL.CRUD("AddAlgaAutorligumuIzmaksa", "UPDATE AlgaAutorligumuIzmaksa SET AlgaAutorligumuIzmaksuSarakstsID = ?, PersonalID = ?, Summa = ?, AttaisnotoIzdevumuLikme = ?, " &
                         "NeapliekamieMinimumi = ?, VSAOILikme = ?, AprekVSAOI = ?, IINLikme = ?, AprekIIN = ?, Izmaksa = ?, IINKods = ? WHERE AlgaAutorligumuIzmaksaID = ?", nosaukumi, vērtības)
                Return ID
            End If
            ' Take(11) leaves out the trailing ID so the database assigns the key of the new
            ' payout row.
            DAL.CRUD("AddAlgaAutorligumuIzmaksa", "INSERT INTO AlgaAutorligumuIzmaksa (AlgaAutorligumuIzmaksuSarakstsID, PersonalID, Summa, AttaisnotoIzdevumuLikme, " &
                     "NeapliekamieMinimumi, VSAOILikme, AprekVSAOI, IINLikme, AprekIIN, Izmaksa, IINKods) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                     nosaukumi.Take(11).ToArray(), vērtības.Take(11).ToArray())
            Return CInt(DAL.SelectScalar("AddAlgaAutorligumuIzmaksa", "SELECT @@IDENTITY"))
        Catch ex As Exception
            ' The log text carries the ID passed in, which for a new row is whatever placeholder
            ' key the caller used.
            Zalktis_Citi.ErrorSystem.KludaEx("AddAlgaAutorligumuIzmaksa; ID=" & ID, ex)
            Return -1
        End Try
    End Function

End Class
End Namespace
