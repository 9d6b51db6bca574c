Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' Nodokļu un finansu pārskatiem kontu piesaistīšana: the accounts each line of a statement sums.
''' A statement (report code, Parskats.Parskatkods) has its lines in Parskats (Parskveids the line
''' code, Parskrinda1/2 its texts, written by the statement forms when they compute) and each line
''' its accounts in Parskchild. DatuIegūšana.Atskrindsumma1 and the forms' own queries read a link's
''' Skaitisana by its letters: A turnover or S balance, D debit or K credit side, + added or -
''' subtracted. arfinkont prints the links of the chosen statement.
''' </summary>
Friend Class frmfinkont

    ''' <summary>The report codes the statement forms read, with the statement each belongs to.</summary>
    Private Shared ReadOnly Parskati As Object(,) = {
        {101, "PVN1 I daļa: darījumu grupu konti"},
        {103, "PVN deklarācija"},
        {104, "PVN1 II daļa"},
        {105, "PVN1 III daļa"},
        {106, "PVN 2"},
        {200, "Peļņas vai zaudējumu aprēķins pēc izdevumu funkcijām"},
        {201, "Bilance"},
        {202, "Deklarācija par skaidrās naudas veiktajiem darījumiem"},
        {204, "Saimnieciskās darbības ieņēmumu un izdevumu uzskaites žurnāls"},
        {205, "Mikrouzņēmumu NM saimnieciskās darbības ieņēmumu un izdevumu uzskaites žurnāls"},
        {206, "PVN žurnāls IIN maksātājiem vienkāršā uzskaites sistēmā"},
        {210, "Peļņas vai zaudējumu aprēķins pēc izdevumu veidiem"},
        {211, "Peļņas vai zaudējumu aprēķins pēc izdevumu funkcijām (2. variants)"},
        {212, "Peļņas vai zaudējumu aprēķins pēc izdevumu veidiem (2. variants)"},
        {220, "Biedrību ieņēmumu un izdevumu pārskats"},
        {240, "Biedrības bilance"},
        {250, "Bilance (no 2016.g.)"}}

    Private Sub frmfinkont_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim Saraksts As New DataTable
            Saraksts.Columns.Add("Kods", GetType(Integer))
            Saraksts.Columns.Add("Nosaukums", GetType(String))
            For i = 0 To Parskati.GetUpperBound(0)
                Saraksts.Rows.Add(Parskati(i, 0), Parskati(i, 0) & " " & Parskati(i, 1))
            Next
            ComboBox1.ValueMember = "Kods"
            ComboBox1.DisplayMember = "Nosaukums"
            ComboBox1.DataSource = Saraksts

            cb_Account.ValueMember = "Konts"
            cb_Account.DisplayMember = "Nosaukums"
            cb_Account.DataSource = DAL.GetDataTable(Me.Name, "SELECT Konts, Konts + ' ' + Nosaukums AS Nosaukums FROM Account ORDER BY Konts")
            cb_Account.SelectedIndex = -1
            ComboBox2.Items.AddRange({"Debets", "Kredīts"})
            ComboBox3.Items.AddRange({"+", "-"})
            ComboBox4.Items.AddRange({"Apgrozījums", "Saldo"})
            ComboBox2.SelectedIndex = 0
            ComboBox3.SelectedIndex = 0
            ComboBox4.SelectedIndex = 0

            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            IGrid1.Cols.Add("ParskID", "").Visible = False
            IGrid1.Cols.Add("Parskveids", "Kods")
            IGrid1.Cols.Add("Parskrinda1", "Rinda-1")
            IGrid1.Cols.Add("Parskrinda2", "Rinda-2")
            IGrid2.ReadOnly = True
            IGrid2.RowMode = True
            IGrid2.Cols.Add("ParskatchildID", "").Visible = False
            IGrid2.Cols.Add("Parskkonts", "Piesaistīts konts")
            IGrid2.Cols.Add("Puse", "Puse (D/K)")
            IGrid2.Cols.Add("Zime", "Skaitīt")
            IGrid2.Cols.Add("Veids", "Veids")

            Rindas()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmfinkont_Load", ex)
        End Try
    End Sub

    ''' <summary>The lines of the chosen statement.</summary>
    Private Sub Rindas()
        IGrid1.Rows.Clear()
        IGrid2.Rows.Clear()
        For Each R As DataRow In DAL.GetDataTable(Me.Name, "SELECT ParskID, Parskveids, Parskrinda1, Parskrinda2 FROM Parskats WHERE Parskatkods = ? ORDER BY Parskveids",
                                                  {"@Parskatkods"}, {CInt(ComboBox1.SelectedValue)}).Rows
            Dim r1 As iGRow = IGrid1.Rows.Add()
            r1.Cells("ParskID").Value = R("ParskID")
            r1.Cells("Parskveids").Value = R("Parskveids")
            r1.Cells("Parskrinda1").Value = R("Parskrinda1")
            r1.Cells("Parskrinda2").Value = R("Parskrinda2")
        Next
        IGrid1.Cols.AutoWidth()
        If IGrid1.Rows.Count > 0 Then IGrid1.SetCurCell(0, "Parskveids")
    End Sub

    ''' <summary>The accounts of the chosen line.</summary>
    Private Sub Konti()
        IGrid2.Rows.Clear()
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        For Each R As DataRow In DAL.GetDataTable(Me.Name, "SELECT ParskatchildID, Parskkonts, Skaitisana FROM Parskchild WHERE ParskID = ? ORDER BY Parskkonts",
                                                  {"@ParskID"}, {CInt(IGrid1.CurRow.Cells("ParskID").Value)}).Rows
            Dim Skaitisana As String = CStr(R("Skaitisana"))
            Dim r2 As iGRow = IGrid2.Rows.Add()
            r2.Cells("ParskatchildID").Value = R("ParskatchildID")
            r2.Cells("Parskkonts").Value = R("Parskkonts")
            r2.Cells("Puse").Value = IIf(InStr(Skaitisana, "D") = 0, "Kredīts", "Debets")
            r2.Cells("Zime").Value = IIf(InStr(Skaitisana, "+") = 0, "-", "+")
            r2.Cells("Veids").Value = IIf(InStr(Skaitisana, "S") = 0, "Apgrozījums", "Saldo")
        Next
        IGrid2.Cols.AutoWidth()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If IGrid1.Cols.Count = 0 Then Exit Sub
        Rindas()
    End Sub

    Private Sub IGrid1_CurCellChanged(sender As Object, e As EventArgs) Handles IGrid1.CurCellChanged
        Konti()
    End Sub

    ''' <summary>
    ''' Adds a line by its code, as Atskrindsumma adds one the first time a statement reads it, for
    ''' the statements whose forms read their lines without adding them.
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        If Not IsNumeric(TextBox1.Text) Then
            MessageBox.Show("Nav ievadīts rindas kods !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            Exit Sub
        End If
        Dim Kods As Integer = CInt(TextBox1.Text)
        If CInt(DAL.SelectScalar(Me.Name, "SELECT COUNT(*) FROM Parskats WHERE Parskatkods = ? AND Parskveids = ?", {"@Parskatkods", "@Parskveids"}, {CInt(ComboBox1.SelectedValue), Kods})) = 0 Then
            DAL.CRUD(Me.Name, "INSERT INTO Parskats (Parskatkods, Parskveids, Parskrinda1, Parskrinda2) VALUES (?, ?, ?, ?)",
                     {"@Parskatkods", "@Parskveids", "@Parskrinda1", "@Parskrinda2"}, {CInt(ComboBox1.SelectedValue), Kods, "?", "?"})
        End If
        Rindas()
        For i = 0 To IGrid1.Rows.Count - 1
            If CInt(IGrid1.Cells(i, "Parskveids").Value) = Kods Then IGrid1.SetCurCell(i, "Parskveids")
        Next
    End Sub

    ''' <summary>Links the chosen account to the chosen line with the chosen side, sign and kind.</summary>
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        If IsNothing(IGrid1.CurRow) Then
            MessageBox.Show("Nav izvēlēta rinda !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If cb_Account.SelectedIndex = -1 Then
            MessageBox.Show("Nav izvēlēts konts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cb_Account.Focus()
            Exit Sub
        End If
        Dim Skaitisana As String = IIf(ComboBox4.SelectedIndex = 1, "S", "A") & IIf(ComboBox2.SelectedIndex = 1, "K", "D") & IIf(ComboBox3.SelectedIndex = 1, "-", "+")
        DAL.CRUD(Me.Name, "INSERT INTO Parskchild (ParskID, Parskkonts, Skaitisana) VALUES (?, ?, ?)", {"@ParskID", "@Parskkonts", "@Skaitisana"},
                 {CInt(IGrid1.CurRow.Cells("ParskID").Value), CStr(cb_Account.SelectedValue), Skaitisana})
        Konti()
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        If IsNothing(IGrid2.CurRow) Then
            MessageBox.Show("Nav izvēlēta rinda nodzēšanai !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        DAL.CRUD(Me.Name, "DELETE FROM Parskchild WHERE ParskatchildID = ?", {"@ParskatchildID"}, {CInt(IGrid2.CurRow.Cells("ParskatchildID").Value)})
        Konti()
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        Try
            Dim Druka As New frmpirmsdruka
            Dim Rep As New arfinkont
            Rep.SetParskats(CInt(ComboBox1.SelectedValue), ComboBox1.Text)
            Rep.Run()
            Druka.Viewer1.Document = Rep.Document
            Dažādi.ParaditF(Druka)
        Catch ex As Exception
            ErrorSystem.KludaEx("frmfinkont.Command4_Click", ex)
        End Try
    End Sub

End Class
