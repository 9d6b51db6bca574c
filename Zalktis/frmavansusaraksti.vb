''' <summary>
''' List of the saved advance reports (table Avn). IGrid1 columns: 0 AvnID, 1 number, 2 employee,
''' 3 period start, 4 period end, 5 account; aravansusaraksti prints columns 1 to 5.
''' </summary>
Friend Class frmavansusaraksti

    ''' <summary>
    ''' The columns are set up first, because ParaditSarakstu fills them by index.
    ''' </summary>
    Private Sub frmavansusaraksti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.Cols.Add("0", "ID", 50)
            IGrid1.Cols.Add("1", "Numurs", 100)
            IGrid1.Cols.Add("2", "Avansa norēķinu persona", 220)
            IGrid1.Cols.Add("3", "No datuma", 90)
            IGrid1.Cols.Add("4", "Līdz datumam", 90)
            IGrid1.Cols.Add("5", "Konts", 90)
            IGrid1.Cols("3").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.Cols("4").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    Friend Sub ParaditSarakstu()
        IGrid1.Rows.Clear()
        ' The join lists only reports whose PersonalID has a Personal row. Rows are sorted by
        ' start date, then by AvnID.
        For Each rinda As DataRow In DAL.GetDataTable(Me.Name, "SELECT AvnID, Numurs, Name, Vards, SDatums, BDatums, Konts FROM Avn, Personal WHERE Avn.PersonalID = Personal.PersonalID ORDER BY SDatums, AvnID").Rows
            IGrid1.Rows.Add()
            Dim r As Integer = IGrid1.Rows.Count - 1
            ' The open and delete buttons read the AvnID from column 0, and the delete
            ' confirmation shows the number from column 1.
            IGrid1.Cells(r, 0).Value = CInt(rinda("AvnID"))
            IGrid1.Cells(r, 1).Value = CStr(rinda("Numurs"))
            IGrid1.Cells(r, 2).Value = CStr(rinda("Name")) & " " & CStr(rinda("Vards"))
            IGrid1.Cells(r, 3).Value = CDate(rinda("SDatums"))
            IGrid1.Cells(r, 4).Value = CDate(rinda("BDatums"))
            IGrid1.Cells(r, 5).Value = CStr(rinda("Konts"))
        Next
    End Sub

    ''' <summary>
    ''' Opens the selected report in Frmavans.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' The ID is read before Frmavans is shown. DoEvents lets that form finish showing before
        ' uzstadijumi loads the report into it.
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        Dim ID As Integer = CInt(IGrid1.Cells(IGrid1.CurRow.Index, 0).Value)
        Dažādi.ParaditF(My.Forms.Frmavans)
        Application.DoEvents()
        My.Forms.Frmavans.uzstadijumi(ID)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            If IsNothing(IGrid1.CurRow) Then Exit Sub
            If MessageBox.Show("Dzēst avansa norēķinu pārskatu Nr. " & CStr(IGrid1.Cells(IGrid1.CurRow.Index, 1).Value) & " ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            ' Only the Avn row with this AvnID is deleted, and then the list is refilled.
            DAL.CRUD(Me.Name, "DELETE FROM Avn WHERE AvnID = ?", New String() {"@AvnID"}, New Object() {CInt(IGrid1.Cells(IGrid1.CurRow.Index, 0).Value)})
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("ToolStripButton2_Click", ex)
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim F As New frmpirmsdruka
            Dim atskaite As New aravansusaraksti
            ' Uzstadijumi gives the report this form to read from before Run. The cursor is reset
            ' on both the normal and the error path.
            atskaite.Uzstadijumi(Me)
            atskaite.Run()
            F.Viewer1.Document = atskaite.Document
            Cursor = Cursors.Default
            Dažādi.ParaditF(F)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("ToolStripButton3_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The list is refilled each time the window is activated, so changes saved in Frmavans show up
    ''' on return.
    ''' </summary>
    Private Sub frmavansusaraksti_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Activated", ex)
        End Try
    End Sub

End Class
