Imports System.ComponentModel
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' The grid cells are the form's only shared state. frmpar02_Load lays out fixed rows with zero
''' amounts and sets both periods. Command1_Click writes booked amounts into the line rows.
''' Parekinat turns those amounts into subtotals, grand totals and the asset-minus-liability text in
''' Label3. A user edit passes through IGrid1_RequestEdit, then IGrid1_BeforeCommitEdit1 to clean
''' the typed value, then IGrid1_AfterCommitEdit1 to recalculate. Every routine with an On Error
''' handler reports through ErrorSystem.Kluda and clears the error instead of raising it to its
''' caller.
''' </summary>
Friend Class frmpar02
    ''' <summary>
    ''' Switches both amount columns between two-decimal and whole-number display, then
    ''' recalculates. In both formats the third section shows zero as "-". For example, 1234.56
    ''' shows as 1234.56, or as 1235 when whole.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
10:
        ' The numeric line labels feed Erl() in the error report below, so renumbering them
        ' changes which step a report points to.
        On Error GoTo Kluda
        'uzstāda noapaļoto summu
310:
        ' Unchecked restores the same two-decimal format that frmpar02_Load sets at start, so the
        ' columns look as they did before Check2 was first ticked.
        If Check2.Checked = False Then
320:
            ' The negative section carries its own "-" literal, so -12.5 shows as -12.50. A
            ' nonzero amount that rounds to zero on display, such as 0.004, falls into the third
            ' section and shows as "-" like a true zero.
            Me.IGrid1.Cols.Item("5").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:
            Me.IGrid1.Cols.Item("6").CellStyle.FormatString = "{0:0.00;-0.00;-}"
340:
        Else
350:
            ' The whole-number format only changes display; Parekinat, called next, is what rounds
            ' the stored amounts.
            Me.IGrid1.Cols.Item("5").CellStyle.FormatString = "{0:0;-0;-}"
360:
            ' This format only rounds what is drawn: 12.5 shows as 13 while the cell still holds
            ' 12.5 until Parekinat replaces it. An amount of 0.4 shows as "-", because it rounds
            ' to zero on display.
            Me.IGrid1.Cols.Item("6").CellStyle.FormatString = "{0:0;-0;-}"
370:
        End If
380:
        ' Parekinat rounds only when Check2 is fully checked, so after unchecking this call just
        ' re-sums whatever the cells hold now.
        Parekinat()
9000:
        ' Exit Sub keeps the normal path from falling into the error handler below.
        Exit Sub
Kluda:
9020:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9030:
        ' The routine name is passed as a literal, so renaming the handler does not change how its
        ' reports are labelled.
        ErrorSystem.Kluda(Me.Name, "Check2_CheckStateChanged", Erl(), Err.Number.ToString, Err.Source, Err.Description)
9040:
        ' After Err.Clear the sub ends normally. The check box keeps its new state even if the
        ' format or the totals were not updated before the failure.
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills every booked line for two periods. Column 4 comes from DateTimePicker1–2 and column 5
    ''' from DateTimePicker3–4. Subtotal rows, 550 and 600 included, are not loaded; Parekinat
    ''' derives them at the end.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim t As Integer
        Dim d1 As Date
        Dim d2 As Date
10:
        On Error GoTo Kluda
30:
40:
50:
        ' The loop below assigns d1 and d2 again before the first call reads them, so these two
        ' values are not passed to any call.
        d1 = DateTimePicker1.Value
70:
        d2 = DateTimePicker2.Value
80:
        ' If any call fails, the handler below restores the cursor. Rows filled before the failure
        ' keep their new values, the rest keep their old ones, and totals are not recalculated.
        Me.Cursor = Cursors.WaitCursor
90:
        ' t is the grid column index being filled: 4 for the current period and 5 for the previous
        ' one. Both passes write the same rows with the same codes and differ only in their date
        ' range.
        For t = 4 To 5
            ' For t = 4 the range runs from DateTimePicker1 to DateTimePicker2. With the defaults
            ' from frmpar02_Load, that is 1 January of this year up to the moment the form loaded.
            If t = 4 Then
                d1 = DateTimePicker1.Value
                d2 = DateTimePicker2.Value
            End If
            ' For t = 5 the range runs from DateTimePicker3 to DateTimePicker4. By default that is
            ' the whole previous year, from 01.01.(Y-1) to 31.12.(Y-1).
            If t = 5 Then
                d1 = DateTimePicker3.Value
                d2 = DateTimePicker4.Value
            End If
100:
            ' The second argument is the line code shown in column 3 of the same row, without
            ' leading zeros: row 2 holds "010" and passes 10. Codes and rows must stay paired, or
            ' an amount lands on another balance-sheet line.
            IGrid1.Cells(2, t).Value = DatuIegūšana.Atskrindsumma(201, 10, d1, d2)
110:
            ' Every call passes the same first argument, 201, unchanged; only the line code and
            ' the dates vary. The returned value is stored as it is and converted later by CDec in
            ' Parekinat.
            IGrid1.Cells(3, t).Value = DatuIegūšana.Atskrindsumma(201, 20, d1, d2)
120:
            IGrid1.Cells(4, t).Value = DatuIegūšana.Atskrindsumma(201, 30, d1, d2)
130:
            IGrid1.Cells(5, t).Value = DatuIegūšana.Atskrindsumma(201, 40, d1, d2)
140:
            IGrid1.Cells(6, t).Value = DatuIegūšana.Atskrindsumma(201, 50, d1, d2)
150:
            IGrid1.Cells(7, t).Value = DatuIegūšana.Atskrindsumma(201, 60, d1, d2)
160:
            ' Rows 8 and 9 are skipped here: row 8 is the subtotal with code 070 and row 9 is a
            ' heading. That is why row 10 pairs with code 80 although row 7 paired with 60.
            IGrid1.Cells(10, t).Value = DatuIegūšana.Atskrindsumma(201, 80, d1, d2)
170:
            IGrid1.Cells(11, t).Value = DatuIegūšana.Atskrindsumma(201, 90, d1, d2)
180:
            IGrid1.Cells(12, t).Value = DatuIegūšana.Atskrindsumma(201, 100, d1, d2)
190:
            IGrid1.Cells(13, t).Value = DatuIegūšana.Atskrindsumma(201, 110, d1, d2)
200:
            IGrid1.Cells(14, t).Value = DatuIegūšana.Atskrindsumma(201, 120, d1, d2)
210:
            IGrid1.Cells(15, t).Value = DatuIegūšana.Atskrindsumma(201, 130, d1, d2)
220:
            ' Rows 16 and 17 are skipped: row 16 is the subtotal 140 and row 17 is the next
            ' section heading.
            IGrid1.Cells(18, t).Value = DatuIegūšana.Atskrindsumma(201, 150, d1, d2)
230:
            IGrid1.Cells(19, t).Value = DatuIegūšana.Atskrindsumma(201, 160, d1, d2)
240:
            IGrid1.Cells(20, t).Value = DatuIegūšana.Atskrindsumma(201, 170, d1, d2)
250:
            IGrid1.Cells(21, t).Value = DatuIegūšana.Atskrindsumma(201, 180, d1, d2)
260:
            IGrid1.Cells(22, t).Value = DatuIegūšana.Atskrindsumma(201, 190, d1, d2)
270:
            IGrid1.Cells(23, t).Value = DatuIegūšana.Atskrindsumma(201, 200, d1, d2)
280:
            IGrid1.Cells(24, t).Value = DatuIegūšana.Atskrindsumma(201, 210, d1, d2)
290:
            IGrid1.Cells(25, t).Value = DatuIegūšana.Atskrindsumma(201, 220, d1, d2)
300:
            ' Rows 26 to 29 are skipped: two totals (230, 240) and two headings. The next booked
            ' line is row 30 with code 250.
            IGrid1.Cells(30, t).Value = DatuIegūšana.Atskrindsumma(201, 250, d1, d2)
310:
            IGrid1.Cells(31, t).Value = DatuIegūšana.Atskrindsumma(201, 260, d1, d2)
320:
            IGrid1.Cells(32, t).Value = DatuIegūšana.Atskrindsumma(201, 270, d1, d2)
330:
            IGrid1.Cells(33, t).Value = DatuIegūšana.Atskrindsumma(201, 280, d1, d2)
340:
            IGrid1.Cells(34, t).Value = DatuIegūšana.Atskrindsumma(201, 290, d1, d2)
350:
            IGrid1.Cells(35, t).Value = DatuIegūšana.Atskrindsumma(201, 300, d1, d2)
360:
            ' Row 36 (subtotal 310) and heading row 37 are skipped.
            IGrid1.Cells(38, t).Value = DatuIegūšana.Atskrindsumma(201, 320, d1, d2)
370:
            IGrid1.Cells(39, t).Value = DatuIegūšana.Atskrindsumma(201, 330, d1, d2)
380:
            IGrid1.Cells(40, t).Value = DatuIegūšana.Atskrindsumma(201, 340, d1, d2)
390:
            IGrid1.Cells(41, t).Value = DatuIegūšana.Atskrindsumma(201, 350, d1, d2)
400:
            IGrid1.Cells(42, t).Value = DatuIegūšana.Atskrindsumma(201, 360, d1, d2)
410:
            IGrid1.Cells(43, t).Value = DatuIegūšana.Atskrindsumma(201, 370, d1, d2)
420:
            IGrid1.Cells(44, t).Value = DatuIegūšana.Atskrindsumma(201, 380, d1, d2)
430:
            IGrid1.Cells(45, t).Value = DatuIegūšana.Atskrindsumma(201, 390, d1, d2)
440:
            ' Row 46 (subtotal 400) and heading row 47 are skipped.
            IGrid1.Cells(48, t).Value = DatuIegūšana.Atskrindsumma(201, 410, d1, d2)
450:
            IGrid1.Cells(49, t).Value = DatuIegūšana.Atskrindsumma(201, 420, d1, d2)
460:
            IGrid1.Cells(50, t).Value = DatuIegūšana.Atskrindsumma(201, 430, d1, d2)
470:
            IGrid1.Cells(51, t).Value = DatuIegūšana.Atskrindsumma(201, 440, d1, d2)
480:
            ' Row 52 (subtotal 450) and heading row 53 are skipped.
            IGrid1.Cells(54, t).Value = DatuIegūšana.Atskrindsumma(201, 460, d1, d2)
490:
            IGrid1.Cells(55, t).Value = DatuIegūšana.Atskrindsumma(201, 470, d1, d2)
500:
            ' Rows 56 to 59 are skipped: three totals (480, 490 and the asset sum 500) and the
            ' equity heading. The liability side starts at row 60 with code 510.
            IGrid1.Cells(60, t).Value = DatuIegūšana.Atskrindsumma(201, 510, d1, d2)
510:
            IGrid1.Cells(61, t).Value = DatuIegūšana.Atskrindsumma(201, 520, d1, d2)
520:
            IGrid1.Cells(62, t).Value = DatuIegūšana.Atskrindsumma(201, 530, d1, d2)
530:
            IGrid1.Cells(63, t).Value = DatuIegūšana.Atskrindsumma(201, 540, d1, d2)
540:
            ' Row 64 with code 550 is skipped, so the reserve lines a) to d) start at row 65 with
            ' code 560.
            IGrid1.Cells(65, t).Value = DatuIegūšana.Atskrindsumma(201, 560, d1, d2)
550:
            IGrid1.Cells(66, t).Value = DatuIegūšana.Atskrindsumma(201, 570, d1, d2)
560:
            IGrid1.Cells(67, t).Value = DatuIegūšana.Atskrindsumma(201, 580, d1, d2)
570:
            IGrid1.Cells(68, t).Value = DatuIegūšana.Atskrindsumma(201, 590, d1, d2)
580:
            ' Row 69 with code 600 is skipped; its two sub-lines, codes 610 and 620, are loaded
            ' into rows 70 and 71.
            IGrid1.Cells(70, t).Value = DatuIegūšana.Atskrindsumma(201, 610, d1, d2)
590:
            IGrid1.Cells(71, t).Value = DatuIegūšana.Atskrindsumma(201, 620, d1, d2)
600:
            ' Row 72 (total 630) and heading row 73 are skipped before the first provision line.
            IGrid1.Cells(74, t).Value = DatuIegūšana.Atskrindsumma(201, 640, d1, d2)
610:
            IGrid1.Cells(75, t).Value = DatuIegūšana.Atskrindsumma(201, 650, d1, d2)
620:
            IGrid1.Cells(76, t).Value = DatuIegūšana.Atskrindsumma(201, 660, d1, d2)
630:
            ' Row 77 (total 670) and heading row 78 are skipped; rows 79 to 92 then take codes 680
            ' to 810 in steps of ten.
            IGrid1.Cells(79, t).Value = DatuIegūšana.Atskrindsumma(201, 680, d1, d2)
640:
            IGrid1.Cells(80, t).Value = DatuIegūšana.Atskrindsumma(201, 690, d1, d2)
650:
            IGrid1.Cells(81, t).Value = DatuIegūšana.Atskrindsumma(201, 700, d1, d2)
660:
            IGrid1.Cells(82, t).Value = DatuIegūšana.Atskrindsumma(201, 710, d1, d2)
670:
            IGrid1.Cells(83, t).Value = DatuIegūšana.Atskrindsumma(201, 720, d1, d2)
680:
            IGrid1.Cells(84, t).Value = DatuIegūšana.Atskrindsumma(201, 730, d1, d2)
690:
            IGrid1.Cells(85, t).Value = DatuIegūšana.Atskrindsumma(201, 740, d1, d2)
700:
            IGrid1.Cells(86, t).Value = DatuIegūšana.Atskrindsumma(201, 750, d1, d2)
710:
            IGrid1.Cells(87, t).Value = DatuIegūšana.Atskrindsumma(201, 760, d1, d2)
720:
            IGrid1.Cells(88, t).Value = DatuIegūšana.Atskrindsumma(201, 770, d1, d2)
730:
            IGrid1.Cells(89, t).Value = DatuIegūšana.Atskrindsumma(201, 780, d1, d2)
740:
            IGrid1.Cells(90, t).Value = DatuIegūšana.Atskrindsumma(201, 790, d1, d2)
750:
            IGrid1.Cells(91, t).Value = DatuIegūšana.Atskrindsumma(201, 800, d1, d2)
760:
            IGrid1.Cells(92, t).Value = DatuIegūšana.Atskrindsumma(201, 810, d1, d2)
770:
            ' Row 93 (total 820) and heading row 94 are skipped; rows 95 to 110 then take codes
            ' 830 to 980.
            IGrid1.Cells(95, t).Value = DatuIegūšana.Atskrindsumma(201, 830, d1, d2)
780:
            IGrid1.Cells(96, t).Value = DatuIegūšana.Atskrindsumma(201, 840, d1, d2)
790:
            IGrid1.Cells(97, t).Value = DatuIegūšana.Atskrindsumma(201, 850, d1, d2)
800:
            IGrid1.Cells(98, t).Value = DatuIegūšana.Atskrindsumma(201, 860, d1, d2)
810:
            IGrid1.Cells(99, t).Value = DatuIegūšana.Atskrindsumma(201, 870, d1, d2)
820:
            IGrid1.Cells(100, t).Value = DatuIegūšana.Atskrindsumma(201, 880, d1, d2)
            IGrid1.Cells(101, t).Value = DatuIegūšana.Atskrindsumma(201, 890, d1, d2)
840:
            IGrid1.Cells(102, t).Value = DatuIegūšana.Atskrindsumma(201, 900, d1, d2)
850:
            IGrid1.Cells(103, t).Value = DatuIegūšana.Atskrindsumma(201, 910, d1, d2)
860:
            IGrid1.Cells(104, t).Value = DatuIegūšana.Atskrindsumma(201, 920, d1, d2)
870:
            IGrid1.Cells(105, t).Value = DatuIegūšana.Atskrindsumma(201, 930, d1, d2)
880:
            IGrid1.Cells(106, t).Value = DatuIegūšana.Atskrindsumma(201, 940, d1, d2)
890:
            IGrid1.Cells(107, t).Value = DatuIegūšana.Atskrindsumma(201, 950, d1, d2)
900:
            IGrid1.Cells(108, t).Value = DatuIegūšana.Atskrindsumma(201, 960, d1, d2)
910:
            IGrid1.Cells(109, t).Value = DatuIegūšana.Atskrindsumma(201, 970, d1, d2)
920:
            ' This is the last booked line. Rows 111 (990) and 112 (999) are totals and are left
            ' for Parekinat.
            IGrid1.Cells(110, t).Value = DatuIegūšana.Atskrindsumma(201, 980, d1, d2)
930:
        Next t
940:
        ' Totals are recalculated only after both columns are loaded, so the rounding pass, when
        ' Check2 is on, covers the fresh amounts.
        Call Parekinat()
950:
        ' Parekinat has already put the cursor back to default on its way out, so this assignment
        ' keeps it that way after the load finishes.
        Me.Cursor = Cursors.Default
9000:
        Exit Sub
Kluda:
9020:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9030:
        ErrorSystem.Kluda(Me.Name, "Sub Command1_Click", Erl(), Err.Number.ToString, Err.Source, Err.Description)
9040:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds the fixed 113-row layout and sets the default periods. Columns are keyed "1" to "6"
    ''' but addressed by index 0 to 5 elsewhere, so key "5" is index 4 and key "6" is index 5.
    ''' </summary>
    Private Sub frmpar02_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:
        On Error GoTo Kluda
100:
        ' Bounds are forced only in the normal state, so a maximized or minimized child window
        ' keeps its state.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            ' SetBounds places the form at position 0,0 with a size of 841 by 480 pixels.
            Me.SetBounds(0, 0, 841, 480)
        End If
        With IGrid1
110:
            ' Rows and columns are both cleared, so the grid holds only what is built below,
            ' whatever it held before.
            .Rows.Clear()
120:
            .Cols.Clear()
130:
            ' Cols.Add takes the key first and the header text second. The key strings are what
            ' the styling below and Check2_CheckStateChanged look up.
            .Cols.Add("1", "N")
140:
            .Cols.Add("2", "Aktīvi/Pasīvi")
150:
            .Cols.Add("3", "Piez. Nr.")
160:
            .Cols.Add("4", "Rind. kods")
170:
            .Cols.Add("5", "Pārskata perioda beigās")
180:
            .Cols.Add("6", "Pārskata perioda sākumā")
200:
            ' Header cells cannot be pressed. Every hard-coded row index in this form relies on
            ' the rows staying in the order they are built here.
            .Header.AllowPress = False
220:
            ' The header height is fitted to its captions, the longest being the two period
            ' captions over the amount columns.
            .Header.AutoHeight()
230:
            ' The row number, note and code columns are centred; the name column keeps the grid's
            ' default alignment.
            .Cols.Item("1").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
240:
            .Cols.Item("3").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
250:
            .Cols.Item("4").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
260:
            ' Amounts are right-aligned so digits line up by place value in both formats.
            .Cols.Item("5").CellStyle.TextAlign = iGContentAlignment.MiddleRight
270:
            .Cols.Item("6").CellStyle.TextAlign = iGContentAlignment.MiddleRight
280:
            ' The starting format matches the unchecked state of Check2; this routine does not
            ' read Check2 itself.
            .Cols.Item("5").CellStyle.FormatString = "{0:0.00;-0.00;-}"
290:
            .Cols.Item("6").CellStyle.FormatString = "{0:0.00;-0.00;-}"
300:
            ' Rows 0 to 112. Every row index used in Command1_Click and Parekinat must lie in this
            ' range.
            .Rows.Count = 113
400:
            ' Rows set to type 1 get their text and colours through column index -1 and hold no
            ' amounts, so the rounding pass skips them.
            .Rows(0).Type = CType(1, iGRowType)
410:
            ' Group headings such as this one are yellow and bold, and section headings such as
            ' row 1 are lime and italic; the same pairing is used on the liability side.
            .Cells(0, -1).Value = "1. ILGTERMIŅA IEGULDĪJUMI"
420:
            .Cells(0, -1).BackColor = System.Drawing.Color.Yellow
430:
            ' The font is derived from the grid's own font, so only the style differs from other
            ' rows.
            .Cells(0, -1).Font = New Font(.Font, FontStyle.Bold)
440:
            .Rows(1).Type = CType(1, iGRowType)
450:
            .Cells(1, -1).Value = "I Nemateriālie ieguldījumi:"
460:
            .Cells(1, -1).BackColor = System.Drawing.Color.Lime
470:
            .Cells(1, -1).Font = New Font(.Font, FontStyle.Italic)
            ' Line rows put their number within the section in column 0, the name in column 1 and
            ' the three-digit code as text in column 3. Column 2, the note number, is left empty
            ' for the user.
            .Cells(2, 0).Value = "1"
            .Cells(2, 1).Value = "Uzņēmuma attīstības izmaksas"
            ' Column 3 is only displayed; nothing in this form reads the code text back.
            .Cells(2, 3).Value = "010"
            ' Every amount cell starts as Decimal zero, so the CDec sums in Parekinat have a
            ' number to read before anything is loaded.
            .Cells(2, 4).Value = 0D
            .Cells(2, 5).Value = 0D
            .Cells(3, 0).Value = "2"
            .Cells(3, 1).Value = "Koncensijas, patenti, licences, preču zīmes un tamlīdzīgas tiesības"
            .Cells(3, 3).Value = "020"
            .Cells(3, 4).Value = 0D
            .Cells(3, 5).Value = 0D
            .Cells(4, 0).Value = "3"
            .Cells(4, 1).Value = "Citi nemateriālie ieguldījumi"
            .Cells(4, 3).Value = "030"
            .Cells(4, 4).Value = 0D
            .Cells(4, 5).Value = 0D
            .Cells(5, 0).Value = "4"
            .Cells(5, 1).Value = "Uzņēmuma nemateriālā vērtība"
            .Cells(5, 3).Value = "040"
            .Cells(5, 4).Value = 0D
            .Cells(5, 5).Value = 0D
            .Cells(6, 0).Value = "5"
            .Cells(6, 1).Value = "Avansa maksājumi par nemateriālajiem ieguldījumiem"
            .Cells(6, 3).Value = "050"
            .Cells(6, 4).Value = 0D
            .Cells(6, 5).Value = 0D
            .Cells(7, 0).Value = "6"
            .Cells(7, 1).Value = "Nemateriālo ieguldījumu izveidošanas izmaksas"
            .Cells(7, 3).Value = "060"
            .Cells(7, 4).Value = 0D
            .Cells(7, 5).Value = 0D
            ' Subtotal rows have no number and are lime from column 1 to column 5, while column 0
            ' keeps the default colour. Rows 8, 16, 26, 36, 46, 52 and 56 follow this pattern, and
            ' Parekinat fills their amounts.
            .Cells(8, 0).Value = ""
            .Cells(8, 1).Value = "I Nemateriālie ieguldījumi - kopā"
            .Cells(8, 3).Value = "070"
            .Cells(8, 4).Value = 0D
            .Cells(8, 5).Value = 0D
            .Cells(8, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(8, 1).BackColor = System.Drawing.Color.Lime
            .Cells(8, 2).BackColor = System.Drawing.Color.Lime
            .Cells(8, 3).BackColor = System.Drawing.Color.Lime
            .Cells(8, 4).BackColor = System.Drawing.Color.Lime
            .Cells(8, 5).BackColor = System.Drawing.Color.Lime
            .Rows(9).Type = CType(1, iGRowType)
            .Cells(9, -1).Value = "II Pamatlīdzekļi:"
            .Cells(9, -1).BackColor = System.Drawing.Color.Lime
            .Cells(9, -1).Font = New Font(.Font, FontStyle.Italic)
            ' From here on, row index and code no longer move in step: row 10 holds code 080
            ' because subtotal row 8 and heading row 9 sit between it and row 7.
            .Cells(10, 0).Value = "1"
            .Cells(10, 1).Value = "Zemes gabali, ēkas un būves un ilggadīgie stādījumi"
            .Cells(10, 3).Value = "080"
            .Cells(10, 4).Value = 0D
            .Cells(10, 5).Value = 0D
            .Cells(11, 0).Value = "2"
            .Cells(11, 1).Value = "Ilgtermiņa ieguldījumi nomātajos pamatlīdzekļos"
            .Cells(11, 3).Value = "090"
            .Cells(11, 4).Value = 0D
            .Cells(11, 5).Value = 0D
            .Cells(12, 0).Value = "3"
            .Cells(12, 1).Value = "Iekārtas un mašīnas"
            .Cells(12, 3).Value = "100"
            .Cells(12, 4).Value = 0D
            .Cells(12, 5).Value = 0D
            .Cells(13, 0).Value = "4"
            .Cells(13, 1).Value = "Pārējie pamatlīdzekļi un inventārs"
            .Cells(13, 3).Value = "110"
            .Cells(13, 4).Value = 0D
            .Cells(13, 5).Value = 0D
            .Cells(14, 0).Value = "5"
            .Cells(14, 1).Value = "Pamatlīdzekļu izveidošana un nepabeigto celtn.objektu izmaksas"
            .Cells(14, 3).Value = "120"
            .Cells(14, 4).Value = 0D
            .Cells(14, 5).Value = 0D
            .Cells(15, 0).Value = "6"
            .Cells(15, 1).Value = "Avansa maksājumi par pamatlīdzekļiem"
            .Cells(15, 3).Value = "130"
            .Cells(15, 4).Value = 0D
            .Cells(15, 5).Value = 0D
            .Cells(16, 0).Value = ""
            .Cells(16, 1).Value = "II Pamatlīdzekļi - kopā"
            .Cells(16, 3).Value = "140"
            .Cells(16, 4).Value = 0D
            .Cells(16, 5).Value = 0D
            .Cells(16, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(16, 1).BackColor = System.Drawing.Color.Lime
            .Cells(16, 2).BackColor = System.Drawing.Color.Lime
            .Cells(16, 3).BackColor = System.Drawing.Color.Lime
            .Cells(16, 4).BackColor = System.Drawing.Color.Lime
            .Cells(16, 5).BackColor = System.Drawing.Color.Lime
            .Rows(17).Type = CType(1, iGRowType)
            .Cells(17, -1).Value = "III Ilgtermiņa finanšu ieguldījumi:"
            .Cells(17, -1).BackColor = System.Drawing.Color.Lime
            .Cells(17, -1).Font = New Font(.Font, FontStyle.Italic)
            .Cells(18, 0).Value = "1"
            .Cells(18, 1).Value = "Līdzdalība radniecīgo uzņēmumu kapitālā"
            .Cells(18, 3).Value = "150"
            .Cells(18, 4).Value = 0D
            .Cells(18, 5).Value = 0D
            .Cells(19, 0).Value = "2"
            .Cells(19, 1).Value = "Aizdevumi radniecīgajiem uzņēmumiem"
            .Cells(19, 3).Value = "160"
            .Cells(19, 4).Value = 0D
            .Cells(19, 5).Value = 0D
            .Cells(20, 0).Value = "3"
            .Cells(20, 1).Value = "Līdzdalība asociēto uzņēmumu kapitālā"
            .Cells(20, 3).Value = "170"
            .Cells(20, 4).Value = 0D
            .Cells(20, 5).Value = 0D
            .Cells(21, 0).Value = "4"
            .Cells(21, 1).Value = "Aizdevumi asociētajiem uzņēmumiem"
            .Cells(21, 3).Value = "180"
            .Cells(21, 4).Value = 0D
            .Cells(21, 5).Value = 0D
            .Cells(22, 0).Value = "5"
            .Cells(22, 1).Value = "Pārējie vērtspapīri un ieguldījumi"
            .Cells(22, 3).Value = "190"
            .Cells(22, 4).Value = 0D
            .Cells(22, 5).Value = 0D
            .Cells(23, 0).Value = "6"
            .Cells(23, 1).Value = "Pārējie aizdevumi un citi ilgtermiņa debitori"
            .Cells(23, 3).Value = "200"
            .Cells(23, 4).Value = 0D
            .Cells(23, 5).Value = 0D
            .Cells(24, 0).Value = "7"
            .Cells(24, 1).Value = "Pašu akcijas un daļas"
            .Cells(24, 3).Value = "210"
            .Cells(24, 4).Value = 0D
            .Cells(24, 5).Value = 0D
            .Cells(25, 0).Value = "8"
            .Cells(25, 1).Value = "Aizdevumi uzņēmuma līdzīpašniekiem un vadībai"
            .Cells(25, 3).Value = "220"
            .Cells(25, 4).Value = 0D
            .Cells(25, 5).Value = 0D
            .Cells(26, 0).Value = ""
            .Cells(26, 1).Value = "III Ilgtermiņa finanšu ieguldījumi - kopā"
            .Cells(26, 3).Value = "230"
            .Cells(26, 4).Value = 0D
            .Cells(26, 5).Value = 0D
            .Cells(26, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(26, 1).BackColor = System.Drawing.Color.Lime
            .Cells(26, 2).BackColor = System.Drawing.Color.Lime
            .Cells(26, 3).BackColor = System.Drawing.Color.Lime
            .Cells(26, 4).BackColor = System.Drawing.Color.Lime
            .Cells(26, 5).BackColor = System.Drawing.Color.Lime
            ' Row 27 is the first group total. Yellow marks group totals and grand totals, while
            ' lime marks section subtotals.
            .Cells(27, 0).Value = ""
            .Cells(27, 1).Value = "1. Ilgtermiņa ieguldījumi - kopā"
            .Cells(27, 3).Value = "240"
            .Cells(27, 4).Value = 0D
            .Cells(27, 5).Value = 0D
            .Cells(27, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(27, 1).BackColor = System.Drawing.Color.Yellow
            .Cells(27, 2).BackColor = System.Drawing.Color.Yellow
            .Cells(27, 3).BackColor = System.Drawing.Color.Yellow
            .Cells(27, 4).BackColor = System.Drawing.Color.Yellow
            .Cells(27, 5).BackColor = System.Drawing.Color.Yellow
            .Rows(28).Type = CType(1, iGRowType)
            .Cells(28, -1).Value = "2. APGROZĀMIE LĪDZEKĻI"
            .Cells(28, -1).BackColor = System.Drawing.Color.Yellow
            .Cells(28, -1).Font = New Font(.Font, FontStyle.Bold)
            .Rows(29).Type = CType(1, iGRowType)
            .Cells(29, -1).Value = "I Krājumi:"
            .Cells(29, -1).BackColor = System.Drawing.Color.Lime
            .Cells(29, -1).Font = New Font(.Font, FontStyle.Italic)
            .Cells(30, 0).Value = "1"
            .Cells(30, 1).Value = "Izejvielas, pamatmateriāli un palīgmateriāli"
            .Cells(30, 3).Value = "250"
            .Cells(30, 4).Value = 0D
            .Cells(30, 5).Value = 0D
            .Cells(31, 0).Value = "2"
            .Cells(31, 1).Value = "Nepabeigtie ražojumi"
            .Cells(31, 3).Value = "260"
            .Cells(31, 4).Value = 0D
            .Cells(31, 5).Value = 0D
            .Cells(32, 0).Value = "3"
            .Cells(32, 1).Value = "Gatavie ražojumi un preces pārdošanai"
            .Cells(32, 3).Value = "270"
            .Cells(32, 4).Value = 0D
            .Cells(32, 5).Value = 0D
            .Cells(33, 0).Value = "4"
            .Cells(33, 1).Value = "Nepabeigtie pasūtījumi"
            .Cells(33, 3).Value = "280"
            .Cells(33, 4).Value = 0D
            .Cells(33, 5).Value = 0D
            .Cells(34, 0).Value = "5"
            .Cells(34, 1).Value = "Avansa maksājumi par precēm"
            .Cells(34, 3).Value = "290"
            .Cells(34, 4).Value = 0D
            .Cells(34, 5).Value = 0D
            .Cells(35, 0).Value = "6"
            .Cells(35, 1).Value = "Darba dzīvnieki un produktīvie dzīvnieki"
            .Cells(35, 3).Value = "300"
            .Cells(35, 4).Value = 0D
            .Cells(35, 5).Value = 0D
            .Cells(36, 0).Value = ""
            .Cells(36, 1).Value = "I Krājumi - kopā"
            .Cells(36, 3).Value = "310"
            .Cells(36, 4).Value = 0D
            .Cells(36, 5).Value = 0D
            .Cells(36, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(36, 1).BackColor = System.Drawing.Color.Lime
            .Cells(36, 2).BackColor = System.Drawing.Color.Lime
            .Cells(36, 3).BackColor = System.Drawing.Color.Lime
            .Cells(36, 4).BackColor = System.Drawing.Color.Lime
            .Cells(36, 5).BackColor = System.Drawing.Color.Lime
            .Rows(37).Type = CType(1, iGRowType)
            .Cells(37, -1).Value = "II Debitori:"
            .Cells(37, -1).BackColor = System.Drawing.Color.Lime
            .Cells(37, -1).Font = New Font(.Font, FontStyle.Italic)
            .Cells(38, 0).Value = "1"
            .Cells(38, 1).Value = "Pircēju un pasūtītāju parādi"
            .Cells(38, 3).Value = "320"
            .Cells(38, 4).Value = 0D
            .Cells(38, 5).Value = 0D
            .Cells(39, 0).Value = "2"
            .Cells(39, 1).Value = "Radniecīgo uzņēmumu parādi"
            .Cells(39, 3).Value = "330"
            .Cells(39, 4).Value = 0D
            .Cells(39, 5).Value = 0D
            .Cells(40, 0).Value = "3"
            .Cells(40, 1).Value = "Asociēto uzņēmumu parādi"
            .Cells(40, 3).Value = "340"
            .Cells(40, 4).Value = 0D
            .Cells(40, 5).Value = 0D
            .Cells(41, 0).Value = "4"
            .Cells(41, 1).Value = "Citi debitori"
            .Cells(41, 3).Value = "350"
            .Cells(41, 4).Value = 0D
            .Cells(41, 5).Value = 0D
            .Cells(42, 0).Value = "5"
            .Cells(42, 1).Value = "Neiemaksātās daļas sabiedrības kapitālā"
            .Cells(42, 3).Value = "360"
            .Cells(42, 4).Value = 0D
            .Cells(42, 5).Value = 0D
            .Cells(43, 0).Value = "6"
            .Cells(43, 1).Value = "Īstermiņa aizdevumi uzņēmuma līdzīpašniekiem un vadībai"
            .Cells(43, 3).Value = "370"
            .Cells(43, 4).Value = 0D
            .Cells(43, 5).Value = 0D
            .Cells(44, 0).Value = "7"
            .Cells(44, 1).Value = "Nākamo periodu izmaksas"
            .Cells(44, 3).Value = "380"
            .Cells(44, 4).Value = 0D
            .Cells(44, 5).Value = 0D
            .Cells(45, 0).Value = "8"
            .Cells(45, 1).Value = "Uzkrātie ieņēmumi"
            .Cells(45, 3).Value = "390"
            .Cells(45, 4).Value = 0D
            .Cells(45, 5).Value = 0D
            .Cells(46, 0).Value = ""
            .Cells(46, 1).Value = "II Debitori - kopā"
            .Cells(46, 3).Value = "400"
            .Cells(46, 4).Value = 0D
            .Cells(46, 5).Value = 0D
            .Cells(46, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(46, 1).BackColor = System.Drawing.Color.Lime
            .Cells(46, 2).BackColor = System.Drawing.Color.Lime
            .Cells(46, 3).BackColor = System.Drawing.Color.Lime
            .Cells(46, 4).BackColor = System.Drawing.Color.Lime
            .Cells(46, 5).BackColor = System.Drawing.Color.Lime
            .Rows(47).Type = CType(1, iGRowType)
            .Cells(47, -1).Value = "III Īstermiņa finanšu ieguldījumi:"
            .Cells(47, -1).BackColor = System.Drawing.Color.Lime
            .Cells(47, -1).Font = New Font(.Font, FontStyle.Italic)
            .Cells(48, 0).Value = "1"
            .Cells(48, 1).Value = "Līdzdalība radniecīgo uzņēmumu kapitālā"
            .Cells(48, 3).Value = "410"
            .Cells(48, 4).Value = 0D
            .Cells(48, 5).Value = 0D
            .Cells(49, 0).Value = "2"
            .Cells(49, 1).Value = "Pašu akcijas un daļas"
            .Cells(49, 3).Value = "420"
            .Cells(49, 4).Value = 0D
            .Cells(49, 5).Value = 0D
            .Cells(50, 0).Value = "3"
            .Cells(50, 1).Value = "Pārējie vērtspapīri un līdzdalība kapitālos"
            .Cells(50, 3).Value = "430"
            .Cells(50, 4).Value = 0D
            .Cells(50, 5).Value = 0D
            .Cells(51, 0).Value = "4"
            .Cells(51, 1).Value = "Atvasinātie finanšu instrumenti"
            .Cells(51, 3).Value = "440"
            .Cells(51, 4).Value = 0D
            .Cells(51, 5).Value = 0D
            .Cells(52, 0).Value = ""
            .Cells(52, 1).Value = "III Īstermiņa finanšu ieguldījumi - kopā"
            .Cells(52, 3).Value = "450"
            .Cells(52, 4).Value = 0D
            .Cells(52, 5).Value = 0D
            .Cells(52, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(52, 1).BackColor = System.Drawing.Color.Lime
            .Cells(52, 2).BackColor = System.Drawing.Color.Lime
            .Cells(52, 3).BackColor = System.Drawing.Color.Lime
            .Cells(52, 4).BackColor = System.Drawing.Color.Lime
            .Cells(52, 5).BackColor = System.Drawing.Color.Lime
            .Rows(53).Type = CType(1, iGRowType)
            .Cells(53, -1).Value = "IV Nauda:"
            .Cells(53, -1).BackColor = System.Drawing.Color.Lime
            .Cells(53, -1).Font = New Font(.Font, FontStyle.Italic)
            .Cells(54, 0).Value = "1"
            .Cells(54, 1).Value = "Nauda kasē"
            .Cells(54, 3).Value = "460"
            .Cells(54, 4).Value = 0D
            .Cells(54, 5).Value = 0D
            .Cells(55, 0).Value = "2"
            .Cells(55, 1).Value = "Nauda bankas norēķinu kontos"
            .Cells(55, 3).Value = "470"
            .Cells(55, 4).Value = 0D
            .Cells(55, 5).Value = 0D
            .Cells(56, 0).Value = ""
            .Cells(56, 1).Value = "IV Nauda - kopā"
            .Cells(56, 3).Value = "480"
            .Cells(56, 4).Value = 0D
            .Cells(56, 5).Value = 0D
            .Cells(56, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(56, 1).BackColor = System.Drawing.Color.Lime
            .Cells(56, 2).BackColor = System.Drawing.Color.Lime
            .Cells(56, 3).BackColor = System.Drawing.Color.Lime
            .Cells(56, 4).BackColor = System.Drawing.Color.Lime
            .Cells(56, 5).BackColor = System.Drawing.Color.Lime
            ' Row 57 is the current-asset group total and mirrors row 27 for long-term assets.
            .Cells(57, 0).Value = ""
            .Cells(57, 1).Value = "2. Apgrozāmie līdzekļi - kopā"
            .Cells(57, 3).Value = "490"
            .Cells(57, 4).Value = 0D
            .Cells(57, 5).Value = 0D
            .Cells(57, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(57, 1).BackColor = System.Drawing.Color.Yellow
            .Cells(57, 2).BackColor = System.Drawing.Color.Yellow
            .Cells(57, 3).BackColor = System.Drawing.Color.Yellow
            .Cells(57, 4).BackColor = System.Drawing.Color.Yellow
            .Cells(57, 5).BackColor = System.Drawing.Color.Yellow
            ' Row 58 is the asset grand total, which Label3 compares with row 112.
            .Cells(58, 0).Value = ""
            .Cells(58, 1).Value = "BILANCES AKTĪVU SUMMA"
            .Cells(58, 3).Value = "500"
            .Cells(58, 4).Value = 0D
            .Cells(58, 5).Value = 0D
            .Cells(58, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(58, 1).BackColor = System.Drawing.Color.Yellow
            .Cells(58, 2).BackColor = System.Drawing.Color.Yellow
            .Cells(58, 3).BackColor = System.Drawing.Color.Yellow
            .Cells(58, 4).BackColor = System.Drawing.Color.Yellow
            .Cells(58, 5).BackColor = System.Drawing.Color.Yellow
            ' Only the name cell of a grand total is bold; its amount cells keep the normal font.
            .Cells(58, 1).Font = New Font(.Font, FontStyle.Bold)
            .Rows(59).Type = CType(1, iGRowType)
            .Cells(59, -1).Value = "1. PAŠU KAPITĀLS:"
            .Cells(59, -1).BackColor = System.Drawing.Color.Yellow
            .Cells(59, -1).Font = New Font(.Font, FontStyle.Bold)
            .Cells(60, 0).Value = "1"
            .Cells(60, 1).Value = "Akciju vai daļu kapitāls (pamatkapitāls)"
            .Cells(60, 3).Value = "510"
            .Cells(60, 4).Value = 0D
            .Cells(60, 5).Value = 0D
            .Cells(61, 0).Value = "2"
            .Cells(61, 1).Value = "Akciju (daļu) emisijas uzcenojums"
            .Cells(61, 3).Value = "520"
            .Cells(61, 4).Value = 0D
            .Cells(61, 5).Value = 0D
            .Cells(62, 0).Value = "3"
            .Cells(62, 1).Value = "Ilgtermiņa ieguldījumu pārvērtēšanas rezerve"
            .Cells(62, 3).Value = "530"
            .Cells(62, 4).Value = 0D
            .Cells(62, 5).Value = 0D
            .Cells(63, 0).Value = "4"
            .Cells(63, 1).Value = "Finanšu instrumentu pārvērtēšanas rezerve"
            .Cells(63, 3).Value = "540"
            .Cells(63, 4).Value = 0D
            .Cells(63, 5).Value = 0D
            ' Row 64 looks like an ordinary numbered line, but the lines under it, rows 65 to 68,
            ' carry letters a) to d) in column 0 instead of numbers.
            .Cells(64, 0).Value = "5"
            .Cells(64, 1).Value = "Rezerves:"
            .Cells(64, 3).Value = "550"
            .Cells(64, 4).Value = 0D
            .Cells(64, 5).Value = 0D
            .Cells(65, 0).Value = "a)"
            .Cells(65, 1).Value = "likumā noteiktās rezerves;"
            .Cells(65, 3).Value = "560"
            .Cells(65, 4).Value = 0D
            .Cells(65, 5).Value = 0D
            .Cells(66, 0).Value = "b)"
            .Cells(66, 1).Value = "rezerves pašu akcijām vai daļām;"
            .Cells(66, 3).Value = "570"
            .Cells(66, 4).Value = 0D
            .Cells(66, 5).Value = 0D
            .Cells(67, 0).Value = "c)"
            .Cells(67, 1).Value = "sabiedrības statūtos noteiktās rezerves;"
            .Cells(67, 3).Value = "580"
            .Cells(67, 4).Value = 0D
            .Cells(67, 5).Value = 0D
            .Cells(68, 0).Value = "d)"
            .Cells(68, 1).Value = "pārējās rezerves."
            .Cells(68, 3).Value = "590"
            .Cells(68, 4).Value = 0D
            .Cells(68, 5).Value = 0D
            ' Row 69 heads sub-lines a) and b) in rows 70 and 71, the same pattern as row 64.
            .Cells(69, 0).Value = "6"
            .Cells(69, 1).Value = "Nesadalītā peļņa:"
            .Cells(69, 3).Value = "600"
            .Cells(69, 4).Value = 0D
            .Cells(69, 5).Value = 0D
            .Cells(70, 0).Value = "a)"
            .Cells(70, 1).Value = "iepriekšējo gadu nesadalītā peļņa;"
            .Cells(70, 3).Value = "610"
            .Cells(70, 4).Value = 0D
            .Cells(70, 5).Value = 0D
            .Cells(71, 0).Value = "b)"
            .Cells(71, 1).Value = "pārskata gada nesadalītā peļņa."
            .Cells(71, 3).Value = "620"
            .Cells(71, 4).Value = 0D
            .Cells(71, 5).Value = 0D
            ' Row 72 is the equity total. It is the first of the four liability-side totals that
            ' row 112 adds together.
            .Cells(72, 0).Value = ""
            .Cells(72, 1).Value = "1. Pašu kapitāls - kopā"
            .Cells(72, 3).Value = "630"
            .Cells(72, 4).Value = 0D
            .Cells(72, 5).Value = 0D
            .Cells(72, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(72, 1).BackColor = System.Drawing.Color.Yellow
            .Cells(72, 2).BackColor = System.Drawing.Color.Yellow
            .Cells(72, 3).BackColor = System.Drawing.Color.Yellow
            .Cells(72, 4).BackColor = System.Drawing.Color.Yellow
            .Cells(72, 5).BackColor = System.Drawing.Color.Yellow
            .Rows(73).Type = CType(1, iGRowType)
            .Cells(73, -1).Value = "2. UZKRĀJUMI:"
            .Cells(73, -1).BackColor = System.Drawing.Color.Yellow
            .Cells(73, -1).Font = New Font(.Font, FontStyle.Bold)
            .Cells(74, 0).Value = "1"
            .Cells(74, 1).Value = "Uzkrājumi pensijām un tamlīdzīgām saistībām"
            .Cells(74, 3).Value = "640"
            .Cells(74, 4).Value = 0D
            .Cells(74, 5).Value = 0D
            .Cells(75, 0).Value = "2"
            .Cells(75, 1).Value = "Uzkrājumi paredzamajiem nodokļiem"
            .Cells(75, 3).Value = "650"
            .Cells(75, 4).Value = 0D
            .Cells(75, 5).Value = 0D
            .Cells(76, 0).Value = "3"
            .Cells(76, 1).Value = "Citi uzkrājumi"
            .Cells(76, 3).Value = "660"
            .Cells(76, 4).Value = 0D
            .Cells(76, 5).Value = 0D
            .Cells(77, 0).Value = ""
            .Cells(77, 1).Value = "2. Uzkrājumi - kopā"
            .Cells(77, 3).Value = "670"
            .Cells(77, 4).Value = 0D
            .Cells(77, 5).Value = 0D
            .Cells(77, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(77, 1).BackColor = System.Drawing.Color.Yellow
            .Cells(77, 2).BackColor = System.Drawing.Color.Yellow
            .Cells(77, 3).BackColor = System.Drawing.Color.Yellow
            .Cells(77, 4).BackColor = System.Drawing.Color.Yellow
            .Cells(77, 5).BackColor = System.Drawing.Color.Yellow
            .Rows(78).Type = CType(1, iGRowType)
            .Cells(78, -1).Value = "3. ILGTERMIŅA KREDITORI:"
            .Cells(78, -1).BackColor = System.Drawing.Color.Yellow
            .Cells(78, -1).Font = New Font(.Font, FontStyle.Bold)
            .Cells(79, 0).Value = "1"
            .Cells(79, 1).Value = "Aizņēmumi pret obligācijām"
            .Cells(79, 3).Value = "680"
            .Cells(79, 4).Value = 0D
            .Cells(79, 5).Value = 0D
            .Cells(80, 0).Value = "2"
            .Cells(80, 1).Value = "Akcijās pārvēršamie aizņēmumi"
            .Cells(80, 3).Value = "690"
            .Cells(80, 4).Value = 0D
            .Cells(80, 5).Value = 0D
            .Cells(81, 0).Value = "3"
            .Cells(81, 1).Value = "Aizņēmumi no kredītiestādēm"
            .Cells(81, 3).Value = "700"
            .Cells(81, 4).Value = 0D
            .Cells(81, 5).Value = 0D
            .Cells(82, 0).Value = "4"
            .Cells(82, 1).Value = "Citi aizņēmumi"
            .Cells(82, 3).Value = "710"
            .Cells(82, 4).Value = 0D
            .Cells(82, 5).Value = 0D
            .Cells(83, 0).Value = "5"
            .Cells(83, 1).Value = "No pircējiem saņemtie avansi"
            .Cells(83, 3).Value = "720"
            .Cells(83, 4).Value = 0D
            .Cells(83, 5).Value = 0D
            .Cells(84, 0).Value = "6"
            .Cells(84, 1).Value = "Parādi piegādātājiem un darbuzņēmējiem"
            .Cells(84, 3).Value = "730"
            .Cells(84, 4).Value = 0D
            .Cells(84, 5).Value = 0D
            .Cells(85, 0).Value = "7"
            .Cells(85, 1).Value = "Maksājamie vekseļi"
            .Cells(85, 3).Value = "740"
            .Cells(85, 4).Value = 0D
            .Cells(85, 5).Value = 0D
            .Cells(86, 0).Value = "8"
            .Cells(86, 1).Value = "Parādi radniecīgajiem uzņēmumiem"
            .Cells(86, 3).Value = "750"
            .Cells(86, 4).Value = 0D
            .Cells(86, 5).Value = 0D
            .Cells(87, 0).Value = "9"
            .Cells(87, 1).Value = "Parādi asociētajiem uzņēmumiem"
            .Cells(87, 3).Value = "760"
            .Cells(87, 4).Value = 0D
            .Cells(87, 5).Value = 0D
            .Cells(88, 0).Value = "10"
            .Cells(88, 1).Value = "Nodokļi un valsts sociālās apdrošināšanas obligātās iemaksas"
            .Cells(88, 3).Value = "770"
            .Cells(88, 4).Value = 0D
            .Cells(88, 5).Value = 0D
            .Cells(89, 0).Value = "11"
            .Cells(89, 1).Value = "Pārējie kreditori"
            .Cells(89, 3).Value = "780"
            .Cells(89, 4).Value = 0D
            .Cells(89, 5).Value = 0D
            .Cells(90, 0).Value = "12"
            .Cells(90, 1).Value = "Nākamo periodu ieņēmumi"
            .Cells(90, 3).Value = "790"
            .Cells(90, 4).Value = 0D
            .Cells(90, 5).Value = 0D
            .Cells(91, 0).Value = "13"
            .Cells(91, 1).Value = "Pārskata gada dividendes"
            .Cells(91, 3).Value = "800"
            .Cells(91, 4).Value = 0D
            .Cells(91, 5).Value = 0D
            .Cells(92, 0).Value = "14"
            .Cells(92, 1).Value = "Neizmaksātās iepriekšējo gadu dividendes"
            .Cells(92, 3).Value = "810"
            .Cells(92, 4).Value = 0D
            .Cells(92, 5).Value = 0D
            ' Row 93 collects the fourteen long-term creditor lines in rows 79 to 92.
            .Cells(93, 0).Value = ""
            .Cells(93, 1).Value = "3. Ilgtermiņa kreditori - kopā"
            .Cells(93, 3).Value = "820"
            .Cells(93, 4).Value = 0D
            .Cells(93, 5).Value = 0D
            .Cells(93, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(93, 1).BackColor = System.Drawing.Color.Yellow
            .Cells(93, 2).BackColor = System.Drawing.Color.Yellow
            .Cells(93, 3).BackColor = System.Drawing.Color.Yellow
            .Cells(93, 4).BackColor = System.Drawing.Color.Yellow
            .Cells(93, 5).BackColor = System.Drawing.Color.Yellow
            .Rows(94).Type = CType(1, iGRowType)
            .Cells(94, -1).Value = "4. ĪSTERMIŅA KREDITORI:"
            .Cells(94, -1).BackColor = System.Drawing.Color.Yellow
            .Cells(94, -1).Font = New Font(.Font, FontStyle.Bold)
            .Cells(95, 0).Value = "1"
            .Cells(95, 1).Value = "Aizņēmumi pret obligācijām"
            .Cells(95, 3).Value = "830"
            .Cells(95, 4).Value = 0D
            .Cells(95, 5).Value = 0D
            .Cells(96, 0).Value = "2"
            .Cells(96, 1).Value = "Akcijās pārvēršamie aizņēmumi"
            .Cells(96, 3).Value = "840"
            .Cells(96, 4).Value = 0D
            .Cells(96, 5).Value = 0D
            .Cells(97, 0).Value = "3"
            .Cells(97, 1).Value = "Aizņēmumi no kredītiestādēm"
            .Cells(97, 3).Value = "850"
            .Cells(97, 4).Value = 0D
            .Cells(97, 5).Value = 0D
            .Cells(98, 0).Value = "4"
            .Cells(98, 1).Value = "Citi aizņēmumi"
            .Cells(98, 3).Value = "860"
            .Cells(98, 4).Value = 0D
            .Cells(98, 5).Value = 0D
            .Cells(99, 0).Value = "5"
            .Cells(99, 1).Value = "No pircējiem saņemtie avansi"
            .Cells(99, 3).Value = "870"
            .Cells(99, 4).Value = 0D
            .Cells(99, 5).Value = 0D
            .Cells(100, 0).Value = "6"
            .Cells(100, 1).Value = "Parādi piegādātājiem un darbuzņēmējiem"
            .Cells(100, 3).Value = "880"
            .Cells(100, 4).Value = 0D
            .Cells(100, 5).Value = 0D
            .Cells(101, 0).Value = "7"
            .Cells(101, 1).Value = "Maksājamie vekseļi"
            .Cells(101, 3).Value = "890"
            .Cells(101, 4).Value = 0D
            .Cells(101, 5).Value = 0D
            .Cells(102, 0).Value = "8"
            .Cells(102, 1).Value = "Parādi radniecīgajiem uzņēmumiem"
            .Cells(102, 3).Value = "900"
            .Cells(102, 4).Value = 0D
            .Cells(102, 5).Value = 0D
            .Cells(103, 0).Value = "9"
            .Cells(103, 1).Value = "Parādi asociētajiem uzņēmumiem"
            .Cells(103, 3).Value = "910"
            .Cells(103, 4).Value = 0D
            .Cells(103, 5).Value = 0D
            .Cells(104, 0).Value = "10"
            .Cells(104, 1).Value = "Nodokļi un valsts sociālās apdrošināšanas obligātās iemaksas"
            .Cells(104, 3).Value = "920"
            .Cells(104, 4).Value = 0D
            .Cells(104, 5).Value = 0D
            .Cells(105, 0).Value = "11"
            .Cells(105, 1).Value = "Pārējie kreditori"
            .Cells(105, 3).Value = "930"
            .Cells(105, 4).Value = 0D
            .Cells(105, 5).Value = 0D
            .Cells(106, 0).Value = "12"
            .Cells(106, 1).Value = "Nākamo periodu ieņēmumi"
            .Cells(106, 3).Value = "940"
            .Cells(106, 4).Value = 0D
            .Cells(106, 5).Value = 0D
            .Cells(107, 0).Value = "13"
            .Cells(107, 1).Value = "Pārskata gada dividendes"
            .Cells(107, 3).Value = "950"
            .Cells(107, 4).Value = 0D
            .Cells(107, 5).Value = 0D
            .Cells(108, 0).Value = "14"
            .Cells(108, 1).Value = "Neizmaksātās iepriekšējo gadu dividendes"
            .Cells(108, 3).Value = "960"
            .Cells(108, 4).Value = 0D
            .Cells(108, 5).Value = 0D
            .Cells(109, 0).Value = "15"
            .Cells(109, 1).Value = "Uzkrātās saistības"
            .Cells(109, 3).Value = "970"
            .Cells(109, 4).Value = 0D
            .Cells(109, 5).Value = 0D
            .Cells(110, 0).Value = "16"
            .Cells(110, 1).Value = "Atvasinātie finanšu instrumenti"
            .Cells(110, 3).Value = "980"
            .Cells(110, 4).Value = 0D
            .Cells(110, 5).Value = 0D
            ' Row 111 collects the sixteen short-term creditor lines in rows 95 to 110.
            .Cells(111, 0).Value = ""
            .Cells(111, 1).Value = "4. Īstermiņa kreditori - kopā"
            .Cells(111, 3).Value = "990"
            .Cells(111, 4).Value = 0D
            .Cells(111, 5).Value = 0D
            .Cells(111, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(111, 1).BackColor = System.Drawing.Color.Yellow
            .Cells(111, 2).BackColor = System.Drawing.Color.Yellow
            .Cells(111, 3).BackColor = System.Drawing.Color.Yellow
            .Cells(111, 4).BackColor = System.Drawing.Color.Yellow
            .Cells(111, 5).BackColor = System.Drawing.Color.Yellow
            ' Code 999 breaks the step-of-ten sequence that ends at 990 on the row above.
            .Cells(112, 0).Value = ""
            .Cells(112, 1).Value = "BILANCES PASĪVU SUMMA"
            .Cells(112, 3).Value = "999"
            .Cells(112, 4).Value = 0D
            .Cells(112, 5).Value = 0D
            .Cells(112, 1).TextAlign = iGContentAlignment.MiddleLeft
            .Cells(112, 1).BackColor = System.Drawing.Color.Yellow
            .Cells(112, 2).BackColor = System.Drawing.Color.Yellow
            .Cells(112, 3).BackColor = System.Drawing.Color.Yellow
            .Cells(112, 4).BackColor = System.Drawing.Color.Yellow
            .Cells(112, 5).BackColor = System.Drawing.Color.Yellow
            .Cells(112, 1).Font = New Font(.Font, FontStyle.Bold)
        End With
        ' Default current period runs from 1 January of this year to now, and the previous period
        ' is the whole year before.
        Me.DateTimePicker1.Value = New System.DateTime(Now.Year, 1, 1)
        ' Now carries the time of day, so the current period ends at the moment the form loaded.
        ' Setting this value raises DateTimePicker2_ValueChanged, which changes nothing, because
        ' Now is never before 1 January of the same year.
        Me.DateTimePicker2.Value = Now
        ' DateTimePicker1_ValueChanged has already set DateTimePicker4 to the day before
        ' DateTimePicker1; this repeats it. For DateTimePicker1 = 01.01.Y, DateTimePicker4 becomes
        ' 31.12.(Y-1) and DateTimePicker3 becomes 01.01.(Y-1).
        Me.DateTimePicker4.Value = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value)
        ' DateTimePicker3 is derived from DateTimePicker1, so it must be assigned after it. It is
        ' set only here, so a later change of the current period start does not move the previous
        ' period start.
        Me.DateTimePicker3.Value = DateAdd(DateInterval.Year, -1, DateTimePicker1.Value)
        ' Widths and heights are fitted after all texts are in place; fitting earlier would size
        ' to empty cells.
        Me.IGrid1.Cols(0).AutoWidth()
        Me.IGrid1.Cols(1).AutoWidth()
        Me.IGrid1.Cols(2).AutoWidth()
        Me.IGrid1.Cols(3).AutoWidth()
        Me.IGrid1.Cols(4).AutoWidth()
        Me.IGrid1.Cols(5).AutoWidth()
        Me.IGrid1.Rows.AutoHeight()
9000:
        Exit Sub
Kluda:
9020:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9030:
        ' Reports from this handler are labelled "Sub iGrid1_Load", so log entries for it appear
        ' under that name.
        ErrorSystem.Kluda(Me.Name, "Sub iGrid1_Load", Erl(), Err.Number.ToString, Err.Source, Err.Description)
9040:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Recalculates every subtotal and both grand totals in the two amount columns (index 4 =
    ''' current period, 5 = previous period), rounding first when Check2 is on, and shows the
    ''' asset-minus-liability difference. It runs after loading, after every committed edit and when
    ''' Check2 changes. Row indices here must match the layout built in frmpar02_Load and the rows
    ''' filled in Command1_Click; inserting or removing a grid row means changing all three.
    ''' </summary>
    Private Sub Parekinat()
        ' i walks the rows 0 to 112, and j walks the two amount column indices 4 and 5.
        Dim i As Integer
        Dim j As Integer
