' Shows a list of RcpSaraksts rows in iGrid1 and, for the selected row, its Rcp lines joined to
' Prece in iGrid2. Form_Load builds the columns of both grids once, the Activated handler reloads
' iGrid1, and every current-cell change in iGrid1 reloads iGrid2 through Aizpildit_iGrid2. Toolbar
' buttons open frmreceptesjauns for a new or existing entry, delete a row with its lines, or copy
' it with its lines; delete and copy then call the Activated handler to reload the list. Each
' handler numbers its lines so that Erl tells Kluda and the cleanup code where an error happened.
Partial Friend Class Frmreceptes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the id from column 0 of the current iGrid1 row, which is the hidden column added first
    ''' under key "1", and fills iGrid2 with the matching Rcp rows and the item name from Prece; it
    ''' returns at once when iGrid1 has no current row.
    ''' </summary>
    Private Sub Aizpildit_iGrid2()
10:     On Error GoTo Errorhandler
20:
21:     Dim komanda_Recepšu_saraksts As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)
22:     Dim DB_Lasītājs As OleDb.OleDbDataReader = Nothing
31:     If IsNothing(iGrid1.CurRow) Then Exit Sub
35:     komanda_Recepšu_saraksts.CommandText = "SELECT * FROM Rcp, Prece WHERE Rcp.PreceID = Prece.PreceID AND RcpSarakstsID = " & CInt(iGrid1.Cells(iGrid1.CurRow.Index(), 0).Value)

40:     DB_Lasītājs = komanda_Recepšu_saraksts.ExecuteReader
50:     iGrid2.Rows.Clear()
60:     iGrid2.BeginUpdate()
200:    Do While DB_Lasītājs.Read
210:        iGrid2.Rows.Add()
230:        iGrid2.Cells(iGrid2.Rows.Count - 1, 0).Value = CInt(DB_Lasītājs.Item("RcpID"))
240:        iGrid2.Cells(iGrid2.Rows.Count - 1, 1).Value = CStr(DB_Lasītājs.Item("Rcp.PreceID"))
250:        iGrid2.Cells(iGrid2.Rows.Count - 1, 2).Value = CStr(DB_Lasītājs.Item("Nosaukums"))
260:        iGrid2.Cells(iGrid2.Rows.Count - 1, 3).Value = CDec(DB_Lasītājs.Item("Daudzums"))
370:    Loop
380:    DB_Lasītājs.Close()
390:    komanda_Recepšu_saraksts.Dispose()
400:    iGrid2.EndUpdate()
510:    iGrid2.Cols(0).AutoWidth()
520:    iGrid2.Cols(1).AutoWidth()
530:    iGrid2.Cols(2).AutoWidth()
540:    iGrid2.Rows.AutoHeight()

9999:   Exit Sub
' Reached on any error after line label 10; the reader and command may be half used, so they are
' released here rather than on the normal path.
Errorhandler:
10010:  Cursor.Current = System.Windows.Forms.Cursors.Default
        ' DB_Lasītājs stays Nothing when ExecuteReader itself failed, so it is closed only if it
        ' was created.
        If Not IsNothing(DB_Lasītājs) Then DB_Lasītājs.Close()
        If Not IsNothing(komanda_Recepšu_saraksts) Then komanda_Recepšu_saraksts.Dispose()
        ' Labels 60 to 400 are where BeginUpdate has run but EndUpdate has not; for example a
        ' failed CDec on Daudzums at label 260 gives Erl 260, so EndUpdate runs here and the grid
        ' is not left in update mode.
        If Erl() > 60 And Erl() < 400 Then iGrid2.EndUpdate()
10020:  Kluda(Name, "Sub Aizpildit_iGrid2", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Runs each time the form becomes active and is also called directly after delete and copy, so
    ''' iGrid1 always shows RcpSaraksts as it is in the database, ordered by PreceID. The cell for
    ''' key "1" is the hidden id column at index 0, and indexes 1 to 7 are the visible columns in
    ''' the order added in Form_Load.
    ''' </summary>
    Private Sub Frmreceptes_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
10:     On Error GoTo Errorhandler

25:     Dim komanda_Recepšu_saraksts As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)
26:     Dim DB_Lasītājs As OleDb.OleDbDataReader = Nothing
30:     komanda_Recepšu_saraksts.CommandText = "SELECT * FROM RcpSaraksts ORDER BY PreceID"
40:     DB_Lasītājs = komanda_Recepšu_saraksts.ExecuteReader
50:     iGrid1.Rows.Clear()
60:     iGrid1.BeginUpdate()
200:    Do While DB_Lasītājs.Read
210:        iGrid1.Rows.Add()
220:        iGrid1.Cells(iGrid1.Rows.Count - 1, "1").Value = CInt(DB_Lasītājs.Item("RcpSarakstsID"))
225:        iGrid1.Cells(iGrid1.Rows.Count - 1, 1).Value = CStr(DB_Lasītājs.Item("RcpNr"))
230:        iGrid1.Cells(iGrid1.Rows.Count - 1, 2).Value = CDate(DB_Lasītājs.Item("RcpDatums"))
240:        iGrid1.Cells(iGrid1.Rows.Count - 1, 3).Value = CStr(DB_Lasītājs.Item("RcpNosaukums"))
250:        iGrid1.Cells(iGrid1.Rows.Count - 1, 4).Value = CStr(DB_Lasītājs.Item("PreceID"))
260:        iGrid1.Cells(iGrid1.Rows.Count - 1, 5).Value = CDec(DB_Lasītājs.Item("RcpDaudzums"))
270:        iGrid1.Cells(iGrid1.Rows.Count - 1, 6).Value = CDec(DB_Lasītājs.Item("RcpPapildizmaksas"))
280:        iGrid1.Cells(iGrid1.Rows.Count - 1, 7).Value = CStr(DB_Lasītājs.Item("RcpPiezimes"))

300:    Loop
310:    DB_Lasītājs.Close()
320:    komanda_Recepšu_saraksts.Dispose()
390:    iGrid1.EndUpdate()
510:    iGrid1.Cols(1).AutoWidth()
520:    iGrid1.Cols(2).AutoWidth()
521:    iGrid1.Cols(3).AutoWidth()
522:    iGrid1.Cols(4).AutoWidth()
530:    iGrid1.Rows.AutoHeight()


9999:   Exit Sub
Errorhandler:
10010:  Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Closed only when ExecuteReader succeeded, since otherwise the variable is still Nothing.
        If Not IsNothing(DB_Lasītājs) Then DB_Lasītājs.Close()
        If Not IsNothing(komanda_Recepšu_saraksts) Then komanda_Recepšu_saraksts.Dispose()
        ' Same rule as in Aizpildit_iGrid2, with EndUpdate at label 390 as the upper bound.
        If Erl() > 60 And Erl() < 390 Then iGrid1.EndUpdate()
10020:  Kluda(Name, "frmrcp_Activated", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Must run before the first fill, because both fill methods address cells by column position;
    ''' WinForms raises Load before the first Activated.
    ''' </summary>
    Private Sub Frmreceptes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
10:     On Error GoTo Errorhandler


20:     If WindowState = System.Windows.Forms.FormWindowState.Normal Then
            ' Only a window in normal state is moved to the top-left corner at 608 by 343; a
            ' maximized or minimized start keeps its state.
            SetBounds(0, 0, 608, 343)
        End If

30:     iGrid2.Rows.Clear()
40:     iGrid2.ReadOnly = True
        ' Set to row mode which means that whole row always will be selected
60:     iGrid2.RowMode = True
70:     iGrid2.Cols.Add("1", "RcpID")
        ' Hidden column at index 0 holding RcpID; it is kept so each detail row carries its key.
        iGrid2.Cols("1").Visible = False
80:     iGrid2.Cols.Add("2", "Preces kods")
90:     iGrid2.Cols.Add("3", "Preces nosaukums")
100:    iGrid2.Cols.Add("4", "Daudzums")
110:    iGrid2.Cols(3).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
120:    iGrid2.Cols(3).CellStyle.FormatString = "{0:0.0000}"


300:    iGrid1.Cols.Add("1", "RcpSarakstsID")
        ' Hidden id column at index 0; edit, delete and copy read it by key "1". The date column
        ' is index 2 and the two amounts, index 5 and 6, are shown right-aligned with four
        ' decimals.
        iGrid1.Cols("1").Visible = False
310:    iGrid1.Cols.Add("2", "Nr.")
311:    iGrid1.Cols.Add("3", "Datums")
320:    iGrid1.Cols.Add("4", "Rec.nosaukums")
330:    iGrid1.Cols.Add("5", "Prece ID")
340:    iGrid1.Cols.Add("6", "Daudzums")
350:    iGrid1.Cols.Add("7", "Papildizmaksas")
360:    iGrid1.Cols.Add("8", "Piezīmes")
370:    iGrid1.ReadOnly = True
        ' Set to row mode which means that whole row always will be selected
380:    iGrid1.RowMode = True
400:    iGrid1.Cols(2).CellStyle.FormatString = "{0:dd.MM.yyyy}"
410:    iGrid1.Cols(5).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
420:    iGrid1.Cols(5).CellStyle.FormatString = "{0:0.0000}"
430:    iGrid1.Cols(6).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
440:    iGrid1.Cols(6).CellStyle.FormatString = "{0:0.0000}"


9999:   Exit Sub
Errorhandler:
10010:  Cursor.Current = System.Windows.Forms.Cursors.Default
10020:  Kluda(Name, "Form_Load", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Fires on any move of the current cell, including moves within the same row, and each one
    ''' queries the database again.
    ''' </summary>
    Private Sub IGrid1_CurCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IGrid1.CurCellChanged
        Aizpildit_iGrid2()
    End Sub

    ''' <summary>
    ''' Opens frmreceptesjauns without passing an id, so no existing entry is loaded into it;
    ''' DoEvents lets the form paint before the handler returns.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
