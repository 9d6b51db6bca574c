Namespace Zalktis_DB
Partial Friend Class DatuIevade

    ''' <summary>
    ''' Saves an advance report header (table Avn): inserts a row when no row has AvnID (for
    ''' example -1) and returns the new ID, otherwise updates that row and returns AvnID. Both dates
    ''' are kept at 15:00, as the other tables keep theirs. Returns -1 when the write fails.
    ''' </summary>
    Friend Shared Function AddAvn(ByVal AvnID As Integer, ByVal SDatums As Date, ByVal BDatums As Date, ByVal Numurs As String,
                                  ByVal PersonalID As Integer, ByVal Konts As String) As Integer
        Try
            SDatums = New Date(SDatums.Year, SDatums.Month, SDatums.Day, 15, 0, 0)
            BDatums = New Date(BDatums.Year, BDatums.Month, BDatums.Day, 15, 0, 0)
            Dim vērtības As Object() = {SDatums, BDatums, Left(Trim(Numurs), 255), PersonalID, Left(Trim(Konts), 255), AvnID}
            Dim nosaukumi As String() = {"@SDatums", "@BDatums", "@Numurs", "@PersonalID", "@Konts", "@AvnID"}
            If CInt(DAL.SelectScalar("AddAvn", "SELECT COUNT(*) FROM Avn WHERE AvnID = ?", New String() {"@AvnID"}, New Object() {AvnID})) > 0 Then
                DAL.CRUD("AddAvn", "UPDATE Avn SET SDatums = ?, BDatums = ?, Numurs = ?, PersonalID = ?, Konts = ? WHERE AvnID = ?", nosaukumi, vērtības)
                Return AvnID
            End If
            DAL.CRUD("AddAvn", "INSERT INTO Avn (SDatums, BDatums, Numurs, PersonalID, Konts) VALUES (?, ?, ?, ?, ?)", nosaukumi.Take(5).ToArray(), vērtības.Take(5).ToArray())
            Return CInt(DAL.SelectScalar("AddAvn", "SELECT @@IDENTITY"))
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("AddAvn; AvnID=" & AvnID, ex)
            Return -1
        End Try
    End Function

End Class
End Namespace