10:
        On Error GoTo Kluda
20:
30:
        ' The wait cursor stays until the end or until the handler below. A caller that set the
        ' wait cursor itself finds it back at default once this returns.
        Me.Cursor = Cursors.WaitCursor
40:
        ' Rounding replaces the stored amounts, not just their display. Unchecking Check2
        ' afterwards brings back two-decimal formatting, but the amounts stay rounded until
        ' Command1 loads them again.
        If Me.Check2.CheckState = CheckState.Checked Then
50:
            For j = 4 To 5
60:
                ' The range covers every grid row, heading rows and total rows included.
                For i = 0 To 112
70:
                    ' Heading rows and cells without a number are skipped. Subtotal rows are
                    ' rounded here too, but the loop below overwrites them with sums of the
                    ' rounded lines, so each total matches the lines shown above it.
                    If IsNumeric(IGrid1.Cells(i, j).Value) Then
80:
                        ' The amount is scaled by 0.01 before Apalot and by 100 after it, which
                        ' moves Apalot's rounding two decimal places to the left. The @ literals
                        ' keep the arithmetic in Decimal, so no binary fraction error enters the
                        ' stored amount.
                        IGrid1.Cells(i, j).Value = Dažādi.Apalot(CDec(IGrid1.Cells(i, j).Value) * 0.01@) * 100@
