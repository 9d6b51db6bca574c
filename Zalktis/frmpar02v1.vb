''' <summary>
''' Builds a two-column balance sheet in an iGrid, fills it from the database for two date ranges,
''' keeps its subtotal and grand-total rows up to date, and passes printing to separate report
''' classes. The Load handler lays out a fixed grid of 119 rows (indexes 0 to 118). Command1_Click
''' and Parekinat hard-code the same row indexes, so all three must change together. Command1_Click
''' writes one fetched value per detail row into column "B" for the DateTimePicker1/2 range and into
''' column "S" for the DateTimePicker3/4 range, then calls Parekinat. Parekinat optionally rescales
''' the values, rebuilds every total row from its detail rows, and writes the asset-minus-liability
''' differences to Label3; each committed cell edit runs it again.
''' </summary>
Friend Class frmpar02v1

    ''' <summary>
    ''' Makes the form an MDI child of the frmMain default instance and calls Show on that parent,
    ''' so opening this form also displays the main window. InitializeComponent runs first, so all
    ''' controls exist before anything else touches the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Switches the display format of columns B and S between two decimals (unchecked) and whole
    ''' numbers (checked), then recalculates. Each pattern has three sections: positive, negative
    ''' and zero. A zero therefore shows as a dash. Unchecked, 1234.5 shows as 1234.50 and -3 as
    ''' -3.00; checked, 1234.4 shows as 1234. Parekinat rewrites the stored values while the box is
    ''' checked. Unchecking only changes the format, so values already rewritten stay that way until
    ''' Command1 fetches them again.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
10:
        ' Any run-time error jumps to ErrorHandler. The handler passes Erl, the last numeric line
        ' label reached, to Kluda, so the numbered labels in these procedures act as location
        ' markers in error reports.
        On Error GoTo ErrorHandler
310:
        If Check2.Checked = False Then
320:
            IGrid1.Cols.Item("B").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:
            IGrid1.Cols.Item("S").CellStyle.FormatString = "{0:0.00;-0.00;-}"
340:
        Else
350:
            IGrid1.Cols.Item("B").CellStyle.FormatString = "{0:0;-0;-}"
360:
            IGrid1.Cols.Item("S").CellStyle.FormatString = "{0:0;-0;-}"
370:
        End If
380:
        ' Parekinat must run after the format change because it is the step that applies the
        ' Check2 rescaling to the stored values. It also refreshes the total rows and Label3 to
        ' match.
        Parekinat()
9000:
        Exit Sub

ErrorHandler:
9020:
        ' The cursor is reset before reporting because Parekinat may have set a wait cursor when
        ' the error occurred. Err.Clear lets the event handler return normally instead of leaving
        ' the error pending.
        Me.Cursor = Windows.Forms.Cursors.Default
9030:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Check2_CheckStateChanged", Erl, Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fetches every detail row of the balance sheet from Zalktis_DB.DatuIegūšana.Atskrindsumma,
    ''' then calls Parekinat to rebuild the totals. Each call passes the constant 201, a fixed row
    ''' code and the date range. For example, row 2 uses code 10, row 3 code 20, row 9 code 80, row
    ''' 17 code 140 and row 20 code 145. The function's return value is stored directly as the cell
    ''' value. Rows 72 and 77 are not fetched, because Parekinat sums them from rows 73 to 76 and 78
    ''' to 79.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10:
        ' Same error pattern as above. Because the handler skips Parekinat, a failure partway
        ' through leaves the earlier rows with new values while the total rows still hold their
        ' old sums.
        On Error GoTo ErrorHandler
30:
31:
32:
        Dim Laiks_No As Date
        Dim Laiks_Līdz As Date
        Dim Kurs As Integer
        ' Kol holds the column key, "B" or "S", that the current pass of the loop writes into.
        Dim Kol As String = ""
40:
50:
        Laiks_No = DateTimePicker1.Value
70:
        Laiks_Līdz = DateTimePicker2.Value
80:
        ' The wait cursor stays on for all the fetches and is reset after Parekinat or in
        ' ErrorHandler. Parekinat also sets and resets it, so the cursor is already back to
        ' default before label 950 runs.
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
90:
        ' There are two passes, Kurs 4 and Kurs 5. The loop variable only chooses which pair of
        ' date pickers and which column key the same list of row-to-code calls uses. Pass 4 covers
        ' the period-end column B; pass 5 covers the period-start column S.
        For Kurs = 4 To 5
            ' Pass 4 reads DateTimePicker1 as the start and DateTimePicker2 as the end. Load sets
            ' these to the first day of the current year and the current moment, including its
            ' time of day.
            If Kurs = 4 Then
                Laiks_No = DateTimePicker1.Value
                Laiks_Līdz = DateTimePicker2.Value
                Kol = "B"
            End If
            ' Pass 5 reads DateTimePicker3 and DateTimePicker4. Load sets these to the first and
            ' last day of the previous year, and DateTimePicker1_ValueChanged keeps
            ' DateTimePicker4 one day before DateTimePicker1.
            If Kurs = 5 Then
                Laiks_No = DateTimePicker3.Value
                Laiks_Līdz = DateTimePicker4.Value
                Kol = "S"
            End If
100:        IGrid1.Cells(2, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 10, Laiks_No, Laiks_Līdz)
110:        IGrid1.Cells(3, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 20, Laiks_No, Laiks_Līdz)
120:        IGrid1.Cells(4, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 30, Laiks_No, Laiks_Līdz)
130:        IGrid1.Cells(5, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 40, Laiks_No, Laiks_Līdz)
140:        IGrid1.Cells(6, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 50, Laiks_No, Laiks_Līdz)

160:        IGrid1.Cells(9, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 80, Laiks_No, Laiks_Līdz)
170:        IGrid1.Cells(10, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 90, Laiks_No, Laiks_Līdz)
180:        IGrid1.Cells(11, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 100, Laiks_No, Laiks_Līdz)
190:        IGrid1.Cells(12, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 110, Laiks_No, Laiks_Līdz)
200:        IGrid1.Cells(13, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 120, Laiks_No, Laiks_Līdz)
210:        IGrid1.Cells(14, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 130, Laiks_No, Laiks_Līdz)

211:        IGrid1.Cells(17, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 140, Laiks_No, Laiks_Līdz)
215:        IGrid1.Cells(20, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 145, Laiks_No, Laiks_Līdz)

220:        IGrid1.Cells(23, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 150, Laiks_No, Laiks_Līdz)
230:        IGrid1.Cells(24, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 160, Laiks_No, Laiks_Līdz)
240:        IGrid1.Cells(25, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 170, Laiks_No, Laiks_Līdz)
250:        IGrid1.Cells(26, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 180, Laiks_No, Laiks_Līdz)
260:        IGrid1.Cells(27, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 190, Laiks_No, Laiks_Līdz)
270:        IGrid1.Cells(28, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 200, Laiks_No, Laiks_Līdz)
280:        IGrid1.Cells(29, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 210, Laiks_No, Laiks_Līdz)
290:        IGrid1.Cells(30, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 220, Laiks_No, Laiks_Līdz)

300:        IGrid1.Cells(35, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 250, Laiks_No, Laiks_Līdz)
310:        IGrid1.Cells(36, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 260, Laiks_No, Laiks_Līdz)
320:        IGrid1.Cells(37, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 270, Laiks_No, Laiks_Līdz)
330:        IGrid1.Cells(38, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 280, Laiks_No, Laiks_Līdz)
340:        IGrid1.Cells(39, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 290, Laiks_No, Laiks_Līdz)
350:        IGrid1.Cells(40, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 300, Laiks_No, Laiks_Līdz)
355:        IGrid1.Cells(43, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 310, Laiks_No, Laiks_Līdz)

360:        IGrid1.Cells(46, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 320, Laiks_No, Laiks_Līdz)
370:        IGrid1.Cells(47, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 330, Laiks_No, Laiks_Līdz)
380:        IGrid1.Cells(48, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 340, Laiks_No, Laiks_Līdz)
390:        IGrid1.Cells(49, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 350, Laiks_No, Laiks_Līdz)
400:        IGrid1.Cells(50, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 360, Laiks_No, Laiks_Līdz)
410:        IGrid1.Cells(51, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 370, Laiks_No, Laiks_Līdz)
420:        IGrid1.Cells(52, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 380, Laiks_No, Laiks_Līdz)
430:        IGrid1.Cells(53, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 390, Laiks_No, Laiks_Līdz)

440:        IGrid1.Cells(56, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 410, Laiks_No, Laiks_Līdz)
450:        IGrid1.Cells(57, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 420, Laiks_No, Laiks_Līdz)
460:        IGrid1.Cells(58, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 430, Laiks_No, Laiks_Līdz)
470:        IGrid1.Cells(59, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 440, Laiks_No, Laiks_Līdz)

480:        IGrid1.Cells(62, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 460, Laiks_No, Laiks_Līdz)
490:        IGrid1.Cells(63, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 470, Laiks_No, Laiks_Līdz)

500:        IGrid1.Cells(68, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 510, Laiks_No, Laiks_Līdz)
510:        IGrid1.Cells(69, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 520, Laiks_No, Laiks_Līdz)
520:        IGrid1.Cells(70, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 530, Laiks_No, Laiks_Līdz)
530:        IGrid1.Cells(71, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 540, Laiks_No, Laiks_Līdz)
540:        IGrid1.Cells(73, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 560, Laiks_No, Laiks_Līdz)
550:        IGrid1.Cells(74, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 570, Laiks_No, Laiks_Līdz)
560:        IGrid1.Cells(75, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 580, Laiks_No, Laiks_Līdz)
570:        IGrid1.Cells(76, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 590, Laiks_No, Laiks_Līdz)

580:        IGrid1.Cells(78, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 610, Laiks_No, Laiks_Līdz)
590:        IGrid1.Cells(79, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 620, Laiks_No, Laiks_Līdz)

