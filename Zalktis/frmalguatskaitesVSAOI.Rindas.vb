Partial Friend Class frmalguatskaitesVSAOI
    Inherits System.Windows.Forms.Form

    ''' <summary>The grid of the tab shown, which the report prints and the export takes as one table.</summary>
    Private ReadOnly Property AktivaisGrid As TenTec.Windows.iGridLib.iGrid
        Get
            Return TabControl1.SelectedTab.Controls.OfType(Of TenTec.Windows.iGridLib.iGrid)().First()
        End Get
    End Property

    ''' <summary>
    ''' Adds an empty row to the grid of the tab shown, for a person the selection left out: the
    ''' amount and hours columns at 0, the others empty, to be filled in the grid.
    ''' </summary>
    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        Try
            Dim g = AktivaisGrid
            g.Rows.Add()
            Dim r = g.Rows.Count - 1
            For c = 0 To g.Cols.Count - 1
                Dim k = g.Cols(c).Key
                g.Cells(r, c).Value = If(k Like "[2-7]" OrElse k = "Stundas", CObj(0D), CObj(""))
            Next
            g.SetCurCell(r, 0)
        Catch ex As Exception
            ErrorSystem.KludaEx(Me.Name & ".Command4_Click", ex)
        End Try
    End Sub

    ''' <summary>Removes the current row from the grid of the tab shown.</summary>
    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        Try
            Dim g = AktivaisGrid
            If g.CurRow IsNot Nothing Then g.Rows.RemoveAt(g.CurRow.Index)
        Catch ex As Exception
            ErrorSystem.KludaEx(Me.Name & ".Command3_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The export file of a 2017 report, which Button3 asks for. The program holds no layout of
    ''' its own for 2017, so the report is written in the DokDDZv3 layout of the years after it.
    ''' </summary>
    Private Sub Eksport_To_VIDEDS_2017()
        Eksport_To_VIDEDS_2020_xxxx()
    End Sub

End Class