90:
                    End If
100:
                Next
110:
            Next j
120:
        End If
130:
        ' Subtotals must be computed in this order: section sums first (rows 8, 16, 26, 36, 46,
        ' 52, 56, 64, 69), then group sums (27, 57, 72, 77, 93, 111), then the two grand totals
        ' (58 assets, 112 liabilities). Moving a line above the rows it reads would sum stale
        ' values.
        For j = 4 To 5
140:
            ' Row 8 is the sum of rows 2 to 7: with 100.00 on each of the six lines it becomes
            ' 600.00. CDec raises on text that is not a number, which jumps to the handler and
            ' leaves the later totals and Label3 as they were.
            IGrid1.Cells(8, j).Value = CDec(IGrid1.Cells(2, j).Value) + CDec(IGrid1.Cells(3, j).Value) + CDec(IGrid1.Cells(4, j).Value) + CDec(IGrid1.Cells(5, j).Value) + CDec(IGrid1.Cells(6, j).Value) + CDec(IGrid1.Cells(7, j).Value)
150:
            ' Row 16 is the sum of the six fixed-asset lines in rows 10 to 15.
            IGrid1.Cells(16, j).Value = CDec(IGrid1.Cells(10, j).Value) + CDec(IGrid1.Cells(11, j).Value) + CDec(IGrid1.Cells(12, j).Value) + CDec(IGrid1.Cells(13, j).Value) + CDec(IGrid1.Cells(14, j).Value) + CDec(IGrid1.Cells(15, j).Value)
