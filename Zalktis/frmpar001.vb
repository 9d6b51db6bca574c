' Shows a 19-row income-statement grid with two value columns: one for the chosen date range and
' one for the same range a year earlier. The user can fill, edit, preview and print it. Load
' builds the columns, row labels and line codes and puts 0D in every value cell. Command1_Click
' then takes the non-subtotal rows from DatuIegūšana.Atskrindsumma and calls Parekinat, which
' derives the four subtotal rows from the others. Edits to the value columns are turned into
' rounded decimals before commit and trigger Parekinat again afterwards, while the toolbar buttons
' build the arpar001 reports and preview or print them.
Imports System.ComponentModel
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Friend Class frmpar001
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
    End Sub

    ''' <summary>
    ''' Fills value column 4 (the picked period) and column 5 (the same period one year back) for
    ''' every row that is not a subtotal, then recalculates the subtotals. Grid row r takes
    ''' Atskrindsumma(200, r + 1, ...), so row index 0 uses argument 1 and row 17 uses 18; rows 2,
    ''' 12, 15 and 18 are skipped because Parekinat writes them.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10:
        ' The numeric labels let Erl in the error branch report the last label passed, which
        ' locates the failing step.
        On Error GoTo Uzticamiekluda
30:
        Dim DateFrom As Date
40:
        Dim DateBy As Date
        Dim i As Integer
50:
        ' These first assignments are repeated inside the loop, which sets both dates on each
        ' pass.
        DateFrom = DateTimePicker1.Value
70:
        DateBy = DateTimePicker2.Value
80:
        Me.Cursor = Cursors.WaitCursor
310:
        ' Column keys are one higher than indexes: key "5" is index 4 and key "6" is index 5. The
        ' third format section shows zero as a dash; with Check2 set the values are shown without
        ' decimals.
        If Check2.Checked = False Then
320:
            IGrid1.Cols.Item("5").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:
            IGrid1.Cols.Item("6").CellStyle.FormatString = "{0:0.00;-0.00;-}"
340:
        Else
350:
            IGrid1.Cols.Item("5").CellStyle.FormatString = "{0:0;-0;-}"
360:
            IGrid1.Cols.Item("6").CellStyle.FormatString = "{0:0;-0;-}"
370:
        End If
390:
        ' Pass 4 uses the picked range; pass 5 shifts both ends back one year with DateAdd, which
        ' turns 29 February into 28 February.
        For i = 4 To 5
400:
            If i = 4 Then
410:
                DateFrom = DateTimePicker1.Value
420:
                DateBy = DateTimePicker2.Value
430:
            End If
440:
            If i = 5 Then
                DateFrom = DateAdd(DateInterval.Year, -1, DateTimePicker1.Value)
                DateBy = DateAdd(DateInterval.Year, -1, DateTimePicker2.Value)
            End If
450:
            ' CheckState 1 is Checked. The end date is pulled back one day after the year shift,
            ' so the change applies to both columns; for example 1 Jan to 31 Dec becomes 1 Jan to
            ' 30 Dec.
            If Check1.CheckState = 1 Then
                DateBy = DateAdd(DateInterval.Day, -1, DateBy)
            End If
460:
            If Check2.Checked = False Then
500:
                IGrid1.Cells.Item(0, i).Value = DatuIegūšana.Atskrindsumma(200, 1, DateFrom, DateBy)
510:
                IGrid1.Cells.Item(1, i).Value = DatuIegūšana.Atskrindsumma(200, 2, DateFrom, DateBy)
520:
                IGrid1.Cells.Item(3, i).Value = DatuIegūšana.Atskrindsumma(200, 4, DateFrom, DateBy)
530:
                IGrid1.Cells.Item(4, i).Value = DatuIegūšana.Atskrindsumma(200, 5, DateFrom, DateBy)
540:
                IGrid1.Cells.Item(5, i).Value = DatuIegūšana.Atskrindsumma(200, 6, DateFrom, DateBy)
550:
                IGrid1.Cells.Item(6, i).Value = DatuIegūšana.Atskrindsumma(200, 7, DateFrom, DateBy)
560:
                IGrid1.Cells.Item(7, i).Value = DatuIegūšana.Atskrindsumma(200, 8, DateFrom, DateBy)
570:
                IGrid1.Cells.Item(8, i).Value = DatuIegūšana.Atskrindsumma(200, 9, DateFrom, DateBy)
580:
                IGrid1.Cells.Item(9, i).Value = DatuIegūšana.Atskrindsumma(200, 10, DateFrom, DateBy)
590:
                IGrid1.Cells.Item(10, i).Value = DatuIegūšana.Atskrindsumma(200, 11, DateFrom, DateBy)
600:
                IGrid1.Cells.Item(11, i).Value = DatuIegūšana.Atskrindsumma(200, 12, DateFrom, DateBy)
610:
                IGrid1.Cells.Item(13, i).Value = DatuIegūšana.Atskrindsumma(200, 14, DateFrom, DateBy)
620:
                IGrid1.Cells.Item(14, i).Value = DatuIegūšana.Atskrindsumma(200, 15, DateFrom, DateBy)
630:
                IGrid1.Cells.Item(16, i).Value = DatuIegūšana.Atskrindsumma(200, 17, DateFrom, DateBy)
640:
                IGrid1.Cells.Item(17, i).Value = DatuIegūšana.Atskrindsumma(200, 18, DateFrom, DateBy)
650:
            Else
700:
                ' The sum is scaled by 0.01 before Dažādi.Apalot and by 100 after it, so Apalot
                ' acts on the value counted in hundreds and the result returns to the original
                ' scale, to match the whole-number format chosen above.
                IGrid1.Cells.Item(0, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 1, DateFrom, DateBy))
710:
                IGrid1.Cells.Item(1, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 2, DateFrom, DateBy))
720:
                IGrid1.Cells.Item(3, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 4, DateFrom, DateBy))
730:
                IGrid1.Cells.Item(4, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 5, DateFrom, DateBy))
740:
                IGrid1.Cells.Item(5, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 6, DateFrom, DateBy))
750:
                IGrid1.Cells.Item(6, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 7, DateFrom, DateBy))
760:
                IGrid1.Cells.Item(7, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 8, DateFrom, DateBy))
770:
                IGrid1.Cells.Item(8, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 9, DateFrom, DateBy))
780:
                IGrid1.Cells.Item(9, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 10, DateFrom, DateBy))
790:
                IGrid1.Cells.Item(10, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 11, DateFrom, DateBy))
800:
                IGrid1.Cells.Item(11, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 12, DateFrom, DateBy))
810:
                IGrid1.Cells.Item(13, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 14, DateFrom, DateBy))
820:
                IGrid1.Cells.Item(14, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 15, DateFrom, DateBy))
830:
                IGrid1.Cells.Item(16, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 17, DateFrom, DateBy))
840:
                IGrid1.Cells.Item(17, i).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(200, 18, DateFrom, DateBy))
850:
            End If
870:
        Next i
910:
        ' Runs only after both columns are filled; if an error stops the loop first, the subtotal
        ' rows keep their previous values.
        Parekinat()
8000:
        Me.Cursor = Cursors.Default
9000:
        Exit Sub
' Restores the cursor, logs the form name, procedure, Erl line, error number, source and
' description, and clears the error so the click ends without raising it further.
Uzticamiekluda:
9020:
        Me.Cursor = Cursors.Default
9030:
        ErrorSystem.Kluda(Me.Name, "Sub Command1_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the grid from scratch on each load: six columns, 19 rows with labels and line codes,
    ''' and 0D in both value columns so Parekinat's CDec additions start from decimals before any
    ''' data is fetched.
    ''' </summary>
    Private Sub frmpar001_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:
        On Error GoTo Uzticamiekluda
