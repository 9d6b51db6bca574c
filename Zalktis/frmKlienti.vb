''' <summary>
''' Klientu saraksts (Pamatdati → Klientu saraksts): the clients of the kind chosen in ComboBox1
''' (the KlientsTipi groups of DB.GetFullKlientsList), the active ones or, with CheckBox1 cleared,
''' the inactive ones. "Jauns" and "Labot" open the client card (frmjklienti) for a new client or
''' the row picked; the list is read again when the window comes back to the front and when the
''' card opened from it closes.
''' </summary>
Friend Class frmKlienti

    ''' <summary>ComboBox1's items in order.</summary>
    Private ReadOnly Tipi As KlientsTipi() = {KlientsTipi.VisibezDarbiniekiem, KlientsTipi.JuridiskaPersona, KlientsTipi.FiziskaPersona, KlientsTipi.Darbinieks, KlientsTipi.VisiKlienti}

    Private Sub frmKlienti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IGrid1.Cols.Add("ID", "ID", 50)
        IGrid1.Cols.Add("Nosaukums", "Nosaukums, vārds", 240)
        IGrid1.Cols.Add("NmrNr", "Reģ. nr.", 100)
        IGrid1.Cols.Add("PvnNr", "PVN nr.", 110)
        IGrid1.Cols.Add("Adrese", "Adrese", 220)
        IGrid1.Cols.Add("EPasts", "E-pasts", 150)
        IGrid1.Cols.Add("Telefons", "Tālrunis", 90)
        IGrid1.ReadOnly = True
        IGrid1.RowMode = True
        ComboBox1.Items.AddRange(New Object() {"Klienti", "Juridiskās personas", "Fiziskās personas", "Darbinieki", "Visi"})
        CheckBox1.Checked = True
        ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>Reads the list again, keeping the row picked when it is still there.</summary>
    Friend Sub ParaditSarakstu() Handles ComboBox1.SelectedIndexChanged, CheckBox1.CheckedChanged, MyBase.Activated
        Try
            If ComboBox1.SelectedIndex = -1 Then Exit Sub
            Dim Izvele As Integer = IzveletaisID()
            IGrid1.BeginUpdate()
            IGrid1.Rows.Clear()
            Dim dati As DataTable = DB.GetFullKlientsList(Tipi(ComboBox1.SelectedIndex), CheckBox1.Checked)
            If dati IsNot Nothing Then
                For Each r As DataRow In dati.Rows
                    IGrid1.Rows.Add()
                    Dim i As Integer = IGrid1.Rows.Count - 1
                    IGrid1.Cells(i, "ID").Value = CInt(r("PersonalID"))
                    IGrid1.Cells(i, "Nosaukums").Value = Trim(CStr(r("Name")) & " " & CStr(r("Vards")))
                    IGrid1.Cells(i, "NmrNr").Value = Convert.ToString(r("NmrNr"))
                    IGrid1.Cells(i, "PvnNr").Value = Convert.ToString(r("PvnNr"))
                    IGrid1.Cells(i, "Adrese").Value = String.Join(", ", {Convert.ToString(r("Adressstreet")), Convert.ToString(r("Adresscity")), CStr(r("Pastaindekss"))}.Where(Function(t) Trim(t) <> ""))
                    IGrid1.Cells(i, "EPasts").Value = CStr(r("AccessID"))
                    IGrid1.Cells(i, "Telefons").Value = Convert.ToString(r("Telefons"))
                    If CInt(r("PersonalID")) = Izvele Then IGrid1.CurRow = IGrid1.Rows(i)
                Next
            End If
            IGrid1.EndUpdate()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmKlienti.ParaditSarakstu", ex)
        End Try
    End Sub

    ''' <summary>The PersonalID of the row picked, -1 when none is.</summary>
    Private Function IzveletaisID() As Integer
        If IGrid1.CurRow Is Nothing Then Return -1
        Return CInt(IGrid1.Cells(IGrid1.CurRow.Index, "ID").Value)
    End Function

    Private Sub ToolStripButtonJauns_Click(sender As Object, e As EventArgs) Handles ToolStripButtonJauns.Click
        ID_StarpFormu_Pārnese = -1
        Dažādi.ParaditF(frmjklienti)
        ' Mono raises no Activated here when the card closes on saving: the list is read then, if still open.
        AddHandler frmjklienti.FormClosed, Sub() If Not IsDisposed Then ParaditSarakstu()
    End Sub

    Private Sub ToolStripButtonLabot_Click(sender As Object, e As EventArgs) Handles ToolStripButtonLabot.Click
        If IzveletaisID() = -1 Then Exit Sub
        ID_StarpFormu_Pārnese = IzveletaisID()
        Dažādi.ParaditF(frmjklienti)
        AddHandler frmjklienti.FormClosed, Sub() If Not IsDisposed Then ParaditSarakstu()
    End Sub

End Class
