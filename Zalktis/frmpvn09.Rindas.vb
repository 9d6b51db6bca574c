Imports Zalktis.Zalktis_Citi

''' <summary>
''' The empty annex rows frmpvn09_Load adds through the row buttons' handlers, the buttons that delete
''' the row chosen (written after VatReportForm's), and the form's commands:
''' Aprēķināt, the print of the declaration (arpvn09pvn) and the export of the return to a VID EDS file.
''' The row handlers are written after frmpvn08's; this form's PVN 2 grid also has the column of the
''' replaced partner's VAT number.
''' </summary>
Partial Friend Class frmpvn09
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The new row is addressed as Rows.Count - 1, which relies on Add appending at the end. Cells
    ''' are filled by key, so a missing key raises an error that the handler below reports.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
10:     On Error GoTo Kļūda
20:     Call IGridPVN1I.Rows.Add()
21:     IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = ""
22:     IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = ""
25:     IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "A"
30:     IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = 0D
40:     IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = 0D
45:     IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1
46:     IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = ""
50:     IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Now

9560:     Exit Sub
' The cursor is reset before reporting, so after a failure the form shows the default cursor
' whatever it showed before.
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn09", "Command2_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' The Dzēst rindu buttons beside each grid's Pievienot rindu: the row chosen goes, as in
    ''' VatReportForm; an error is reported under the name of the button's handler.
    ''' </summary>
    Private Sub DzēstRindu(ByVal grid As iGrid, ByVal handler As String)
10:     On Error GoTo Kļūda
20:     If IsNothing(grid.CurRow) = True Then
30:         MessageBox.Show("Nav izvēlēta rinda nodzēšanai !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:     Else
50:         grid.Rows.RemoveAt(grid.CurRow.Index)
60:     End If
9560:   Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn09", handler, Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        DzēstRindu(IGridPVN1I, "Command3_Click")
    End Sub

    ''' <summary>
    ''' Same pattern as Command2_Click, filled by key for the third grid, and row heights are
    ''' recalculated afterwards.
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
10:     On Error GoTo Kļūda
20:     Call IGridPVN1III.Rows.Add()
21:     IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = ""
22:     IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = ""
25:     IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = ""
30:     IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = 0D
40:     IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = 0D
45:     IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = ""
46:     IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = ""
50:     IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = Date.Now
60:     IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = -1
80:      IGridPVN1III.Rows.AutoHeight()

9560:     Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn09", "Button2_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DzēstRindu(IGridPVN1III, "Button1_Click")
    End Sub

    ''' <summary>
    ''' Only the cells keyed 4, 5, 6 and 9 get initial values, and the other cells of the new row
    ''' start empty.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
10:     On Error GoTo Kļūda
20:     IGridPVN1II.Rows.Add()
30:     IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "4").Value = 0D
40:     IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "5").Value = 0D
50:     IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "6").Value = 0D
60:     IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "9").Value = Now
70:     IGridPVN1II.Rows.AutoHeight()

9200:   Exit Sub
Kļūda:
9220:     Me.Cursor = System.Windows.Forms.Cursors.Default
9230:     ErrorSystem.Kluda("frmpvn09", "Button4_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DzēstRindu(IGridPVN1II, "Button3_Click")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
10:     On Error GoTo Kļūda
100:     Call PVN2_rindinas_pievienosana()
9560:   Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn09", "Button6_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Called from Button6_Click. The new partner row starts with placeholder text in ValstsKods
    ''' and K rather than empty strings.
    ''' </summary>
    Private Sub PVN2_rindinas_pievienosana()
        On Error GoTo Kļūda
20:     Call IGridPVN2.Rows.Add()
21:     IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "ValstsKods").Value = "??"
22:     IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "PVNNr").Value = ""
25:     IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "Summa").Value = 0D
30:     IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "K").Value = "?"
40:     IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "PVNRegistracijasNumurs").Value = ""

9560:     Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn09", "PVN2_rindinas_pievienosana", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        DzēstRindu(IGridPVN2, "Button5_Click")
    End Sub

    ''' <summary>
    ''' Aprēķināt: the declaration lines, then the annexes PVN1 I, II and III from the ledger for the
    ''' chosen period. The PVN 2 rows are entered by hand.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
10:     On Error GoTo ErrorHandler
100:    Cursor = Cursors.WaitCursor
110:    AprekinatPVN()
120:    AprekinatPVN1I()
130:    AprekinatPVN1II()
140:    AprekinatPVN1III()
160:    Cursor = Cursors.Default
9000:   Exit Sub
ErrorHandler:
9010:   Cursor = Cursors.Default
9020:   ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
10:     On Error GoTo ErrorHandler
100:    Dim Druka As New frmpirmsdruka
110:    Dim Rep As New arpvn09pvn
120:    Rep.Run()
130:    Druka.Viewer1.Document = Rep.Document
150:    Dažādi.ParaditF(Druka)
9000:   Exit Sub
ErrorHandler:
9010:   ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        EksportsUzVIDEDS()
    End Sub
End Class
