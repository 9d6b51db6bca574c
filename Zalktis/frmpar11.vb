' Builds a monthly grid of per-person cash amounts from the database and lets the user edit it
' before printing. Command1 finds the accounts linked to the report and sums, per person, amounts
' posted to those accounts on the debit side (Sanemts) and the credit side (Izdots) in the chosen
' month. It keeps only people whose total reaches the threshold in Text1, then calls Parekinat to
' fill the total column. Load must run first, because it creates the seven grid columns that every
' other method indexes by number. The threshold is read in Load and saved in FormClosed under the
' same key.
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Friend Class frmpar11
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub
    ''' <summary>
    ''' Runs two queries on one command. The first only checks that accounts exist. Its text is then
    ''' embedded twice as an IN subquery, so it must stay a single-column SELECT. A person is added
    ''' only when San + Izd reaches Val(Text1.Text): with 300 received, 250 paid and threshold 500,
    ''' the total 550 passes. A blank or non-numeric threshold gives 0, so every person with
    ''' non-negative totals is listed.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' srchar first holds the account subquery and is then reused for the grouped outer query,
        ' so the order of these assignments matters.
        Dim srchar$, srched$
        Dim rsK As OleDb.OleDbDataReader

10:     On Error GoTo ErrorHandler

30:
40:
50:     IGrid1.Rows.Clear()

100:    Dim cmdPar As New OleDb.OleDbCommand("", DBcnn)
101:    '=================================================================================
        'Konti no parskaita konta
110:    srchar = "SELECT Parskkonts FROM Parskats, Parskchild "
        ' Only report rows whose ParskID matches a child row contribute accounts, and the filters
        ' below narrow them to one report.
        srchar = srchar & " WHERE Parskats.ParskID = ParskChild.ParskID "
        srchar = srchar & " AND Parskveids = 1"
        srchar = srchar & " AND Parskatkods = 202"

120:    cmdPar.CommandText = srchar
121:    rsK = cmdPar.ExecuteReader

130:    If Not rsK.HasRows Then
140:        MsgBox("Šim pārskatam nav piesaistīti skaidrās naudas konti")
150:        rsK.Close()
160:        cmdPar.Dispose()
170:        Exit Sub
        End If
200:    rsK.Close()
        '=================================================================================
210:    srched = "  SELECT Hrono.PersonalID, Name, Vards, NmrNr, SummaLVL AS Sanemts, CCUR(0) as Izdots, Valutaskods AS Valuta " & _
                 " FROM  Hrono, Hronokont, Personal " & _
                 " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                 " AND Hrono.PersonalID = Personal.PersonalID " & _
                 " AND DKonts IN (" & srchar & ")" & _
                 " AND Kontets = 1 " & _
                 " AND FORMAT(Datums, ""YYYYMM"") = '" & DateTimePicker1.Value.ToString("yyyyMM") & "' " & _
                 " UNION ALL " & _
                 " SELECT Hrono.PersonalID, Name, Vards, NmrNr, CCUR(0) AS Sanemts, SummaLVL as Izdots, Valutaskods AS Valuta " & _
                 " FROM  Hrono, Hronokont, Personal " & _
                 " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                 " AND Hrono.PersonalID = Personal.PersonalID " & _
                 " AND KKonts IN (" & srchar & ") AND Kontets = 1 " & _
                 " AND FORMAT(Datums, ""YYYYMM"") = '" & DateTimePicker1.Value.ToString("yyyyMM") & "'"

220:    srchar = "  SELECT Count(*) AS Skaits, PersonalID, Name, Vards, NmrNr, SUM(Sanemts) AS San, " & _
                 " SUM(Izdots) AS Izd, MAX(Valuta) AS Valuta " & _
                 " FROM (" & srched & ")" & _
                 " GROUP BY PersonalID, Name, Vards, NmrNr"

320:    cmdPar.CommandText = srchar
321:    rsK = cmdPar.ExecuteReader
330:    While rsK.Read
            '===========================================================================================================================
340:        If CDbl(CDec(rsK("San")) + CDec(rsK("izd"))) >= Val(Text1.Text) Then
350:            IGrid1.Rows.Add()
360:            IGrid1.Cells(IGrid1.Rows.Count - 1, 0).Value = CStr(rsK("Name")) & " " & CStr(rsK("Vards")) & ", " & CStr(rsK("NmrNr"))
370:            IGrid1.Cells(IGrid1.Rows.Count - 1, 1).Value = "Latvija"
380:            IGrid1.Cells(IGrid1.Rows.Count - 1, 2).Value = CStr(IIf(Convert.ToDecimal(rsK("Skaits")) > 1, "Vairāki darījumi", " "))
390:            IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = Convert.ToDecimal(rsK("San"))
400:            IGrid1.Cells(IGrid1.Rows.Count - 1, 5).Value = Convert.ToDecimal(rsK("Izd"))
410:            IGrid1.Cells(IGrid1.Rows.Count - 1, 6).Value = CStr(rsK("Valuta"))
420:        End If
440:    End While
450:    rsK.Close()
460:    cmdPar.Dispose()

