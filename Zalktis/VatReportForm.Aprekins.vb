Imports Zalktis.Zalktis_Citi

''' <summary>
''' Aprēķināt fills the declaration and the annexes this return computes from the ledger; the PVN 2
''' annex prints through Pvn2EuSuppliesReport, which reads this form.
''' </summary>
Partial Friend Class VatReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Aprēķināt: the declaration lines, then the annexes PVN1 II, PVN1 III and PVN 2 from the ledger
    ''' for the chosen period. The PVN1 I and PVN 5 rows are entered by hand.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
10:     On Error GoTo ErrorHandler
100:    Cursor = Cursors.WaitCursor
110:    AprekinatPVN()
130:    AprekinatPVN1II()
140:    AprekinatPVN1III()
150:    AprekinatPVN2()
160:    Cursor = Cursors.Default
9000:   Exit Sub
ErrorHandler:
9010:   Cursor = Cursors.Default
9020:   ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
10:     On Error GoTo ErrorHandler
100:    Dim Druka As New frmpirmsdruka
110:    Dim Rep As New Pvn2EuSuppliesReport
120:    Rep.Run()
130:    Druka.Viewer1.Document = Rep.Document
150:    Dažādi.ParaditF(Druka)
9000:   Exit Sub
ErrorHandler:
9010:   ErrorSystem.Kluda(Me.Name, "ToolStripButton4_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub
End Class
