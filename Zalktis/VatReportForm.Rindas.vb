' Event handlers for the form's editable grids: adding a row with default cell values, deleting
' the selected row, coercing typed text into decimals or dates before the grid commits an edit,
' and resizing columns after the commit. The add and delete buttons each work on a single grid.
' The BeforeCommitEdit handlers settle the final cell value, and AfterCommitEdit then fits the
' column width to it. Most handlers share one error path, which resets the cursor and passes the
' numbered line from Erl plus the error details to ErrorSystem.Kluda under the name "frmpvn07". A
' checkbox shows or hides two label and text box pairs together.
Imports Zalktis.Zalktis_Citi

Partial Class VatReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind their events.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents IGridPVN1I As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents PersonalIncomeGrid As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents PaymentsGrid As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGridPVN5 As TenTec.Windows.iGridLib.iGrid

    ''' <summary>
    ''' Appends a row to IGridPVN1I. Each cell is addressed as Rows.Count - 1, which relies on
    ''' Rows.Add placing the new row last. The amounts start as 0D, so they are Decimals like the
    ''' values BeforeCommitEdit produces, and the date starts at Now.
    ''' </summary>
    Private Sub Command2_Click(sender As System.Object, e As System.EventArgs) Handles Command2.Click
10:     On Error GoTo L0
20:     IGridPVN1I.Rows.Add()
21:     IGridPVN1I.Cells.Item(IGridPVN1I.Rows.Count - 1, "1").Value = ""
22:     IGridPVN1I.Cells.Item(IGridPVN1I.Rows.Count - 1, "2").Value = ""
25:     IGridPVN1I.Cells.Item(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "A"
30:     IGridPVN1I.Cells.Item(IGridPVN1I.Rows.Count - 1, "Summa").Value = 0D
40:     IGridPVN1I.Cells.Item(IGridPVN1I.Rows.Count - 1, "PVN").Value = 0D
45:     IGridPVN1I.Cells.Item(IGridPVN1I.Rows.Count - 1, "6").Value = 1
46:     IGridPVN1I.Cells.Item(IGridPVN1I.Rows.Count - 1, "7").Value = ""
50:     IGridPVN1I.Cells.Item(IGridPVN1I.Rows.Count - 1, "8").Value = Now
9560:   Exit Sub
' Erl returns the numeric label of the failing statement, for example 30 if setting Summa fails,
' so the labels have to stay on the statements for the report to point at the right step.
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "Command2_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Label4, TextBox2, Label3 and TextBox1 are shown or hidden as one group that follows the
    ''' checkbox state.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
10:     On Error GoTo L0
100:    If CheckBox2.Checked = False Then
110:        Label4.Visible = False
120:        TextBox2.Visible = False
130:        Label3.Visible = False
140:        TextBox1.Visible = False
150:    Else
160:        Label4.Visible = True
170:        TextBox2.Visible = True
180:        Label3.Visible = True
190:        TextBox1.Visible = True
200:    End If
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "CheckBox2_CheckedChanged", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Removes only the grid's current row. Without a current row it shows an error message
    ''' instead, so RemoveAt never gets an index from a missing row.
    ''' </summary>
    Private Sub Command3_Click(sender As System.Object, e As System.EventArgs) Handles Command3.Click
