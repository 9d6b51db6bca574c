' Provides a form for entering a new recipe or editing a stored one. A recipe holds a finished
' product with its quantity, a list of ingredient products with quantities, and a number, name,
' notes, date and extra-cost value. Load lays out the grid with fixed rows: a group header at row
' 0, the finished product at row 1, a group header at row 2 and ingredients from row 3 on. It also
' builds a product dropdown read from Prece, and the other methods rely on this row layout.
' Rediget fills the form for an existing recipe, while RcpSarakstsID stays -1 for a new one. Cell
' edits keep the code, name and unit columns in step, and saving writes the header first, then
' replaces all ingredient rows under the returned ID.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Ex

''' <summary>
''' Grid columns are 0 product code, 1 product name shown through a dropdown keyed by PreceID, 2
''' unit, 3 quantity; columns 0 and 1 hold the same PreceID value.
''' </summary>
Friend Class frmreceptesjauns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ID of the RcpSaraksts record being edited; -1 means a new recipe, and after a save it holds
    ''' the ID returned by AddRcpSaraksts, which then keys the ingredient rows.
    ''' </summary>
    Dim RcpSarakstsID As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Opens as an MDI child of the main form and shows the main form too, so the main window
        ' is visible whenever this form is created.
        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
    End Sub

    ''' <summary>
    ''' Appends an ingredient row at the end, after the ingredients header, with quantity 0 so the
    ''' quantity cell starts as a decimal rather than blank.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        'Pievieno rindu izejvielu sarakstā

10:     On Error GoTo ErrorHandler

20:     IGrid1.Rows.Add()
30:     IGrid1.Cells(IGrid1.Rows.Count - 1, 3).Value = 0D

200:    Exit Sub
' Errors at any labelled line land here; Erl() passes the label of the failing line to the shared
' error reporter.
ErrorHandler:
220:    Cursor.Current = Cursors.Default
230:    ErrorSystem.Kluda(Me.Name, "Command2_Click", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Removes the current row only when its index is above 2, so the two group headers and the
    ''' finished-product row can never be deleted; with the cursor on row 1, for example, nothing
    ''' happens.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        'Dzēš izvēlēto rindu izejvielu sarakstā

10:     On Error GoTo ErrorHandler

20:     If IGrid1.CurRow.Index > 2 Then
30:         IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
40:     End If

200:    Exit Sub
ErrorHandler:
220:    Cursor.Current = Cursors.Default
230:    ErrorSystem.Kluda(Me.Name, "Command3_Click", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Prepares the form for a new recipe: ID -1, today's date, a four-column grid with the
    ''' quantity column right-aligned and shown with up to four decimals (2.123456 appears as
    ''' 2.1235, 1.5 as 1.5), and a name column whose dropdown lists PreceID/Nosaukums pairs from
    ''' Prece where PakPreGru is 2 or 3, searched by typed prefix. The grid then gets exactly four
    ''' rows: yellow bold group rows 0 and 2, the finished-product row 1 and one empty ingredient
    ''' row 3, both with quantity 0; column index -1 addresses the group rows' text.
    ''' </summary>
    Private Sub frmreceptesjauns_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

10:     On Error GoTo ErrorHandler

20:     Dim mCommand As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand("", DBcnn)
21:
30:     If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            ' Only a form in normal state is moved to the top-left corner and sized to 587 by 520;
            ' a maximized or minimized window keeps its state.
            Me.SetBounds(0, 0, 587, 520)
        End If

40:     RcpSarakstsID = -1

50:     DateTimePicker1.Value = Date.Now

        '--- Sagatavošanās > izejvielas

400:    IGrid1.Rows.Clear()
410:    IGrid1.Cols.Add("1", "Preces kods")
420:    IGrid1.Cols.Add("2", "Preces nosaukums", 200)
430:    IGrid1.Cols.Add("3", "Mērvienība")
440:    IGrid1.Cols.Add("4", "Daudzums")

460:    IGrid1.Cols(3).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
465:    IGrid1.Cols(3).CellStyle.FormatString = "{0:0.####}"

470:    IGrid1.Header.AllowPress = False
500:    IGrid1.ShowControlsInAllCells = True

        '--- Izvēles saraksts ar visām preces kodiem un nosaukumiem

        Dim mReader As OleDb.OleDbDataReader
540:    Dim dropDownAllPreces As New TenTec.Windows.iGridLib.iGDropDownList
550:    mCommand.CommandText = "SELECT * FROM Prece WHERE PakPreGru = 2 OR PakPreGru = 3 ORDER BY PreceID"
560:    mReader = mCommand.ExecuteReader
570:    Do While mReader.Read
580:        dropDownAllPreces.Items.Add(CStr(mReader("PreceID")), mReader("Nosaukums"))
600:    Loop
610:    mReader.Close()
620:    mCommand.Dispose()

640:
650:    dropDownAllPreces.MaxVisibleRowCount = 15

660:    dropDownAllPreces.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Automatic
670:    dropDownAllPreces.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith

680:    IGrid1.Cols(1).CellStyle.DropDownControl = dropDownAllPreces

690:    IGrid1.SelCellsBackColorNoFocus = Color.White
700:    IGrid1.Cols(1).CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.MatchByDropDown
710:    IGrid1.Cols(1).CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.[True]

720:    IGrid1.Rows.Count = 4

730:    IGrid1.Rows(0).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
740:    IGrid1.Cells(0, -1).Value = "Gatavā produkcija"
750:    IGrid1.Cells(0, -1).BackColor = Color.Yellow
760:    IGrid1.Cells(0, -1).Font = New Font(IGrid1.Font, FontStyle.Bold)

770:    IGrid1.Cells(1, 3).Value = 0D

780:    IGrid1.Rows(2).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
790:    IGrid1.Cells(2, -1).Value = "Izejvielas"
800:    IGrid1.Cells(2, -1).BackColor = Color.Yellow
810:    IGrid1.Cells(2, -1).Font = New Font(IGrid1.Font, FontStyle.Bold)

820:    IGrid1.Cells(3, 3).Value = 0D

830:    IGrid1.Cols(0).AutoWidth()
840:    IGrid1.Cols(1).AutoWidth()
850:    IGrid1.Cols(2).AutoWidth()
860:    IGrid1.Rows.AutoHeight()

9000:   Exit Sub
' Load reports the failing line and clears the error, so the form still opens with whatever part
' of the layout was built.
ErrorHandler:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)

9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Loads the recipe with the given ID and switches the title to edit mode; keeping the ID in
    ''' RcpSarakstsID makes a later save update that recipe instead of creating one. If no
    ''' RcpSaraksts row has that ID, an error box is shown and the form closes unfilled. The grid is
    ''' cut back to three rows, dropping Load's empty ingredient row, so each Rcp ingredient read is
    ''' appended from index 3 on.
    ''' </summary>
    Public Sub Rediget(ByRef kods As Integer)

10:     On Error GoTo ErrorHandler

15:     Dim mCommand As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand("", DBcnn)
16:     Dim mReader As OleDb.OleDbDataReader
17:
18:     RcpSarakstsID = kods
20:     Application.DoEvents()

30:     Me.Text = "LABOT recepti"

40:     'Pārliecinās vai labojamai receptei ir arī saraksts
50:     mCommand.CommandText = "SELECT count(*) FROM RcpSaraksts WHERE RcpSarakstsID = " & RcpSarakstsID
70:     If CInt(mCommand.ExecuteScalar) = 0 Then
85:         mCommand.Dispose()
90:         MessageBox.Show("Totāla kļūda ! Sarakstā neeksistē šis labojamā recepte.", "Neizpildāmā darbība", MessageBoxButtons.OK, MessageBoxIcon.Error)
100:        Close()
110:        Exit Sub
        End If

        'Aizpilda receptes datus
150:    mCommand.CommandText = "SELECT * FROM RcpSaraksts WHERE RcpSarakstsID = " & RcpSarakstsID

151:    mReader = mCommand.ExecuteReader()
160:    mReader.Read()
190:    IGrid1.Rows.Count = 3

200:    Text3.Text = mReader("RcpNr")
210:    Text1.Text = mReader("RcpNosaukums")
220:    Text4.Text = mReader("RcpPiezimes")
230:    DateTimePicker1.Value = mReader("RcpDatums")

240:    IGrid1.Cells(1, 0).Value = CStr(mReader("PreceID"))
250:    IGrid1.Cells(1, 1).Value = CStr(mReader("PreceID"))
260:    IGrid1.Cells(1, 3).Value = CDec(mReader("RcpDaudzums"))
270:    Text2.Text = CDec(mReader("RcpPapildizmaksas"))

280:    mReader.Close()

290:    mCommand.CommandText = "SELECT Mervieniba FROM Prece WHERE PreceID = ?"
        ' OleDb binds parameters by position to the ? placeholder, so the name given here is not
        ' matched against the query text; clearing first drops any earlier parameter.
        mCommand.Parameters.Clear()
        mCommand.Parameters.AddWithValue("@PreceID", CStr(IGrid1.Cells(1, 0).Value))
291:    If Not IsNothing(mCommand.ExecuteScalar) Then
            ' The unit is filled only when the product is found; with no matching Prece row the
            ' scalar is Nothing and the unit cell stays empty.
            IGrid1.Cells(1, 2).Value = CStr(mCommand.ExecuteScalar)
        End If


300:    mCommand.CommandText = "SELECT * FROM Rcp WHERE RcpSarakstsID = " & RcpSarakstsID
        ' The ingredient query has no placeholder, so the parameter left from the unit lookup is
        ' removed before it runs.
        mCommand.Parameters.Clear()

301:    mReader = mCommand.ExecuteReader()

310:    Do While mReader.Read

320:        IGrid1.Rows.Add()
330:        IGrid1.Cells(IGrid1.Rows.Count - 1, 0).Value = CStr(mReader("PreceID"))
340:        IGrid1.Cells(IGrid1.Rows.Count - 1, 1).Value = CStr(mReader("PreceID"))
350:        IGrid1.Cells(IGrid1.Rows.Count - 1, 3).Value = CDec(mReader("Daudzums"))

370:    Loop

380:    mReader.Close()

        ' Units are looked up only after the reader is closed, because the same command is reused
        ' for each lookup; the loop starts at 3, the first ingredient row, so three ingredients
        ' occupy rows 3 to 5.
        Dim i As Integer
390:    For i = 3 To IGrid1.Rows.Count - 1

400:        mCommand.CommandText = "SELECT Mervieniba FROM Prece WHERE PreceID = ?"
            mCommand.Parameters.Clear()
            mCommand.Parameters.AddWithValue("@PreceID", CStr(IGrid1.Cells(i, 0).Value))

410:        If Not IsNothing(mCommand.ExecuteScalar) Then
                IGrid1.Cells(i, 2).Value = CStr(mCommand.ExecuteScalar)
            End If
420:    Next i

490:    mCommand.Dispose()

9000:   Exit Sub
ErrorHandler:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "Sub Rediget", Erl(), Err.Number, Err.Source, Err.Description)

