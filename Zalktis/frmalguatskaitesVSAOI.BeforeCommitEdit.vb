' Normalises what the user types into cells of nine iGrid controls before each edit is committed,
' with one BeforeCommitEdit handler per grid. Each handler reads the Key of the edited column and
' sets e.NewValue from e.NewText: PK and VU get trimmed text or a "?" placeholder, the numeric
' columns go through Dažādi.Apalot, and OivDatums becomes a Date that falls back to the form's
' DateTimePicker1. IGrid9 converts only keys "2" to "6" and has no date branch. Every handler
' reports runtime errors through ErrorSystem.Kluda, tagged with its own name and the numbered
' label where it failed. Button1 closes the form.
Imports Zalktis.Zalktis_Citi

Partial Class frmalguatskaitesVSAOI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each cell edit in IGrid1 and rewrites e.NewValue according to the edited column's
    ''' Key. Columns with any other key are not touched here. The three If blocks are separate
    ''' rather than ElseIf, but a column has only one key, so at most one of them assigns a value.
    ''' Example: "   " typed into PK commits "?". "7kg" typed into column "3" fails IsNumeric, so
    ''' Val reads the leading 7 and Apalot(7) is assigned. "abc" gives Val 0, so Apalot(0) is
    ''' assigned. A null NewText throws at the blank check and ends up in Kluda.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
10:     On Error GoTo Kluda
100:    If IGrid1.Cols.Item(e.ColIndex).Key = "PK" Or IGrid1.Cols.Item(e.ColIndex).Key = "VU" Then
110:        If e.NewText.Trim.Length = 0 Then
120:            e.NewValue = "?"
130:        Else
140:            e.NewValue = Trim(e.NewText)
150:        End If
160:    End If
200:    If IGrid1.Cols.Item(e.ColIndex).Key = "2" Or _
               IGrid1.Cols.Item(e.ColIndex).Key = "3" Or _
               IGrid1.Cols.Item(e.ColIndex).Key = "4" Or _
               IGrid1.Cols.Item(e.ColIndex).Key = "5" Or _
               IGrid1.Cols.Item(e.ColIndex).Key = "6" Or IGrid1.Cols.Item(e.ColIndex).Key = "7" Then
210:        If IsNumeric(e.NewText) Then
220:            e.NewValue = Dažādi.Apalot(CType(e.NewText, Decimal))
230:        Else
240:            e.NewValue = Dažādi.Apalot(Val(e.NewText))
250:        End If
260:    End If

300:    If IGrid1.Cols.Item(e.ColIndex).Key = "OivDatums" Then
310:        If IsDate(e.NewText) Then
320:            e.NewValue = CDate(e.NewText)
330:        Else
340:            e.NewValue = Me.DateTimePicker1.Value
350:        End If
360:    End If

9000:   Exit Sub
' Erl() returns the last numeric label passed before the error (10, 100 … 360), so those prefixes
' must stay on the statements for the log to locate the failure. After Err.Clear the sub ends
' normally, and e.NewValue keeps whatever it held when the error occurred.
Kluda:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid1_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Applies the same rules as the IGrid1 handler to IGrid2's columns. The PK/VU branch here uses
    ''' the String.Trim method instead of the Trim function, which gives the same result for any
    ''' text the blank check could already read.
    ''' </summary>
    Private Sub IGrid2_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid2.BeforeCommitEdit
10:     On Error GoTo Kluda
100:    If IGrid2.Cols.Item(e.ColIndex).Key = "PK" Or IGrid2.Cols.Item(e.ColIndex).Key = "VU" Then
110:        If e.NewText.Trim.Length = 0 Then
120:            e.NewValue = "?"
130:        Else
140:            e.NewValue = e.NewText.Trim
150:        End If
160:    End If
200:    If IGrid2.Cols.Item(e.ColIndex).Key = "2" Or _
           IGrid2.Cols.Item(e.ColIndex).Key = "3" Or _
           IGrid2.Cols.Item(e.ColIndex).Key = "4" Or _
           IGrid2.Cols.Item(e.ColIndex).Key = "5" Or _
           IGrid2.Cols.Item(e.ColIndex).Key = "6" Or _
               IGrid2.Cols.Item(e.ColIndex).Key = "7" Then
210:        If IsNumeric(e.NewText) Then
220:            e.NewValue = Dažādi.Apalot(CType(e.NewText, Decimal))
230:        Else
240:            e.NewValue = Dažādi.Apalot(Val(e.NewText))
250:        End If
260:    End If