10:     On Error GoTo Errorhandler

20:     Call ParaditF(frmreceptesjauns)
40:     Application.DoEvents()

9999:   Exit Sub
Errorhandler:
10010:  Cursor.Current = Cursors.Default
10020:  Kluda(Name, "ToolStripButton1_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Needs a selected row; the form is shown first and then Rediget receives the hidden id, with
    ''' DoEvents between so the shown form is processed before it is filled.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
10:     On Error GoTo Errorhandler

20:     If IsNothing(iGrid1.CurRow) Then Exit Sub
30:     Call ParaditF(frmreceptesjauns)
40:     Application.DoEvents()
50:     frmreceptesjauns.Rediget(CInt(iGrid1.Cells(iGrid1.CurRow.Index(), "1").Value))
60:     Application.DoEvents()


9999:   Exit Sub
Errorhandler:
10010:  Cursor.Current = Cursors.Default
10020:  Kluda(Name, "ToolStripButton2_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' After a Yes, the Rcp lines are deleted before their RcpSaraksts row, so no lines are left
    ''' under a removed id; the list is then reloaded through the Activated handler.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
10:     On Error GoTo Errorhandler


20:     If IsNothing(iGrid1.CurRow) Then Exit Sub


150:    If MessageBox.Show("Vai izdzēst recepti ar Nr. " & "'" & CStr(iGrid1.Cells(iGrid1.CurRow.Index(), 1).Value) & "' no saraksta", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
160:        SQLizpilde("DELETE FROM Rcp WHERE RcpSarakstsID = " & CStr(iGrid1.Cells(iGrid1.CurRow.Index(), "1").Value), Me.Name)
170:        SQLizpilde("DELETE FROM RcpSaraksts WHERE RcpSarakstsID = " & CStr(iGrid1.Cells(iGrid1.CurRow.Index(), "1").Value), Me.Name)
180:        Call Frmreceptes_Activated(Me, New System.EventArgs())
200:    End If


9999:   Exit Sub
Errorhandler:
10010:  Cursor.Current = Cursors.Default
10020:  Kluda(Name, "ToolStripButton3_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Copies the selected row: the header is read into a DataTable, written again through
    ''' AddRcpSaraksts with -1 and the number suffixed, so "12" becomes "12-Kopija", and each Rcp
    ''' line is re-added under the returned id. If the header query finds no row, Rows(0) raises an
    ''' error that goes to the handler; a row with no lines is copied as a header only.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
10:     On Error GoTo Errorhandler

20:     Dim RcpSarakstaInfo As DataTable
30:     Dim RcpInfo As DataTable
        ' New id returned by AddRcpSaraksts; every copied line is attached to it instead of the
        ' source id.
        Dim DabuJaunoRcpID As Integer
        Dim InfoRow As DataRow

100:    If IsNothing(iGrid1.CurRow) Then Exit Sub


150:    If MessageBox.Show("Vai kopēt recepti ar Nr. " & "'" & CStr(iGrid1.Cells(iGrid1.CurRow.Index(), 1).Value) & "' ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

200:        RcpSarakstaInfo = GetDataTable(Me.Name, "Select * FROM RcpSaraksts WHERE RcpSarakstsID = " & CStr(iGrid1.Cells(iGrid1.CurRow.Index(), "1").Value))
210:        DabuJaunoRcpID = AddRcpSaraksts(-1, RcpSarakstaInfo.Rows(0).Item("RcpNr").ToString() & "-Kopija", RcpSarakstaInfo.Rows(0).Item("RcpNosaukums").ToString(), RcpSarakstaInfo.Rows(0).Item("RcpPiezimes").ToString(), CDate(RcpSarakstaInfo.Rows(0).Item("RcpDatums")), RcpSarakstaInfo.Rows(0).Item("PreceID").ToString(), CDec(RcpSarakstaInfo.Rows(0).Item("RcpDaudzums")), CDec(RcpSarakstaInfo.Rows(0).Item("RcpPapildizmaksas")))
220:        RcpSarakstaInfo.Clear()

230:        RcpInfo = GetDataTable(Me.Name, "Select * FROM Rcp WHERE RcpSarakstsID = " & CStr(iGrid1.Cells(iGrid1.CurRow.Index(), "1").Value))
240:        For Each InfoRow In RcpInfo.Rows
250:            AddRcp(-1, DabuJaunoRcpID, InfoRow.Item("PreceID").ToString(), CDec(InfoRow.Item("Daudzums")))
260:        Next
270:        RcpInfo.Clear()

580:        Call Frmreceptes_Activated(Me, New System.EventArgs())
600:    End If


9999:   Exit Sub
' Any failure in the copy, including a missing header row, ends here, and the list is not
' reloaded.
Errorhandler:
10010:  Cursor.Current = Cursors.Default
10020:  Kluda(Name, "ToolStripButton4_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub
End Class