120:
        ' Only a window in normal state is resized, to 100 pixels less than the containing form in
        ' width and height.
        If Me.WindowState = FormWindowState.Normal Then Me.SetBounds(0, 0, ParentForm.Width - 100, ParentForm.Height - 100)
130:
        IGrid1.Rows.Clear()
140:
        IGrid1.Cols.Clear()
150:
        ' Columns are keyed "1" to "6" but addressed elsewhere by key or by index 0 to 5; the
        ' cells of column index 2 are never filled here and stay editable.
        IGrid1.Cols.Add("1", "N")
160:
        IGrid1.Cols.Add("2", "Rādītāja nosaukums")
170:
        IGrid1.Cols.Add("3", "Piez." & vbCrLf & "Nr.")
180:
        IGrid1.Cols.Add("4", "Rindas" & vbCrLf & "kods")
190:
        IGrid1.Cols.Add("5", "Pārskata perioda" & vbCrLf & "beigās")
200:
        IGrid1.Cols.Add("6", "Iepriekšējā pārskata" & vbCrLf & "perioda beigās")
201:
        IGrid1.Header.Cells(0, "5").TextAlign = iGContentAlignment.MiddleCenter
202:
        IGrid1.Header.Cells(0, "6").TextAlign = iGContentAlignment.MiddleCenter