300:    If IGrid2.Cols.Item(e.ColIndex).Key = "OivDatums" Then
310:        If IsDate(e.NewText) Then
320:            e.NewValue = CDate(e.NewText)
330:        Else
340:            e.NewValue = Me.DateTimePicker1.Value
350:        End If
360:    End If

9000:   Exit Sub
' Logs under "iGrid2_BeforeCommitEdit", and that string is the only thing telling the log which
' grid failed. A handler copied for another grid needs this string changed as well.
Kluda:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid2_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles IGrid3 with the same PK/VU placeholder, numeric columns "2" to "7" and OivDatums
    ''' fallback as the IGrid1 handler. A change to the rules has to be repeated in every grid's
    ''' handler, because each one keeps its own copy.
    ''' </summary>
    Private Sub IGrid3_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid3.BeforeCommitEdit
10:     On Error GoTo Kluda
100:    If IGrid3.Cols.Item(e.ColIndex).Key = "PK" Or IGrid3.Cols.Item(e.ColIndex).Key = "VU" Then
110:        If e.NewText.Trim.Length = 0 Then
120:            e.NewValue = "?"
130:        Else
140:            e.NewValue = Trim(e.NewText)
150:        End If
160:    End If
200:    If IGrid3.Cols.Item(e.ColIndex).Key = "2" Or _
               IGrid3.Cols.Item(e.ColIndex).Key = "3" Or _
               IGrid3.Cols.Item(e.ColIndex).Key = "4" Or _
               IGrid3.Cols.Item(e.ColIndex).Key = "5" Or _
               IGrid3.Cols.Item(e.ColIndex).Key = "6" Or _
               IGrid3.Cols.Item(e.ColIndex).Key = "7" Then
210:        If IsNumeric(e.NewText) Then
220:            e.NewValue = Dažādi.Apalot(CType(e.NewText, Decimal))
230:        Else
240:            e.NewValue = Dažādi.Apalot(Val(e.NewText))
250:        End If
260:    End If

300:    If IGrid3.Cols.Item(e.ColIndex).Key = "OivDatums" Then
310:        If IsDate(e.NewText) Then
320:            e.NewValue = CDate(e.NewText)
330:        Else
340:            e.NewValue = Me.DateTimePicker1.Value
350:        End If
360:    End If

9000:   Exit Sub
' Reports under "iGrid3_BeforeCommitEdit" with the label Erl() found, so a logged label such as
' 220 points to the Decimal conversion in this grid.
Kluda:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid3_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles IGrid4 with the same rules as IGrid1. Like IGrid2, it trims PK/VU text with the
    ''' String.Trim method.
    ''' </summary>
    Private Sub IGrid4_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid4.BeforeCommitEdit
10:     On Error GoTo Kluda
100:    If IGrid4.Cols.Item(e.ColIndex).Key = "PK" Or IGrid4.Cols.Item(e.ColIndex).Key = "VU" Then
110:        If e.NewText.Trim.Length = 0 Then
120:            e.NewValue = "?"
130:        Else
140:            e.NewValue = e.NewText.Trim
150:        End If
160:    End If
200:    If IGrid4.Cols.Item(e.ColIndex).Key = "2" Or _
               IGrid4.Cols.Item(e.ColIndex).Key = "3" Or _
               IGrid4.Cols.Item(e.ColIndex).Key = "4" Or _
               IGrid4.Cols.Item(e.ColIndex).Key = "5" Or _
               IGrid4.Cols.Item(e.ColIndex).Key = "6" Or _
               IGrid4.Cols.Item(e.ColIndex).Key = "7" Then
210:        If IsNumeric(e.NewText) Then
220:            e.NewValue = Dažādi.Apalot(CType(e.NewText, Decimal))
230:        Else
240:            e.NewValue = Dažādi.Apalot(Val(e.NewText))
250:        End If
260:    End If

300:    If IGrid4.Cols.Item(e.ColIndex).Key = "OivDatums" Then
310:        If IsDate(e.NewText) Then
320:            e.NewValue = CDate(e.NewText)
330:        Else
340:            e.NewValue = Me.DateTimePicker1.Value
350:        End If
360:    End If

9000:   Exit Sub
' Restores the default cursor and logs under the IGrid4 handler's name, then clears the error so
' the grid edit continues without an exception.
Kluda:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid4_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles IGrid5 with the same rules as IGrid1. A date typed into OivDatums that CDate accepts
    ''' is kept. Otherwise the value currently shown in DateTimePicker1 is used, so that picker must
    ''' be set before editing if the fallback is to be meaningful.
    ''' </summary>
    Private Sub IGrid5_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid5.BeforeCommitEdit
