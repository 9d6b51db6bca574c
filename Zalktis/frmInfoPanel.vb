''' <summary>
''' Informācijas panelis (Pamatdati): what the program holds about the open company and the session
''' (the company and its registration number from the settings, the database file, the balance
''' currency, the user, the program's version), then the balance of each cash and bank account
''' (Account Tips 1 and 2) at the end of the day in DateTimePicker1, as DatuIegūšana.Saldo counts it.
''' </summary>
Friend Class frmInfoPanel

    Private Sub frmInfoPanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IGrid1.Cols.Add("1", "", 260)
        IGrid1.Cols.Add("2", "", 300)
        IGrid1.Header.Visible = False
        IGrid1.ReadOnly = True
        IGrid1.RowMode = True
        DateTimePicker1.Value = Date.Today
        Paradit()
    End Sub

    Friend Sub Paradit() Handles DateTimePicker1.ValueChanged
        Try
            If IGrid1.Cols.Count = 0 Then Exit Sub
            IGrid1.Rows.Clear()
            Rinda("Uzņēmums", DatuIegūšana.GetAtslega("Company"))
            Rinda("Reģistrācijas nr.", DatuIegūšana.GetAtslega("NMR"))
            Rinda("Datubāzes fails", Sistēmdati.DBFails)
            Rinda("Bilances valūta", Sistēmdati.BilancesValuta)
            Rinda("Lietotājs", Sistēmdati.LietName)
            Rinda("Programma", Dažādi.ZalktisVersija())
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT Konts, Nosaukums, Tips FROM Account WHERE Sinan = 1 AND (Tips = 1 OR Tips = 2) ORDER BY Tips, Konts").Rows
                Rinda(If(CInt(r("Tips")) = 1, "Kase ", "Banka ") & CStr(r("Konts")) & " " & CStr(r("Nosaukums")),
                      DatuIegūšana.Saldo(CStr(r("Konts")), DateTimePicker1.Value.Date.AddDays(1), -1).ToString("0.00") & " " & Sistēmdati.BilancesValuta)
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmInfoPanel.Paradit", ex)
        End Try
    End Sub

    Private Sub Rinda(Nosaukums As String, Vertiba As String)
        IGrid1.Rows.Add()
        IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = Nosaukums
        IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = Vertiba
    End Sub

End Class