210:
        IGrid1.Header.AllowPress = False
220:
        IGrid1.SelectionMode = iGSelectionMode.MultiSimple
230:
        ' With row mode off, single cells rather than whole rows are selected and edited.
        IGrid1.RowMode = False
240:
        IGrid1.Header.AutoHeight()
250:
        ' The whole grid is editable; RequestEdit then blocks the number, label and code columns.
        IGrid1.ReadOnly = False
270:
        IGrid1.Cols.Item("1").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
280:
        IGrid1.Cols.Item("3").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
290:
        IGrid1.Cols.Item("4").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
300:
        IGrid1.Cols.Item("5").CellStyle.TextAlign = iGContentAlignment.MiddleRight
310:
        IGrid1.Cols.Item("6").CellStyle.TextAlign = iGContentAlignment.MiddleRight
320:
        IGrid1.Cols.Item("5").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:
        IGrid1.Cols.Item("6").CellStyle.FormatString = "{0:0.00;-0.00;-}"
340:
        ' Row indexes 0 to 18 are fixed here and used by position in Command1_Click and Parekinat,
        ' so inserting a row means shifting every index in both.
        IGrid1.Rows.Count = 19
350:
        IGrid1.Cells.Item(0, 0).Value = "1"
360:
        IGrid1.Cells.Item(0, 1).Value = "Neto apgrozījums"
370:
        IGrid1.Cells.Item(0, 3).Value = "010"
380:
        IGrid1.Cells.Item(0, 4).Value = 0D
390:
        IGrid1.Cells.Item(0, 5).Value = 0D
400:
        '
410:
        IGrid1.Cells.Item(1, 0).Value = "2"
420:
        IGrid1.Cells.Item(1, 1).Value = "Pārdotās produkcijas ražošanas izmaksas"
430:
        IGrid1.Cells.Item(1, 3).Value = "020"
440:
        IGrid1.Cells.Item(1, 4).Value = 0D
450:
        IGrid1.Cells.Item(1, 5).Value = 0D
460:
        '
470:
        IGrid1.Cells.Item(2, 0).Value = "3"
480:
        IGrid1.Cells.Item(2, 1).Value = "Bruto peļņa vai zaudējumi"
490:
        ' Bold marks the rows that Parekinat computes: 2, 12, 15 and 18.
        IGrid1.Cells.Item(2, 1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)
500:
        IGrid1.Cells.Item(2, 3).Value = "030"
510:
        IGrid1.Cells.Item(2, 4).Value = 0D
520:
        IGrid1.Cells.Item(2, 5).Value = 0D
550:
        IGrid1.Cells.Item(3, 0).Value = "4"
560:
        IGrid1.Cells.Item(3, 1).Value = "Pārdošanas izmaksas"
570:
        IGrid1.Cells.Item(3, 3).Value = "040"
580:
        IGrid1.Cells.Item(3, 4).Value = 0D
590:
        IGrid1.Cells.Item(3, 5).Value = 0D
600:
        IGrid1.Cells.Item(4, 0).Value = "5"
610:
        IGrid1.Cells.Item(4, 1).Value = "Administrācijas izmaksas"
620:
        IGrid1.Cells.Item(4, 3).Value = "050"
630:
        IGrid1.Cells.Item(4, 4).Value = 0D
        IGrid1.Cells.Item(4, 5).Value = 0D
640:
        IGrid1.Cells.Item(5, 0).Value = "6"
650:
        IGrid1.Cells.Item(5, 1).Value = "Pārējie saimnieciskās darbības ieņēmumi"