160:
            ' Row 26 is the sum of the eight long-term financial lines in rows 18 to 25.
            IGrid1.Cells(26, j).Value = CDec(IGrid1.Cells(18, j).Value) + CDec(IGrid1.Cells(19, j).Value) + CDec(IGrid1.Cells(20, j).Value) + CDec(IGrid1.Cells(21, j).Value) + CDec(IGrid1.Cells(22, j).Value) + CDec(IGrid1.Cells(23, j).Value) + CDec(IGrid1.Cells(24, j).Value) + CDec(IGrid1.Cells(25, j).Value)
170:
            ' Row 27 adds only the three section subtotals computed just above. A change on row 3
            ' therefore reaches row 27 only through row 8.
            IGrid1.Cells(27, j).Value = CDec(IGrid1.Cells(8, j).Value) + CDec(IGrid1.Cells(16, j).Value) + CDec(IGrid1.Cells(26, j).Value)
180:
            ' Row 36 is the sum of the six inventory lines in rows 30 to 35.
            IGrid1.Cells(36, j).Value = CDec(IGrid1.Cells(30, j).Value) + CDec(IGrid1.Cells(31, j).Value) + CDec(IGrid1.Cells(32, j).Value) + CDec(IGrid1.Cells(33, j).Value) + CDec(IGrid1.Cells(34, j).Value) + CDec(IGrid1.Cells(35, j).Value)
