''' <summary>
''' Avansa norēķinu pārskats: an employee's advance account over a period. The balances of the
''' account (in the balance currency, all persons) go into Label6 (opening balance), Label10
''' (advances received: debit turnover), Label11 (spent: credit turnover) and Label12 (closing
''' balance), which aravans prints with the account's postings. The report header (number,
''' employee, account, period) is saved in table Avn and listed by frmavansusaraksti.
''' </summary>
Friend Class Frmavans

    ''' <summary>
    ''' Avn row the next save writes to; -1 for a new report.
    ''' </summary>
    Friend AvnID As Integer = -1

    Private Sub Frmavans_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = New Date(Date.Now.Year, Date.Now.Month, 1)
            DateTimePicker2.Value = Date.Now
            cbxDarbinieks.DisplayMember = "UV"
            cbxDarbinieks.ValueMember = "PersonalID"
            cbxDarbinieks.DataSource = DB.GetDarbiniekiAktivs(Me.Name)
            cbxAvNorKonts.DisplayMember = "KontsNosaukums"
            cbxAvNorKonts.ValueMember = "Konts"
            cbxAvNorKonts.DataSource = DAL.GetDataTable(Me.Name, "SELECT Konts, Nosaukums, Konts + ' ' + Nosaukums AS KontsNosaukums FROM Account WHERE Sinan = 1 ORDER BY Konts")
            Aprekinat()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the window from the saved report AvnID (frmavansusaraksti opens it so).
    ''' </summary>
    Friend Sub uzstadijumi(ByVal ID As Integer)
        Try
            Dim dati As DataTable = DAL.GetDataTable(Me.Name, "SELECT * FROM Avn WHERE AvnID = ?", New String() {"@AvnID"}, New Object() {ID})
            If dati.Rows.Count = 0 Then Exit Sub
            AvnID = ID
            Text1.Text = CStr(dati.Rows(0)("Numurs"))
            DateTimePicker1.Value = CDate(dati.Rows(0)("SDatums"))
            DateTimePicker2.Value = CDate(dati.Rows(0)("BDatums"))
            cbxDarbinieks.SelectedValue = CInt(dati.Rows(0)("PersonalID"))
            cbxAvNorKonts.SelectedValue = CStr(dati.Rows(0)("Konts"))
            Aprekinat()
        Catch ex As Exception
            ErrorSystem.KludaEx("uzstadijumi; AvnID=" & ID, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the four balances of the selected account for the period.
    ''' </summary>
    Friend Sub Aprekinat()
        Try
            Label6.Text = "" : Label10.Text = "" : Label11.Text = "" : Label12.Text = ""
            If cbxAvNorKonts.SelectedIndex = -1 Then Exit Sub
            Dim konts As String = CStr(CType(cbxAvNorKonts.SelectedItem, DataRowView).Item("Konts"))
            Dim no As Date = DateTimePicker1.Value, līdz As Date = DateTimePicker2.Value
            Label6.Text = (DatuIegūšana.Saldoapr("DTS", konts, no, līdz, "Ls", -1) - DatuIegūšana.Saldoapr("KTS", konts, no, līdz, "Ls", -1)).ToString("0.00")
            Label10.Text = DatuIegūšana.Saldoapr("DTA", konts, no, līdz, "Ls", -1).ToString("0.00")
            Label11.Text = DatuIegūšana.Saldoapr("KTA", konts, no, līdz, "Ls", -1).ToString("0.00")
            Label12.Text = (DatuIegūšana.Saldoapr("DTB", konts, no, līdz, "Ls", -1) - DatuIegūšana.Saldoapr("KTB", konts, no, līdz, "Ls", -1)).ToString("0.00")
        Catch ex As Exception
            ErrorSystem.KludaEx("Aprekinat", ex)
        End Try
    End Sub

    Private Sub Atlase_Changed(sender As Object, e As EventArgs) Handles cbxAvNorKonts.SelectedIndexChanged, DateTimePicker1.ValueChanged, DateTimePicker2.ValueChanged
        If Me.Visible Then Aprekinat()
    End Sub

    ''' <summary>
    ''' What stops the report from being saved or printed, in the words shown to the user; "" when
    ''' it may be.
    ''' </summary>
    Friend Function PārbaudītDatus() As String
        If Trim(Text1.Text) = "" Then Return "Nav ievadīts avansa norēķinu pārskata numurs!"
        If cbxDarbinieks.SelectedIndex = -1 Then Return "Nav izvēlēts atbildīgais darbinieks! Darbiniekus ievada klientu sarakstā."
        If cbxAvNorKonts.SelectedIndex = -1 Then Return "Nav izvēlēts avansa norēķinu konts!"
        If DateTimePicker1.Value.Date > DateTimePicker2.Value.Date Then Return "Perioda sākuma datums ir vēlāks par beigu datumu!"
        Return ""
    End Function

    ''' <summary>
    ''' Saves the report header and returns its AvnID, or -1 when refused or not written.
    ''' </summary>
    Friend Function Saglabat() As Integer
        Dim kļūda As String = PārbaudītDatus()
        If kļūda <> "" Then
            MessageBox.Show(kļūda, "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End If
        Dim ID As Integer = DatuIevade.AddAvn(AvnID, DateTimePicker1.Value, DateTimePicker2.Value, Text1.Text, CInt(cbxDarbinieks.SelectedValue), CStr(cbxAvNorKonts.SelectedValue))
        If ID <> -1 Then AvnID = ID
        Return ID
    End Function

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Saglabat()
        ' Mono raises no Activated for an open list when this window saves or closes: it is filled now.
        For Each saraksts As frmavansusaraksti In Application.OpenForms.OfType(Of frmavansusaraksti)().ToList()
            saraksts.ParaditSarakstu()
        Next
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            Dim kļūda As String = PārbaudītDatus()
            If kļūda <> "" Then
                MessageBox.Show(kļūda, "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Aprekinat()
            Cursor = Cursors.WaitCursor
            Dim F As New frmpirmsdruka
            Dim atskaite As New aravans
            atskaite.Run()
            F.Viewer1.Document = atskaite.Document
            Cursor = Cursors.Default
            Dažādi.ParaditF(F)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("ToolStripButton2_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the window for a new report.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        AvnID = -1
        Text1.Text = ""
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Dažādi.ParaditF(My.Forms.frmavansusaraksti)
    End Sub

End Class
