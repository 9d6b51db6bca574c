''' <summary>
''' Autoratlīdzības aprēķinu saraksti: the royalty payout lists (AlgaAutorligumuIzmaksuSaraksts).
''' IGrid1 columns: 0 ID, 1 number, 2 calculation month, 3 payout date, 4 the sum paid out,
''' 5 notes. A list opens in frmalgaAutorligumuIzmaksuSaraksts.
''' </summary>
Friend Class frmalgaAutorligumuIzmaksusar_saraksti

    Private Sub frmalgaAutorligumuIzmaksusar_saraksti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The column keys are "0" to "5", and the rest of the form reads cells by index: 0 is
            ' the ID, 1 the number, 2 the month.
            IGrid1.Cols.Add("0", "ID", 50)
            IGrid1.Cols.Add("1", "Numurs", 100)
            IGrid1.Cols.Add("2", "Aprēķina mēnesis", 110).CellStyle.FormatString = "{0:yyyy.MM}"
            IGrid1.Cols.Add("3", "Izmaksas datums", 100).CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.Cols.Add("4", "Izmaksa", 90).CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols.Add("5", "Piezīmes", 250)
            ' The grid is read-only and selects whole rows. Lists are edited only in their own
            ' window.
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    Friend Sub ParaditSarakstu()
        IGrid1.Rows.Clear()
        ' Kopa is the sum of the list's Izmaksa values. A list with no rows gives NULL, which is
        ' shown as 0. Lists are ordered newest month first, with the newest ID first within a
        ' month.
        For Each rinda As DataRow In DAL.GetDataTable(Name, "SELECT AlgaAutorligumuIzmaksuSaraksts.AlgaAutorligumuIzmaksuSarakstsID AS ID, Numurs, AprMenesis, IzmMenesis, Piezimes, " &
                                                      "(SELECT SUM(Izmaksa) FROM AlgaAutorligumuIzmaksa WHERE AlgaAutorligumuIzmaksa.AlgaAutorligumuIzmaksuSarakstsID = AlgaAutorligumuIzmaksuSaraksts.AlgaAutorligumuIzmaksuSarakstsID) AS Kopa " &
                                                      "FROM AlgaAutorligumuIzmaksuSaraksts ORDER BY AprMenesis DESC, AlgaAutorligumuIzmaksuSarakstsID DESC").Rows
            IGrid1.Rows.Add()
            Dim r As Integer = IGrid1.Rows.Count - 1
            IGrid1.Cells(r, 0).Value = CInt(rinda("ID"))
            IGrid1.Cells(r, 1).Value = CStr(rinda("Numurs"))
            IGrid1.Cells(r, 2).Value = CDate(rinda("AprMenesis"))
            IGrid1.Cells(r, 3).Value = CDate(rinda("IzmMenesis"))
            IGrid1.Cells(r, 4).Value = If(IsDBNull(rinda("Kopa")), 0D, CDec(rinda("Kopa")))
            IGrid1.Cells(r, 5).Value = CStr(rinda("Piezimes"))
        Next
    End Sub

    ''' <summary>Opens a list in its own window: the one picked, or a new one for ID -1.</summary>
    Friend Function Atvert(ID As Integer) As frmalgaAutorligumuIzmaksuSaraksts
        Dim f As New frmalgaAutorligumuIzmaksuSaraksts
        ' ParaditF comes before uzstadijumi, which writes into the grid columns that the new
        ' window's Load adds.
        Dažādi.ParaditF(f)
        ' Mono raises no Activated here when the list's window saves or closes: this list is filled when it saves, if still open.
        AddHandler f.ToolStripButton4.Click, Sub() If Not IsDisposed Then frmalgaAutorligumuIzmaksusar_saraksti_Activated(Me, EventArgs.Empty)
        ' For -1 the window stays a new, empty list with IDE -1.
        If ID > 0 Then f.uzstadijumi(ID)
        Return f
    End Function

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Atvert(-1)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' With no row picked, nothing opens.
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        Atvert(CInt(IGrid1.Cells(IGrid1.CurRow.Index, 0).Value))
    End Sub

    ''' <summary>Deletes the list picked with its rows, unless its month is in a locked period.</summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            If IsNothing(IGrid1.CurRow) Then Exit Sub
            Dim ID = CInt(IGrid1.Cells(IGrid1.CurRow.Index, 0).Value)
            ' The lock is checked against the list's calculation month in column 2.
            If DatuPārbaude.IrBloketsDatums(CDate(IGrid1.Cells(IGrid1.CurRow.Index, 2).Value)) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & Chr(13) & Chr(10) & "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Dzēst autoratlīdzības sarakstu Nr. " & CStr(IGrid1.Cells(IGrid1.CurRow.Index, 1).Value) & " ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            ' The payout rows are deleted before their list.
            DAL.CRUD(Name, "DELETE FROM AlgaAutorligumuIzmaksa WHERE AlgaAutorligumuIzmaksuSarakstsID = ?", {"@ID"}, New Object() {ID})
            DAL.CRUD(Name, "DELETE FROM AlgaAutorligumuIzmaksuSaraksts WHERE AlgaAutorligumuIzmaksuSarakstsID = ?", {"@ID"}, New Object() {ID})
            ' The grid is rebuilt so the deleted list disappears from it.
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("ToolStripButton3_Click", ex)
        End Try
    End Sub

    Private Sub frmalgaAutorligumuIzmaksusar_saraksti_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
            ' The grid is rebuilt each time this window becomes active, so changes made in a
            ' list's window show up.
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Activated", ex)
        End Try
    End Sub

End Class