190:
            ' Row 46 is the sum of the eight receivable lines in rows 38 to 45.
            IGrid1.Cells(46, j).Value = CDec(IGrid1.Cells(38, j).Value) + CDec(IGrid1.Cells(39, j).Value) + CDec(IGrid1.Cells(40, j).Value) + CDec(IGrid1.Cells(41, j).Value) + CDec(IGrid1.Cells(42, j).Value) + CDec(IGrid1.Cells(43, j).Value) + CDec(IGrid1.Cells(44, j).Value) + CDec(IGrid1.Cells(45, j).Value)
200:
            ' Row 52 is the sum of the four short-term financial lines in rows 48 to 51.
            IGrid1.Cells(52, j).Value = CDec(IGrid1.Cells(48, j).Value) + CDec(IGrid1.Cells(49, j).Value) + CDec(IGrid1.Cells(50, j).Value) + CDec(IGrid1.Cells(51, j).Value)
210:
            ' Row 56 is the sum of the two cash lines in rows 54 and 55.
            IGrid1.Cells(56, j).Value = CDec(IGrid1.Cells(54, j).Value) + CDec(IGrid1.Cells(55, j).Value)
220:
            ' Row 57 adds the four current-asset subtotals, which must already be up to date.
            IGrid1.Cells(57, j).Value = CDec(IGrid1.Cells(36, j).Value) + CDec(IGrid1.Cells(46, j).Value) + CDec(IGrid1.Cells(52, j).Value) + CDec(IGrid1.Cells(56, j).Value)