600:        IGrid1.Cells(82, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 640, Laiks_No, Laiks_Līdz)
610:        IGrid1.Cells(83, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 650, Laiks_No, Laiks_Līdz)
620:        IGrid1.Cells(84, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 660, Laiks_No, Laiks_Līdz)

630:        IGrid1.Cells(87, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 680, Laiks_No, Laiks_Līdz)
640:        IGrid1.Cells(88, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 690, Laiks_No, Laiks_Līdz)
650:        IGrid1.Cells(89, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 700, Laiks_No, Laiks_Līdz)
660:        IGrid1.Cells(90, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 710, Laiks_No, Laiks_Līdz)
670:        IGrid1.Cells(91, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 720, Laiks_No, Laiks_Līdz)
680:        IGrid1.Cells(92, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 730, Laiks_No, Laiks_Līdz)
690:        IGrid1.Cells(93, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 740, Laiks_No, Laiks_Līdz)
700:        IGrid1.Cells(94, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 750, Laiks_No, Laiks_Līdz)
710:        IGrid1.Cells(95, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 760, Laiks_No, Laiks_Līdz)
720:        IGrid1.Cells(96, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 770, Laiks_No, Laiks_Līdz)
730:        IGrid1.Cells(97, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 780, Laiks_No, Laiks_Līdz)
740:        IGrid1.Cells(98, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 790, Laiks_No, Laiks_Līdz)
750:        IGrid1.Cells(99, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 800, Laiks_No, Laiks_Līdz)

770:        IGrid1.Cells(102, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 830, Laiks_No, Laiks_Līdz)
780:        IGrid1.Cells(103, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 840, Laiks_No, Laiks_Līdz)
790:        IGrid1.Cells(104, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 850, Laiks_No, Laiks_Līdz)
800:        IGrid1.Cells(105, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 860, Laiks_No, Laiks_Līdz)
810:        IGrid1.Cells(106, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 870, Laiks_No, Laiks_Līdz)
820:        IGrid1.Cells(107, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 880, Laiks_No, Laiks_Līdz)
            ' Short-term creditor rows 102 to 116 take codes 830 to 980. As in every section, only
            ' detail rows are fetched; total rows such as 100, 117 and 118 keep whatever value
            ' they had until Parekinat runs after the loop.
            IGrid1.Cells(108, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 890, Laiks_No, Laiks_Līdz)
840:        IGrid1.Cells(109, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 900, Laiks_No, Laiks_Līdz)
850:        IGrid1.Cells(110, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 910, Laiks_No, Laiks_Līdz)
860:        IGrid1.Cells(111, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 920, Laiks_No, Laiks_Līdz)
870:        IGrid1.Cells(112, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 930, Laiks_No, Laiks_Līdz)
880:        IGrid1.Cells(113, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 940, Laiks_No, Laiks_Līdz)
890:        IGrid1.Cells(114, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 950, Laiks_No, Laiks_Līdz)
900:        IGrid1.Cells(115, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 970, Laiks_No, Laiks_Līdz)
910:        IGrid1.Cells(116, Kol).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(201, 980, Laiks_No, Laiks_Līdz)

930:    Next Kurs

940:    Parekinat()

950:    Me.Cursor = Windows.Forms.Cursors.Default

9000:
        ' On the normal path the cursor was already reset at label 950, after Parekinat finished.
        Exit Sub

ErrorHandler:
9020:
        Me.Cursor = Windows.Forms.Cursors.Default
9030:
        ' Kluda receives the form name, a procedure label, the Erl line label and the error
        ' details. The Erl value shows which row fetch failed, because each assignment carries its
        ' own label.
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub Command1_Click", Erl, Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Rebuilds the whole grid from scratch on every load: five columns, 119 rows, captions, zero
    ''' values and colours. It then sets the default date ranges and sizes the columns and rows to
    ''' their content. The row indexes fixed here are shared with Command1_Click and Parekinat.
    ''' Inserting a row would shift every later index used in all three.
    ''' </summary>
    Private Sub frmpar02v1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:
        On Error GoTo ErrorHandler
100:
        ' The fixed bounds apply only in the Normal window state, so a maximised or minimised
        ' child keeps its current state and size.
        If Me.WindowState = FormWindowState.Normal Then
            Me.SetBounds(0, 0, 841, 480)
        End If

110:
        ' Rows and columns are cleared first so that the columns added next get indexes 0 to 4 in
        ' order. BeforeCommitEdit relies on B being index 3 and S index 4. RequestEdit relies on
        ' the number and caption columns being indexes 0 and 1.
        IGrid1.Rows.Clear()
120:
        IGrid1.Cols.Clear()
130:
        ' Cols.Add takes the key first and the header text second. Value columns are always
        ' addressed by the keys "B" and "S". The number, caption and note columns are reached by
        ' index 0, 1 and 2.
        IGrid1.Cols.Add("1", "N")
140:
        IGrid1.Cols.Add("2", "Aktīvi/Pasīvi")
150:
        IGrid1.Cols.Add("3", "Piez. Nr.")
170:
        ' Column B holds the period-end values, and Command1 fills it from the DateTimePicker1/2
        ' range. Column S, added next, holds the period-start values from DateTimePicker3/4.
        IGrid1.Cols.Add("B", "Pārskata perioda beigās")
180:
        IGrid1.Cols.Add("S", "Pārskata perioda sākumā")
200:
        ' Header cells cannot be pressed, so clicks on the header leave the row order alone. Every
        ' other method depends on rows staying at fixed indexes.
        IGrid1.Header.AllowPress = False
220:
        ' Header height is fitted to the header texts. The long B and S captions need more than
        ' one text line at the widths set later.
        IGrid1.Header.AutoHeight()
230:
        IGrid1.Cols.Item("1").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
240:
        IGrid1.Cols.Item("3").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
260:
        IGrid1.Cols.Item("B").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
270:
        IGrid1.Cols.Item("S").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight

280:
        ' This starting format matches the unchecked state of Check2. If Check2 started checked,
        ' its handler would set the whole-number format instead.
        IGrid1.Cols.Item("B").CellStyle.FormatString = "{0:0.00;-0.00;-}"
290:
        IGrid1.Cols.Item("S").CellStyle.FormatString = "{0:0.00;-0.00;-}"

300:
        ' Setting the count creates rows 0 to 118. Parekinat's rescaling loop runs Rinda from 0 to
        ' 118, and its last total writes row 118, so this count and those bounds must stay equal.
        IGrid1.Rows.Count = 119
400:
        ' A group row shows one caption across the row in its row-text cell, which is addressed
        ' with column -1. Yellow bold marks top-level sections and lime italic marks their
        ' subsections. These rows get no B or S value, so Parekinat's IsNumeric check skips them.
        IGrid1.Rows.Item(0).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
410:
        IGrid1.Cells(0, -1).Value = "1. ILGTERMIŅA IEGULDĪJUMI"
420:
        IGrid1.Cells(0, -1).BackColor = System.Drawing.Color.Yellow
430:
        IGrid1.Cells(0, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)
440:
        IGrid1.Rows.Item(1).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
450:
        IGrid1.Cells(1, -1).Value = "I Nemateriālie ieguldījumi:"
460:
        IGrid1.Cells(1, -1).BackColor = System.Drawing.Color.Lime
470:
        IGrid1.Cells(1, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Italic)

500:
        ' A detail row holds its number as text in column 0, its caption in column 1, and starting
        ' values of 0D in B and S. The decimal zeros let Parekinat's CDec sums work before any
        ' fetch has happened.
        IGrid1.Cells(2, 0).Value = "1"
510:
        IGrid1.Cells(2, 1).Value = "Attīstības izmaksas"
520:
        IGrid1.Cells(2, "B").Value = 0D
530:
        IGrid1.Cells(2, "S").Value = 0D

540:
        IGrid1.Cells(3, 0).Value = "2"
550:
        IGrid1.Cells(3, 1).Value = "Koncesijas, patenti, licences, preču zīmes un tamlīdzīgas tiesības"
560:
        IGrid1.Cells(3, "B").Value = 0D
570:
        IGrid1.Cells(3, "S").Value = 0D

600:
        IGrid1.Cells(4, 0).Value = "3"
610:
        IGrid1.Cells(4, 1).Value = "Citi nemateriālie ieguldījumi"
620:
        IGrid1.Cells(4, "B").Value = 0D
630:
        IGrid1.Cells(4, "S").Value = 0D

650:
        IGrid1.Cells(5, 0).Value = "4"
660:
        IGrid1.Cells(5, 1).Value = "Nemateriālā vērtība"
670:
        IGrid1.Cells(5, "B").Value = 0D
680:
        IGrid1.Cells(5, "S").Value = 0D

700:
        IGrid1.Cells(6, 0).Value = "5"
710:
        IGrid1.Cells(6, 1).Value = "Avansa maksājumi par nemateriālajiem ieguldījumiem"
720:
        IGrid1.Cells(6, "B").Value = 0D
730:
        IGrid1.Cells(6, "S").Value = 0D

750:
        ' A subtotal row has an empty number cell, a caption and starting zeros, with the caption
        ' and value cells coloured lime. Parekinat overwrites its values; this one becomes the sum
        ' of rows 2 to 6.
        IGrid1.Cells(7, 0).Value = ""
760:
        IGrid1.Cells(7, 1).Value = "I Nemateriālie ieguldījumi - kopā"
770:
        IGrid1.Cells(7, "B").Value = 0D
780:
        IGrid1.Cells(7, "S").Value = 0D
