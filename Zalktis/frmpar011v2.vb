' Shows a two-column financial report grid and fills it: column "5" covers the picked date range,
' and column "6" covers the same range moved back one year. Load builds 38 keyed rows with zero
' values, so it must run before any other handler. Command1_Click then fetches each detail row
' through Atskrindsumma and calls Parekinat, which derives the group, subtotal and result rows
' from those detail cells. Hand edits in the value columns are normalised before commit and
' trigger the same recalculation. The two toolbar buttons run report objects and show them in a
' preview form.
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' The form keeps no fields of its own, and all report state lives in IGrid1 cells. Cells are
''' addressed by row key ("1", "1a" … "19") and column key ("1", "2", "5", "6"), so renaming a key
''' in Load breaks every lookup that uses it.
''' </summary>
Friend Class frmpar011v2

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The form becomes a child of the default frmMain instance. Load depends on this, because
        ' it sizes the form from ParentForm, which for an MDI child returns this parent.
        Me.MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
    End Sub

    ''' <summary>
    ''' Fills both value columns from the data source, then recalculates the derived rows. Pass 5
    ''' uses the picker dates as chosen. Pass 6 shifts both dates back one year; a leap-day end
    ''' becomes the 28th of February under DateAdd. Check1 ends the range one day earlier, and
    ''' Check2 switches to whole-number display with values scaled through Apalot at the hundreds
    ''' level. The second Atskrindsumma argument rises in steps of ten in grid row order. The codes
    ''' that would fall on rows 1, 5, 6, 7, 9, 10, 11, 13, 14, 16 and 19 are never requested,
    ''' because Parekinat computes those rows.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

10:     On Error GoTo Err_Renamed

        ' Both dates are reassigned from the pickers at the start of each column pass. The Check1
        ' one-day shift therefore applies once per pass and never accumulates across the two
        ' columns.
        Dim Nogāja, Līdzgāja As Date

50:     Nogāja = DateTimePicker1.Value
70:     Līdzgāja = DateTimePicker2.Value
80:     Me.Cursor = Cursors.WaitCursor

310:    If Check2.Checked = False Then
320:        IGrid1.Cols("5").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:        IGrid1.Cols("6").CellStyle.FormatString = "{0:0.00;-0.00;-}"
        Else
350:        IGrid1.Cols("5").CellStyle.FormatString = "{0:0;-0;-}"
360:        IGrid1.Cols("6").CellStyle.FormatString = "{0:0;-0;-}"
        End If


390:    For viens = 5 To 6
            'Pārskata perioda beigās
400:        If viens = 5 Then
410:            Nogāja = DateTimePicker1.Value
420:            Līdzgāja = DateTimePicker2.Value
            End If

            'Iepriekšējā pārskata perioda beigās
440:        If viens = 6 Then Nogāja = DateAdd(DateInterval.Year, -1, DateTimePicker1.Value) : Līdzgāja = DateAdd(DateInterval.Year, -1, DateTimePicker2.Value)

450:        If Check1.CheckState = CheckState.Checked Then Līdzgāja = DateAdd(DateInterval.Day, -1, Līdzgāja)

460:        If Check2.Checked = False Then
500:            IGrid1.Cells("1a", CStr(viens)).Value = Atskrindsumma(212, 20, Nogāja, Līdzgāja)
501:            IGrid1.Cells("1b", CStr(viens)).Value = Atskrindsumma(212, 30, Nogāja, Līdzgāja)

510:            IGrid1.Cells("2", CStr(viens)).Value = Atskrindsumma(212, 40, Nogāja, Līdzgāja)
520:            IGrid1.Cells("3", CStr(viens)).Value = Atskrindsumma(212, 50, Nogāja, Līdzgāja)
530:            IGrid1.Cells("4", CStr(viens)).Value = Atskrindsumma(212, 60, Nogāja, Līdzgāja)

550:            IGrid1.Cells("5a", CStr(viens)).Value = Atskrindsumma(212, 80, Nogāja, Līdzgāja)
560:            IGrid1.Cells("5b", CStr(viens)).Value = Atskrindsumma(212, 90, Nogāja, Līdzgāja)

570:            IGrid1.Cells("6a", CStr(viens)).Value = Atskrindsumma(212, 110, Nogāja, Līdzgāja)
580:            IGrid1.Cells("6b", CStr(viens)).Value = Atskrindsumma(212, 120, Nogāja, Līdzgāja)
590:            IGrid1.Cells("6c", CStr(viens)).Value = Atskrindsumma(212, 130, Nogāja, Līdzgāja)
600:            IGrid1.Cells("6d", CStr(viens)).Value = Atskrindsumma(212, 140, Nogāja, Līdzgāja)

610:            IGrid1.Cells("7a", CStr(viens)).Value = Atskrindsumma(212, 160, Nogāja, Līdzgāja)
620:            IGrid1.Cells("7b", CStr(viens)).Value = Atskrindsumma(212, 170, Nogāja, Līdzgāja)

630:            IGrid1.Cells("8", CStr(viens)).Value = Atskrindsumma(212, 180, Nogāja, Līdzgāja)

640:            IGrid1.Cells("9a", CStr(viens)).Value = Atskrindsumma(212, 200, Nogāja, Līdzgāja)
641:            IGrid1.Cells("9b", CStr(viens)).Value = Atskrindsumma(212, 210, Nogāja, Līdzgāja)
642:            IGrid1.Cells("9c", CStr(viens)).Value = Atskrindsumma(212, 220, Nogāja, Līdzgāja)

643:            IGrid1.Cells("10a", CStr(viens)).Value = Atskrindsumma(212, 240, Nogāja, Līdzgāja)
644:            IGrid1.Cells("10b", CStr(viens)).Value = Atskrindsumma(212, 250, Nogāja, Līdzgāja)

645:            IGrid1.Cells("11a", CStr(viens)).Value = Atskrindsumma(212, 270, Nogāja, Līdzgāja)
646:            IGrid1.Cells("11b", CStr(viens)).Value = Atskrindsumma(212, 280, Nogāja, Līdzgāja)

647:            IGrid1.Cells("12", CStr(viens)).Value = Atskrindsumma(212, 290, Nogāja, Līdzgāja)

648:            IGrid1.Cells("13a", CStr(viens)).Value = Atskrindsumma(212, 310, Nogāja, Līdzgāja)
649:            IGrid1.Cells("13b", CStr(viens)).Value = Atskrindsumma(212, 320, Nogāja, Līdzgāja)

650:            IGrid1.Cells("15", CStr(viens)).Value = Atskrindsumma(212, 340, Nogāja, Līdzgāja)
651:            IGrid1.Cells("17", CStr(viens)).Value = Atskrindsumma(212, 360, Nogāja, Līdzgāja)
652:            IGrid1.Cells("18", CStr(viens)).Value = Atskrindsumma(212, 370, Nogāja, Līdzgāja)

            Else

700:            IGrid1.Cells("1a", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 20, Nogāja, Līdzgāja))
701:            IGrid1.Cells("1b", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 30, Nogāja, Līdzgāja))

710:            IGrid1.Cells("2", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 40, Nogāja, Līdzgāja))
720:            IGrid1.Cells("3", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 50, Nogāja, Līdzgāja))
730:            IGrid1.Cells("4", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 60, Nogāja, Līdzgāja))

740:            IGrid1.Cells("5a", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 80, Nogāja, Līdzgāja))
750:            IGrid1.Cells("5b", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 90, Nogāja, Līdzgāja))

751:            IGrid1.Cells("6a", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 110, Nogāja, Līdzgāja))
760:            IGrid1.Cells("6b", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 120, Nogāja, Līdzgāja))
770:            IGrid1.Cells("6c", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 130, Nogāja, Līdzgāja))
780:            IGrid1.Cells("6d", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 140, Nogāja, Līdzgāja))

790:            IGrid1.Cells("7a", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 160, Nogāja, Līdzgāja))
800:            IGrid1.Cells("7b", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 170, Nogāja, Līdzgāja))

810:            IGrid1.Cells("8", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 180, Nogāja, Līdzgāja))

820:            IGrid1.Cells("9a", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 200, Nogāja, Līdzgāja))
                ''pievienots tāpēc, ka netiek rādīti apvienoja rindiņu vērtības
822:            IGrid1.Cells("9b", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 210, Nogāja, Līdzgāja))
823:            IGrid1.Cells("9c", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 220, Nogāja, Līdzgāja))


830:            IGrid1.Cells("10a", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 240, Nogāja, Līdzgāja))
831:            IGrid1.Cells("10b", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 250, Nogāja, Līdzgāja))

840:            IGrid1.Cells("11a", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 270, Nogāja, Līdzgāja))
841:            IGrid1.Cells("11b", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 280, Nogāja, Līdzgāja))

842:            IGrid1.Cells("12", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 290, Nogāja, Līdzgāja))

843:            IGrid1.Cells("13a", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 310, Nogāja, Līdzgāja))
844:            IGrid1.Cells("13b", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 320, Nogāja, Līdzgāja))

845:            IGrid1.Cells("15", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 340, Nogāja, Līdzgāja))
846:            IGrid1.Cells("17", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 360, Nogāja, Līdzgāja))
847:            IGrid1.Cells("18", CStr(viens)).Value = 100 * Apalot(0.01D * Atskrindsumma(212, 370, Nogāja, Līdzgāja))

            End If

870:
        Next viens

        'aprēķinam summas
910:    Parekinat()

8000:
        ' Reached only when every fetch and Parekinat have run without an unhandled error. This
        ' restores the cursor set to waiting at the start.
        Me.Cursor = Cursors.Default
9000:
        ' Leaves before the handler label, so a successful run neither reports an error nor clears
        ' Err.
        Exit Sub

' Any runtime error in the fetch loop jumps here. Cells already written keep their new values,
' while the rest keep their old ones, and Parekinat is not called. The derived rows can therefore
' disagree with the detail rows until the next successful run.
Err_Renamed:
9020:
        ' The error can occur while the wait cursor is showing, so the cursor is reset before the
        ' message is shown.
        Me.Cursor = Cursors.Default
9030:
        ' Erl() returns the numeric line label where the error happened, which is why the
        ' routine's statements carry numeric labels. Without them, Erl would report zero.
        Kluda(Me.Name, "Sub Command1_Click", Erl(), Err.Number, Err.Source, Err.Description) '
9040:
        ' Clears the error so it does not leak into code that runs after this handler returns.
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: columns "1" (number), "2" (label), "5" and "6" (values),
    ''' then 38 rows. Each row's Key is set before its cells are addressed by that key. Every value
    ''' cell starts at 0D, so Parekinat's CDec calls find a Decimal even before any data is fetched.
    ''' Rows "14" and "19" get a bold label. DateTimePicker2 is set to now before DateTimePicker1 is
    ''' set to the first of January. As a result the start never exceeds the end when its
    ''' ValueChanged handler runs, so neither picker is clamped.
    ''' </summary>
    Private Sub frmpar011v2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

10:     On Error GoTo Err_Renamed

120:    If Me.WindowState = FormWindowState.Normal Then
            ' Fills most of the parent's area when the form opens in the normal state. If
            ' ParentForm were Nothing here, the error would jump to the handler and skip all of
            ' the grid setup below.
            Me.SetBounds(0, 0, Me.ParentForm.Width - 100, Me.ParentForm.Height - 100)
        End If

130:    IGrid1.Rows.Clear()
140:    IGrid1.Cols.Clear()
150:    IGrid1.Cols.Add("1", "N")
160:    IGrid1.Cols.Add("2", "Rādītāja nosaukums")
190:    IGrid1.Cols.Add("5", "Pārskata perioda" & vbCrLf & "beigās")
200:    IGrid1.Cols.Add("6", "Iepriekšējā pārskata" & vbCrLf & "perioda beigās")
201:    IGrid1.Header.Cells(0, "5").TextAlign = iGContentAlignment.MiddleCenter
202:    IGrid1.Header.Cells(0, "6").TextAlign = iGContentAlignment.MiddleCenter

210:    IGrid1.Header.AllowPress = False
220:    IGrid1.SelectionMode = CType(1, iGSelectionMode)
230:    IGrid1.RowMode = False
240:    IGrid1.Header.AutoHeight()
250:    IGrid1.ReadOnly = False

270:    IGrid1.Cols("1").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
300:    IGrid1.Cols("5").CellStyle.TextAlign = iGContentAlignment.MiddleRight
310:    IGrid1.Cols("6").CellStyle.TextAlign = iGContentAlignment.MiddleRight
320:    IGrid1.Cols("5").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:    IGrid1.Cols("6").CellStyle.FormatString = "{0:0.00;-0.00;-}"
340:    IGrid1.Rows.Count = 38


349:    IGrid1.Rows(0).Key = "1"
350:    IGrid1.Cells("1", "1").Value = "1"
360:    IGrid1.Cells("1", "2").Value = "Neto apgrozījums"
380:    IGrid1.Cells("1", "5").Value = 0D
390:    IGrid1.Cells("1", "6").Value = 0D

391:    IGrid1.Rows(1).Key = "1a"
392:    IGrid1.Cells("1a", "1").Value = " "
393:    IGrid1.Cells("1a", "2").Value = "a) no lauksaimnieciskās darbības"
394:    IGrid1.Cells("1a", "5").Value = 0D
395:    IGrid1.Cells("1a", "6").Value = 0D

396:    IGrid1.Rows(2).Key = "1b"
397:    IGrid1.Cells("1b", "1").Value = " "
398:    IGrid1.Cells("1b", "2").Value = "b) no citiem pamatdarbības veidiem"
399:    IGrid1.Cells("1b", "5").Value = 0D
400:    IGrid1.Cells("1b", "6").Value = 0D

401:    IGrid1.Rows(3).Key = "2"
410:    IGrid1.Cells("2", "1").Value = "2"
420:    IGrid1.Cells("2", "2").Value = "Gatavās produkcijas un nepabeigto ražojumu krājumu izmaiņas"
440:    IGrid1.Cells("2", "5").Value = 0D
450:    IGrid1.Cells("2", "6").Value = 0D

460:    IGrid1.Rows(4).Key = "3"
470:    IGrid1.Cells("3", "1").Value = "3"
480:    IGrid1.Cells("3", "2").Value = "Uz pašu ilgtermiņa ieguldījumiem attiecinātās (kapitalizētās) izmaksas"
510:    IGrid1.Cells("3", "5").Value = 0D
520:    IGrid1.Cells("3", "6").Value = 0D

540:    IGrid1.Rows(5).Key = "4"
550:    IGrid1.Cells("4", "1").Value = "4"
560:    IGrid1.Cells("4", "2").Value = "Pārējie saimnieciskās darbības ieņēmumi"
580:    IGrid1.Cells("4", "5").Value = 0D
590:    IGrid1.Cells("4", "6").Value = 0D

599:    IGrid1.Rows(6).Key = "5"
600:    IGrid1.Cells("5", "1").Value = "5"
610:    IGrid1.Cells("5", "2").Value = "Materiālu izmaksas:"
620:    IGrid1.Cells("5", "5").Value = 0D
630:    IGrid1.Cells("5", "6").Value = 0D

639:    IGrid1.Rows(7).Key = "5a"
640:    IGrid1.Cells("5a", "1").Value = " "
650:    IGrid1.Cells("5a", "2").Value = "a) izejvielu un palīgmateriālu izmaksas"
670:    IGrid1.Cells("5a", "5").Value = 0D
680:    IGrid1.Cells("5a", "6").Value = 0D

699:    IGrid1.Rows(8).Key = "5b"
690:    IGrid1.Cells("5b", "1").Value = " "
700:    IGrid1.Cells("5b", "2").Value = "b) pārējās ārējās izmaksas"
720:    IGrid1.Cells("5b", "5").Value = 0D
730:    IGrid1.Cells("5b", "6").Value = 0D

740:    IGrid1.Rows(9).Key = "6"
750:    IGrid1.Cells("6", "1").Value = "6"
760:    IGrid1.Cells("6", "2").Value = "Personāla izmaksas:"
780:    IGrid1.Cells("6", "5").Value = 0D
790:    IGrid1.Cells("6", "6").Value = 0D

799:    IGrid1.Rows(10).Key = "6a"
800:    IGrid1.Cells("6a", "1").Value = " "
810:    IGrid1.Cells("6a", "2").Value = "a) atlīdzība par darbu"
830:    IGrid1.Cells("6a", "5").Value = 0D
840:    IGrid1.Cells("6a", "6").Value = 0D

850:    IGrid1.Rows(11).Key = "6b"
860:    IGrid1.Cells("6b", "1").Value = " "
870:    IGrid1.Cells("6b", "2").Value = "b) pensijas no sabiedrības līdzekļiem"
890:    IGrid1.Cells("6b", "5").Value = 0D
900:    IGrid1.Cells("6b", "6").Value = 0D

910:    IGrid1.Rows(12).Key = "6c"
920:    IGrid1.Cells("6c", "1").Value = " "
930:    IGrid1.Cells("6c", "2").Value = "c) valsts sociālās apdrošināšanas obligātās iemaksas"
950:    IGrid1.Cells("6c", "5").Value = 0D
960:    IGrid1.Cells("6c", "6").Value = 0D

969:    IGrid1.Rows(13).Key = "6d"
970:    IGrid1.Cells("6d", "1").Value = " "
980:    IGrid1.Cells("6d", "2").Value = "d) pārējās sociālās nodrošināšanas izmaksas"
1000:   IGrid1.Cells("6d", "5").Value = 0D
1010:   IGrid1.Cells("6d", "6").Value = 0D

1020:   IGrid1.Rows(14).Key = "7"
1030:   IGrid1.Cells("7", "1").Value = "7"
1040:   IGrid1.Cells("7", "2").Value = "Vērtības samazinājuma korekcijas:"
1070:   IGrid1.Cells("7", "5").Value = 0D
1080:   IGrid1.Cells("7", "6").Value = 0D

1090:   IGrid1.Rows(15).Key = "7a"
1100:   IGrid1.Cells("7a", "1").Value = " "
1110:   IGrid1.Cells("7a", "2").Value = "a) pamatlīdzekļu un nemateriālo ieguldījumu vērtības samazinājuma korekcijas"
1130:   IGrid1.Cells("7a", "5").Value = 0D
1140:   IGrid1.Cells("7a", "6").Value = 0D

1149:   IGrid1.Rows(16).Key = "7b"
1150:   IGrid1.Cells("7b", "1").Value = " "
1160:   IGrid1.Cells("7b", "2").Value = "b) apgrozāmo līdzekļu vērtības samazin. korekcijas, ja tās pārsniedz ....."
1180:   IGrid1.Cells("7b", "5").Value = 0D
1190:   IGrid1.Cells("7b", "6").Value = 0D

1200:   IGrid1.Rows(17).Key = "8"
1210:   IGrid1.Cells("8", "1").Value = "8"
1220:   IGrid1.Cells("8", "2").Value = "Pārējās saimnieciskās darbības izmaksas"
1250:   IGrid1.Cells("8", "5").Value = 0D
1260:   IGrid1.Cells("8", "6").Value = 0D

1270:   IGrid1.Rows(18).Key = "9"
1280:   IGrid1.Cells("9", "1").Value = "9"
1290:   IGrid1.Cells("9", "2").Value = "Ieņēmumi no līdzdalības:"
1310:   IGrid1.Cells("9", "5").Value = 0D
1320:   IGrid1.Cells("9", "6").Value = 0D

1321:   IGrid1.Rows(19).Key = "9a"
1322:   IGrid1.Cells("9a", "1").Value = " "
1323:   IGrid1.Cells("9a", "2").Value = "a) radniecīgo sabiedrību kapitālā"
1324:   IGrid1.Cells("9a", "5").Value = 0D
1325:   IGrid1.Cells("9a", "6").Value = 0D

1326:   IGrid1.Rows(20).Key = "9b"
1327:   IGrid1.Cells("9b", "1").Value = " "
1328:   IGrid1.Cells("9b", "2").Value = "b) asociēto sabiedrību kapitālā"
1329:   IGrid1.Cells("9b", "5").Value = 0D
1330:   IGrid1.Cells("9b", "6").Value = 0D

1331:   IGrid1.Rows(21).Key = "9c"
1332:   IGrid1.Cells("9c", "1").Value = " "
1333:   IGrid1.Cells("9c", "2").Value = "c) citu sabiedrību kapitālā"
1334:   IGrid1.Cells("9c", "5").Value = 0D
1335:   IGrid1.Cells("9c", "6").Value = 0D

1400:   IGrid1.Rows(22).Key = "10"
1410:   IGrid1.Cells("10", "1").Value = "10"
1420:   IGrid1.Cells("10", "2").Value = "Ieņēmumi no pār.vērtspapīriem un aizdevumiem, kas veidojuši ilgtermiņa ieguldījumus:"
1440:   IGrid1.Cells("10", "5").Value = 0D
1450:   IGrid1.Cells("10", "6").Value = 0D

1451:   IGrid1.Rows(23).Key = "10a"
1452:   IGrid1.Cells("10a", "1").Value = " "
1453:   IGrid1.Cells("10a", "2").Value = "a) radniecīgajām sabiedrībām"
1454:   IGrid1.Cells("10a", "5").Value = 0D
1455:   IGrid1.Cells("10a", "6").Value = 0D

1456:   IGrid1.Rows(24).Key = "10b"
1457:   IGrid1.Cells("10b", "1").Value = " "
1458:   IGrid1.Cells("10b", "2").Value = "b) no asociētajām sabiedrībām un citām sabiedrībām, ka arī no vērtspap. un citiem ilgt. debitoriem"
1459:   IGrid1.Cells("10b", "5").Value = 0D
1460:   IGrid1.Cells("10b", "6").Value = 0D

1461:   IGrid1.Rows(25).Key = "11"
1470:   IGrid1.Cells("11", "1").Value = "11"
1480:   IGrid1.Cells("11", "2").Value = "Pārējie procentu ieņēmumi un tamlīdzīgi ieņēmumi:"
1510:   IGrid1.Cells("11", "5").Value = 0D
1520:   IGrid1.Cells("11", "6").Value = 0D

1522:   IGrid1.Rows(26).Key = "11a"
1523:   IGrid1.Cells("11a", "1").Value = " "
1524:   IGrid1.Cells("11a", "2").Value = "a) radniecīgajām sabiedrībām"
1525:   IGrid1.Cells("11a", "5").Value = 0D
1526:   IGrid1.Cells("11a", "6").Value = 0D

1527:   IGrid1.Rows(27).Key = "11b"
1528:   IGrid1.Cells("11b", "1").Value = " "
1529:   IGrid1.Cells("11b", "2").Value = "b) citām personām"
1530:   IGrid1.Cells("11b", "5").Value = 0D
1531:   IGrid1.Cells("11b", "6").Value = 0D

1532:   IGrid1.Rows(28).Key = "12"
1540:   IGrid1.Cells("12", "1").Value = "12"
1550:   IGrid1.Cells("12", "2").Value = "Ilgtermiņa un īsterm.finanšu ieguldījumu vērtības samazin.korekcijas"
1560:   IGrid1.Cells("12", "5").Value = 0D
1570:   IGrid1.Cells("12", "6").Value = 0D

1580:   IGrid1.Rows(29).Key = "13"
1590:   IGrid1.Cells("13", "1").Value = "13"
1600:   IGrid1.Cells("13", "2").Value = "Procentu maksājumi un tamlīdzīgas izmaksas"
1610:   IGrid1.Cells("13", "5").Value = 0D
1620:   IGrid1.Cells("13", "6").Value = 0D

1622:   IGrid1.Rows(30).Key = "13a"
1623:   IGrid1.Cells("13a", "1").Value = " "
1624:   IGrid1.Cells("13a", "2").Value = "a) radniecīgajām sabiedrībām"
1625:   IGrid1.Cells("13a", "5").Value = 0D
1626:   IGrid1.Cells("13a", "6").Value = 0D

1627:   IGrid1.Rows(31).Key = "13b"
1628:   IGrid1.Cells("13b", "1").Value = " "
1629:   IGrid1.Cells("13b", "2").Value = "b) citām personām"
1630:   IGrid1.Cells("13b", "5").Value = 0D
1631:   IGrid1.Cells("13b", "6").Value = 0D

1632:   IGrid1.Rows(32).Key = "14"
1640:   IGrid1.Cells("14", "1").Value = "14"
1650:   IGrid1.Cells("14", "2").Value = "Peļņa vai zaudējumi pirms uzņēmumu ienākuma nodokļa"
1660:   IGrid1.Cells("14", "5").Value = 0D
1670:   IGrid1.Cells("14", "6").Value = 0D
1671:   IGrid1.Cells("14", "2").Font = New Font(IGrid1.Font, FontStyle.Bold)

1680:   IGrid1.Rows(33).Key = "15"
1690:   IGrid1.Cells("15", "1").Value = "15"
1700:   IGrid1.Cells("15", "2").Value = "Uzņēmumu ienākuma nodoklis par pārskata gadu"
1710:   IGrid1.Cells("15", "5").Value = 0D
1720:   IGrid1.Cells("15", "6").Value = 0D


1730:   IGrid1.Rows(34).Key = "16"
1740:   IGrid1.Cells("16", "1").Value = "16"
1750:   IGrid1.Cells("16", "2").Value = "Peļņa vai zaudējumi pēc uzņēmumu ienākuma nodokļa aprēķināšanas"
1760:   IGrid1.Cells("16", "5").Value = 0D
1770:   IGrid1.Cells("16", "6").Value = 0D

1780:   IGrid1.Rows(35).Key = "17"
1790:   IGrid1.Cells("17", "1").Value = "17"
1800:   IGrid1.Cells("17", "2").Value = "Ieņēmumi vai izmaksas no atliktā nodokļa aktīvu vai saistību atlikumu izmaiņām"
1810:   IGrid1.Cells("17", "5").Value = 0D
1820:   IGrid1.Cells("17", "6").Value = 0D

1830:   IGrid1.Rows(36).Key = "18"
1840:   IGrid1.Cells("18", "1").Value = "18"
1850:   IGrid1.Cells("18", "2").Value = "Ārkārtas dividendes"
1860:   IGrid1.Cells("18", "5").Value = 0D
1870:   IGrid1.Cells("18", "6").Value = 0D

1930:   IGrid1.Rows(37).Key = "19"
1940:   IGrid1.Cells("19", "1").Value = "19"
1950:   IGrid1.Cells("19", "2").Value = "Pārskata gada peļņa vai zaudējumi"
1960:   IGrid1.Cells("19", "5").Value = 0D
1970:   IGrid1.Cells("19", "6").Value = 0D
1980:   IGrid1.Cells("19", "2").Font = New Font(IGrid1.Font, FontStyle.Bold)


5530:   DateTimePicker2.Value = DateTime.Now
5540:   DateTimePicker1.Value = New Date(Now.Year, 1, 1)

5560:   IGrid1.Cols("1").AutoWidth()
5570:   IGrid1.Cols("2").AutoWidth()
5590:   IGrid1.Cols("5").AutoWidth()
5600:   IGrid1.Cols("6").AutoWidth()
5610:   IGrid1.Rows.AutoHeight()

9560:   Exit Sub
' On any error during setup, control ends up here and the remaining columns, rows and picker
' defaults are not set. Err is not cleared before the routine ends.
Err_Renamed:
9580:   Me.Cursor = Cursors.Default
9590:   Kluda(Me.Name, "Sub frmpar01_Load", Erl(), Err.Number, Err.Source, Err.Description) '


    End Sub

    ''' <summary>
    ''' Recalculates the derived rows for each value column, using only values already in the grid.
    ''' Groups come first: 1 = 1a+1b, 5 = 5a+5b, 6 = 6a…6d, 7, 9, 10, 11 and 13 likewise. Then row
    ''' 14 is the plain sum of rows 1 to 13, 16 = 14+15, and 19 = 16+17+18, so the order of these
    ''' statements matters. Expense rows lower the result only if their values already carry a minus
    ''' sign. For example, 1=1000, 5=-400, 6=-300 and all others 0 give 14=300; then 15=-60 gives
    ''' 16=240 and 19=240.
    ''' </summary>
    Private Sub Parekinat()

        'Peļņas vai zaudējumu aprēķins par pēdējiem 2m un pirmreizējo rev.vērt. 'par pēdējo periodu
        'Summa par gadu
10:     On Error GoTo Err_Renamed

130:    For viens = 5 To 6

            'Summa par gadu
140:        IGrid1.Cells("1", CStr(viens)).Value = CDec(IGrid1.Cells("1a", CStr(viens)).Value) + CDec(IGrid1.Cells("1b", CStr(viens)).Value)
141:        IGrid1.Cells("5", CStr(viens)).Value = CDec(IGrid1.Cells("5a", CStr(viens)).Value) + CDec(IGrid1.Cells("5b", CStr(viens)).Value)
150:        IGrid1.Cells("6", CStr(viens)).Value = CDec(IGrid1.Cells("6a", CStr(viens)).Value) + CDec(IGrid1.Cells("6b", CStr(viens)).Value) + CDec(IGrid1.Cells("6c", CStr(viens)).Value) + CDec(IGrid1.Cells("6d", CStr(viens)).Value)
160:        IGrid1.Cells("7", CStr(viens)).Value = CDec(IGrid1.Cells("7a", CStr(viens)).Value) + CDec(IGrid1.Cells("7b", CStr(viens)).Value)
161:        IGrid1.Cells("9", CStr(viens)).Value = CDec(IGrid1.Cells("9a", CStr(viens)).Value) + CDec(IGrid1.Cells("9b", CStr(viens)).Value) + CDec(IGrid1.Cells("9c", CStr(viens)).Value)
162:        IGrid1.Cells("10", CStr(viens)).Value = CDec(IGrid1.Cells("10a", CStr(viens)).Value) + CDec(IGrid1.Cells("10b", CStr(viens)).Value)
163:        IGrid1.Cells("11", CStr(viens)).Value = CDec(IGrid1.Cells("11a", CStr(viens)).Value) + CDec(IGrid1.Cells("11b", CStr(viens)).Value)
164:        IGrid1.Cells("13", CStr(viens)).Value = CDec(IGrid1.Cells("13a", CStr(viens)).Value) + CDec(IGrid1.Cells("13b", CStr(viens)).Value)

170:        IGrid1.Cells("14", CStr(viens)).Value = CDec(IGrid1.Cells("1", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("2", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("3", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("4", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("5", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("6", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("7", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("8", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("9", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("10", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("11", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("12", CStr(viens)).Value) +
                                              CDec(IGrid1.Cells("13", CStr(viens)).Value)

180:        IGrid1.Cells("16", CStr(viens)).Value = CDec(IGrid1.Cells("14", CStr(viens)).Value) + CDec(IGrid1.Cells("15", CStr(viens)).Value)

190:        IGrid1.Cells("19", CStr(viens)).Value = CDec(IGrid1.Cells("16", CStr(viens)).Value) + CDec(IGrid1.Cells("17", CStr(viens)).Value) + CDec(IGrid1.Cells("18", CStr(viens)).Value)
580:
        Next viens

9000:   Exit Sub
' A cell that CDec cannot convert stops the recalculation here, leaving later derived rows
' unchanged. The cursor is reset because Command1_Click calls this while the wait cursor shows,
' and it then carries on normally since the error is handled here.
Err_Renamed:
9020:   Me.Cursor = Cursors.Default
9030:   Kluda(Me.Name, "Sub Parekinat", Erl(), Err.Number, Err.Source, Err.Description) '
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Keeps the start date no later than the end date by pushing the end forward. For example,
    ''' moving the start past the end makes both dates equal.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If DateTimePicker1.Value > DateTimePicker2.Value Then
            ' This assignment raises DateTimePicker2's ValueChanged, but the dates are now equal,
            ' so its condition is false and the two handlers do not loop.
            DateTimePicker2.Value = DateTimePicker1.Value
        End If
    End Sub

    ''' <summary>
    ''' The mirror rule: moving the end before the start pulls the start back to the same value.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles DateTimePicker2.ValueChanged
        If DateTimePicker2.Value < DateTimePicker1.Value Then
            DateTimePicker1.Value = DateTimePicker2.Value
        End If
    End Sub

    ''' <summary>
    ''' Runs after every committed edit so the derived rows reflect the typed value. Any hand edit
    ''' to a derived row, such as "14", is overwritten at once by the recalculation, since only
    ''' columns "1" and "2" are locked.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Parekinat()
    End Sub

    ''' <summary>
    ''' Normalises text typed into the value columns before the grid stores it. Columns "1" and "2"
    ''' are skipped here, and RequestEdit already prevents editing them.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
        ' Ar Key vērtību = 1,2 ir apslēgti pirmie divi stabiņi
        If IGrid1.Cols(e.ColIndex).Key = "1" Or IGrid1.Cols(e.ColIndex).Key = "2" Then
        Else
            If IGrid1.Cols(e.ColIndex).Key = "5" Or IGrid1.Cols(e.ColIndex).Key = "6" Then
                ' Text that is not numeric, including empty text, is committed as 0 rather than
                ' rejected, so Parekinat's CDec calls keep working after the edit.
                If Not IsNumeric(e.NewText) Then
                    e.NewValue = 0
                End If
                ' Numeric text is converted with CDec, so it follows the same culture rules as
                ' IsNumeric above, and the result is passed through Apalot before being stored.
                If IsNumeric(e.NewText) Then
                    e.NewValue = Apalot(CDec(e.NewText))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels the default editor for the number and label columns, which leaves only the value
    ''' columns editable.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        If IGrid1.Cols(e.ColIndex).Key = "1" Or IGrid1.Cols(e.ColIndex).Key = "2" Then : e.DoDefault = False : End If
    End Sub


    ''' <summary>
    ''' Builds a preview form and a new arpar011v2 report. Run is called before Document is read, so
    ''' the viewer receives the finished output, and ParaditF then shows the preview form. No grid
    ''' values or dates are handed to the report object in this handler.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
10:     On Error GoTo Err_Renamed

100:    Dim pau As New frmpirmsdruka()

110:    Dim lemums As arpar011v2 = New arpar011v2

120:    lemums.Run()

130:    pau.Viewer1.Document = lemums.Document


150:    ParaditF(pau)

9000:   Exit Sub
' Any error while building or running the report is reported with its line label and cleared, and
' no preview is shown.
Err_Renamed:
9010:   Kluda(Me.Name, "ToolStripButton1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Follows the same steps as ToolStripButton1_Click but uses the arpar011v2_atsifr report
    ''' object instead.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
10:     On Error GoTo Err_Renamed

100:    Dim pau As New frmpirmsdruka()

110:    Dim lemums As arpar011v2_atsifr = New arpar011v2_atsifr

120:    lemums.Run()

130:    pau.Viewer1.Document = lemums.Document


150:    ParaditF(pau)

9000:   Exit Sub
' Reports and clears any error from creating, running or showing this report, and no preview
' appears.
Err_Renamed:
9010:   Kluda(Me.Name, "ToolStripButton2_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()

    End Sub
End Class