9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Keeps each edited row consistent. Editing the code column copies the code into the name
    ''' column, whose dropdown then shows the matching name, and editing the name copies the chosen
    ''' PreceID back into the code column. If after a code edit the name cell shows no text, the row
    ''' is reset to empty code, name and unit with quantity 0. Whenever the name cell holds a value,
    ''' the unit is re-read from Prece for that row, even after a quantity edit, and the first three
    ''' columns are resized to fit.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        'AfterCommitEdit
        'Specifies that the cell editor value was validated and the edited value was committed into the cell. 
        'This event fires when the edited value is valid and it was committed into the cell. The value is automatically committed when the cell editor loses focus. 
        'The value may also be committed manually by calling the CommitEdit method of the grid when the tab key is pressed. 

10:     On Error GoTo ErrorHandler

20:     Dim mCommand As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand("", DBcnn)

200:    If e.ColIndex = 0 Then
210:        IGrid1.Cells(e.RowIndex, 1).Value = CStr(IGrid1.Cells(e.RowIndex, 0).Value)
220:        If IGrid1.Cells(e.RowIndex, 1).Text = "" Then
230:            IGrid1.Cells(e.RowIndex, 0).Value = ""
240:            IGrid1.Cells(e.RowIndex, 1).Value = ""
245:            IGrid1.Cells(e.RowIndex, 2).Value = ""
246:            IGrid1.Cells(e.RowIndex, 3).Value = 0D
250:        End If
255:    End If

260:    If e.ColIndex = 1 Then
270:        IGrid1.Cells(e.RowIndex, 0).Value = CStr(IGrid1.Cells(e.RowIndex, 1).Value)
280:    End If

300:    If (CStr(IGrid1.Cells(e.RowIndex, 1).Value)) <> "" Then
310:        mCommand.CommandText = "SELECT Mervieniba FROM Prece WHERE PreceID = ?"
            ' A fresh command is created for each edit, so this single parameter is the only one
            ' bound to the ? placeholder.
            mCommand.Parameters.AddWithValue("@PreceID", CStr(IGrid1.Cells(e.RowIndex, 1).Value))
320:        IGrid1.Cells(e.RowIndex, 2).Value = CStr(mCommand.ExecuteScalar)
350:    End If

360:    mCommand.Dispose()

1000:   IGrid1.Cols(0).AutoWidth()
1010:   IGrid1.Cols(1).AutoWidth()
1020:   IGrid1.Cols(2).AutoWidth()

9000:   Exit Sub
' Errors are reported and cleared, leaving the row as far as it was updated.
ErrorHandler:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid1_AfterCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)

9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Suppresses the built-in editor for column 2, so the unit is not typed by the user but filled
    ''' from Prece by the lookups in this form.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        'RequestEdit
        'Specifies that an edit operation was requested by the user. 
        'Allows the developer to force a custom editor, which can be done by assigning it to the CustomEditor property of the EventArgs object and setting the DoDefault property to False. 