230:
            ' Row 58 adds the two group totals. For example, 1000.00 in row 27 and 500.00 in row
            ' 57 give 1500.00.
            IGrid1.Cells(58, j).Value = CDec(IGrid1.Cells(27, j).Value) + CDec(IGrid1.Cells(57, j).Value)
240:
            ' Row 64 (code 550) is the sum of reserve lines a) to d), although it is coloured like
            ' an ordinary line. Command1_Click never loads it, and any value typed there is
            ' replaced here.
            IGrid1.Cells(64, j).Value = CDec(IGrid1.Cells(65, j).Value) + CDec(IGrid1.Cells(66, j).Value) + CDec(IGrid1.Cells(67, j).Value) + CDec(IGrid1.Cells(68, j).Value)
250:
            ' Row 69 (code 600) is likewise always the sum of rows 70 and 71.
            IGrid1.Cells(69, j).Value = CDec(IGrid1.Cells(70, j).Value) + CDec(IGrid1.Cells(71, j).Value)
260:
            ' Row 72 reads rows 64 and 69 rather than their sub-lines, so each reserve or profit
            ' line is counted exactly once. Rows 64 and 69 are refreshed just above, so the total
            ' sees current values.
            IGrid1.Cells(72, j).Value = CDec(IGrid1.Cells(60, j).Value) + CDec(IGrid1.Cells(61, j).Value) + CDec(IGrid1.Cells(62, j).Value) + CDec(IGrid1.Cells(63, j).Value) + CDec(IGrid1.Cells(64, j).Value) + CDec(IGrid1.Cells(69, j).Value)
