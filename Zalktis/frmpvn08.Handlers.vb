' Event handlers for a form holding four iGrid tables: IGridPVN1I, IGridPVN1II, IGridPVN1III and
' IGridPVN2. Each table has a pair of buttons: one appends a row whose cells are pre-filled by
' column key, and the other removes the current row. BeforeCommitEdit handlers replace typed text
' with converted values before it is stored, and AfterCommitEdit handlers resize the edited
' column. A checkbox shows or hides two label and text-box pairs, and a link label shows a help
' message. All routines but one trap errors with On Error GoTo, reset the cursor, and pass the
' handler name, Erl and the Err details to ErrorSystem.Kluda.
Imports Zalktis

Partial Friend Class frmpvn08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to these controls; CheckBox2 controls whether
    ''' TextBox1, TextBox2 and Label4 are visible.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents IGridPVN1I As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGridPVN1III As TenTec.Windows.iGridLib.iGrid

    ''' <summary>
    ''' Appends a row to IGridPVN1I and addresses it as Rows.Count - 1, which relies on Rows.Add
    ''' placing the row last. "Summa" and "PVN" start as Decimal zero, "DarVeids" as "A", "6" as the
    ''' integer 1 and "8" as the current date and time.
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
' The trap resets the cursor and reports Erl, the last numbered line reached before the failure;
' if setting "Summa" failed, for example, Erl is 30.
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "Command2_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' When checked, Label3, Label4, TextBox1 and TextBox2 all become visible, and when cleared all
    ''' four are hidden; both branches list the same four controls, so they always change together.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
10:     On Error GoTo Kļūda

100:      If CheckBox2.Checked = False Then
110:          Label4.Visible = False
120:          TextBox2.Visible = False
130:          Label3.Visible = False
140:          TextBox1.Visible = False
150:      Else
160:          Label4.Visible = True
170:          TextBox2.Visible = True
180:          Label3.Visible = True
190:          TextBox1.Visible = True
200:      End If