660:
        IGrid1.Cells.Item(5, 3).Value = "060"
670:
        IGrid1.Cells.Item(5, 4).Value = 0D
680:
        IGrid1.Cells.Item(5, 5).Value = 0D
690:
        IGrid1.Cells.Item(6, 0).Value = "7"
700:
        IGrid1.Cells.Item(6, 1).Value = "Pārējās saimnieciskās darbības izmaksas"
710:
        IGrid1.Cells.Item(6, 3).Value = "070"
720:
        IGrid1.Cells.Item(6, 4).Value = 0D
730:
        IGrid1.Cells.Item(6, 5).Value = 0D
740:
        '
750:
        IGrid1.Cells.Item(7, 0).Value = "8"
760:
        IGrid1.Cells.Item(7, 1).Value = "Ieņēmumi no līdzdalības koncerna meitas un asociēto uzņēmumu kapitālos"
770:
        IGrid1.Cells.Item(7, 3).Value = "080"
780:
        IGrid1.Cells.Item(7, 4).Value = 0D
790:
        IGrid1.Cells.Item(7, 5).Value = 0D
800:
        IGrid1.Cells.Item(8, 0).Value = "9"
810:
        IGrid1.Cells.Item(8, 1).Value = "Ieņēmumi no vērtspapīriem un aizdevumiem, kas veidojuši ilgtermiņa ieguldījumus"
820:
        IGrid1.Cells.Item(8, 3).Value = "090"
830:
        IGrid1.Cells.Item(8, 4).Value = 0D
840:
        IGrid1.Cells.Item(8, 5).Value = 0D
850:
        '
860:
        IGrid1.Cells.Item(9, 0).Value = "10"
870:
        IGrid1.Cells.Item(9, 1).Value = "Pārējie procentu ieņēmumi un tamlīdzīgi ieņēmumi"
880:
        IGrid1.Cells.Item(9, 3).Value = "100"
890:
        IGrid1.Cells.Item(9, 4).Value = 0D
900:
        IGrid1.Cells.Item(9, 5).Value = 0D
910:
        '
920:
        IGrid1.Cells.Item(10, 0).Value = "11"
930:
        IGrid1.Cells.Item(10, 1).Value = "Ilgtermiņa finansu ieguldījumu un īstermiņa vērtspapīru vērtības norakstīšana"
940:
        IGrid1.Cells.Item(10, 3).Value = "110"
950:
        IGrid1.Cells.Item(10, 4).Value = 0D
960:
        IGrid1.Cells.Item(10, 5).Value = 0D
970:
        IGrid1.Cells.Item(11, 0).Value = "12"
980:
        IGrid1.Cells.Item(11, 1).Value = "Procentu maksājumi un tamlīdzīgas izmaksas"
990:
        IGrid1.Cells.Item(11, 3).Value = "120"
1000:
        IGrid1.Cells.Item(11, 4).Value = 0D
1010:
        IGrid1.Cells.Item(11, 5).Value = 0D
1020:
        '
1030:
        IGrid1.Cells.Item(12, 0).Value = "13"
1040:
        IGrid1.Cells.Item(12, 1).Value = "Peļņa vai zaudējumi pirms ārkārtas posteņiem un nodokļiem"
1050:
        IGrid1.Cells.Item(12, 1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)
1060:
        IGrid1.Cells.Item(12, 3).Value = "130"
1070:
        IGrid1.Cells.Item(12, 4).Value = 0D
1080:
        IGrid1.Cells.Item(12, 5).Value = 0D
1090:
        '
1100:
        IGrid1.Cells.Item(13, 0).Value = "14"
1110:
        IGrid1.Cells.Item(13, 1).Value = "Ārkārtas ieņēmumi"
1120:
        IGrid1.Cells.Item(13, 3).Value = "140"
1130:
        IGrid1.Cells.Item(13, 4).Value = 0D
1140:
        IGrid1.Cells.Item(13, 5).Value = 0D
1150:
        IGrid1.Cells.Item(14, 0).Value = "15"
1160:
        IGrid1.Cells.Item(14, 1).Value = "Ārkārtas izmaksas"
1170:
        IGrid1.Cells.Item(14, 3).Value = "150"
1180:
        IGrid1.Cells.Item(14, 4).Value = 0D
