' The licence documents window the invoice list opens (frmreksaraksti, when the client and project are the
' company's own and its licence files lie beside the program). Written from what the invoice list does
' with those documents: it lists the signed licence files waiting in the per-user documents folder
' (Lic-Dokumenti-Mape\Jau_Parakstitas_Licences, named "yyyyMMdd-YYYY-N") with the invoice's client, as
' frmreksaraksti_Shown reads them before mailing. It makes no licence.
Friend Class frmreksarakstiLic

    Private Sub frmreksarakstiLic_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.Cols.Add("Fails", "Fails", 220)
            IGrid1.Cols.Add("Licence", "Licences numurs", 120)
            IGrid1.Cols.Add("Klients", "Klients", 260)
            IGrid1.ReadOnly = True
            Dim Mape As String = IO.Path.Combine(DatuIegūšana.GetAtslegaByUserID("Lic-Dokumenti-Mape"), "Jau_Parakstitas_Licences")
            If Not IO.Directory.Exists(Mape) Then Exit Sub
            For Each Fails As String In IO.Directory.GetFiles(Mape, "*.edoc")
                Dim Nosaukums As String = IO.Path.GetFileNameWithoutExtension(Fails)
                IGrid1.Rows.Add()
                IGrid1.Cells(IGrid1.Rows.Count - 1, "Fails").Value = IO.Path.GetFileName(Fails)
                If Nosaukums.Length > 14 Then
                    Dim Datums As New Date(CInt(Nosaukums.Substring(0, 4)), CInt(Nosaukums.Substring(4, 2)), CInt(Nosaukums.Substring(6, 2)))
                    Dim DocNr As String = Nosaukums.Substring(9, 4) & "-" & CInt(Nosaukums.Substring(14)).ToString("000")
                    IGrid1.Cells(IGrid1.Rows.Count - 1, "Licence").Value = Nosaukums.Substring(9)
                    IGrid1.Cells(IGrid1.Rows.Count - 1, "Klients").Value = Convert.ToString(Zalktis_DAL.DAL.SelectScalar(Me.Name, "SELECT Name + ' ' + Vards FROM Personal, Hrono WHERE Personal.PersonalID = Hrono.PersonalID AND YEAR(Datums) = ? AND MONTH(Datums) = ? AND DocNr = ?", {"@Gads", "@Menesis", "@DocNr"}, {Datums.Year, Datums.Month, DocNr}))
                End If
            Next
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "frmreksarakstiLic_Load", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