10:     On Error GoTo Kluda
100:    If IGrid5.Cols.Item(e.ColIndex).Key = "PK" Or IGrid5.Cols.Item(e.ColIndex).Key = "VU" Then
110:        If e.NewText.Trim.Length = 0 Then
120:            e.NewValue = "?"
130:        Else
140:            e.NewValue = Trim(e.NewText)
150:        End If
160:    End If
200:    If IGrid5.Cols.Item(e.ColIndex).Key = "2" Or _
               IGrid5.Cols.Item(e.ColIndex).Key = "3" Or _
               IGrid5.Cols.Item(e.ColIndex).Key = "4" Or _
               IGrid5.Cols.Item(e.ColIndex).Key = "5" Or _
               IGrid5.Cols.Item(e.ColIndex).Key = "6" Or _
               IGrid5.Cols.Item(e.ColIndex).Key = "7" Then
210:        If IsNumeric(e.NewText) Then
220:            e.NewValue = Dažādi.Apalot(CType(e.NewText, Decimal))
230:        Else
240:            e.NewValue = Dažādi.Apalot(Val(e.NewText))
250:        End If
260:    End If

300:    If IGrid5.Cols.Item(e.ColIndex).Key = "OivDatums" Then
310:        If IsDate(e.NewText) Then
320:            e.NewValue = CDate(e.NewText)
330:        Else
340:            e.NewValue = Me.DateTimePicker1.Value
350:        End If
360:    End If

9000:   Exit Sub
' Logs IGrid5 failures under their own method name and line label.
Kluda:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid5_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles IGrid6 with the same rules as IGrid1. IsNumeric and CDate follow the current
    ''' culture, while the Val fallback reads only a leading number with "." as separator. For
    ''' example, "2.5x" fails IsNumeric and becomes Val 2.5.
    ''' </summary>
    Private Sub IGrid6_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid6.BeforeCommitEdit
10:     On Error GoTo Kluda
100:    If IGrid6.Cols.Item(e.ColIndex).Key = "PK" Or IGrid6.Cols.Item(e.ColIndex).Key = "VU" Then
110:        If e.NewText.Trim.Length = 0 Then
120:            e.NewValue = "?"
130:        Else
140:            e.NewValue = Trim(e.NewText)
150:        End If
160:    End If
200:    If IGrid6.Cols.Item(e.ColIndex).Key = "2" Or _
               IGrid6.Cols.Item(e.ColIndex).Key = "3" Or _
               IGrid6.Cols.Item(e.ColIndex).Key = "4" Or _
               IGrid6.Cols.Item(e.ColIndex).Key = "5" Or _
               IGrid6.Cols.Item(e.ColIndex).Key = "6" Or _
               IGrid6.Cols.Item(e.ColIndex).Key = "7" Then
210:        If IsNumeric(e.NewText) Then
220:            e.NewValue = Dažādi.Apalot(CType(e.NewText, Decimal))
230:        Else
240:            e.NewValue = Dažādi.Apalot(Val(e.NewText))
250:        End If
260:    End If

300:    If IGrid6.Cols.Item(e.ColIndex).Key = "OivDatums" Then
310:        If IsDate(e.NewText) Then
320:            e.NewValue = CDate(e.NewText)
330:        Else
340:            e.NewValue = Me.DateTimePicker1.Value
350:        End If
360:    End If

9000:   Exit Sub
' Logs IGrid6 failures with the grid's handler name and the label reported by Erl().
Kluda:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid6_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles IGrid7 with the same rules as IGrid1. Numeric text is converted with CType to
    ''' Decimal before Apalot, so a number too large for Decimal raises an overflow that lands in
    ''' Kluda.
    ''' </summary>
    Private Sub IGrid7_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid7.BeforeCommitEdit
10:     On Error GoTo Kluda
100:    If IGrid7.Cols.Item(e.ColIndex).Key = "PK" Or IGrid7.Cols.Item(e.ColIndex).Key = "VU" Then
110:        If e.NewText.Trim.Length = 0 Then
120:            e.NewValue = "?"
130:        Else
140:            e.NewValue = Trim(e.NewText)
150:        End If
160:    End If
200:    If IGrid7.Cols.Item(e.ColIndex).Key = "2" Or _
               IGrid7.Cols.Item(e.ColIndex).Key = "3" Or _
               IGrid7.Cols.Item(e.ColIndex).Key = "4" Or _
               IGrid7.Cols.Item(e.ColIndex).Key = "5" Or _
               IGrid7.Cols.Item(e.ColIndex).Key = "6" Or _
               IGrid7.Cols.Item(e.ColIndex).Key = "7" Then
