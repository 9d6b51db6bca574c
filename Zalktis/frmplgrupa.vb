''' <summary>
''' Pamatlīdzekļu grupas: the fixed-asset groups (PLgrupa), each a code and a name. The code and
''' name typed in TextBox1 and TextBox2 are added as a new group (Command1) or written over the
''' group chosen in IGrid1 (Command3); a group that still holds assets is not deleted (Command2).
''' The reports, Frmplnol and the asset card list the groups by code.
''' </summary>
Friend Class frmplgrupa

    Private Sub frmplgrupa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            IGrid1.Cols.Add("ID", "PLgrupaID")
            IGrid1.Cols("ID").Visible = False
            IGrid1.Cols.Add("1", "Kods")
            IGrid1.Cols.Add("2", "Grupas nosaukums")
            Aizpildit()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplgrupa_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the groups by code.
    ''' </summary>
    Friend Sub Aizpildit()
        IGrid1.BeginUpdate()
        IGrid1.Rows.Clear()
        For Each r As DataRow In DAL.GetDataTable(Me.Name, "SELECT * FROM PLgrupa ORDER BY PLgrupakods").Rows
            Dim n As Integer = IGrid1.Rows.Add().Index
            IGrid1.Cells(n, "ID").Value = CInt(r("PLgrupaID"))
            IGrid1.Cells(n, "1").Value = CStr(r("PLgrupakods"))
            IGrid1.Cells(n, "2").Value = CStr(r("PLgrupanosaukums"))
        Next
        IGrid1.EndUpdate()
        IGrid1.Cols.AutoWidth()
    End Sub

    ''' <summary>
    ''' The chosen group's code and name go into the text boxes, ready to be changed.
    ''' </summary>
    Private Sub IGrid1_CurCellChanged(sender As Object, e As EventArgs) Handles IGrid1.CurCellChanged
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        TextBox1.Text = CStr(IGrid1.Cells(IGrid1.CurRow.Index, "1").Value)
        TextBox2.Text = CStr(IGrid1.Cells(IGrid1.CurRow.Index, "2").Value)
    End Sub

    ''' <summary>
    ''' Saves the code and name as group ID (-1 for a new one); both must be given.
    ''' </summary>
    Private Sub Saglabat(ID As Integer)
        If TextBox1.Text.Trim = "" Or TextBox2.Text.Trim = "" Then
            MessageBox.Show("Nav ievadīts grupas kods vai nosaukums!" & vbCrLf & "Mēģiniet vēlreiz!", "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        DatuIevade.AddPLgrupa(ID, TextBox1.Text, TextBox2.Text)
        Aizpildit()
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            Saglabat(-1)
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplgrupa Command1_Click", ex)
        End Try
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        Try
            If IsNothing(IGrid1.CurRow) Then Exit Sub
            Saglabat(CInt(IGrid1.Cells(IGrid1.CurRow.Index, "ID").Value))
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplgrupa Command3_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the chosen group after a Yes, unless assets are kept in it.
    ''' </summary>
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            If IsNothing(IGrid1.CurRow) Then Exit Sub
            Dim ID As Integer = CInt(IGrid1.Cells(IGrid1.CurRow.Index, "ID").Value)
            If MessageBox.Show("Vai izdzēst grupu '" & CStr(IGrid1.Cells(IGrid1.CurRow.Index, "2").Value) & "' no saraksta?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Dim skaits As Integer = CInt(DAL.SelectScalar(Me.Name, "SELECT COUNT(*) FROM PLsaraksts WHERE PLgrupaID = ?", {"@PLgrupaID"}, {ID}))
            If skaits > 0 Then
                MessageBox.Show("Šo grupu nevar izdzēst, jo tajā ir " & skaits & " pamatlīdzekļi.", "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If
            DAL.CRUD(Me.Name, "DELETE FROM PLgrupa WHERE PLgrupaID = ?", {"@PLgrupaID"}, {ID})
            Aizpildit()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplgrupa Command2_Click", ex)
        End Try
    End Sub

End Class