500:    IGrid1.Cols(0).AutoWidth()
510:    IGrid1.Cols(1).AutoWidth()
520:    IGrid1.Cols(2).AutoWidth()
540:    IGrid1.Cols(4).AutoWidth()
550:    IGrid1.Cols(5).AutoWidth()
560:    IGrid1.Cols(6).AutoWidth()
570:    IGrid1.Rows.AutoHeight()
600:    Parekinat()

8000:   Me.Cursor = System.Windows.Forms.Cursors.Default
9000:   Exit Sub
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Call ErrorSystem.Kluda(Me.Name, "Sub Command1_Click", Erl, Err.Number, Err.Source, Err.Description)
        ' An error before the first ExecuteReader leaves rsK as Nothing, hence the check before
        ' closing it.
        If Not rsK Is Nothing AndAlso Not rsK.IsClosed Then rsK.Close()
        If Not cmdPar Is Nothing Then cmdPar.Dispose()
9040:   Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Adds a manual row marked as several transactions, with zero amounts in columns 3 to 5 and an
    ''' empty name for the user to type. The total is not recomputed until an edit is committed.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
10:     On Error GoTo ErrorHandler

20:     IGrid1.Rows.Add()
30:     IGrid1.Cells(IGrid1.Rows.Count - 1, 2).Value = "Vairāki darījumi"
40:     IGrid1.Cells(IGrid1.Rows.Count - 1, 3).Value = 0D
50:     IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = 0D
60:     IGrid1.Cells(IGrid1.Rows.Count - 1, 5).Value = 0D


9000:   Exit Sub
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Call ErrorSystem.Kluda(Me.Name, "Sub Command2_Click", Erl, Err.Number, Err.Source, Err.Description)
9040:   Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Removes only the current row and does nothing when none is selected. Totals are per row, so
    ''' the other rows need no recalculation.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
10:     On Error GoTo ErrorHandler

20:     If Not IsNothing(IGrid1.CurRow) Then
30:         IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
40:     End If

9000:   Exit Sub
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Call ErrorSystem.Kluda(Me.Name, "Sub Command3_Click", Erl, Err.Number, Err.Source, Err.Description)
9040:   Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Sizes the form to the parent minus 100 pixels when the form is not maximized or minimized,
    ''' and rebuilds the columns from scratch. The third section of the format string shows a zero
    ''' amount as a blank cell. The month picker starts at January of the current year.
    ''' </summary>
    Private Sub frmpar11_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler

120:    If WindowState = FormWindowState.Normal Then Call SetBounds(0, 0, ParentForm.Width - 100, ParentForm.Height - 100)

30:     IGrid1.Rows.Clear()
31:     IGrid1.Cols.Clear()

40:     IGrid1.Cols.Add("1", "Darījuma dalībnieka nosauk.,reģ.Nr.")
50:     IGrid1.Cols.Add("2", "Rezidences valsts")
60:     IGrid1.Cols.Add("3", "Darījuma veids")
70:     IGrid1.Cols.Add("4", "KOPĀ," & Sistēmdati.BilancesValuta & ":")
80:     IGrid1.Cols.Add("5", "SAŅEMTS")
90:     IGrid1.Cols.Add("6", "IZDOTS")
100:    IGrid1.Cols.Add("7", "Valūta, kādā veikti darījumi")

200:    IGrid1.Header.AllowPress = False

240:    IGrid1.Header.AutoHeight()

260:    IGrid1.Cols(3).CellStyle.TextAlign = iGContentAlignment.MiddleRight
270:    IGrid1.Cols(4).CellStyle.TextAlign = iGContentAlignment.MiddleRight
280:    IGrid1.Cols(5).CellStyle.TextAlign = iGContentAlignment.MiddleRight

290:    IGrid1.Cols(3).CellStyle.FormatString = "{0:0.00;-0.00; }"
300:    IGrid1.Cols(4).CellStyle.FormatString = "{0:0.00;-0.00; }"
310:    IGrid1.Cols(5).CellStyle.FormatString = "{0:0.00;-0.00; }"

400:    DateTimePicker1.Value = New Date(Now.Year, 1, 1)

430:    Text1.Text = Val(DatuIegūšana.GetAtslega("frmpar11-min-sum"))

440:    IGrid1.Cols(0).AutoWidth()
450:    IGrid1.Cols(1).AutoWidth()
460:    IGrid1.Cols(2).AutoWidth()
470:    IGrid1.Cols(3).AutoWidth()
480:    IGrid1.Cols(4).AutoWidth()
490:    IGrid1.Cols(5).AutoWidth()

9000:   Exit Sub
ErrorHandler:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Call ErrorSystem.Kluda(Me.Name, "Form_Load", Erl, Err.Number, Err.Source, Err.Description)
9040:   Call Err.Clear()

    End Sub


    ''' <summary>
    ''' Saves the numeric value of the threshold under the key Load reads, so the next opening
    ''' starts with it.
    ''' </summary>
    Private Sub frmpar11_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
10:     On Error GoTo ErrorHandler

20:     Call DatuIevade.SetAtslega("frmpar11-min-sum", Val(Text1.Text))

9000:   Exit Sub
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Call ErrorSystem.Kluda(Me.Name, "Form_Unload", Erl, Err.Number, Err.Source, Err.Description)
9040:   Call Err.Clear()

    End Sub

    ''' <summary>
    ''' Sets column 3 to the sum of columns 4 and 5 on every row: 300 received and 250 paid gives
    ''' 550. An empty cell converts to 0. Any error jumps to the handler and leaves the later rows
    ''' unchanged.
    ''' </summary>
    Private Sub Parekinat()
        Dim i As Integer