270:
            ' Row 77 is the sum of the three provision lines in rows 74 to 76.
            IGrid1.Cells(77, j).Value = CDec(IGrid1.Cells(74, j).Value) + CDec(IGrid1.Cells(75, j).Value) + CDec(IGrid1.Cells(76, j).Value)
280:
            ' Row 93 adds all fourteen lines in rows 79 to 92.
            IGrid1.Cells(93, j).Value = CDec(IGrid1.Cells(79, j).Value) + CDec(IGrid1.Cells(80, j).Value) + CDec(IGrid1.Cells(81, j).Value) + CDec(IGrid1.Cells(82, j).Value) + CDec(IGrid1.Cells(83, j).Value) + CDec(IGrid1.Cells(84, j).Value) + CDec(IGrid1.Cells(85, j).Value) + CDec(IGrid1.Cells(86, j).Value) + CDec(IGrid1.Cells(87, j).Value) + CDec(IGrid1.Cells(88, j).Value) + CDec(IGrid1.Cells(89, j).Value) + CDec(IGrid1.Cells(90, j).Value) + CDec(IGrid1.Cells(91, j).Value) + CDec(IGrid1.Cells(92, j).Value)
290:
            ' Row 111 adds all sixteen lines in rows 95 to 110; the continuation lines only split
            ' the expression.
            IGrid1.Cells(111, j).Value = CDec(IGrid1.Cells(95, j).Value) + CDec(IGrid1.Cells(96, j).Value) + CDec(IGrid1.Cells(97, j).Value) + CDec(IGrid1.Cells(98, j).Value) + CDec(IGrid1.Cells(99, j).Value) + _
                                         CDec(IGrid1.Cells(100, j).Value) + CDec(IGrid1.Cells(101, j).Value) + CDec(IGrid1.Cells(102, j).Value) + CDec(IGrid1.Cells(103, j).Value) + CDec(IGrid1.Cells(104, j).Value) + _
                                         CDec(IGrid1.Cells(105, j).Value) + CDec(IGrid1.Cells(106, j).Value) + CDec(IGrid1.Cells(107, j).Value) + CDec(IGrid1.Cells(108, j).Value) + CDec(IGrid1.Cells(109, j).Value) + CDec(IGrid1.Cells(110, j).Value)