210:        If IsNumeric(e.NewText) Then
220:            e.NewValue = Dažādi.Apalot(CType(e.NewText, Decimal))
230:        Else
240:            e.NewValue = Dažādi.Apalot(Val(e.NewText))
250:        End If
260:    End If

300:    If IGrid7.Cols.Item(e.ColIndex).Key = "OivDatums" Then
310:        If IsDate(e.NewText) Then
320:            e.NewValue = CDate(e.NewText)
330:        Else
340:            e.NewValue = Me.DateTimePicker1.Value
350:        End If
360:    End If

9000:   Exit Sub
' Logs IGrid7 failures under "iGrid7_BeforeCommitEdit".
Kluda:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid7_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles IGrid8 with the same rules as IGrid1, covering the PK/VU placeholder, columns "2" to
    ''' "7" and the OivDatums date.
    ''' </summary>
    Private Sub IGrid8_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid8.BeforeCommitEdit
10:     On Error GoTo Kluda
100:    If IGrid8.Cols.Item(e.ColIndex).Key = "PK" Or IGrid8.Cols.Item(e.ColIndex).Key = "VU" Then
110:        If e.NewText.Trim.Length = 0 Then
120:            e.NewValue = "?"
130:        Else
140:            e.NewValue = Trim(e.NewText)
150:        End If
160:    End If
200:    If IGrid8.Cols.Item(e.ColIndex).Key = "2" Or _
               IGrid8.Cols.Item(e.ColIndex).Key = "3" Or _
               IGrid8.Cols.Item(e.ColIndex).Key = "4" Or _
               IGrid8.Cols.Item(e.ColIndex).Key = "5" Or _
               IGrid8.Cols.Item(e.ColIndex).Key = "6" Or _
               IGrid8.Cols.Item(e.ColIndex).Key = "7" Then
210:        If IsNumeric(e.NewText) Then
220:            e.NewValue = Dažādi.Apalot(CType(e.NewText, Decimal))
230:        Else
240:            e.NewValue = Dažādi.Apalot(Val(e.NewText))
250:        End If
260:    End If

300:    If IGrid8.Cols.Item(e.ColIndex).Key = "OivDatums" Then
310:        If IsDate(e.NewText) Then
320:            e.NewValue = CDate(e.NewText)
330:        Else
340:            e.NewValue = Me.DateTimePicker1.Value
350:        End If
360:    End If

9000:   Exit Sub
' Logs IGrid8 failures under their own handler name, then clears the error.
Kluda:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid8_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles IGrid9 with narrower rules than the other grids. Only keys "2" to "6" pass through
    ''' Apalot, so a column keyed "7" gets no conversion here. There is also no OivDatums branch, so
    ''' a date column in this grid is not checked or given the DateTimePicker1 fallback.
    ''' </summary>
    Private Sub IGrid9_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid9.BeforeCommitEdit
10:     On Error GoTo Kluda
100:    If IGrid9.Cols.Item(e.ColIndex).Key = "PK" Or IGrid9.Cols.Item(e.ColIndex).Key = "VU" Then
110:        If e.NewText.Trim.Length = 0 Then
120:            e.NewValue = "?"
130:        Else
140:            e.NewValue = Trim(e.NewText)
150:        End If
160:    End If
200:    If IGrid9.Cols.Item(e.ColIndex).Key = "2" Or _
               IGrid9.Cols.Item(e.ColIndex).Key = "3" Or _
               IGrid9.Cols.Item(e.ColIndex).Key = "4" Or _
               IGrid9.Cols.Item(e.ColIndex).Key = "5" Or _
               IGrid9.Cols.Item(e.ColIndex).Key = "6" Then
210:        If IsNumeric(e.NewText) Then
220:            e.NewValue = Dažādi.Apalot(CType(e.NewText, Decimal))
230:        Else
240:            e.NewValue = Dažādi.Apalot(Val(e.NewText))
250:        End If
260:    End If

9000:   Exit Sub
' Logs IGrid9 failures under "iGrid9_BeforeCommitEdit". Its labels stop at 260 because this
' handler has no date step.
Kluda:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid9_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Closes the form when Button1 is clicked. Nothing is saved here, so any committed grid values
    ''' go no further than the grids themselves.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Me.Close()

    End Sub
End Class