9560:     Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "CheckBox2_CheckedChanged", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Deletes the current row of IGridPVN1I. CurRow is Nothing when no row is current, and in that
    ''' case an error message is shown instead of RemoveAt being called without an index.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
10:     On Error GoTo Kļūda

20:      If IsNothing(IGridPVN1I.CurRow) Then
30:          MessageBox.Show("Nav izvēlēta rinda nodzēšanai !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:      Else
50:          IGridPVN1I.Rows.RemoveAt(IGridPVN1I.CurRow.Index)
60:      End If

9560:     Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "Command3_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' After an edit is committed, the edited column is resized to fit its contents, except for the
    ''' column keyed "1", which keeps its current width.
    ''' </summary>
    Private Sub IGridPVN1I_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGridPVN1I.AfterCommitEdit
10:     On Error GoTo Kļūda
100:      If IGridPVN1I.Cols(e.ColIndex).Key <> "1" Then IGridPVN1I.Cols(e.ColIndex).AutoWidth()
9560:    Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "IGridPVN1I_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Runs before the typed text is stored and overwrites e.NewValue, so the cell receives a
    ''' converted value rather than the raw text. The checks use column positions, not the string
    ''' keys used when rows are added. In columns 3 and 4, numeric text goes through CDec; any other
    ''' text goes through Val, which reads only a leading number, so "12.5x" gives 12.5 and "abc"
    ''' gives 0. Either result is then passed to Dažādi.Apalot. In column 7, text that forms a valid
    ''' date becomes that date; anything else becomes the current date and time.
    ''' </summary>
    Private Sub IGridPVN1I_BeforeCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGridPVN1I.BeforeCommitEdit
10:     On Error GoTo Kļūda
100:     If e.ColIndex = 3 Or e.ColIndex = 4 Then
110:       If IsNumeric(e.NewText) Then
120:         e.NewValue = Dažādi.Apalot(CDec(e.NewText))
130:       Else
140:         e.NewValue = Dažādi.Apalot(Val(e.NewText))
150:       End If
160:     End If
200:      If e.ColIndex = 7 Then
210:          If IsDate(e.NewText) Then
220:              e.NewValue = CDate(e.NewText)
230:          Else
240:              e.NewValue = Date.Now
250:          End If
260:      End If

9560:    Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "IGridPVN1I_BeforeCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Shows a fixed information message and reads or changes no form state.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
10:     On Error GoTo Kļūda

100:      MessageBox.Show("Aprēķināt komanda aprēķina visu informāciju uzreiz visos pielikumos." & vbNewLine & "Tad varat pārbaudīt visus pielikumus un ja nepieciešams, pielabot." & vbNewLine & "Tikai tad var izdrukāt katru no pielikumiem vai sagatavot visu uzreiz uz 1 VID EDS failu.", "Īsā informācija", MessageBoxButtons.OK, MessageBoxIcon.Information)

9560:    Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "LinkLabel1_LinkClicked", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub


    ''' <summary>
    ''' Appends a row to IGridPVN1III using the same Rows.Count - 1 addressing. Text cells start
    ''' empty, "Summa" and "PVN" start as Decimal zero, "8" starts as the current time and
    ''' "PersonalID" starts as -1. AutoHeight then refits the row heights so the new row is sized
    ''' like the others.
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
9590:     ErrorSystem.Kluda("frmpvn08", "Button2_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Performs the same guarded removal of the current row as Command3_Click, but on IGridPVN1III.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
10:     On Error GoTo Kļūda

20:      If IsNothing(IGridPVN1III.CurRow) Then
30:          MessageBox.Show("Nav izvēlēta rinda nodzēšanai !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:      Else
50:          IGridPVN1III.Rows.RemoveAt(IGridPVN1III.CurRow.Index)
60:      End If

9560:     Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "Button1_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Resizes whichever column of IGridPVN1III was edited, with no column excluded.
    ''' </summary>
    Private Sub IGridPVN1III_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGridPVN1III.AfterCommitEdit
10:     On Error GoTo Kļūda
100:      IGridPVN1III.Cols(e.ColIndex).AutoWidth()
9560:    Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "IGridPVN1III_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' A conversion exception in this handler is reported through ErrorSystem. For example,
    ''' "1E+30" passes IsNumeric but is beyond the
    ''' Decimal range, so CDec raises an overflow.
    ''' </summary>
    Private Sub IGridPVN1III_BeforeCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGridPVN1III.BeforeCommitEdit
        On Error GoTo Kļūda

        ' Column 7 is checked before columns 3 and 4 here, the reverse of the other grids; the two
        ' tests cannot both match, so the order does not change the result.
        If e.ColIndex = 7 Then
            If IsDate(e.NewText) Then
                e.NewValue = CDate(e.NewText)
            Else
                e.NewValue = Date.Now
            End If
        End If

        ' Text such as "abc" fails IsNumeric, so Val returns 0 and Dažādi.Apalot receives 0.
        If e.ColIndex = 3 Or e.ColIndex = 4 Then
            If IsNumeric(e.NewText) Then
                e.NewValue = Dažādi.Apalot(CDec(e.NewText))
            Else
                e.NewValue = Dažādi.Apalot(Val(e.NewText))
            End If
        End If

        Exit Sub
Kļūda:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ErrorSystem.Kluda("frmpvn08", "IGridPVN1III_BeforeCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
    End Sub



    ''' <summary>
    ''' Resizes the edited column of IGridPVN1II unless its key is "3". This handler has no On Error
    ''' trap, so an exception raised here is not passed to ErrorSystem.Kluda.
    ''' </summary>
    Private Sub IGridPVN1II_AfterCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGridPVN1II.AfterCommitEdit
        If IGridPVN1II.Cols(e.ColIndex).Key <> "3" Then
            IGridPVN1II.Cols(e.ColIndex).AutoWidth()
        End If
    End Sub

    ''' <summary>
    ''' Applies the same conversion as the IGridPVN1I handler to columns 3 and 4, but the date
    ''' column here is index 8 rather than 7. Rearranging the columns of any of these grids
    ''' therefore means updating the hard-coded indexes in its handler.
    ''' </summary>
    Private Sub IGridPVN1II_BeforeCommitEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGridPVN1II.BeforeCommitEdit
10:     On Error GoTo Kļūda
100:     If e.ColIndex = 3 Or e.ColIndex = 4 Then
110:       If IsNumeric(e.NewText) Then
120:         e.NewValue = Dažādi.Apalot(CDec(e.NewText))
130:       Else
140:         e.NewValue = Dažādi.Apalot(Val(e.NewText))
150:       End If
160:     End If
200:      If e.ColIndex = 8 Then
210:          If IsDate(e.NewText) Then
220:              e.NewValue = CDate(e.NewText)
230:          Else
240:              e.NewValue = Date.Now
250:          End If
260:      End If
9560:     Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "IGridPVN1II_BeforeCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Resizes every edited column of IGridPVN2, with no column excluded.
    ''' </summary>
    Private Sub IGridPVN2_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGridPVN2.AfterCommitEdit
10:     On Error GoTo Kļūda
100:      IGridPVN2.Cols(e.ColIndex).AutoWidth()
9560:    Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "IGridPVN2_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Appends a row to IGridPVN1II and sets only a few cells: keys "4", "5" and "6" to Decimal
    ''' zero and "9" to the current time. Every other cell keeps whatever value the grid gives a new
    ''' row.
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
9230:     ErrorSystem.Kluda("frmpvn08", "Button4_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub


    ''' <summary>
    ''' Performs the same guarded removal of the current row, on IGridPVN1II.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
10:     On Error GoTo Kļūda
20:      If IsNothing(IGridPVN1II.CurRow) Then
30:          MessageBox.Show("Nav izvēlēta rinda nodzēšanai !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:      Else
50:          IGridPVN1II.Rows.RemoveAt(IGridPVN1II.CurRow.Index)
60:      End If

9200:     Exit Sub
Kļūda:
9220:     Me.Cursor = System.Windows.Forms.Cursors.Default
9230:     ErrorSystem.Kluda("frmpvn08", "Button3_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub


    ''' <summary>
    ''' Row creation is delegated to PVN2_rindinas_pievienosana. That routine has its own trap, so
    ''' an error inside it is reported under its own name rather than Button6_Click.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
10:     On Error GoTo Kļūda
100:     Call PVN2_rindinas_pievienosana()
9560:   Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "Button6_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub


    ''' <summary>
    ''' Appends a row to IGridPVN2 with "??" in "ValstsKods", "?" in "K", an empty "PVNNr" and
    ''' Decimal zero in "Summa".
    ''' </summary>
    Private Sub PVN2_rindinas_pievienosana()
        On Error GoTo Kļūda
20:     Call IGridPVN2.Rows.Add()
21:     IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "ValstsKods").Value = "??"
22:     IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "PVNNr").Value = ""
25:     IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "Summa").Value = 0D
30:     IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "K").Value = "?"

9560:     Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "PVN2_rindinas_pievienosana", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Performs the same guarded removal of the current row, on IGridPVN2.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
10:     On Error GoTo Kļūda

20:      If IsNothing(IGridPVN2.CurRow) Then
30:          MessageBox.Show("Nav izvēlēta rinda nodzēšanai !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:      Else
50:          IGridPVN2.Rows.RemoveAt(IGridPVN2.CurRow.Index)
60:      End If

9560:     Exit Sub
Kļūda:
9580:     Me.Cursor = System.Windows.Forms.Cursors.Default
9590:     ErrorSystem.Kluda("frmpvn08", "Button5_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

End Class