300:
            ' Row 112 adds the four liability-side totals. For example, 1000.00 + 90.00 + 300.00 +
            ' 100.00 gives 1490.00.
            IGrid1.Cells(112, j).Value = CDec(IGrid1.Cells(72, j).Value) + CDec(IGrid1.Cells(77, j).Value) + CDec(IGrid1.Cells(93, j).Value) + CDec(IGrid1.Cells(111, j).Value)
310:
        Next j
320:
        ' A balanced sheet shows 0.00 on both lines. For example, assets of 1500.00 and
        ' liabilities of 1490.00 give 10.00. The difference keeps two decimals even when Check2 is
        ' on.
        Me.Label3.Text = "Periodā beigās   aktīvu-pasīvu starpība: " + Format(CDec(IGrid1.Cells(58, 4).Value) - CDec(IGrid1.Cells(112, 4).Value), "0.00") + vbCrLf
330:
        ' The second line is appended for column 5, the previous period, after the line break
        ' ending the first.
        Me.Label3.Text = Me.Label3.Text + "Periodā sākumā aktīvu-pasīvu starpība: " + Format(CDec(IGrid1.Cells(58, 5).Value) - CDec(IGrid1.Cells(112, 5).Value), "0.00")
350:
        ' The cursor is restored only on success here; the handler below restores it on failure.
        Me.Cursor = Cursors.Default
9000:
        Exit Sub
Kluda:
9020:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9030:
        ' Every failure in this routine is reported as "Sub iGrid1_AfterCommitEdit", including
        ' failures during calls from Command1_Click or Check2_CheckStateChanged.
        ErrorSystem.Kluda(Me.Name, "Sub iGrid1_AfterCommitEdit", Erl(), Err.Number.ToString, Err.Source, Err.Description)
9040:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Keeps the period start no later than its end by pulling DateTimePicker1 back. That fires
    ''' DateTimePicker1_ValueChanged, which also moves DateTimePicker4. The two handlers stop there
    ''' because the values are then equal and both tests are strict.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        ' The comparison is strict and includes the time of day. For example, with the start at
        ' 01.03.Y and the end set to 15.02.Y, the start becomes 15.02.Y and DateTimePicker4 then
        ' becomes 14.02.Y.
        If DateTimePicker2.Value < DateTimePicker1.Value Then
            DateTimePicker1.Value = DateTimePicker2.Value
        End If
    End Sub
    ''' <summary>
    ''' Pushes the end forward when the start passes it, and keeps the previous period ending on the
    ''' day before the current one starts.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        ' When the start is moved past the end, the end follows it, so the period is never
        ' inverted.
        If DateTimePicker1.Value > DateTimePicker2.Value Then
            DateTimePicker2.Value = DateTimePicker1.Value
        End If
        ' This runs on every change of the start, including one made by
        ' DateTimePicker2_ValueChanged. For example, a start of 15.03.Y gives DateTimePicker4 =
        ' 14.03.Y, while DateTimePicker3 stays at 01.01.(Y-1).
        Me.DateTimePicker4.Value = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value)
    End Sub

    ''' <summary>
    ''' Every committed edit recalculates all totals and, with Check2 on, rounds the whole grid
    ''' again. A value typed into a subtotal row is overwritten.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(sender As Object, e As iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        ' By the time this runs, the grid holds the value cleaned by IGrid1_BeforeCommitEdit1, so
        ' the sums read the new number. An edit in the note column also triggers a full
        ' recalculation.
        Call Parekinat()
    End Sub

    ''' <summary>
    ''' Normalises typed amounts so Parekinat can always convert them with CDec. Text that is not a
    ''' number becomes 0, and a number is passed through Apalot. Column 2 (note number) is stored as
    ''' typed.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(sender As Object, e As iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
        ' Columns 0, 1 and 3 are already refused by IGrid1_RequestEdit. Column 2 matches neither
        ' branch, so its text is stored as typed.
        If e.ColIndex = 0 Or e.ColIndex = 1 Or e.ColIndex = 3 Then
            Return
        ElseIf e.ColIndex = 4 Or e.ColIndex = 5 Then
            ' Empty or non-numeric text, such as "abc", becomes Integer 0. CDec in Parekinat reads
            ' it as zero, and the format shows it as "-".
            If Not IsNumeric(e.NewText) Then
                e.NewValue = 0
            End If
            ' Whether text like "12,5" counts as a number depends on the current culture's
            ' separators, for both IsNumeric and CDec.
            If IsNumeric(e.NewText) Then
                ' Apalot is applied here to the amount at full scale, without the 0.01 and 100
                ' scaling Parekinat uses when Check2 is on.
                e.NewValue = Dažādi.Apalot(CDec(e.NewText))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blocks editing of the row number, line name and line code columns. The note column and both
    ''' amount columns stay editable.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(ByVal sender As Object, ByVal e As iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        ' Clearing DoDefault cancels the edit before an editor opens. Nothing here checks the row,
        ' so amount cells in subtotal rows can still be edited.
        If e.ColIndex = 0 Or e.ColIndex = 1 Or e.ColIndex = 3 Or e.ColIndex = 6 Then
            e.DoDefault = False
        End If
    End Sub

    ''' <summary>
    ''' ActiveReports builds the pages in Run, so Run must come before Document is handed to the
    ''' viewer. No grid values or dates are passed to arpar02 in this call.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim pirmsdruka As frmpirmsdruka
        Dim atskaite As arpar02
10:
        On Error GoTo Kluda
100:
        ' A new preview form and a new report are created on every click, so no preview shares
        ' state with an earlier one.
        pirmsdruka = New frmpirmsdruka
110:
        atskaite = New arpar02
120:
        atskaite.Run()
130:
        pirmsdruka.Viewer1.Document = atskaite.Document
150:
        ' The preview form is handed to Dažādi.ParaditF only after its viewer holds the finished
        ' document.
        Dažādi.ParaditF(pirmsdruka)
200:
210:
220:
9000:
        Exit Sub
Kluda:
9010:
        ' This handler never sets the wait cursor, so unlike the others it does not reset it.
        ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl(), Err.Number.ToString, Err.Source, Err.Description)
9020:
        Err.Clear()
    End Sub
End Class