10:     On Error GoTo L0
20:     If IsNothing(IGridPVN1I.CurRow) = True Then
30:         MessageBox.Show("Nav izvēlēta rinda nodzēšanai !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:     Else
50:         IGridPVN1I.Rows.RemoveAt(IGridPVN1I.CurRow.Index)
60:     End If
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "Command3_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Every edited column is refitted to its content except the one keyed "1", which keeps its
    ''' width.
    ''' </summary>
    Private Sub IGridPVN1I_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGridPVN1I.AfterCommitEdit
10:     On Error GoTo L0
100:    If IGridPVN1I.Cols(e.ColIndex).Key <> "1" Then IGridPVN1I.Cols(e.ColIndex).AutoWidth()
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "IGridPVN1I_AfterCommitEdit", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Columns are matched by position, not key: 3 and 4 are amounts and 7 is a date, so reordering
    ''' the columns changes which cells are coerced. Text that is not numeric goes through Val,
    ''' which reads the leading number. "15 EUR" becomes 15 and "abc" becomes 0, and either result
    ''' then passes through Dažādi.Apalot. Unparsable date text is replaced with the current date
    ''' and time rather than rejected.
    ''' </summary>
    Private Sub IGridPVN1I_BeforeCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGridPVN1I.BeforeCommitEdit
10:     On Error GoTo L0
100:    If e.ColIndex = 3 Or e.ColIndex = 4 Then
110:        If IsNumeric(e.NewText) = True Then
120:            e.NewValue = Dažādi.Apalot(CDec(e.NewText))
130:        Else
140:            e.NewValue = Dažādi.Apalot(CDec(Val(e.NewText)))
150:        End If
160:    End If
200:    If e.ColIndex = 7 Then
210:        If IsDate(e.NewText) = True Then
220:            e.NewValue = CDate(e.NewText)
230:        Else
240:            e.NewValue = Now
250:        End If
260:    End If
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "IGridPVN1I_BeforeCommitEdit", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Shows a fixed information message explaining the order of work: calculate, review and
    ''' correct, then print or export.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
10:     On Error GoTo L0
100:    MessageBox.Show("Aprēķināt komanda aprēķina visu informāciju uzreiz visos pielikumos." & Chr(13) & Chr(10) & _
                        "Tad varat pārbaudīt visus pielikumus un ja nepieciešams, pielabot." & Chr(13) & Chr(10) & _
                        "Tikai tad var izdrukāt katru no pielikumiem vai sagatavot visu uzreiz uz 1 VID EDS failu.", _
                        "Īsā informācija", MessageBoxButtons.OK, MessageBoxIcon.Information)
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "LinkLabel1_LinkClicked", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' New PersonalIncomeGrid rows get empty text cells, Decimal zero amounts, the current date and
    ''' PersonalID -1. AutoHeight then refits the row heights to the new content.
    ''' </summary>
    Private Sub Button2_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Button2.Click
10:     On Error GoTo L0
20:     PersonalIncomeGrid.Rows.Add()
21:     PersonalIncomeGrid.Cells.Item(PersonalIncomeGrid.Rows.Count - 1, "1").Value = ""
22:     PersonalIncomeGrid.Cells.Item(PersonalIncomeGrid.Rows.Count - 1, "2").Value = ""
25:     PersonalIncomeGrid.Cells.Item(PersonalIncomeGrid.Rows.Count - 1, "3").Value = ""
30:     PersonalIncomeGrid.Cells.Item(PersonalIncomeGrid.Rows.Count - 1, "Summa").Value = 0D
40:     PersonalIncomeGrid.Cells.Item(PersonalIncomeGrid.Rows.Count - 1, "PVN").Value = 0D
45:     PersonalIncomeGrid.Cells.Item(PersonalIncomeGrid.Rows.Count - 1, "6").Value = ""
46:     PersonalIncomeGrid.Cells.Item(PersonalIncomeGrid.Rows.Count - 1, "7").Value = ""
50:     PersonalIncomeGrid.Cells.Item(PersonalIncomeGrid.Rows.Count - 1, "8").Value = Now
60:     PersonalIncomeGrid.Cells.Item(PersonalIncomeGrid.Rows.Count - 1, "PersonalID").Value = -1
80:     PersonalIncomeGrid.Rows.AutoHeight()
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "Button2_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Same guarded single-row delete as the other grids, applied to PersonalIncomeGrid.
    ''' </summary>
    Private Sub Button1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Button1.Click
10:     On Error GoTo L0
20:     If IsNothing(PersonalIncomeGrid.CurRow) = True Then
30:         MessageBox.Show("Nav izvēlēta rinda nodzēšanai !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:     Else
50:         PersonalIncomeGrid.Rows.RemoveAt(PersonalIncomeGrid.CurRow.Index)
60:     End If
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "Button1_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Unlike the other grids, every column here is auto-sized after an edit.
    ''' </summary>
    Private Sub IGridPVN1III_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles PersonalIncomeGrid.AfterCommitEdit
10:     On Error GoTo L0
100:    PersonalIncomeGrid.Cols(e.ColIndex).AutoWidth()
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "IGridPVN1III_AfterCommitEdit", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Applies the same position-based rules as IGridPVN1I: columns 3 and 4 are amounts and column
    ''' 7 is a date. The two checks cover different indices, so their order does not matter.
    ''' </summary>
    Private Sub IGridPVN1III_BeforeCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles PersonalIncomeGrid.BeforeCommitEdit
        If e.ColIndex = 7 Then
            If IsDate(e.NewText) = True Then
                e.NewValue = CDate(e.NewText)
            Else
                e.NewValue = Now
            End If
        End If
        ' Numeric text is converted directly, and other text goes through Val, so an empty entry
        ' commits as Dažādi.Apalot of 0.
        If e.ColIndex = 3 Or e.ColIndex = 4 Then
            If IsNumeric(e.NewText) = True Then
                e.NewValue = Dažādi.Apalot(CDec(e.NewText))
            Else
                e.NewValue = Dažādi.Apalot(CDec(Val(e.NewText)))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column key "3" keeps its width, and every other edited column is auto-sized.
    ''' </summary>
    Private Sub IGridPVN1II_AfterCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles PaymentsGrid.AfterCommitEdit
        If PaymentsGrid.Cols(e.ColIndex).Key <> "3" Then PaymentsGrid.Cols(e.ColIndex).AutoWidth()
    End Sub
    ''' <summary>
    ''' PaymentsGrid uses the same amount positions, 3 and 4, but its date sits at index 8 instead
    ''' of 7.
    ''' </summary>
    Private Sub IGridPVN1II_BeforeCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles PaymentsGrid.BeforeCommitEdit
10:     On Error GoTo L0
100:    If e.ColIndex = 3 Or e.ColIndex = 4 Then
110:        If IsNumeric(e.NewText) = True Then
120:            e.NewValue = Dažādi.Apalot(CDec(e.NewText))
130:        Else
140:            e.NewValue = Dažādi.Apalot(CDec(Val(e.NewText)))
150:        End If
160:    End If
200:    If e.ColIndex = 8 Then
210:        If IsDate(e.NewText) = True Then
220:            e.NewValue = CDate(e.NewText)
230:        Else
240:            e.NewValue = Now
250:        End If
260:    End If
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "IGridPVN1II_BeforeCommitEdit", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Fits only the edited column of IGridPVN2.
    ''' </summary>
    Private Sub IGridPVN2_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGridPVN2.AfterCommitEdit
10:     On Error GoTo L0
100:    IGridPVN2.Cols(e.ColIndex).AutoWidth()
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "IGridPVN2_AfterCommitEdit", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Resizes all columns of IGridPVN5 at once, not just the edited one.
    ''' </summary>
    Private Sub IGridPVN5_AfterCommitEdit(sender As Object, e As EventArgs) Handles IGridPVN5.AfterCommitEdit
        On Error GoTo L0
        IGridPVN5.Cols.AutoWidth()
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "IGridPVN5_AfterCommitEdit", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' The amount column is found by its key "Summa" rather than by position, so this rule still
    ''' holds if the columns are moved. Other columns commit the typed value unchanged.
    ''' </summary>
    Private Sub IGridPVN5_BeforeCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGridPVN5.BeforeCommitEdit
        On Error GoTo L0
        If IGridPVN5.Cols(e.ColIndex).Key = "Summa" Then
            If IsNumeric(e.NewText) = True Then
                e.NewValue = Dažādi.Apalot(CDec(e.NewText))
            Else
                e.NewValue = Dažādi.Apalot(CDec(Val(e.NewText)))
            End If
        End If
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "IGridPVN5_BeforeCommitEdit", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Sets only the cells keyed "4", "5", "6" (Decimal zero) and "9" (current time). The other
    ''' cells of the new PaymentsGrid row keep whatever value the grid gives them.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
10:     On Error GoTo L0
20:     PaymentsGrid.Rows.Add()
30:     PaymentsGrid.Cells.Item(PaymentsGrid.Rows.Count - 1, "4").Value = 0D
40:     PaymentsGrid.Cells.Item(PaymentsGrid.Rows.Count - 1, "5").Value = 0D
50:     PaymentsGrid.Cells.Item(PaymentsGrid.Rows.Count - 1, "6").Value = 0D
60:     PaymentsGrid.Cells.Item(PaymentsGrid.Rows.Count - 1, "9").Value = Now
70:     PaymentsGrid.Rows.AutoHeight()
9200:   Exit Sub
L0:
9220:   Me.Cursor = Cursors.Default
9230:   ErrorSystem.Kluda("frmpvn07", "Button4_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Guarded delete of the current PaymentsGrid row, with the same no-selection message.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
10:     On Error GoTo L0
20:     If IsNothing(PaymentsGrid.CurRow) = True Then
30:         MessageBox.Show("Nav izvēlēta rinda nodzēšanai !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:     Else
50:         PaymentsGrid.Rows.RemoveAt(PaymentsGrid.CurRow.Index)
60:     End If
9200:   Exit Sub
L0:
9220:   Me.Cursor = Cursors.Default
9230:   ErrorSystem.Kluda("frmpvn07", "Button3_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    'PVN2 Darījumi ārvalstīs reģistrētām personām-saņēmējām
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
10:     On Error GoTo L0
100:    PVN2_rindinas_pievienosana()
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "Button6_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Kept separate from the button handler so a row can be appended from code as well as from
    ''' Button6. The country code and K start as "??" and "?", and PVNNr is empty.
    ''' </summary>
    Private Sub PVN2_rindinas_pievienosana()
        On Error GoTo L0
20:     IGridPVN2.Rows.Add()
21:     IGridPVN2.Cells.Item(IGridPVN2.Rows.Count - 1, "ValstsKods").Value = "??"
22:     IGridPVN2.Cells.Item(IGridPVN2.Rows.Count - 1, "PVNNr").Value = ""
25:     IGridPVN2.Cells.Item(IGridPVN2.Rows.Count - 1, "Summa").Value = 0D
30:     IGridPVN2.Cells.Item(IGridPVN2.Rows.Count - 1, "K").Value = "?"
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "PVN2_rindinas_pievienosana", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Deletes the current IGridPVN2 row, or shows the message when no row is selected.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
10:     On Error GoTo L0
20:     If IsNothing(IGridPVN2.CurRow) = True Then
30:         MessageBox.Show("Nav izvēlēta rinda nodzēšanai !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:     Else
50:         IGridPVN2.Rows.RemoveAt(IGridPVN2.CurRow.Index)
60:     End If
9560:   Exit Sub
L0:
9580:   Me.Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn07", "Button5_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub
End Class