790:
        IGrid1.Cells(7, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
800:
810:
        IGrid1.Cells(7, 1).BackColor = System.Drawing.Color.Lime
820:
        IGrid1.Cells(7, 2).BackColor = System.Drawing.Color.Lime
830:
        IGrid1.Cells(7, "B").BackColor = System.Drawing.Color.Lime
840:
        IGrid1.Cells(7, "S").BackColor = System.Drawing.Color.Lime

850:
        IGrid1.Rows.Item(8).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
860:
        IGrid1.Cells(8, -1).Value = "II Pamatlīdzekļi:"
870:
        IGrid1.Cells(8, -1).BackColor = System.Drawing.Color.Lime
880:
        IGrid1.Cells(8, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Italic)

900:
        IGrid1.Cells(9, 0).Value = "1"
910:
        IGrid1.Cells(9, 1).Value = "Zemes gabali, ēkas un būves un ilggadīgie stādījumi"
920:
        IGrid1.Cells(9, "B").Value = 0D
930:
        IGrid1.Cells(9, "S").Value = 0D

950:
        IGrid1.Cells(10, 0).Value = "2"
960:
        IGrid1.Cells(10, 1).Value = "Ilgtermiņa ieguldījumi nomātajos pamatlīdzekļos"
970:
        IGrid1.Cells(10, "B").Value = 0D
980:
        IGrid1.Cells(10, "S").Value = 0D

1000:
        IGrid1.Cells(11, 0).Value = "3"
1010:
        IGrid1.Cells(11, 1).Value = "Iekārtas un mašīnas"
1020:
        IGrid1.Cells(11, "B").Value = 0D
1030:
        IGrid1.Cells(11, "S").Value = 0D

1050:
        IGrid1.Cells(12, 0).Value = "4"
1060:
        IGrid1.Cells(12, 1).Value = "Pārējie pamatlīdzekļi un inventārs"
1070:
        IGrid1.Cells(12, "B").Value = 0D
1080:
        IGrid1.Cells(12, "S").Value = 0D

1100:
        IGrid1.Cells(13, 0).Value = "5"
1110:
        IGrid1.Cells(13, 1).Value = "Pamatlīdzekļu izveidošana un nepabeigto celtn.objektu izmaksas"
1120:
        IGrid1.Cells(13, "B").Value = 0D
1130:
        IGrid1.Cells(13, "S").Value = 0D

1140:
        IGrid1.Cells(14, 0).Value = "6"
1150:
        IGrid1.Cells(14, 1).Value = "Avansa maksājumi par pamatlīdzekļiem"
1160:
        IGrid1.Cells(14, "B").Value = 0D
1170:
        IGrid1.Cells(14, "S").Value = 0D

1180:
        ' Row 15 holds the sum of rows 9 to 14. It is the same subtotal pattern as row 7.
        IGrid1.Cells(15, 0).Value = ""
1190:
        IGrid1.Cells(15, 1).Value = "II Pamatlīdzekļi - kopā"
1200:
        IGrid1.Cells(15, "B").Value = 0D
1210:
        IGrid1.Cells(15, "S").Value = 0D
1220:
        IGrid1.Cells(15, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
1240:
        IGrid1.Cells(15, 1).BackColor = System.Drawing.Color.Lime
1250:
        IGrid1.Cells(15, 2).BackColor = System.Drawing.Color.Lime
1270:
        IGrid1.Cells(15, "B").BackColor = System.Drawing.Color.Lime
1280:
        IGrid1.Cells(15, "S").BackColor = System.Drawing.Color.Lime

1300:
        IGrid1.Rows.Item(16).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
1310:
        IGrid1.Cells(16, -1).Value = "III Ieguldījuma īpašumi:"
1320:
        IGrid1.Cells(16, -1).BackColor = System.Drawing.Color.Lime
1330:
        IGrid1.Cells(16, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Italic)

1340:
        IGrid1.Cells(17, 0).Value = "1"
1350:
        IGrid1.Cells(17, 1).Value = "Ieguldījuma īpašumi"
1360:
        IGrid1.Cells(17, "B").Value = 0D
1370:
        IGrid1.Cells(17, "S").Value = 0D

1400:
        ' Rows 18 and 21 are one-line sections. Parekinat copies row 17 into row 18 and row 20
        ' into row 21 rather than summing.
        IGrid1.Cells(18, 0).Value = ""
1410:
        IGrid1.Cells(18, 1).Value = "III Ieguldījuma īpašumi - kopā"
1420:
        IGrid1.Cells(18, "B").Value = 0D
1430:
        IGrid1.Cells(18, "S").Value = 0D
1440:
        IGrid1.Cells(18, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
1450:
        IGrid1.Cells(18, 1).BackColor = System.Drawing.Color.Lime
1460:
        IGrid1.Cells(18, 2).BackColor = System.Drawing.Color.Lime
1470:
        IGrid1.Cells(18, "B").BackColor = System.Drawing.Color.Lime
1480:
        IGrid1.Cells(18, "S").BackColor = System.Drawing.Color.Lime


1500:
        IGrid1.Rows.Item(19).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
1510:
        IGrid1.Cells(19, -1).Value = "IV Bioloģiskie aktīvi:"
1520:
        IGrid1.Cells(19, -1).BackColor = System.Drawing.Color.Lime
1530:
        IGrid1.Cells(19, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Italic)

1540:
        IGrid1.Cells(20, 0).Value = "1"
1550:
        IGrid1.Cells(20, 1).Value = "Bioloģiskie aktīvi"
1560:
        IGrid1.Cells(20, "B").Value = 0D
1570:
        IGrid1.Cells(20, "S").Value = 0D

1600:
        IGrid1.Cells(21, 0).Value = ""
1610:
        IGrid1.Cells(21, 1).Value = "IV Bioloģiskie aktīvi - kopā"
1620:
        IGrid1.Cells(21, "B").Value = 0D
1630:
        IGrid1.Cells(21, "S").Value = 0D
1640:
        IGrid1.Cells(21, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
1650:
        IGrid1.Cells(21, 1).BackColor = System.Drawing.Color.Lime
1660:
        IGrid1.Cells(21, 2).BackColor = System.Drawing.Color.Lime
1670:
        IGrid1.Cells(21, "B").BackColor = System.Drawing.Color.Lime
1680:
        IGrid1.Cells(21, "S").BackColor = System.Drawing.Color.Lime


1700:
        IGrid1.Rows.Item(22).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
1710:
        IGrid1.Cells(22, -1).Value = "V Ilgtermiņa finanšu ieguldījumi:"
1720:
        IGrid1.Cells(22, -1).BackColor = System.Drawing.Color.Lime
1730:
        IGrid1.Cells(22, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Italic)

1740:
        IGrid1.Cells(23, 0).Value = "1"
1750:
        IGrid1.Cells(23, 1).Value = "Līdzdalība radniecīgo sabiedrību kapitālā"
1760:
        IGrid1.Cells(23, "B").Value = 0D
1770:
        IGrid1.Cells(23, "S").Value = 0D

1780:
        IGrid1.Cells(24, 0).Value = "2"
1790:
        IGrid1.Cells(24, 1).Value = "Aizdevumi radniecīgajām sabiedrībām"
1800:
        IGrid1.Cells(24, "B").Value = 0D
1810:
        IGrid1.Cells(24, "S").Value = 0D

1820:
        IGrid1.Cells(25, 0).Value = "3"
1830:
        IGrid1.Cells(25, 1).Value = "Līdzdalība asociēto sabiedrību kapitālā"
1840:
        IGrid1.Cells(25, "B").Value = 0D
1850:
        IGrid1.Cells(25, "S").Value = 0D

1860:
        IGrid1.Cells(26, 0).Value = "4"
1870:
        IGrid1.Cells(26, 1).Value = "Aizdevumi asociētajām sabiedrībām"
1880:
        IGrid1.Cells(26, "B").Value = 0D
1890:
        IGrid1.Cells(26, "S").Value = 0D

1900:
        IGrid1.Cells(27, 0).Value = "5"
1910:
        IGrid1.Cells(27, 1).Value = "Pārējie vērtspapīri un ieguldījumi"
1920:
        IGrid1.Cells(27, "B").Value = 0D
1930:
        IGrid1.Cells(27, "S").Value = 0D


1950:
        IGrid1.Cells(28, 0).Value = "6"
1960:
        IGrid1.Cells(28, 1).Value = "Pārējie aizdevumi un citi ilgtermiņa debitori"
1970:
        IGrid1.Cells(28, "B").Value = 0D
1980:
        IGrid1.Cells(28, "S").Value = 0D

2000:
        IGrid1.Cells(29, 0).Value = "7"
2010:
        IGrid1.Cells(29, 1).Value = "Pašu akcijas un daļas"
2020:
        IGrid1.Cells(29, "B").Value = 0D
2030:
        IGrid1.Cells(29, "S").Value = 0D


2040:
        IGrid1.Cells(30, 0).Value = "8"
2050:
        IGrid1.Cells(30, 1).Value = "Aizdevumi akcionāriem vai dalībniekiem un vadībai"
2060:
        IGrid1.Cells(30, "B").Value = 0D
2070:
        IGrid1.Cells(30, "S").Value = 0D

2100:
        ' Row 31 holds the sum of the eight rows 23 to 30.
        IGrid1.Cells(31, 0).Value = ""
2110:
        IGrid1.Cells(31, 1).Value = "V Ilgtermiņa finanšu ieguldījumi - kopā"
2120:
        IGrid1.Cells(31, "B").Value = 0D
2130:
        IGrid1.Cells(31, "S").Value = 0D
2140:
        IGrid1.Cells(31, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
2150:
        IGrid1.Cells(31, 1).BackColor = System.Drawing.Color.Lime
2160:
        IGrid1.Cells(31, 2).BackColor = System.Drawing.Color.Lime
2170:
        IGrid1.Cells(31, "B").BackColor = System.Drawing.Color.Lime
2180:
        IGrid1.Cells(31, "S").BackColor = System.Drawing.Color.Lime

2200:
        IGrid1.Cells(32, 0).Value = ""
2210:
        ' Row 32 is the section total for rows 0 to 31. Parekinat builds it from the subtotal rows
        ' 7, 15, 18, 21 and 31, not from the detail rows directly.
        IGrid1.Cells(32, 1).Value = "1. ILGERMIŅA IEGULDĪJUMI - kopā"
2220:
        IGrid1.Cells(32, "B").Value = 0D
2230:
        IGrid1.Cells(32, "S").Value = 0D
2240:
        IGrid1.Cells(32, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
2250:
        IGrid1.Cells(32, 1).BackColor = System.Drawing.Color.Yellow
2260:
        IGrid1.Cells(32, 2).BackColor = System.Drawing.Color.Yellow
2270:
        IGrid1.Cells(32, "B").BackColor = System.Drawing.Color.Yellow
2280:
        IGrid1.Cells(32, "S").BackColor = System.Drawing.Color.Yellow

2300:
        IGrid1.Rows.Item(33).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
2310:
        IGrid1.Cells(33, -1).Value = "2. APGROZĀMIE LĪDZEKĻI"
2320:
        IGrid1.Cells(33, -1).BackColor = System.Drawing.Color.Yellow
2330:
        IGrid1.Cells(33, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)
2350:
        IGrid1.Rows.Item(34).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
2360:
        IGrid1.Cells(34, -1).Value = "I Krājumi:"
2370:
        IGrid1.Cells(34, -1).BackColor = System.Drawing.Color.Lime
2380:
        IGrid1.Cells(34, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Italic)

2400:
        IGrid1.Cells(35, 0).Value = "1"
2410:
        IGrid1.Cells(35, 1).Value = "Izejvielas, pamatmateriāli un palīgmateriāli"
2420:
        IGrid1.Cells(35, "B").Value = 0D
2430:
        IGrid1.Cells(35, "S").Value = 0D

2440:
        IGrid1.Cells(36, 0).Value = "2"
2450:
        IGrid1.Cells(36, 1).Value = "Nepabeigtie ražojumi"
2460:
        IGrid1.Cells(36, "B").Value = 0D
2470:
        IGrid1.Cells(36, "S").Value = 0D

2500:
        IGrid1.Cells(37, 0).Value = "3"
2510:
        IGrid1.Cells(37, 1).Value = "Gatavie ražojumi un preces pārdošanai"
2520:
        IGrid1.Cells(37, "B").Value = 0D
2530:
        IGrid1.Cells(37, "S").Value = 0D

2550:
        IGrid1.Cells(38, 0).Value = "4"
2560:
        IGrid1.Cells(38, 1).Value = "Nepabeigtie pasūtījumi"
2570:
        IGrid1.Cells(38, "B").Value = 0D
2580:
        IGrid1.Cells(38, "S").Value = 0D

2600:
        IGrid1.Cells(39, 0).Value = "5"
2610:
        IGrid1.Cells(39, 1).Value = "Avansa maksājumi par precēm"
2620:
        IGrid1.Cells(39, "B").Value = 0D
2630:
        IGrid1.Cells(39, "S").Value = 0D


2650:
        IGrid1.Cells(40, 0).Value = "6"
2660:
        IGrid1.Cells(40, 1).Value = "Darba dzīvnieki un produktīvie dzīvnieki"
2670:
        IGrid1.Cells(40, "B").Value = 0D
2680:
        IGrid1.Cells(40, "S").Value = 0D


2700:
        ' Row 41 holds the sum of rows 35 to 40. Row 44 copies row 43, row 54 sums rows 46 to 53,
        ' row 60 sums rows 56 to 59, and row 64 sums rows 62 and 63.
        IGrid1.Cells(41, 0).Value = ""
2710:
        IGrid1.Cells(41, 1).Value = "I Krājumi - kopā"
2720:
        IGrid1.Cells(41, "B").Value = 0D
2730:
        IGrid1.Cells(41, "S").Value = 0D
2740:
        IGrid1.Cells(41, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
2750:
        IGrid1.Cells(41, 1).BackColor = System.Drawing.Color.Lime
2760:
        IGrid1.Cells(41, 2).BackColor = System.Drawing.Color.Lime
2770:
        IGrid1.Cells(41, "B").BackColor = System.Drawing.Color.Lime
2780:
        IGrid1.Cells(41, "S").BackColor = System.Drawing.Color.Lime

2800:
        IGrid1.Rows.Item(42).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
2810:
        IGrid1.Cells(42, -1).Value = "II Pārdošanai turēti ilgtermiņa ieguldījumi:"
2820:
        IGrid1.Cells(42, -1).BackColor = System.Drawing.Color.Lime
2830:
        IGrid1.Cells(42, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Italic)
2840:
        IGrid1.Cells(43, 0).Value = "1"
2850:
        IGrid1.Cells(43, 1).Value = "Pārdošanai turēti ilgtermiņa ieguldījumi"
2860:
        IGrid1.Cells(43, "B").Value = 0D
2870:
        IGrid1.Cells(43, "S").Value = 0D

2900:
        IGrid1.Cells(44, 0).Value = ""
2910:
        IGrid1.Cells(44, 1).Value = "II Pārdošanai turēti ilgtermiņa ieguldījumi - kopā"
2920:
        IGrid1.Cells(44, "B").Value = 0D
2930:
        IGrid1.Cells(44, "S").Value = 0D
2940:
        IGrid1.Cells(44, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
2950:
        IGrid1.Cells(44, 1).BackColor = System.Drawing.Color.Lime
2960:
        IGrid1.Cells(44, 2).BackColor = System.Drawing.Color.Lime
2970:
        IGrid1.Cells(44, "B").BackColor = System.Drawing.Color.Lime
2980:
        IGrid1.Cells(44, "S").BackColor = System.Drawing.Color.Lime

3000:
        IGrid1.Rows.Item(45).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
3010:
        IGrid1.Cells(45, -1).Value = "III Debitori:"
3020:
        IGrid1.Cells(45, -1).BackColor = System.Drawing.Color.Lime
3030:
        IGrid1.Cells(45, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Italic)

3040:
        IGrid1.Cells(46, 0).Value = "1"
3050:
        IGrid1.Cells(46, 1).Value = "Pircēju un pasūtītāju parādi"
3060:
        IGrid1.Cells(46, "B").Value = 0D
3070:
        IGrid1.Cells(46, "S").Value = 0D

3100:
        IGrid1.Cells(47, 0).Value = "2"
3110:
        IGrid1.Cells(47, 1).Value = "Radniecīgo sabiedrību parādi"
3120:
        IGrid1.Cells(47, "B").Value = 0D
3130:
        IGrid1.Cells(47, "S").Value = 0D


3150:
        IGrid1.Cells(48, 0).Value = "3"
3160:
        IGrid1.Cells(48, 1).Value = "Asociēto sabiedrību parādi"
3170:
        IGrid1.Cells(48, "B").Value = 0D
3180:
        IGrid1.Cells(48, "S").Value = 0D

3190:
        IGrid1.Cells(49, 0).Value = "4"
3200:
        IGrid1.Cells(49, 1).Value = "Citi debitori"
3210:
        IGrid1.Cells(49, "B").Value = 0D
3220:
        IGrid1.Cells(49, "S").Value = 0D

3250:
        IGrid1.Cells(50, 0).Value = "5"
3260:
        IGrid1.Cells(50, 1).Value = "Neiemaksātās daļas sabiedrības kapitālā"
3270:
        IGrid1.Cells(50, "B").Value = 0D
3280:
        IGrid1.Cells(50, "S").Value = 0D

3300:
        IGrid1.Cells(51, 0).Value = "6"
3310:
        IGrid1.Cells(51, 1).Value = "Īstermiņa aizdevumi akcionāriem vai dalībniekiem un vadībai"
3320:
        IGrid1.Cells(51, "B").Value = 0D
3330:
        IGrid1.Cells(51, "S").Value = 0D

3350:
        IGrid1.Cells(52, 0).Value = "7"
3360:
        IGrid1.Cells(52, 1).Value = "Nākamo periodu izmaksas"
3370:
        IGrid1.Cells(52, "B").Value = 0D
3380:
        IGrid1.Cells(52, "S").Value = 0D

3400:
        IGrid1.Cells(53, 0).Value = "8"
3410:
        IGrid1.Cells(53, 1).Value = "Uzkrātie ieņēmumi"
3420:
        IGrid1.Cells(53, "B").Value = 0D
3430:
        IGrid1.Cells(53, "S").Value = 0D

3500:
        IGrid1.Cells(54, 0).Value = ""
3510:
        IGrid1.Cells(54, 1).Value = "III Debitori - kopā"
3520:
        IGrid1.Cells(54, "B").Value = 0D
3530:
        IGrid1.Cells(54, "S").Value = 0D
3540:
        IGrid1.Cells(54, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
3550:
        IGrid1.Cells(54, 1).BackColor = System.Drawing.Color.Lime
3560:
        IGrid1.Cells(54, 2).BackColor = System.Drawing.Color.Lime
3570:
        IGrid1.Cells(54, "B").BackColor = System.Drawing.Color.Lime
3580:
        IGrid1.Cells(54, "S").BackColor = System.Drawing.Color.Lime


3600:
        IGrid1.Rows.Item(55).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
3610:
        IGrid1.Cells(55, -1).Value = "IV Īstermiņa finanšu ieguldījumi:"
3620:
        IGrid1.Cells(55, -1).BackColor = System.Drawing.Color.Lime
3630:
        IGrid1.Cells(55, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Italic)

3650:
        IGrid1.Cells(56, 0).Value = "1"
3660:
        IGrid1.Cells(56, 1).Value = "Līdzdalība radniecīgo sabiedrību kapitālā"
3670:
        IGrid1.Cells(56, "B").Value = 0D
3680:
        IGrid1.Cells(56, "S").Value = 0D

3700:
        IGrid1.Cells(57, 0).Value = "2"
3710:
        IGrid1.Cells(57, 1).Value = "Pašu akcijas un daļas"
3720:
        IGrid1.Cells(57, "B").Value = 0D
3730:
        IGrid1.Cells(57, "S").Value = 0D

3750:
        IGrid1.Cells(58, 0).Value = "3"
3760:
        IGrid1.Cells(58, 1).Value = "Pārējie vērtspapīri un līdzdalība kapitālos"
3770:
        IGrid1.Cells(58, "B").Value = 0D
3780:
        IGrid1.Cells(58, "S").Value = 0D

3800:
        IGrid1.Cells(59, 0).Value = "4"
3810:
        IGrid1.Cells(59, 1).Value = "Atvasinātie finanšu instrumenti"
3820:
        IGrid1.Cells(59, "B").Value = 0D
3830:
        IGrid1.Cells(59, "S").Value = 0D


3900:
        IGrid1.Cells(60, 0).Value = ""
3910:
        IGrid1.Cells(60, 1).Value = "IV Īstermiņa finanšu ieguldījumi - kopā"
3920:
        IGrid1.Cells(60, "B").Value = 0D
3930:
        IGrid1.Cells(60, "S").Value = 0D
3940:
        IGrid1.Cells(60, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
3950:
        IGrid1.Cells(60, 1).BackColor = System.Drawing.Color.Lime
3960:
        IGrid1.Cells(60, 2).BackColor = System.Drawing.Color.Lime
3970:
        IGrid1.Cells(60, "B").BackColor = System.Drawing.Color.Lime
3980:
        IGrid1.Cells(60, "S").BackColor = System.Drawing.Color.Lime

4000:
        IGrid1.Rows.Item(61).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
4010:
        IGrid1.Cells(61, -1).Value = "V Nauda:"
4020:
        IGrid1.Cells(61, -1).BackColor = System.Drawing.Color.Lime
4030:
        IGrid1.Cells(61, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Italic)

4040:
        IGrid1.Cells(62, 0).Value = "1"
4050:
        IGrid1.Cells(62, 1).Value = "Nauda kasē"
4060:
        IGrid1.Cells(62, "B").Value = 0D
4070:
        IGrid1.Cells(62, "S").Value = 0D

4100:
        IGrid1.Cells(63, 0).Value = "2"
4110:
        IGrid1.Cells(63, 1).Value = "Nauda bankas norēķinu kontos"
4120:
        IGrid1.Cells(63, "B").Value = 0D
4130:
        IGrid1.Cells(63, "S").Value = 0D

4200:
        IGrid1.Cells(64, 0).Value = ""
4210:
        IGrid1.Cells(64, 1).Value = "V Nauda - kopā"
4220:
        IGrid1.Cells(64, "B").Value = 0D
4230:
        IGrid1.Cells(64, "S").Value = 0D
4240:
        IGrid1.Cells(64, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
4250:
        IGrid1.Cells(64, 1).BackColor = System.Drawing.Color.Lime
4260:
        IGrid1.Cells(64, 2).BackColor = System.Drawing.Color.Lime
4270:
        IGrid1.Cells(64, "B").BackColor = System.Drawing.Color.Lime
4280:
        IGrid1.Cells(64, "S").BackColor = System.Drawing.Color.Lime

4300:
        ' Row 65 is the second section total: subtotal rows 41, 44, 54, 60 and 64.
        IGrid1.Cells(65, 0).Value = ""
4310:
        IGrid1.Cells(65, 1).Value = "2. Apgrozāmie līdzekļi - kopā"
4320:
        IGrid1.Cells(65, "B").Value = 0D
4330:
        IGrid1.Cells(65, "S").Value = 0D
4340:
        IGrid1.Cells(65, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
4350:
        IGrid1.Cells(65, 1).BackColor = System.Drawing.Color.Yellow
4360:
        IGrid1.Cells(65, 2).BackColor = System.Drawing.Color.Yellow
4370:
        IGrid1.Cells(65, "B").BackColor = System.Drawing.Color.Yellow
4380:
        IGrid1.Cells(65, "S").BackColor = System.Drawing.Color.Yellow

4400:
        IGrid1.Cells(66, 0).Value = ""
4410:
        ' Row 66 is row 32 plus row 65, shown in bold. Label3 compares it with row 118.
        IGrid1.Cells(66, 1).Value = "BILANCES AKTĪVU SUMMA"
4420:
        IGrid1.Cells(66, "B").Value = 0D
4430:
        IGrid1.Cells(66, "S").Value = 0D
4440:
        IGrid1.Cells(66, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
4450:
        IGrid1.Cells(66, 1).BackColor = System.Drawing.Color.Yellow
4460:
        IGrid1.Cells(66, 2).BackColor = System.Drawing.Color.Yellow
4470:
        IGrid1.Cells(66, "B").BackColor = System.Drawing.Color.Yellow
4480:
        IGrid1.Cells(66, "S").BackColor = System.Drawing.Color.Yellow
4490:
        IGrid1.Cells(66, 1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)


5000:
        IGrid1.Rows.Item(67).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
5010:
        IGrid1.Cells(67, -1).Value = "1. PAŠU KAPITĀLS:"
5020:
        IGrid1.Cells(67, -1).BackColor = System.Drawing.Color.Yellow
5030:
        IGrid1.Cells(67, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)

5050:
        IGrid1.Cells(68, 0).Value = "1"
5060:
        IGrid1.Cells(68, 1).Value = "Akciju vai daļu kapitāls (pamatkapitāls)"
5080:
        IGrid1.Cells(68, "B").Value = 0D
5090:
        IGrid1.Cells(68, "S").Value = 0D


5100:
        IGrid1.Cells(69, 0).Value = "2"
5110:
        IGrid1.Cells(69, 1).Value = "Akciju (daļu) emisijas uzcenojums"
5130:
        IGrid1.Cells(69, "B").Value = 0D
5140:
        IGrid1.Cells(69, "S").Value = 0D

5150:
        IGrid1.Cells(70, 0).Value = "3"
5160:
        IGrid1.Cells(70, 1).Value = "Ilgtermiņa ieguldījumu pārvērtēšanas rezerve"
5170:
        IGrid1.Cells(70, "B").Value = 0D
5180:
        IGrid1.Cells(70, "S").Value = 0D

5200:
        IGrid1.Cells(71, 0).Value = "4"
5210:
        IGrid1.Cells(71, 1).Value = "Finanšu instrumentu pārvērtēšanas rezerve"
5220:
        IGrid1.Cells(71, "B").Value = 0D
5230:
        IGrid1.Cells(71, "S").Value = 0D

5250:
        IGrid1.Cells(72, 0).Value = "5"
5260:
        ' Row 72 looks like a detail row numbered "5", but Parekinat fills it with the sum of its
        ' lettered sub-rows 73 to 76. Command1 does not fetch a value for it.
        IGrid1.Cells(72, 1).Value = "Rezerves:"
5270:
        IGrid1.Cells(72, "B").Value = 0D
5280:
        IGrid1.Cells(72, "S").Value = 0D
5300:
        IGrid1.Cells(73, 0).Value = "a)"
5310:
        IGrid1.Cells(73, 1).Value = "likumā noteiktās rezerves;"
5320:
        IGrid1.Cells(73, "B").Value = 0D
5330:
        IGrid1.Cells(73, "S").Value = 0D
5350:
        IGrid1.Cells(74, 0).Value = "b)"
5360:
        IGrid1.Cells(74, 1).Value = "rezerves pašu akcijām vai daļām;"
5370:
        IGrid1.Cells(74, "B").Value = 0D
5380:
        IGrid1.Cells(74, "S").Value = 0D
5400:
        IGrid1.Cells(75, 0).Value = "c)"
5410:
        IGrid1.Cells(75, 1).Value = "sabiedrības statūtos noteiktās rezerves;"
5420:
        IGrid1.Cells(75, "B").Value = 0D
5430:
        IGrid1.Cells(75, "S").Value = 0D
5450:
        IGrid1.Cells(76, 0).Value = "d)"
5460:
        IGrid1.Cells(76, 1).Value = "pārējās rezerves."
5470:
        IGrid1.Cells(76, "B").Value = 0D
5480:
        IGrid1.Cells(76, "S").Value = 0D

5500:
        IGrid1.Cells(77, 0).Value = "6"
5510:
        ' Row 77 works the same way: Parekinat sums rows 78 and 79 into it, and Command1 skips it.
        IGrid1.Cells(77, 1).Value = "Nesadalītā peļņa:"
5520:
        IGrid1.Cells(77, "B").Value = 0D
5530:
        IGrid1.Cells(77, "S").Value = 0D
5550:
        IGrid1.Cells(78, 0).Value = "a)"
5560:
        IGrid1.Cells(78, 1).Value = "iepriekšējo gadu nesadalītā peļņa;"
5570:
        IGrid1.Cells(78, "B").Value = 0D
5580:
        IGrid1.Cells(78, "S").Value = 0D
5600:
        IGrid1.Cells(79, 0).Value = "b)"
5610:
        IGrid1.Cells(79, 1).Value = "pārskata gada nesadalītā peļņa."
5620:
        IGrid1.Cells(79, "B").Value = 0D
5630:
        IGrid1.Cells(79, "S").Value = 0D


5700:
        ' Row 80 holds the sum of rows 68, 69, 70, 71, 72 and 77. Because of that it reads the two
        ' computed rows 72 and 77, not their sub-rows.
        IGrid1.Cells(80, 0).Value = ""
5710:
        IGrid1.Cells(80, 1).Value = "1. Pašu kapitāls - kopā"
5720:
        IGrid1.Cells(80, "B").Value = 0D
5730:
        IGrid1.Cells(80, "S").Value = 0D
5740:
        IGrid1.Cells(80, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
5750:
        IGrid1.Cells(80, 1).BackColor = System.Drawing.Color.Yellow
5760:
        IGrid1.Cells(80, 2).BackColor = System.Drawing.Color.Yellow
5780:
        IGrid1.Cells(80, "B").BackColor = System.Drawing.Color.Yellow
5790:
        IGrid1.Cells(80, "S").BackColor = System.Drawing.Color.Yellow

5800:
        IGrid1.Rows.Item(81).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
5810:
        IGrid1.Cells(81, -1).Value = "2. UZKRĀJUMI:"
5820:
        IGrid1.Cells(81, -1).BackColor = System.Drawing.Color.Yellow
5830:
        IGrid1.Cells(81, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)

5850:
        IGrid1.Cells(82, 0).Value = "1"
5860:
        IGrid1.Cells(82, 1).Value = "Uzkrājumi pensijām un tamlīdzīgām saistībām"
5870:
        IGrid1.Cells(82, "B").Value = 0D
5880:
        IGrid1.Cells(82, "S").Value = 0D

5900:
        IGrid1.Cells(83, 0).Value = "2"
5910:
        IGrid1.Cells(83, 1).Value = "Uzkrājumi paredzamajiem nodokļiem"
5920:
        IGrid1.Cells(83, "B").Value = 0D
5930:
        IGrid1.Cells(83, "S").Value = 0D

5950:
        IGrid1.Cells(84, 0).Value = "3"
5960:
        IGrid1.Cells(84, 1).Value = "Citi uzkrājumi"
5970:
        IGrid1.Cells(84, "B").Value = 0D
5980:
        IGrid1.Cells(84, "S").Value = 0D

6000:
        ' Row 85 holds the sum of rows 82 to 84.
        IGrid1.Cells(85, 0).Value = ""
6010:
        IGrid1.Cells(85, 1).Value = "2. Uzkrājumi - kopā"
6020:
        IGrid1.Cells(85, "B").Value = 0D
6030:
        IGrid1.Cells(85, "S").Value = 0D
6040:
        IGrid1.Cells(85, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
6050:
        IGrid1.Cells(85, 1).BackColor = System.Drawing.Color.Yellow
6060:
        IGrid1.Cells(85, 2).BackColor = System.Drawing.Color.Yellow
6070:
        IGrid1.Cells(85, "B").BackColor = System.Drawing.Color.Yellow
6080:
        IGrid1.Cells(85, "S").BackColor = System.Drawing.Color.Yellow

6100:
        IGrid1.Rows.Item(86).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
6110:
        IGrid1.Cells(86, -1).Value = "3. ILGTERMIŅA KREDITORI:"
6120:
        IGrid1.Cells(86, -1).BackColor = System.Drawing.Color.Yellow
6130:
        IGrid1.Cells(86, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)

6150:
        IGrid1.Cells(87, 0).Value = "1"
6160:
        IGrid1.Cells(87, 1).Value = "Aizņēmumi pret obligācijām"
6170:
        IGrid1.Cells(87, "B").Value = 0D
6180:
        IGrid1.Cells(87, "S").Value = 0D

6200:
        IGrid1.Cells(88, 0).Value = "2"
6210:
        IGrid1.Cells(88, 1).Value = "Akcijās pārvēršamie aizņēmumi"
6220:
        IGrid1.Cells(88, "B").Value = 0D
6230:
        IGrid1.Cells(88, "S").Value = 0D

6250:
        IGrid1.Cells(89, 0).Value = "3"
6260:
        IGrid1.Cells(89, 1).Value = "Aizņēmumi no kredītiestādēm"
6270:
        IGrid1.Cells(89, "B").Value = 0D
6280:
        IGrid1.Cells(89, "S").Value = 0D

6300:
        IGrid1.Cells(90, 0).Value = "4"
6310:
        IGrid1.Cells(90, 1).Value = "Citi aizņēmumi"
6320:
        IGrid1.Cells(90, "B").Value = 0D
6330:
        IGrid1.Cells(90, "S").Value = 0D

6350:
        IGrid1.Cells(91, 0).Value = "5"
6360:
        IGrid1.Cells(91, 1).Value = "No pircējiem saņemtie avansi"
6370:
        IGrid1.Cells(91, "B").Value = 0D
6380:
        IGrid1.Cells(91, "S").Value = 0D

6400:
        IGrid1.Cells(92, 0).Value = "6"
6410:
        IGrid1.Cells(92, 1).Value = "Parādi piegādātājiem un darbuzņēmējiem"
6420:
        IGrid1.Cells(92, "B").Value = 0D
6430:
        IGrid1.Cells(92, "S").Value = 0D

6450:
        IGrid1.Cells(93, 0).Value = "7"
6460:
        IGrid1.Cells(93, 1).Value = "Maksājamie vekseļi"
6470:
        IGrid1.Cells(93, "B").Value = 0D
6480:
        IGrid1.Cells(93, "S").Value = 0D

6500:
        IGrid1.Cells(94, 0).Value = "8"
6510:
        IGrid1.Cells(94, 1).Value = "Parādi radniecīgajām sabiedrībām"
6520:
        IGrid1.Cells(94, "B").Value = 0D
6530:
        IGrid1.Cells(94, "S").Value = 0D

6550:
        IGrid1.Cells(95, 0).Value = "9"
6560:
        IGrid1.Cells(95, 1).Value = "Parādi asociētajām sabiedrībām"
6570:
        IGrid1.Cells(95, "B").Value = 0D
6580:
        IGrid1.Cells(95, "S").Value = 0D

6600:
        IGrid1.Cells(96, 0).Value = "10"
6610:
        IGrid1.Cells(96, 1).Value = "Nodokļi un valsts sociālās apdrošināšanas obligātās iemaksas"
6620:
        IGrid1.Cells(96, "B").Value = 0D
6630:
        IGrid1.Cells(96, "S").Value = 0D

6650:
        IGrid1.Cells(97, 0).Value = "11"
6660:
        IGrid1.Cells(97, 1).Value = "Pārējie kreditori"
6670:
        IGrid1.Cells(97, "B").Value = 0D
6680:
        IGrid1.Cells(97, "S").Value = 0D

6700:
        IGrid1.Cells(98, 0).Value = "12"
6710:
        IGrid1.Cells(98, 1).Value = "Nākamo periodu ieņēmumi"
6720:
        IGrid1.Cells(98, "B").Value = 0D
6730:
        IGrid1.Cells(98, "S").Value = 0D
6750:
        IGrid1.Cells(99, 0).Value = "14"
6760:
        IGrid1.Cells(99, 1).Value = "Neizmaksātās dividendes"
6770:
        IGrid1.Cells(99, "B").Value = 0D
6780:
        IGrid1.Cells(99, "S").Value = 0D
6800:
        ' Row 100 holds the sum of the thirteen rows 87 to 99.
        IGrid1.Cells(100, 0).Value = ""
6810:
        IGrid1.Cells(100, 1).Value = "3. Ilgtermiņa kreditori - kopā"
6820:
        IGrid1.Cells(100, "B").Value = 0D
6830:
        IGrid1.Cells(100, "S").Value = 0D
6840:
        IGrid1.Cells(100, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
6850:
        IGrid1.Cells(100, 1).BackColor = System.Drawing.Color.Yellow
6860:
        IGrid1.Cells(100, 2).BackColor = System.Drawing.Color.Yellow
6870:
        IGrid1.Cells(100, "B").BackColor = System.Drawing.Color.Yellow
6880:
        IGrid1.Cells(100, "S").BackColor = System.Drawing.Color.Yellow

6900:
        IGrid1.Rows.Item(101).Type = TenTec.Windows.iGridLib.iGRowType.ManualGroupRow
6910:
        IGrid1.Cells(101, -1).Value = "4. ĪSTERMIŅA KREDITORI:"
6920:
        IGrid1.Cells(101, -1).BackColor = System.Drawing.Color.Yellow
6930:
        IGrid1.Cells(101, -1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)

6950:
        IGrid1.Cells(102, 0).Value = "1"
6960:
        IGrid1.Cells(102, 1).Value = "Aizņēmumi pret obligācijām"
6970:
        IGrid1.Cells(102, "B").Value = 0D
6980:
        IGrid1.Cells(102, "S").Value = 0D

7000:
        IGrid1.Cells(103, 0).Value = "2"
7010:
        IGrid1.Cells(103, 1).Value = "Akcijās pārvēršamie aizņēmumi"
7020:
        IGrid1.Cells(103, "B").Value = 0D
7030:
        IGrid1.Cells(103, "S").Value = 0D

7050:
        IGrid1.Cells(104, 0).Value = "3"
7060:
        IGrid1.Cells(104, 1).Value = "Aizņēmumi no kredītiestādēm"
7070:
        IGrid1.Cells(104, "B").Value = 0D
7080:
        IGrid1.Cells(104, "S").Value = 0D

7100:
        IGrid1.Cells(105, 0).Value = "4"
7110:
        IGrid1.Cells(105, 1).Value = "Citi aizņēmumi"
7120:
        IGrid1.Cells(105, "B").Value = 0D
7130:
        IGrid1.Cells(105, "S").Value = 0D

7150:
        IGrid1.Cells(106, 0).Value = "5"
7160:
        IGrid1.Cells(106, 1).Value = "No pircējiem saņemtie avansi"
7170:
        IGrid1.Cells(106, "B").Value = 0D
7180:
        IGrid1.Cells(106, "S").Value = 0D

7200:
        IGrid1.Cells(107, 0).Value = "6"
7210:
        IGrid1.Cells(107, 1).Value = "Parādi piegādātājiem un darbuzņēmējiem"
7220:
        IGrid1.Cells(107, "B").Value = 0D
7230:
        IGrid1.Cells(107, "S").Value = 0D

7250:
        IGrid1.Cells(108, 0).Value = "7"
7260:
        IGrid1.Cells(108, 1).Value = "Maksājamie vekseļi"
7270:
        IGrid1.Cells(108, "B").Value = 0D
7280:
        IGrid1.Cells(108, "S").Value = 0D

7300:
        IGrid1.Cells(109, 0).Value = "8"
7310:
        IGrid1.Cells(109, 1).Value = "Parādi radniecīgajām sabiedrībām"
7320:
        IGrid1.Cells(109, "B").Value = 0D
7330:
        IGrid1.Cells(109, "S").Value = 0D

7350:
        IGrid1.Cells(110, 0).Value = "9"
7360:
        IGrid1.Cells(110, 1).Value = "Parādi asociētajām sabiedrībām"
7370:
        IGrid1.Cells(110, "B").Value = 0D
7380:
        IGrid1.Cells(110, "S").Value = 0D

7400:
        IGrid1.Cells(111, 0).Value = "10"
7410:
        IGrid1.Cells(111, 1).Value = "Nodokļi un valsts sociālās apdrošināšanas obligātās iemaksas"
7420:
        IGrid1.Cells(111, "B").Value = 0D
7430:
        IGrid1.Cells(111, "S").Value = 0D

7450:
        IGrid1.Cells(112, 0).Value = "11"
7460:
        IGrid1.Cells(112, 1).Value = "Pārējie kreditori"
7470:
        IGrid1.Cells(112, "B").Value = 0D
7480:
        IGrid1.Cells(112, "S").Value = 0D

7500:
        IGrid1.Cells(113, 0).Value = "12"
7510:
        IGrid1.Cells(113, 1).Value = "Nākamo periodu ieņēmumi"
7520:
        IGrid1.Cells(113, "B").Value = 0D
7530:
        IGrid1.Cells(113, "S").Value = 0D

7550:
        IGrid1.Cells(114, 0).Value = "14"
7560:
        IGrid1.Cells(114, 1).Value = "Neizmaksātās dividendes"
7570:
        IGrid1.Cells(114, "B").Value = 0D
7580:
        IGrid1.Cells(114, "S").Value = 0D

7600:
        IGrid1.Cells(115, 0).Value = "15"
7610:
        IGrid1.Cells(115, 1).Value = "Uzkrātās saistības"
7620:
        IGrid1.Cells(115, "B").Value = 0D
7630:
        IGrid1.Cells(115, "S").Value = 0D

7650:
        IGrid1.Cells(116, 0).Value = "16"
7660:
        IGrid1.Cells(116, 1).Value = "Atvasinātie finanšu instrumenti"
7670:
        IGrid1.Cells(116, "B").Value = 0D
7680:
        IGrid1.Cells(116, "S").Value = 0D

7700:
        ' Row 117 holds the sum of the fifteen rows 102 to 116.
        IGrid1.Cells(117, 0).Value = ""
7710:
        IGrid1.Cells(117, 1).Value = "4. Īstermiņa kreditori - kopā"
7720:
        IGrid1.Cells(117, "B").Value = 0D
7730:
        IGrid1.Cells(117, "S").Value = 0D
7740:
        IGrid1.Cells(117, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
7750:
        IGrid1.Cells(117, 1).BackColor = System.Drawing.Color.Yellow
7760:
        IGrid1.Cells(117, 2).BackColor = System.Drawing.Color.Yellow
7770:
        IGrid1.Cells(117, "B").BackColor = System.Drawing.Color.Yellow
7780:
        IGrid1.Cells(117, "S").BackColor = System.Drawing.Color.Yellow

7800:
        IGrid1.Cells(118, 0).Value = ""
7810:
        ' Row 118, in bold, holds the sum of the section totals 80, 85, 100 and 117. Label3
        ' reports row 66 minus this row.
        IGrid1.Cells(118, 1).Value = "BILANCES PASĪVU SUMMA"
7820:
        IGrid1.Cells(118, "B").Value = 0D
7830:
        IGrid1.Cells(118, "S").Value = 0D
7840:
        IGrid1.Cells(118, 1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft
7850:
        IGrid1.Cells(118, 1).BackColor = System.Drawing.Color.Yellow
7860:
        IGrid1.Cells(118, 2).BackColor = System.Drawing.Color.Yellow
7870:
        IGrid1.Cells(118, "B").BackColor = System.Drawing.Color.Yellow
7880:
        IGrid1.Cells(118, "S").BackColor = System.Drawing.Color.Yellow
7890:
        IGrid1.Cells(118, 1).Font = New System.Drawing.Font(IGrid1.Font, System.Drawing.FontStyle.Bold)


7900:
        ' Sets DateTimePicker1 to the first day of the current year. This raises
        ' DateTimePicker1_ValueChanged, which already moves DateTimePicker4 to the day before.
        DateTimePicker1.Value = New Date(Now.Year, 1, 1)
7910:
        ' DateTimePicker2 gets the current moment, time of day included. Column B therefore covers
        ' the current year up to now.
        DateTimePicker2.Value = Date.Now
7920:
        ' DateTimePicker4 becomes the last day of the previous year. The ValueChanged handler has
        ' already done the same, so this line repeats that result explicitly.
        DateTimePicker4.Value = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value)

7930:
        ' DateTimePicker3 becomes the first day of the previous year. Together with
        ' DateTimePicker4, the S column covers the whole previous year. Nothing else keeps
        ' DateTimePicker3 in step when DateTimePicker1 changes later.
        DateTimePicker3.Value = DateAdd(DateInterval.Year, -1, DateTimePicker1.Value)

8000:
        ' Widths are fitted after all captions and values are in place, so they match the longest
        ' text actually present.
        IGrid1.Cols.Item(0).AutoWidth()
8010:
        IGrid1.Cols.Item(1).AutoWidth()
8020:
        IGrid1.Cols.Item(2).AutoWidth()
8030:
        IGrid1.Cols.Item("B").AutoWidth()
8040:
        IGrid1.Cols.Item("S").AutoWidth()
8050:
        ' Row heights are fitted last, after the column widths are final.
        IGrid1.Rows.AutoHeight()

9000:
        Exit Sub


ErrorHandler:
9020:
        Me.Cursor = Windows.Forms.Cursors.Default
9030:
        ' Load errors go to the same Kluda report, with Erl naming the layout step that failed.
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub frmpar02v1_Load", Erl, Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rescales and recalculates both value columns, then refreshes Label3. When Check2 is checked,
    ''' it first replaces every numeric B and S cell in rows 0 to 118 with Apalot(value × 0.01) ×
    ''' 100. For example, 12345.67 becomes 123.4567, goes through Apalot, and is multiplied back by
    ''' 100. If Apalot returned 123, the cell would store 12300. This changes the stored value, not
    ''' only the display, and it touches total rows too, which are overwritten right after.
    ''' </summary>
    Private Sub Parekinat()
10:
        ' Total rows are built in one pass per column, and subtotals come before the totals that
        ' read them. Rows 7, 15, 18, 21 and 31 come before 32; rows 41, 44, 54, 60 and 64 before
        ' 65 and 66; rows 72 and 77 before 80; rows 85, 100 and 117 before 118. Moving a grand
        ' total above its subtotals would make it read the previous run's values.
        On Error GoTo ErrorHandler
20:
21:
30:     Me.Cursor = Windows.Forms.Cursors.WaitCursor

        ' Rinda walks every grid row, 0 to 118, in the rescaling step. Kurs takes the values 4 and
        ' 5 only to switch Kol between "B" and "S", the same way as in Command1_Click.
        Dim Rinda As Integer
        Dim Kurs As Integer
        ' CDec is applied to every cell read, so each sum uses Decimal arithmetic. Cells never
        ' written count as zero. A cell holding non-numeric text would raise an error, which sends
        ' control to the handler with later totals and Label3 left unchanged. BeforeCommitEdit
        ' stores 0 in place of any non-numeric input to B or S.
        Dim Kol As String
40:     If Check2.CheckState = CheckState.Checked Then
50:         For Kurs = 4 To 5
51:             If Kurs = 4 Then Kol = "B" Else Kol = "S"
60:             For Rinda = 0 To 118
70:                 If IsNumeric(IGrid1.Cells(Rinda, Kol).Value) Then
80:                     IGrid1.Cells(Rinda, Kol).Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(Rinda, Kol).Value) * 0.01D) * 100
90:
                    End If
100:            Next Rinda
110:        Next Kurs
120:
        End If

130:    For Kurs = 4 To 5
131:        If Kurs = 4 Then Kol = "B" Else Kol = "S"
140:        IGrid1.Cells(7, Kol).Value = CDec(IGrid1.Cells(2, Kol).Value) + CDec(IGrid1.Cells(3, Kol).Value) +
                    CDec(IGrid1.Cells(4, Kol).Value) + CDec(IGrid1.Cells(5, Kol).Value) + CDec(IGrid1.Cells(6, Kol).Value)
150:        IGrid1.Cells(15, Kol).Value = CDec(IGrid1.Cells(9, Kol).Value) + CDec(IGrid1.Cells(10, Kol).Value) + CDec(IGrid1.Cells(11, Kol).Value) + CDec(IGrid1.Cells(12, Kol).Value) + CDec(IGrid1.Cells(13, Kol).Value) + CDec(IGrid1.Cells(14, Kol).Value)
160:        IGrid1.Cells(18, Kol).Value = CDec(IGrid1.Cells(17, Kol).Value)
162:        IGrid1.Cells(21, Kol).Value = CDec(IGrid1.Cells(20, Kol).Value)
170:        IGrid1.Cells(31, Kol).Value = CDec(IGrid1.Cells(23, Kol).Value) + CDec(IGrid1.Cells(24, Kol).Value) + CDec(IGrid1.Cells(25, Kol).Value) + _
              CDec(IGrid1.Cells(26, Kol).Value) + CDec(IGrid1.Cells(27, Kol).Value) + CDec(IGrid1.Cells(28, Kol).Value) + _
              CDec(IGrid1.Cells(29, Kol).Value) + CDec(IGrid1.Cells(30, Kol).Value)
180:        IGrid1.Cells(32, Kol).Value = CDec(IGrid1.Cells(7, Kol).Value) + CDec(IGrid1.Cells(15, Kol).Value) + CDec(IGrid1.Cells(18, Kol).Value) + _
            CDec(IGrid1.Cells(21, Kol).Value) + CDec(IGrid1.Cells(31, Kol).Value)

190:        IGrid1.Cells(41, Kol).Value = CDec(IGrid1.Cells(35, Kol).Value) + CDec(IGrid1.Cells(36, Kol).Value) + CDec(IGrid1.Cells(37, Kol).Value) + _
             CDec(IGrid1.Cells(38, Kol).Value) + CDec(IGrid1.Cells(39, Kol).Value) + CDec(IGrid1.Cells(40, Kol).Value)
195:        IGrid1.Cells(44, Kol).Value = CDec(IGrid1.Cells(43, Kol).Value)

200:        IGrid1.Cells(54, Kol).Value = CDec(IGrid1.Cells(46, Kol).Value) + CDec(IGrid1.Cells(47, Kol).Value) + CDec(IGrid1.Cells(48, Kol).Value) + _
            CDec(IGrid1.Cells(49, Kol).Value) + CDec(IGrid1.Cells(50, Kol).Value) + CDec(IGrid1.Cells(51, Kol).Value) + _
            CDec(IGrid1.Cells(52, Kol).Value) + CDec(IGrid1.Cells(53, Kol).Value)
210:        IGrid1.Cells(60, Kol).Value = CDec(IGrid1.Cells(56, Kol).Value) + CDec(IGrid1.Cells(57, Kol).Value) + CDec(IGrid1.Cells(58, Kol).Value) + _
            CDec(IGrid1.Cells(59, Kol).Value)
215:        IGrid1.Cells(64, Kol).Value = CDec(IGrid1.Cells(62, Kol).Value) + CDec(IGrid1.Cells(63, Kol).Value)
220:        IGrid1.Cells(65, Kol).Value = CDec(IGrid1.Cells(41, Kol).Value) + CDec(IGrid1.Cells(44, Kol).Value) + CDec(IGrid1.Cells(54, Kol).Value) + _
            CDec(IGrid1.Cells(60, Kol).Value) + CDec(IGrid1.Cells(64, Kol).Value)
230:        IGrid1.Cells(66, Kol).Value = CDec(IGrid1.Cells(32, Kol).Value) + CDec(IGrid1.Cells(65, Kol).Value)

240:        IGrid1.Cells(72, Kol).Value = CDec(IGrid1.Cells(73, Kol).Value) + CDec(IGrid1.Cells(74, Kol).Value) + _
            CDec(IGrid1.Cells(75, Kol).Value) + CDec(IGrid1.Cells(76, Kol).Value)

250:        IGrid1.Cells(77, Kol).Value = CDec(IGrid1.Cells(78, Kol).Value) + CDec(IGrid1.Cells(79, Kol).Value)

260:        IGrid1.Cells(80, Kol).Value = CDec(IGrid1.Cells(68, Kol).Value) + CDec(IGrid1.Cells(69, Kol).Value) + _
            CDec(IGrid1.Cells(70, Kol).Value) + CDec(IGrid1.Cells(71, Kol).Value) + CDec(IGrid1.Cells(72, Kol).Value) + CDec(IGrid1.Cells(77, Kol).Value)


270:        IGrid1.Cells(85, Kol).Value = CDec(IGrid1.Cells(82, Kol).Value) + CDec(IGrid1.Cells(83, Kol).Value) + CDec(IGrid1.Cells(84, Kol).Value)

280:        IGrid1.Cells(100, Kol).Value = CDec(IGrid1.Cells(87, Kol).Value) + CDec(IGrid1.Cells(88, Kol).Value) + _
              CDec(IGrid1.Cells(89, Kol).Value) + CDec(IGrid1.Cells(90, Kol).Value) + CDec(IGrid1.Cells(91, Kol).Value) + _
              CDec(IGrid1.Cells(92, Kol).Value) + CDec(IGrid1.Cells(93, Kol).Value) + CDec(IGrid1.Cells(94, Kol).Value) + _
              CDec(IGrid1.Cells(95, Kol).Value) + CDec(IGrid1.Cells(96, Kol).Value) + CDec(IGrid1.Cells(97, Kol).Value) + _
              CDec(IGrid1.Cells(98, Kol).Value) + CDec(IGrid1.Cells(99, Kol).Value)

290:        IGrid1.Cells(117, Kol).Value = CDec(IGrid1.Cells(102, Kol).Value) + CDec(IGrid1.Cells(103, Kol).Value) + _
            CDec(IGrid1.Cells(104, Kol).Value) + CDec(IGrid1.Cells(105, Kol).Value) + CDec(IGrid1.Cells(106, Kol).Value) + _
            CDec(IGrid1.Cells(107, Kol).Value) + CDec(IGrid1.Cells(108, Kol).Value) + CDec(IGrid1.Cells(109, Kol).Value) + _
            CDec(IGrid1.Cells(110, Kol).Value) + CDec(IGrid1.Cells(111, Kol).Value) + CDec(IGrid1.Cells(112, Kol).Value) + _
            CDec(IGrid1.Cells(113, Kol).Value) + CDec(IGrid1.Cells(114, Kol).Value) + CDec(IGrid1.Cells(115, Kol).Value) + _
            CDec(IGrid1.Cells(116, Kol).Value)

300:        IGrid1.Cells(118, Kol).Value = CDec(IGrid1.Cells(80, Kol).Value) + CDec(IGrid1.Cells(85, Kol).Value) + _
            CDec(IGrid1.Cells(100, Kol).Value) + CDec(IGrid1.Cells(117, Kol).Value)

310:    Next Kurs


320:    Label3.Text = "Periodā beigās   aktīvu-pasīvu starpība: " & ((CDec(IGrid1.Cells(66, "B").Value) - CDec(IGrid1.Cells(118, "B").Value)).ToString("0.00")) & Chr(13) & Chr(10)
330:    Label3.Text = Label3.Text & "Periodā sākumā aktīvu-pasīvu starpība: " & ((CDec(IGrid1.Cells(66, "S").Value) - CDec(IGrid1.Cells(118, "S").Value)).ToString("0.00"))

350:    Me.Cursor = Windows.Forms.Cursors.Default

9000:
        ' Label3 was written just before this point. It has two lines joined by CR and LF: row 66
        ' minus row 118 for column B, then the same for column S, each formatted with two
        ' decimals. With 1000 in row 66 B and 990 in row 118 B, the first line ends in 10.00. A
        ' balanced sheet shows 0.00 on both lines.
        Exit Sub


' If an error stops the recalculation, some totals may already be updated while others and Label3
' still show earlier values. The cursor is reset here because the wait cursor was set at the
' start.
ErrorHandler:
9020:   Me.Cursor = Windows.Forms.Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub iGrid1_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()


    End Sub



    ''' <summary>
    ''' Keeps the range ordered by pulling DateTimePicker1 down whenever the end date is moved
    ''' before the start. That assignment raises DateTimePicker1_ValueChanged, so DateTimePicker4
    ''' moves to the day before the new start as well.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        If Date.Compare(DateTimePicker2.Value, DateTimePicker1.Value) < 0 Then
            DateTimePicker1.Value = DateTimePicker2.Value
        End If
    End Sub
    ''' <summary>
    ''' Pushes DateTimePicker2 up when the start passes the end. The assignment to DateTimePicker2
    ''' raises its own handler, but that handler finds the two equal and does nothing further.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If Date.Compare(DateTimePicker1.Value, DateTimePicker2.Value) > 0 Then
            DateTimePicker2.Value = DateTimePicker1.Value
        End If
        ' This runs on every change of DateTimePicker1, so the period-start column always ends on
        ' the day before the period-end column begins. For example, a start on the first day of a
        ' year gives an S end date on the last day of the year before.
        DateTimePicker4.Value = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value)
    End Sub


    ''' <summary>
    ''' Every committed edit recalculates all totals and Label3, including edits to the note column.
    ''' While Check2 is checked, each commit also rescales all numeric B and S cells again.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(ByVal sender As System.Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit

        Parekinat()

    End Sub

    ''' <summary>
    ''' Runs before an edited value is stored. Column indexes follow the Load order: 0 number, 1
    ''' caption, 2 note, 3 B, 4 S. Note-column text is stored unchanged.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(ByVal sender As System.Object, ByVal e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
        If e.ColIndex = 0 Or e.ColIndex = 1 Then Exit Sub
        If e.ColIndex = 3 Or e.ColIndex = 4 Then
            ' For B and S, any text IsNumeric rejects, including an empty entry or "abc", is
            ' stored as 0. This keeps the later CDec sums in Parekinat from failing. Numeric text
            ' is passed as a string to Apalot, and that function's result is stored.
            If Not IsNumeric(e.NewText) Then e.NewValue = 0
            If IsNumeric(e.NewText) Then e.NewValue = Zalktis_Citi.Dažādi.Apalot(e.NewText)
        End If

    End Sub

    ''' <summary>
    ''' Refusing the edit request makes the number and caption columns read-only. The note column
    ''' and B and S stay editable. That includes total rows, whose B and S values Parekinat
    ''' overwrites as soon as the edit is committed.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        If e.ColIndex = 0 Or e.ColIndex = 1 Or e.ColIndex = 6 Then e.DoDefault = False


    End Sub

    ''' <summary>
    ''' Creates a new preview form and runs the arpar02v1 report. Run comes before the Document is
    ''' assigned, so the viewer receives the finished pages. ParaditF then displays the preview
    ''' form. Nothing from this form's grid is passed to the report here.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
10:
        On Error GoTo ErrorHandler

100:    Dim frmP As New frmpirmsdruka
110:    Dim ards As New arpar02v1
120:    ards.Run()
130:    frmP.Viewer1.Document = ards.Document
150:    Zalktis_Citi.Dažādi.ParaditF(frmP)


9000:   Exit Sub

' Print errors are reported through Kluda with the Erl label of the failing step and then cleared,
' so the click handler returns normally.
ErrorHandler:
9010:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl, Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Same flow as ToolStripButton1_Click, but runs the arpar02v1_atsifr report class.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
10:
        On Error GoTo ErrorHandler

100:    Dim frmP As New frmpirmsdruka
110:    Dim ards As New arpar02v1_atsifr
120:    ards.Run()
130:    frmP.Viewer1.Document = ards.Document
150:    Zalktis_Citi.Dažādi.ParaditF(frmP)


9000:   Exit Sub

' Here Erl and Err.Number are passed as strings, unlike in the other handlers. Otherwise the
' report and clearing steps are the same.
ErrorHandler:
9010:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

End Class
