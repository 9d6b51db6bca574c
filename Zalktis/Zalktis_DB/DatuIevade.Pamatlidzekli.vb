Namespace Zalktis_DB
Partial Friend Class DatuIevade

    ''' <summary>
    ''' Saves one fixed-asset group (table PLgrupa): inserts a row when no row has PLgrupaID (for
    ''' example -1) and returns the new ID, otherwise updates that row and returns PLgrupaID. Returns
    ''' -1 when the write fails.
    ''' </summary>
    Friend Shared Function AddPLgrupa(ByVal PLgrupaID As Integer, ByVal PLgrupakods As String, ByVal PLgrupanosaukums As String) As Integer
        Try
            Dim nosaukumi As String() = {"@PLgrupakods", "@PLgrupanosaukums", "@PLgrupaID"}
            Dim vērtības As Object() = {Left(Trim(PLgrupakods), 255), Left(Trim(PLgrupanosaukums), 255), PLgrupaID}
            If CInt(DAL.SelectScalar("AddPLgrupa", "SELECT COUNT(*) FROM PLgrupa WHERE PLgrupaID = ?", New String() {"@PLgrupaID"}, New Object() {PLgrupaID})) > 0 Then
                DAL.CRUD("AddPLgrupa", "UPDATE PLgrupa SET PLgrupakods = ?, PLgrupanosaukums = ? WHERE PLgrupaID = ?", nosaukumi, vērtības)
                Return PLgrupaID
            End If
            DAL.CRUD("AddPLgrupa", "INSERT INTO PLgrupa (PLgrupakods, PLgrupanosaukums) VALUES (?, ?)", nosaukumi.Take(2).ToArray(), vērtības.Take(2).ToArray())
            Return CInt(DAL.SelectScalar("AddPLgrupa", "SELECT @@IDENTITY"))
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("AddPLgrupa; PLgrupaID=" & PLgrupaID, ex)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Saves one fixed asset (table PLsaraksts): its group, inventory and card numbers, name, the
    ''' date and document it came into use with, the yearly financial and tax depreciation rates in
    ''' percent, the department (a Personal row) and the responsible employee. Inserts when no row
    ''' has PLsarakstsID and returns the new ID, otherwise updates; -1 when the write fails.
    ''' </summary>
    Friend Shared Function AddPLsaraksts(ByVal PLsarakstsID As Integer, ByVal PLgrupaID As Integer, ByVal PLinvnr As String, ByVal PLkartnr As String,
                                         ByVal PLnosaukums As String, ByVal PLsakdatums As Date, ByVal PLsakdokuments As String, ByVal PLfinnoliet As Decimal,
                                         ByVal PLnodnoliet As Decimal, ByVal PLstrukturvienibaID As Integer, ByVal PLpersonalID As Integer) As Integer
        Try
            Dim nosaukumi As String() = {"@PLgrupaID", "@PLinvnr", "@PLkartnr", "@PLnosaukums", "@PLsakdatums", "@PLsakdokuments", "@PLfinnoliet",
                                         "@PLnodnoliet", "@PLstrukturvienibaID", "@PLpersonalID", "@PLsarakstsID"}
            Dim vērtības As Object() = {PLgrupaID, Left(Trim(PLinvnr), 255), Left(Trim(PLkartnr), 255), Left(Trim(PLnosaukums), 255), PLsakdatums.Date,
                                        Left(Trim(PLsakdokuments), 255), PLfinnoliet, PLnodnoliet, PLstrukturvienibaID, PLpersonalID, PLsarakstsID}
            If CInt(DAL.SelectScalar("AddPLsaraksts", "SELECT COUNT(*) FROM PLsaraksts WHERE PLsarakstsID = ?", New String() {"@PLsarakstsID"}, New Object() {PLsarakstsID})) > 0 Then
                DAL.CRUD("AddPLsaraksts", "UPDATE PLsaraksts SET PLgrupaID = ?, PLinvnr = ?, PLkartnr = ?, PLnosaukums = ?, PLsakdatums = ?, PLsakdokuments = ?, " &
                         "PLfinnoliet = ?, PLnodnoliet = ?, PLstrukturvienibaID = ?, PLpersonalID = ? WHERE PLsarakstsID = ?", nosaukumi, vērtības)
                Return PLsarakstsID
            End If
            DAL.CRUD("AddPLsaraksts", "INSERT INTO PLsaraksts (PLgrupaID, PLinvnr, PLkartnr, PLnosaukums, PLsakdatums, PLsakdokuments, PLfinnoliet, PLnodnoliet, " &
                     "PLstrukturvienibaID, PLpersonalID) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", nosaukumi.Take(10).ToArray(), vērtības.Take(10).ToArray())
            Return CInt(DAL.SelectScalar("AddPLsaraksts", "SELECT @@IDENTITY"))
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("AddPLsaraksts; PLsarakstsID=" & PLsarakstsID, ex)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Saves one entry of an asset's card (table PLdati). PLdatikods tells what it is: 1 the cost
    ''' it was acquired at, 2 reconstruction, 3 write-off, 4 revaluation (plus or minus), 5 the
    ''' residual value, 10 financial and 11 tax depreciation (in PLsumminus), 0 a note only.
    ''' Inserts when no row has PLdatiID (Frmplnol passes -1) and returns the new ID, otherwise
    ''' updates; -1 when the write fails.
    ''' </summary>
    Friend Shared Function AddPLdati(ByVal PLdatiID As Integer, ByVal PLsarakstsID As Integer, ByVal PLdatidatums As Date, ByVal PLsumplus As Decimal,
                                     ByVal PLsumminus As Decimal, ByVal PLdatikods As Integer, ByVal PLpiezime As String) As Integer
        Try
            Dim nosaukumi As String() = {"@PLsarakstsID", "@PLdatidatums", "@PLsumplus", "@PLsumminus", "@PLdatikods", "@PLpiezime", "@PLdatiID"}
            Dim vērtības As Object() = {PLsarakstsID, PLdatidatums, PLsumplus, PLsumminus, PLdatikods, Left(Trim(PLpiezime), 255), PLdatiID}
            If CInt(DAL.SelectScalar("AddPLdati", "SELECT COUNT(*) FROM PLdati WHERE PLdatiID = ?", New String() {"@PLdatiID"}, New Object() {PLdatiID})) > 0 Then
                DAL.CRUD("AddPLdati", "UPDATE PLdati SET PLsarakstsID = ?, PLdatidatums = ?, PLsumplus = ?, PLsumminus = ?, PLdatikods = ?, PLpiezime = ? " &
                         "WHERE PLdatiID = ?", nosaukumi, vērtības)
                Return PLdatiID
            End If
            DAL.CRUD("AddPLdati", "INSERT INTO PLdati (PLsarakstsID, PLdatidatums, PLsumplus, PLsumminus, PLdatikods, PLpiezime) VALUES (?, ?, ?, ?, ?, ?)",
                     nosaukumi.Take(6).ToArray(), vērtības.Take(6).ToArray())
            Return CInt(DAL.SelectScalar("AddPLdati", "SELECT @@IDENTITY"))
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("AddPLdati; PLdatiID=" & PLdatiID & "; PLsarakstsID=" & PLsarakstsID, ex)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Keeps what an asset's act was printed with (table PLakts), one act of each kind
    ''' (PLaktsveids 1 receipt, 2 write-off) an asset: the act's number, three texts, the date and
    ''' document of the order that appointed the commission, and the four people who sign. An
    ''' asset's existing act of that kind is updated. Returns the act's ID, -1 when the write fails.
    ''' </summary>
    Friend Shared Function AddPLakts(ByVal PLsarakstsID As Integer, ByVal PLaktsveids As Integer, ByVal PLaktsnr As String, ByVal PLaktspiezime1 As String,
                                     ByVal PLaktspiezime2 As String, ByVal PLaktspiezime3 As String, ByVal PLaktskomisijasdatums As Date,
                                     ByVal PLaktskomisijasdok As String, ByVal PLaktskomisija1 As String, ByVal PLaktskomisija2 As String,
                                     ByVal PLaktskomisija3 As String, ByVal PLaktskomisija4 As String) As Integer
        Try
            Dim nosaukumi As String() = {"@PLaktsnr", "@PLaktspiezime1", "@PLaktspiezime2", "@PLaktspiezime3", "@PLaktskomisijasdatums", "@PLaktskomisijasdok",
                                         "@PLaktskomisija1", "@PLaktskomisija2", "@PLaktskomisija3", "@PLaktskomisija4", "@PLsarakstsID", "@PLaktsveids"}
            Dim vērtības As Object() = {Left(Trim(PLaktsnr), 255), Left(Trim(PLaktspiezime1), 255), Left(Trim(PLaktspiezime2), 255), Left(Trim(PLaktspiezime3), 255),
                                        PLaktskomisijasdatums.Date, Left(Trim(PLaktskomisijasdok), 255), Left(Trim(PLaktskomisija1), 255),
                                        Left(Trim(PLaktskomisija2), 255), Left(Trim(PLaktskomisija3), 255), Left(Trim(PLaktskomisija4), 255), PLsarakstsID, PLaktsveids}
            Dim ID As Object = DAL.SelectScalar("AddPLakts", "SELECT MAX(PLaktsID) FROM PLakts WHERE PLsarakstsID = ? AND PLaktsveids = ?",
                                                New String() {"@PLsarakstsID", "@PLaktsveids"}, New Object() {PLsarakstsID, PLaktsveids})
            If Not IsNothing(ID) AndAlso Not IsDBNull(ID) Then
                DAL.CRUD("AddPLakts", "UPDATE PLakts SET PLaktsnr = ?, PLaktspiezime1 = ?, PLaktspiezime2 = ?, PLaktspiezime3 = ?, PLaktskomisijasdatums = ?, " &
                         "PLaktskomisijasdok = ?, PLaktskomisija1 = ?, PLaktskomisija2 = ?, PLaktskomisija3 = ?, PLaktskomisija4 = ? " &
                         "WHERE PLsarakstsID = ? AND PLaktsveids = ?", nosaukumi, vērtības)
                Return CInt(ID)
            End If
            DAL.CRUD("AddPLakts", "INSERT INTO PLakts (PLaktsnr, PLaktspiezime1, PLaktspiezime2, PLaktspiezime3, PLaktskomisijasdatums, PLaktskomisijasdok, " &
                     "PLaktskomisija1, PLaktskomisija2, PLaktskomisija3, PLaktskomisija4, PLsarakstsID, PLaktsveids) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                     nosaukumi, vērtības)
            Return CInt(DAL.SelectScalar("AddPLakts", "SELECT @@IDENTITY"))
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("AddPLakts; PLsarakstsID=" & PLsarakstsID & "; PLaktsveids=" & PLaktsveids, ex)
            Return -1
        End Try
    End Function

End Class
End Namespace