10:     On Error GoTo ErrorHandler
20:     If e.ColIndex = 2 Or e.ColIndex = 4 Then
30:         e.DoDefault = False
40:     End If

9000:   Exit Sub
ErrorHandler:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "iGrid1_RequestEdit", Erl(), Err.Number, Err.Source, Err.Description)

9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Validates the entries, saves the recipe header and its ingredients, then closes the form.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        '--- Pierakstīt datus

        Dim kp As Integer

        Try

            kp = 100
            ' Fields are trimmed in place so the emptiness checks below and the saved values
            ' ignore surrounding spaces.
            Text3.Text = Trim(Text3.Text)
            kp = 110
            Text1.Text = Trim(Text1.Text)
            kp = 120
            Text4.Text = Trim(Text4.Text)

            kp = 130
            ' A non-numeric extra-cost entry is saved as 0 rather than rejected, which lets CDec
            ' below convert it without error; 'abc', for example, becomes 0.
            If Not IsNumeric(Text2.Text) Then Text2.Text = "0"

            kp = 150
            ' Checks run in a fixed order: number, name, finished product, then ingredients; the
            ' first failure focuses or scrolls to the field, shows a message and stops without
            ' saving.
            If Text3.Text = "" Then
                kp = 160
                Text3.Focus()
                kp = 170
                MessageBox.Show("Nav ievadīts receptes numurs!", "Neiespējamā darbība", MessageBoxButtons.OK, MessageBoxIcon.Error)
                kp = 180
                Exit Sub
            End If

            kp = 200
            If Text1.Text = "" Then
                kp = 210
                Text1.Focus()
                kp = 220
                MessageBox.Show("Nav ievadīts receptes nosaukums!", "Neiespējamā darbība", MessageBoxButtons.OK, MessageBoxIcon.Error)
                kp = 230
                Exit Sub
            End If

            kp = 250
            ' Row 1 column 1 holds the finished product's PreceID; an empty value means no product
            ' was chosen.
            If CStr(IGrid1.Cells(1, 1).Value) = "" Then
                kp = 260
                IGrid1.Cells(1, 1).EnsureVisible()
                kp = 270
                MessageBox.Show("Nav norādīts gatavās preces kods/nosaukums!" & vbCrLf & "Mēginiet ievadīt!", "Neiespējamā darbība", MessageBoxButtons.OK, MessageBoxIcon.Error)
                kp = 280
                Exit Sub
            End If

            kp = 400
            Dim i As Integer
            ' More than three rows means at least one ingredient row exists; with exactly three
            ' (headers plus product) the save is refused. Every ingredient row must have a
            ' product, so with rows 3 and 4 filled but row 5 empty the save stops at row 5.
            If IGrid1.Rows.Count > 3 Then
                kp = 410
                For i = 3 To IGrid1.Rows.Count - 1
                    kp = 420
                    If CStr(IGrid1.Cells(i, 1).Value) = "" Then
                        kp = 430
                        IGrid1.Cells(i, 1).EnsureVisible()
                        kp = 440
                        MessageBox.Show("Izejvielu sarakstā nav ievadīts preču kods/nosaukums!" & vbCrLf & "Mēginiet ievadīt!", "Neiespējamā darbība", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        kp = 450
                        Exit Sub
                    End If
                    kp = 470
                Next i

                kp = 510
            Else
                kp = 520
                MessageBox.Show("Nav ievadītas kaut 1 izejviela!" & vbCrLf & "Mēginiet ievadīt!", "Neiespējamā darbība", MessageBoxButtons.OK, MessageBoxIcon.Error)
                kp = 530
                Exit Sub
            End If


            kp = 550
            ' The header is written first with the current ID (-1 for a new recipe), and the ID it
            ' returns replaces RcpSarakstsID, so the ingredient rows below are keyed to the saved
            ' recipe.
            RcpSarakstsID = DatuIevade.AddRcpSaraksts(RcpSarakstsID, Text3.Text.Trim, Text1.Text.Trim, Text4.Text.Trim, DateTimePicker1.Value, IGrid1.Cells(1, 1).Value, IGrid1.Cells(1, 3).Value, CDec(Text2.Text))


            kp = 720
            ' All stored ingredients for this recipe are deleted and every grid ingredient is
            ' inserted anew, so rows removed in the grid disappear from the database too; grid
            ' rows 3 to 5, for example, produce three AddRcp calls, each with -1 as its first
            ' argument.
            Apkope.SQLizpilde("DELETE FROM Rcp WHERE RcpSarakstsID = " & RcpSarakstsID, Me.Name)

            'Izejvielas
            kp = 740
            For i = 3 To IGrid1.Rows.Count - 1
                kp = 750
                DatuIevade.AddRcp(-1, RcpSarakstsID, IGrid1.Cells(i, 1).Value, IGrid1.Cells(i, 3).Value)
                kp = 760
            Next i
            kp = 900
            ' The form closes only when every step above has succeeded.
            Me.Close()
        Catch ex As Exception
            ' Any failure is logged and the form stays open with its entries; steps already
            ' written are not undone here.
            Logs.WriterExceptionLogRecord(ex, Me.Name & ":ToolStripButton1_Click", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the arreceptesjauns report, hands its document to the viewer of a new frmpirmsdruka
    ''' form and shows that form through Dažādi.ParaditF; the wait cursor covers the report run and
    ''' is reset on both the normal and the error path.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        'Izdrukā receptes datni
10:     On Error GoTo ErrorHandler

20:     Me.Cursor = Cursors.WaitCursor

100:    Dim mFrmPir As frmpirmsdruka = New frmpirmsdruka
110:    Dim mFcl As arreceptesjauns = New arreceptesjauns

120:    mFcl.Run()
140:    mFrmPir.Viewer1.Document = mFcl.Document
150:    Me.Cursor = Cursors.Default
170:    Dažādi.ParaditF(mFrmPir)

200:
210:
220:

250:    Exit Sub
ErrorHandler:
225:    Me.Cursor = Cursors.Default
230:    ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

End Class
