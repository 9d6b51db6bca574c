Namespace Zalktis_DB
Partial Friend Class DatuIevade

    ''' <summary>
    ''' Saves one service of a utility's client (table KomSaimn): inserts a row when no row has
    ''' KomSaimnID (for example -1) and returns the new ID, otherwise updates that row and returns
    ''' KomSaimnID. KSKods is the utility's number (key kr1 … krN of frmkomunalrek). Returns -1 when
    ''' the write fails.
    ''' </summary>
    Friend Shared Function AddKomSaimn(ByVal KomSaimnID As Integer, ByVal KSTips As Integer, ByVal KSKods As Integer, ByVal KSPersonalID As Integer,
                                       ByVal KSDatumsNo As Date, ByVal KSDatumsLidz As Date, ByVal KSNosaukums As String, ByVal KSMervieniba As String,
                                       ByVal KSDaudzumsNo As Decimal, ByVal KSDaudzumsLidz As Decimal, ByVal KSCena As Decimal, ByVal KSPVNLikme As Integer,
                                       ByVal KSKonts As String) As Integer
        Try
            Dim nosaukumi As String() = {"@KSTips", "@KSKods", "@KSPersonalID", "@KSDatumsNo", "@KSDatumsLidz", "@KSNosaukums", "@KSMervieniba",
                                         "@KSDaudzumsNo", "@KSDaudzumsLidz", "@KSCena", "@KSPVNLikme", "@KSKonts", "@KomSaimnID"}
            Dim vērtības As Object() = {KSTips, KSKods, KSPersonalID, KSDatumsNo.Date.AddHours(15), KSDatumsLidz.Date.AddHours(15), Left(Trim(KSNosaukums), 255),
                                        Left(Trim(KSMervieniba), 255), KSDaudzumsNo, KSDaudzumsLidz, KSCena, KSPVNLikme, Left(Trim(KSKonts), 255), KomSaimnID}
            If CInt(DAL.SelectScalar("AddKomSaimn", "SELECT COUNT(*) FROM KomSaimn WHERE KomSaimnID = ?", New String() {"@KomSaimnID"}, New Object() {KomSaimnID})) > 0 Then
                DAL.CRUD("AddKomSaimn", "UPDATE KomSaimn SET KSTips = ?, KSKods = ?, KSPersonalID = ?, KSDatumsNo = ?, KSDatumsLidz = ?, KSNosaukums = ?, KSMervieniba = ?, " &
                         "KSDaudzumsNo = ?, KSDaudzumsLidz = ?, KSCena = ?, KSPVNLikme = ?, KSKonts = ? WHERE KomSaimnID = ?", nosaukumi, vērtības)
                Return KomSaimnID
            End If
            DAL.CRUD("AddKomSaimn", "INSERT INTO KomSaimn (KSTips, KSKods, KSPersonalID, KSDatumsNo, KSDatumsLidz, KSNosaukums, KSMervieniba, KSDaudzumsNo, " &
                     "KSDaudzumsLidz, KSCena, KSPVNLikme, KSKonts) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", nosaukumi.Take(12).ToArray(), vērtības.Take(12).ToArray())
            Return CInt(DAL.SelectScalar("AddKomSaimn", "SELECT @@IDENTITY"))
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("AddKomSaimn; KomSaimnID=" & KomSaimnID, ex)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Records what one service was invoiced for (table KomSaimnBerns): the invoice date, the
    ''' readings from and to, and the price. Returns the new ID, or -1 when the write fails.
    ''' </summary>
    Friend Shared Function AddKomSaimnBerns(ByVal KSBKomSaimnID As Integer, ByVal KSBDatums As Date, ByVal KSBDaudzumsNo As Decimal,
                                            ByVal KSBDaudzumsLidz As Decimal, ByVal KSBCena As Decimal) As Integer
        Try
            DAL.CRUD("AddKomSaimnBerns", "INSERT INTO KomSaimnBerns (KSBKomSaimnID, KSBDatums, KSBDaudzumsNo, KSBDaudzumsLidz, KSBCena) VALUES (?, ?, ?, ?, ?)",
                     New String() {"@KSBKomSaimnID", "@KSBDatums", "@KSBDaudzumsNo", "@KSBDaudzumsLidz", "@KSBCena"},
                     New Object() {KSBKomSaimnID, KSBDatums.Date.AddHours(15), KSBDaudzumsNo, KSBDaudzumsLidz, KSBCena})
            Return CInt(DAL.SelectScalar("AddKomSaimnBerns", "SELECT @@IDENTITY"))
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("AddKomSaimnBerns; KomSaimnID=" & KSBKomSaimnID, ex)
            Return -1
        End Try
    End Function

End Class
End Namespace