1190:
        IGrid1.Cells.Item(14, 5).Value = 0D
1200:
        '
1210:
        IGrid1.Cells.Item(15, 0).Value = "16"
1220:
        IGrid1.Cells.Item(15, 1).Value = "Peļņa vai zaudējumi pirms nodokļiem"
1230:
        IGrid1.Cells.Item(15, 1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)
1240:
        IGrid1.Cells.Item(15, 3).Value = "160"
1250:
        IGrid1.Cells.Item(15, 4).Value = 0D
1260:
        IGrid1.Cells.Item(15, 5).Value = 0D
1270:
        '
1280:
        IGrid1.Cells.Item(16, 0).Value = "17"
1290:
        IGrid1.Cells.Item(16, 1).Value = "Uzņēmuma ienākuma nodoklis par pārskata gadu"
1300:
        IGrid1.Cells.Item(16, 3).Value = "170"
1310:
        IGrid1.Cells.Item(16, 4).Value = 0D
1320:
        IGrid1.Cells.Item(16, 5).Value = 0D
1330:
        '
1400:
        '
1410:
        IGrid1.Cells.Item(17, 0).Value = "18"
1420:
        IGrid1.Cells.Item(17, 1).Value = "Pārējie nodokļi"
1430:
        IGrid1.Cells.Item(17, 3).Value = "190"
1440:
        IGrid1.Cells.Item(17, 4).Value = 0D
1450:
        IGrid1.Cells.Item(17, 5).Value = 0D
1460:
        '
1470:
        IGrid1.Cells.Item(18, 0).Value = "19"
1480:
        IGrid1.Cells.Item(18, 1).Value = "Pārskata gada peļņa vai zaudējumi"
1490:
        IGrid1.Cells.Item(18, 1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)
1500:
        IGrid1.Cells.Item(18, 3).Value = "200"
1510:
        IGrid1.Cells.Item(18, 4).Value = 0D
1520:
        IGrid1.Cells.Item(18, 5).Value = 0D
1530:
        ' The end date is set before the start date, so 1 January of this year is never later than
        ' the end date and the ValueChanged handlers leave both values as set.
        DateTimePicker2.Value = Date.Now
1540:
        DateTimePicker1.Value = New Date(Now.Year, 1, 1)
1550:
        ' Sizes all six columns to their content once the texts are in place.
        IGrid1.Cols.Item(0).AutoWidth()
1560:
        IGrid1.Cols.Item(1).AutoWidth()
1570:
        IGrid1.Cols.Item(2).AutoWidth()
1580:
        IGrid1.Cols.Item(3).AutoWidth()
1590:
        IGrid1.Cols.Item(4).AutoWidth()
1600:
        IGrid1.Cols.Item(5).AutoWidth()
        IGrid1.Rows.AutoHeight()
9560:
        Exit Sub
Uzticamiekluda:
9580:
        Me.Cursor = Cursors.Default