10:     On Error GoTo ErrorHandler

        '===================================================================================
20:     'Apkopot summas grid rādītājiem
        '===================================================================================
130:    For i = 0 To IGrid1.Rows.Count - 1
140:        IGrid1.Cells(i, 3).Value = CDec(IGrid1.Cells(i, 4).Value) + CDec(IGrid1.Cells(i, 5).Value)
180:    Next i

190:    IGrid1.Cols(3).AutoWidth()

9000:   Exit Sub
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Call ErrorSystem.Kluda(Me.Name, "Sub Parekinat", Erl, Err.Number, Err.Source, Err.Description)
9040:   Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Replaces the text with its leading numeric value, so "12abc" becomes 12 and "abc" becomes 0.
    ''' The comparison in Command1 and the saved value then see a clean number.
    ''' </summary>
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
10:     On Error GoTo ErrorHandler

20:     Text1.Text = Val(Text1.Text)

9000:   Exit Sub
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Call ErrorSystem.Kluda(Me.Name, "Text1_LostFocus", Erl, Err.Number, Err.Source, Err.Description)
9040:   Call Err.Clear()
    End Sub
    ''' <summary>
    ''' Recomputes every row rather than only the edited one, because Parekinat has no row argument.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
10:     On Error GoTo ErrorHandler

        '=================================================================================
        'Ja mainās kāda šūnas vērtība, tad pārrēķina kopsummas tabulā
        '=================================================================================
20:     Call Parekinat()

9000:   Exit Sub
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Call ErrorSystem.Kluda(Me.Name, "iGrid1_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
9040:   Call Err.Clear()
    End Sub

    ''' <summary>
    ''' For the three amount columns, replaces the committed value before the grid stores it.
    ''' Non-numeric text becomes 0, and numeric text is converted to Decimal and passed through
    ''' Apalot. Other columns keep the typed value.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
10:     On Error GoTo ErrorHandler

20:     If e.ColIndex = 3 Or e.ColIndex = 4 Or e.ColIndex = 5 Then
30:         If Not IsNumeric(e.NewText) Then e.NewValue = 0D
40:         If IsNumeric(e.NewText) Then e.NewValue = Apalot(CDec(e.NewText))
50:     End If

9000:   Exit Sub
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Call ErrorSystem.Kluda(Me.Name, "iGrid1_BeforeCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
9040:   Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs the arpar11 report, hands its document to the viewer on a new frmpirmsdruka form, and
    ''' shows that form through ParaditF.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
10:     On Error GoTo ErrorHandler

100:    Dim Rep As New frmpirmsdruka
110:    Dim ar As New arpar11

120:    ar.Run()
130:    Rep.Viewer1.Document = ar.Document
150:    Call ParaditF(Rep)

200:
210:
220:

9000:   Exit Sub
ErrorHandler:
9010:   Call ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl, Err.Number, Err.Source, Err.Description)
9020:   Call Err.Clear()
    End Sub

End Class