9590:
        ErrorSystem.Kluda(Me.Name, "Sub frmpar01_Load", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Recomputes the subtotal rows in both value columns by plain addition, so rows meant to
    ''' reduce the result must already hold negative values; 1000 in row 0 and -600 in row 1 give
    ''' 400 in row 2. Order matters: row 12 uses row 2, row 15 uses row 12 and row 18 uses row 15,
    ''' all from the same pass.
    ''' </summary>
    Private Sub Parekinat()
10:
        On Error GoTo Uzticamiekluda
20:
        Dim i As Integer
130:
        For i = 4 To 5
140:
            IGrid1.Cells.Item(2, i).Value = CDec(IGrid1.Cells.Item(0, i).Value) + CDec(IGrid1.Cells.Item(1, i).Value)
150:
            ' Row 12 adds row 2 and rows 3 to 11.
            IGrid1.Cells.Item(12, i).Value = CDec(IGrid1.Cells.Item(2, i).Value) + CDec(IGrid1.Cells.Item(3, i).Value) + CDec(IGrid1.Cells.Item(4, i).Value) + CDec(IGrid1.Cells.Item(5, i).Value) + CDec(IGrid1.Cells.Item(6, i).Value) + CDec(IGrid1.Cells.Item(7, i).Value) + CDec(IGrid1.Cells.Item(8, i).Value) + CDec(IGrid1.Cells.Item(9, i).Value) + CDec(IGrid1.Cells.Item(10, i).Value) + CDec(IGrid1.Cells.Item(11, i).Value)
160:
            ' Row 15 adds rows 12, 13 and 14; row 18 then adds rows 15, 16 and 17.
            IGrid1.Cells.Item(15, i).Value = CDec(IGrid1.Cells.Item(12, i).Value) + CDec(IGrid1.Cells.Item(13, i).Value) + CDec(IGrid1.Cells.Item(14, i).Value)
170:
            IGrid1.Cells.Item(18, i).Value = CDec(IGrid1.Cells.Item(15, i).Value) + CDec(IGrid1.Cells.Item(16, i).Value) + CDec(IGrid1.Cells.Item(17, i).Value)
180:
        Next i
9000:
        Exit Sub
Uzticamiekluda:
9020:
        Me.Cursor = Cursors.Default
9030:
        ErrorSystem.Kluda(Me.Name, "Sub Parekinat", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Keeps the start date no later than the end date: moving the start past the end drags the end
    ''' along, and the next handler does the reverse.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If DateTimePicker1.Value > DateTimePicker2.Value Then DateTimePicker2.Value = DateTimePicker1.Value
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        If DateTimePicker2.Value < DateTimePicker1.Value Then DateTimePicker1.Value = DateTimePicker2.Value
    End Sub

    ''' <summary>
    ''' Recalculates the subtotals after every committed edit, so a value typed into a subtotal row
    ''' is replaced at once.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Parekinat()
    End Sub

    ''' <summary>
    ''' Columns 4 and 5 accept only numbers. Non-numeric text commits as 0, and numeric text is
    ''' converted with CDec and passed through Dažādi.Apalot. Column 2 passes through unchanged as
    ''' free text.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
        If e.ColIndex = 0 Or e.ColIndex = 1 Or e.ColIndex = 3 Then Exit Sub
        If e.ColIndex = 4 Or e.ColIndex = 5 Then
            If Not IsNumeric(e.NewText) Then e.NewValue = 0
            If IsNumeric(e.NewText) Then e.NewValue = Dažādi.Apalot(CDec(e.NewText))
        End If
    End Sub

    ''' <summary>
    ''' Blocks editing of the number, label and line-code columns; columns 2, 4 and 5 stay editable.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        If e.ColIndex = 0 Or e.ColIndex = 1 Or e.ColIndex = 3 Then e.DoDefault = False
    End Sub

    ''' <summary>
    ''' Runs a new arpar001 report and shows its document in a new preview form through
    ''' Dažādi.ParaditF.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
10:     On Error GoTo Uzticamiekluda
100:    Dim Druka As New frmpirmsdruka
110:    Dim Rep As New arpar001
120:    Rep.Run()
130:    Druka.Viewer1.Document = Rep.Document
150:    Dažādi.ParaditF(Druka)
200:
210:
220:
9000:   Exit Sub
Uzticamiekluda:
9010:   ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Same flow as the first button, with the arpar001_atsifr report.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
10:     On Error GoTo Uzticamiekluda
100:    Dim Druka As New frmpirmsdruka
110:    Dim Rep As New arpar001_atsifr
120:    Rep.Run()
130:    Druka.Viewer1.Document = Rep.Document
150:    Dažādi.ParaditF(Druka)
9000:   Exit Sub
Uzticamiekluda:
9010:   ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs arpar001 and sends its document straight to the report library's print call with no
    ''' preview, then disposes the document and the report.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
10:     On Error GoTo Uzticamiekluda
110:    Dim Rep As New arpar001
120:    Rep.Run()
130:    GrapeCity.ActiveReports.PrintExtension.Print(Rep.Document, False, True, False)
200:    Rep.Document.Dispose()
210:    Rep.Dispose()
9000:   Exit Sub
Uzticamiekluda:
9010:   ErrorSystem.Kluda(Me.Name, "ToolStripButton3_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
        ' Rep is Nothing here if creating the report failed; otherwise the document and the report
        ' are disposed on the error path as well.
        If Rep IsNot Nothing Then
            If Rep.Document IsNot Nothing Then Rep.Document.Dispose()
            Rep.Dispose()
        End If
    End Sub
End Class
