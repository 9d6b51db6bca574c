' Shows a profit-and-loss style statement in an iGrid, with one row per statement line and two
' amount columns: key "5" holds the chosen date range and key "6" holds the same range one year
' earlier. The Load handler builds the fixed 28-row layout with every amount set to zero.
' Command1_Click fills the detail rows from Zalktis_DB.DatuIegūšana.Atskrindsumma and then calls
' Parekinat, which derives the subtotal and result rows from those detail rows. Manual edits in
' the amount columns are turned into rounded numbers before commit and run the same Parekinat pass
' afterwards, so the totals follow the detail rows after each database refresh and each committed
' edit. The two toolbar buttons each run a report and pass its document to a preview form.
Imports TenTec.Windows
Imports TenTec.Windows.iGridLib
Imports MESCIUS.ActiveReports

''' <summary>
''' Within this form, amounts live in IGrid1 cells addressed as Cells(rowKey, colKey). The row keys
''' set in Load and the column keys "5" and "6" must therefore match across every routine that reads
''' or writes them.
''' </summary>
Friend Class frmpar011
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Refreshes both amount columns for the range DateTimePicker1 to DateTimePicker2. Rows 5, 6,
    ''' 7, 14, 17 and 20 are never fetched here; Parekinat derives them once, after both columns are
    ''' filled. Check2 also picks the display format for those columns. Each format has three
    ''' sections (positive; negative; zero), so zero shows as "-". With two decimals, 1234.5 shows
    ''' as "1234.50" and -3 as "-3.00". The whole-number format shows 1234.5 rounded to no decimals.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10:     On Error GoTo ErrHandler
30:     Dim sakuma, beigu As DateTime
50:     sakuma = DateTimePicker1.Value
70:     beigu = DateTimePicker2.Value
80:     Cursor = Cursors.WaitCursor

310:    If Me.Check2.Checked = False Then
320:        IGrid1.Cols("5").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:        IGrid1.Cols("6").CellStyle.FormatString = "{0:0.00;-0.00;-}"
340:    Else
350:        IGrid1.Cols("5").CellStyle.FormatString = "{0:0;-0;-}"
360:        IGrid1.Cols("6").CellStyle.FormatString = "{0:0;-0;-}"
370:    End If

        ' The loop index is both a column key and a selector: 5 is the current range and 6 the
        ' prior-year range. The dates are rebuilt from the pickers on each pass, so the one-day
        ' trim under Check1 never builds up across passes. When Check2 is set, each fetched value
        ' is multiplied by 0.01, passed through Apalot and multiplied by 100. Apalot's rounding
        ' therefore works in units of hundreds: for example, 12345.67 goes in as 123.4567.
        Dim i As Integer
390:    For i = 5 To 6
400:        If i = 5 Then
410:            sakuma = DateTimePicker1.Value
420:            beigu = DateTimePicker2.Value
430:        End If
440:        If i = 6 Then
                ' The prior-year column uses the same day and month as the pickers, shifted back
                ' one year by DateAdd, so both columns cover ranges of matching length.
                sakuma = DateAdd("yyyy", -1, DateTimePicker1.Value)
                ' The end date is shifted separately from the start. Any later trim under Check1
                ' then applies to this shifted end as well.
                beigu = DateAdd("yyyy", -1, DateTimePicker2.Value)
            End If
450:        If Me.Check1.CheckState = 1 Then       'apgrozijumā neieskaitīt perioda pēdēja diena kontējumus
                ' This comes after the year shift, so with Check1 ticked both columns drop their
                ' last day in the same way.
                beigu = DateAdd("d", -1, beigu)
            End If
460:        If Me.Check2.Checked = False Then
500:            IGrid1.Cells("1", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 10, sakuma, beigu)
510:            IGrid1.Cells("2", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 20, sakuma, beigu)
520:            IGrid1.Cells("3", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 30, sakuma, beigu)
530:            IGrid1.Cells("4", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 40, sakuma, beigu)

550:            IGrid1.Cells("5a", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 51, sakuma, beigu)
560:            IGrid1.Cells("5b", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 52, sakuma, beigu)
570:            IGrid1.Cells("6a", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 61, sakuma, beigu)
580:            IGrid1.Cells("6b", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 62, sakuma, beigu)
590:            IGrid1.Cells("6c", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 63, sakuma, beigu)
600:            IGrid1.Cells("6d", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 64, sakuma, beigu)
610:            IGrid1.Cells("7a", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 71, sakuma, beigu)
620:            IGrid1.Cells("7b", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 72, sakuma, beigu)
630:            IGrid1.Cells("8", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 80, sakuma, beigu)
640:            IGrid1.Cells("9", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 90, sakuma, beigu)
641:            IGrid1.Cells("10", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 100, sakuma, beigu)
642:            IGrid1.Cells("11", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 110, sakuma, beigu)
643:            IGrid1.Cells("12", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 120, sakuma, beigu)
644:            IGrid1.Cells("13", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 130, sakuma, beigu)

645:            IGrid1.Cells("15", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 150, sakuma, beigu)
646:            IGrid1.Cells("16", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 160, sakuma, beigu)

647:            IGrid1.Cells("18", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 180, sakuma, beigu)
648:            IGrid1.Cells("19", CStr(i)).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 190, sakuma, beigu)
650:        Else
700:            IGrid1.Cells("1", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 10, sakuma, beigu))
710:            IGrid1.Cells("2", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 20, sakuma, beigu))
720:            IGrid1.Cells("3", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 30, sakuma, beigu))
730:            IGrid1.Cells("4", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 40, sakuma, beigu))

740:            IGrid1.Cells("5a", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 51, sakuma, beigu))
750:            IGrid1.Cells("5b", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 52, sakuma, beigu))

751:            IGrid1.Cells("6a", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 61, sakuma, beigu))
760:            IGrid1.Cells("6b", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 62, sakuma, beigu))
770:            IGrid1.Cells("6c", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 63, sakuma, beigu))
780:            IGrid1.Cells("6d", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 64, sakuma, beigu))

790:            IGrid1.Cells("7a", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 71, sakuma, beigu))
800:            IGrid1.Cells("7b", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 72, sakuma, beigu))

810:            IGrid1.Cells("8", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 80, sakuma, beigu))

820:            IGrid1.Cells("9", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 90, sakuma, beigu))

830:            IGrid1.Cells("10", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 100, sakuma, beigu))

840:            IGrid1.Cells("11", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 110, sakuma, beigu))

841:            IGrid1.Cells("12", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 120, sakuma, beigu))

842:            IGrid1.Cells("13", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 130, sakuma, beigu))

843:            IGrid1.Cells("15", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 150, sakuma, beigu))

844:            IGrid1.Cells("16", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 160, sakuma, beigu))

845:            IGrid1.Cells("18", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 180, sakuma, beigu))

846:            IGrid1.Cells("19", CStr(i)).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(210, 190, sakuma, beigu))
850:        End If
870:    Next i
910:    Call Parekinat()
8000:   Cursor = Cursors.Default
9000:   Exit Sub
' A failure in the fetch loop lands here. Cells already written stay in place, and Parekinat does
' not run, so the totals keep their earlier values. Parekinat reports its own errors separately.
' Erl() returns the numeric label of the failing statement, for example 630, so those labels are
' what make the report point to a line.
ErrHandler:
9020:   Cursor = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub Command1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds the grid layout in a fixed order: columns are cleared and added first, then their
    ''' styles are set, then the row count is set to 28. Each row is then given a key and filled by
    ''' key. Each main row's key equals its displayed number; sub-rows are keyed "5a", "6b" and so
    ''' on and show an empty number cell. Every amount starts as a Decimal 0, so CDec in Parekinat
    ''' always finds a number. Rows 14, 17 and 20 get a bold label. The pickers default to 1 January
    ''' of the current year through now. DateTimePicker2 is set first, so the start that follows
    ''' never exceeds it and neither ValueChanged handler moves the other picker.
    ''' </summary>
    Private Sub frmpar011_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrHandler

120:    If Me.WindowState = FormWindowState.Normal Then
            ' Sizing reads Me.ParentForm, so the form is expected to be shown inside a container
            ' form. If it is not, this line fails and the handler below skips all the grid setup.
            Me.SetBounds(0, 0, Me.ParentForm.Width - 100, Me.ParentForm.Height - 100)
        End If
130:    IGrid1.Rows.Clear()
140:    IGrid1.Cols.Clear()
150:    IGrid1.Cols.Add("1", "N")
160:    IGrid1.Cols.Add("2", "Rādītāja nosaukums")

190:    IGrid1.Cols.Add("5", "Pārskata perioda" & vbCrLf & "beigās")
200:    IGrid1.Cols.Add("6", "Iepriekšējā pārskata" & vbCrLf & "perioda beigās")
201:    IGrid1.Header.Cells(0, "5").TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
202:    IGrid1.Header.Cells(0, "6").TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter

210:    IGrid1.Header.AllowPress = False
220:    IGrid1.SelectionMode = iGSelectionMode.One
230:    IGrid1.RowMode = False
240:    IGrid1.Header.AutoHeight()
250:    IGrid1.ReadOnly = False
270:    IGrid1.Cols("1").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
300:    IGrid1.Cols("5").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
310:    IGrid1.Cols("6").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
320:    IGrid1.Cols("5").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:    IGrid1.Cols("6").CellStyle.FormatString = "{0:0.00;-0.00;-}"
340:    IGrid1.Rows.Count = 28

349:    IGrid1.Rows(0).Key = "1"
350:    IGrid1.Cells("1", "1").Value = "1"
360:    IGrid1.Cells("1", "2").Value = "Neto apgrozījums"
380:    IGrid1.Cells("1", "5").Value = 0D
390:    IGrid1.Cells("1", "6").Value = 0D

400:    IGrid1.Rows(1).Key = "2"
410:    IGrid1.Cells("2", "1").Value = "2"
420:    IGrid1.Cells("2", "2").Value = "Gatavās produkcijas un nepabeigto ražojumu krājumu izmaiņas"
440:    IGrid1.Cells("2", "5").Value = 0D
450:    IGrid1.Cells("2", "6").Value = 0D
460:    IGrid1.Rows(2).Key = "3"
470:    IGrid1.Cells("3", "1").Value = "3"
480:    IGrid1.Cells("3", "2").Value = "Uz pašu ilgtermiņa ieguldījumiem attiecinātās (kapitalizētās) izmaksas"
510:    IGrid1.Cells("3", "5").Value = 0D
520:    IGrid1.Cells("3", "6").Value = 0D

540:    IGrid1.Rows(3).Key = "4"
550:    IGrid1.Cells("4", "1").Value = "4"
560:    IGrid1.Cells("4", "2").Value = "Pārējie saimnieciskās darbības ieņēmumi"
580:    IGrid1.Cells("4", "5").Value = 0D
590:    IGrid1.Cells("4", "6").Value = 0D

599:    IGrid1.Rows(4).Key = "5"
600:    IGrid1.Cells("5", "1").Value = "5"
610:    IGrid1.Cells("5", "2").Value = "Materiālu izmaksas"
620:    IGrid1.Cells("5", "5").Value = 0D
630:    IGrid1.Cells("5", "6").Value = 0D

639:    IGrid1.Rows(5).Key = "5a"
640:    IGrid1.Cells("5a", "1").Value = ""
650:    IGrid1.Cells("5a", "2").Value = "a) izejvielu un palīgmateriālu izmaksas"
670:    IGrid1.Cells("5a", "5").Value = 0D
680:    IGrid1.Cells("5a", "6").Value = 0D

699:    IGrid1.Rows(6).Key = "5b"
690:    IGrid1.Cells("5b", "1").Value = ""
700:    IGrid1.Cells("5b", "2").Value = "b) pārējās ārējās izmaksas"
720:    IGrid1.Cells("5b", "5").Value = 0D
730:    IGrid1.Cells("5b", "6").Value = 0D

740:    IGrid1.Rows(7).Key = "6"
750:    IGrid1.Cells("6", "1").Value = "6"
760:    IGrid1.Cells("6", "2").Value = "Personāla izmaksas"
780:    IGrid1.Cells("6", "5").Value = 0D
790:    IGrid1.Cells("6", "6").Value = 0D

799:    IGrid1.Rows(8).Key = "6a"
800:    IGrid1.Cells("6a", "1").Value = ""
810:    IGrid1.Cells("6a", "2").Value = "a) atlīdzība par darbu"
830:    IGrid1.Cells("6a", "5").Value = 0D
840:    IGrid1.Cells("6a", "6").Value = 0D


850:    IGrid1.Rows(9).Key = "6b"
860:    IGrid1.Cells("6b", "1").Value = ""
870:    IGrid1.Cells("6b", "2").Value = "b) pensijas no sabiedrības līdzekļiem"
890:    IGrid1.Cells("6b", "5").Value = 0D
900:    IGrid1.Cells("6b", "6").Value = 0D

910:    IGrid1.Rows(10).Key = "6c"
920:    IGrid1.Cells("6c", "1").Value = ""
930:    IGrid1.Cells("6c", "2").Value = "c) valsts sociālās apdrošināšanas obligātās iemaksas"
950:    IGrid1.Cells("6c", "5").Value = 0D
960:    IGrid1.Cells("6c", "6").Value = 0D

969:    IGrid1.Rows(11).Key = "6d"
970:    IGrid1.Cells("6d", "1").Value = ""
980:    IGrid1.Cells("6d", "2").Value = "d) pārējās sociālās nodrošināšanas izmaksas"
1000:   IGrid1.Cells("6d", "5").Value = 0D
1010:   IGrid1.Cells("6d", "6").Value = 0D

1020:   IGrid1.Rows(12).Key = "7"
1030:   IGrid1.Cells("7", "1").Value = "7"
1040:   IGrid1.Cells("7", "2").Value = "Līdzekļu un vērtību norakstīšana"
1070:   IGrid1.Cells("7", "5").Value = 0D
1080:   IGrid1.Cells("7", "6").Value = 0D

1090:   IGrid1.Rows(13).Key = "7a"
1100:   IGrid1.Cells("7a", "1").Value = ""
1110:   IGrid1.Cells("7a", "2").Value = "a) pamatlīdzekļu un nemateriālo ieguldījumu nolietojums un norakstīšana"
1130:   IGrid1.Cells("7a", "5").Value = 0D
1140:   IGrid1.Cells("7a", "6").Value = 0D


1149:   IGrid1.Rows(14).Key = "7b"
1150:   IGrid1.Cells("7b", "1").Value = ""
1160:   IGrid1.Cells("7b", "2").Value = "b) apgrozāmo līdzekļu vērtības norakstīšana virs normālajiem norakstījumiem"
1180:   IGrid1.Cells("7b", "5").Value = 0D
1190:   IGrid1.Cells("7b", "6").Value = 0D

1200:   IGrid1.Rows(15).Key = "8"
1210:   IGrid1.Cells("8", "1").Value = "8"
1220:   IGrid1.Cells("8", "2").Value = "Pārējās saimnieciskās darbības izmaksas"
1250:   IGrid1.Cells("8", "5").Value = 0D
1260:   IGrid1.Cells("8", "6").Value = 0D

1270:   IGrid1.Rows(16).Key = "9"
1280:   IGrid1.Cells("9", "1").Value = "9"
1290:   IGrid1.Cells("9", "2").Value = "Ieņēmumi no līzdalības koncerna meitas un asociēto sabiedrību kapitālos"
1310:   IGrid1.Cells("9", "5").Value = 0D
1320:   IGrid1.Cells("9", "6").Value = 0D

1400:   IGrid1.Rows(17).Key = "10"
1410:   IGrid1.Cells("10", "1").Value = "10"
1420:   IGrid1.Cells("10", "2").Value = "Ieņēmumi no vērtspapīriem un aizdevumiem, kas veidojuši ilgtermiņa ieguldījumus"
1440:   IGrid1.Cells("10", "5").Value = 0D
1450:   IGrid1.Cells("10", "6").Value = 0D

1460:   IGrid1.Rows(18).Key = "11"
1470:   IGrid1.Cells("11", "1").Value = "11"
1480:   IGrid1.Cells("11", "2").Value = "Pārējie procentu ieņēmumi un tamlīdzīgi ieņēmumi"
1510:   IGrid1.Cells("11", "5").Value = 0D
1520:   IGrid1.Cells("11", "6").Value = 0D

1530:   IGrid1.Rows(19).Key = "12"
1540:   IGrid1.Cells("12", "1").Value = "12"
1550:   IGrid1.Cells("12", "2").Value = "Ilgtermiņa finanšu ieguldījumu un īstermiņa vērtspapīru vērtības norakstīšana"
1560:   IGrid1.Cells("12", "5").Value = 0D
1570:   IGrid1.Cells("12", "6").Value = 0D

1580:   IGrid1.Rows(20).Key = "13"
1590:   IGrid1.Cells("13", "1").Value = "13"
1600:   IGrid1.Cells("13", "2").Value = "Procentu maksājumi un tamlīdzīgas izmaksas"
1610:   IGrid1.Cells("13", "5").Value = 0D
1620:   IGrid1.Cells("13", "6").Value = 0D

1630:   IGrid1.Rows(21).Key = "14"
1640:   IGrid1.Cells("14", "1").Value = "14"
1650:   IGrid1.Cells("14", "2").Value = "Peļņa vai zaudējumi pirms ārkārtas posteņiem un nodokļiem"
1660:   IGrid1.Cells("14", "5").Value = 0D
1670:   IGrid1.Cells("14", "6").Value = 0D
1671:   IGrid1.Cells("14", "2").Font = New Font(IGrid1.Font, FontStyle.Bold)

1680:   IGrid1.Rows(22).Key = "15"
1690:   IGrid1.Cells("15", "1").Value = "15"
1700:   IGrid1.Cells("15", "2").Value = "Ārkārtas ieņēmumi"
1710:   IGrid1.Cells("15", "5").Value = 0D
1720:   IGrid1.Cells("15", "6").Value = 0D

1730:   IGrid1.Rows(23).Key = "16"
1740:   IGrid1.Cells("16", "1").Value = "16"
1750:   IGrid1.Cells("16", "2").Value = "Ārkārtas izmaksas"
1760:   IGrid1.Cells("16", "5").Value = 0D
1770:   IGrid1.Cells("16", "6").Value = 0D

1780:   IGrid1.Rows(24).Key = "17"
1790:   IGrid1.Cells("17", "1").Value = "17"
1800:   IGrid1.Cells("17", "2").Value = "Peļņa vai zaudējumi pirms nodokļiem"
1810:   IGrid1.Cells("17", "5").Value = 0D
1820:   IGrid1.Cells("17", "6").Value = 0D
1821:   IGrid1.Cells("17", "2").Font = New Font(IGrid1.Font, FontStyle.Bold)

1830:   IGrid1.Rows(25).Key = "18"
1840:   IGrid1.Cells("18", "1").Value = "18"
1850:   IGrid1.Cells("18", "2").Value = "Uzņēmumu ienākuma nodoklis par pārskata gadu"
1860:   IGrid1.Cells("18", "5").Value = 0D
1870:   IGrid1.Cells("18", "6").Value = 0D

1880:   IGrid1.Rows(26).Key = "19"
1890:   IGrid1.Cells("19", "1").Value = "19"
1900:   IGrid1.Cells("19", "2").Value = "Pārējie nodokļi"
1910:   IGrid1.Cells("19", "5").Value = 0D
1920:   IGrid1.Cells("19", "6").Value = 0D

1930:   IGrid1.Rows(27).Key = "20"
1940:   IGrid1.Cells("20", "1").Value = "20"
1950:   IGrid1.Cells("20", "2").Value = "Pārskata gada peļņa vai zaudējumi"
1960:   IGrid1.Cells("20", "5").Value = 0D
1970:   IGrid1.Cells("20", "6").Value = 0D
1980:   IGrid1.Cells("20", "2").Font = New Font(IGrid1.Font, FontStyle.Bold)

5530:   DateTimePicker2.Value = DateTime.Now
5540:   DateTimePicker1.Value = New Date(Now.Year, 1, 1)
5560:   IGrid1.Cols("1").AutoWidth()
5570:   IGrid1.Cols("2").AutoWidth()

5590:   IGrid1.Cols("5").AutoWidth()
5600:   IGrid1.Cols("6").AutoWidth()
5610:   IGrid1.Rows.AutoHeight()
9560:   Exit Sub
' Errors are reported with the form name and the routine text passed here. Any setup steps after
' the failing label do not run, so the grid may be left partly built.
ErrHandler:
9580:   Cursor = Cursors.Default
9590:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "frmpar01_Load", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Derives the summary rows for both columns from the detail rows by plain addition, so any
    ''' subtraction must come from the signs of the stored amounts. The order matters: rows 5, 6 and
    ''' 7 must be computed before 14, 14 before 17, and 17 before 20. Row 14 adds the totals 5, 6
    ''' and 7 rather than their sub-rows, so nothing is counted twice. Example: 5a = -100 and 5b =
    ''' -20 give 5 = -120, and that -120 is what enters row 14. Any edit made directly to a summary
    ''' row is overwritten the next time this runs.
    ''' </summary>
    Private Sub Parekinat()
10:     On Error GoTo ErrHandler

20:     Dim i As Integer
130:    For i = 5 To 6
140:        IGrid1.Cells("5", CStr(i)).Value = CDec(IGrid1.Cells("5a", CStr(i)).Value) + CDec(IGrid1.Cells("5b", CStr(i)).Value)
150:        IGrid1.Cells("6", CStr(i)).Value = CDec(IGrid1.Cells("6a", CStr(i)).Value) + CDec(IGrid1.Cells("6b", CStr(i)).Value) + CDec(IGrid1.Cells("6c", CStr(i)).Value) + CDec(IGrid1.Cells("6d", CStr(i)).Value)
160:        IGrid1.Cells("7", CStr(i)).Value = CDec(IGrid1.Cells("7a", CStr(i)).Value) + CDec(IGrid1.Cells("7b", CStr(i)).Value)

170:        IGrid1.Cells("14", CStr(i)).Value = CDec(IGrid1.Cells("1", CStr(i)).Value) + CDec(IGrid1.Cells("2", CStr(i)).Value) + CDec(IGrid1.Cells("3", CStr(i)).Value) + CDec(IGrid1.Cells("4", CStr(i)).Value) + CDec(IGrid1.Cells("5", CStr(i)).Value) + CDec(IGrid1.Cells("6", CStr(i)).Value) + CDec(IGrid1.Cells("7", CStr(i)).Value) + CDec(IGrid1.Cells("8", CStr(i)).Value) + CDec(IGrid1.Cells("9", CStr(i)).Value) + CDec(IGrid1.Cells("10", CStr(i)).Value) + CDec(IGrid1.Cells("11", CStr(i)).Value) + CDec(IGrid1.Cells("12", CStr(i)).Value) + CDec(IGrid1.Cells("13", CStr(i)).Value)
180:        IGrid1.Cells("17", CStr(i)).Value = CDec(IGrid1.Cells("14", CStr(i)).Value) + CDec(IGrid1.Cells("15", CStr(i)).Value) + CDec(IGrid1.Cells("16", CStr(i)).Value)
190:        IGrid1.Cells("20", CStr(i)).Value = CDec(IGrid1.Cells("17", CStr(i)).Value) + CDec(IGrid1.Cells("18", CStr(i)).Value) + CDec(IGrid1.Cells("19", CStr(i)).Value)
580:    Next i

9000:   Exit Sub
' A failure here, for example CDec on text that is not numeric, stops the pass partway. Summary
' rows later in the sequence keep their old values. The error is then reported and cleared.
ErrHandler:
9020:   Cursor = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub Parekinat", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Keeps the start no later than the end by pulling the end date forward.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' Setting DateTimePicker2 here fires its own handler, but its condition is then false, so
        ' the two handlers do not keep triggering each other.
        If DateTimePicker1.Value > DateTimePicker2.Value Then DateTimePicker2.Value = DateTimePicker1.Value
    End Sub
    ''' <summary>
    ''' Mirror of the rule above: moving the end before the start pulls the start back to match.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        ' The same single round trip as above: DateTimePicker1's handler sees the two values equal
        ' and changes nothing.
        If DateTimePicker2.Value < DateTimePicker1.Value Then DateTimePicker1.Value = DateTimePicker2.Value
    End Sub

    ''' <summary>
    ''' Runs after every committed cell edit, so totals are recomputed right away from the detail
    ''' rows.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        ' Recomputing both columns is simpler than tracking which cell changed. Each pass is a
        ' fixed number of additions.
        Call Parekinat()
    End Sub
    ''' <summary>
    ''' Cleans the typed text before iGrid stores it, so amount cells only ever receive numbers and
    ''' Parekinat's CDec calls have valid input.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
        ' Columns "1" and "2" need no conversion here; RequestEdit already stops them from being
        ' edited.
        If IGrid1.Cols(e.ColIndex).Key = "1" Or IGrid1.Cols(e.ColIndex).Key = "2" Then

        Else
            ' Only the two amount columns are converted; any other column keeps iGrid's default
            ' handling.
            If IGrid1.Cols(e.ColIndex).Key = "5" Or IGrid1.Cols(e.ColIndex).Key = "6" Then
                ' Text that is empty or not numeric is stored as 0 instead of being rejected. For
                ' example, "abc" becomes 0 and the edit still commits.
                If Not IsNumeric(e.NewText) Then e.NewValue = 0
                ' Numeric text is converted to Decimal and passed through Apalot, so typed amounts
                ' are rounded the same way as the grid's other Apalot-handled values.
                If IsNumeric(e.NewText) Then e.NewValue = Zalktis_Citi.Dažādi.Apalot(CDec(e.NewText))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Together with the grid being set editable in Load, this makes only the amount columns
    ''' editable. Setting DoDefault to False cancels the editor before it opens for the number and
    ''' label columns.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        ' Column identity is checked by key rather than index, so this rule still holds if columns
        ' are reordered or added.
        If IGrid1.Cols(e.ColIndex).Key = "1" Or IGrid1.Cols(e.ColIndex).Key = "2" Then e.DoDefault = False
    End Sub

    ''' <summary>
    ''' Opens a preview of the arpar011 report. Run() must finish before its Document is given to
    ''' the viewer on a new frmpirmsdruka, which ParaditF then shows.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
10:     On Error GoTo ErrHandler

100:    Dim frmPaNo As New frmpirmsdruka

110:    Dim arprogr As New arpar011
120:    arprogr.Run()
130:    frmPaNo.Viewer1.Document = arprogr.Document
150:    Zalktis_Citi.Dažādi.ParaditF(frmPaNo)
9000:   Exit Sub
' Any failure while building or showing the report is reported and cleared here. No preview is
' shown, and the cursor is not changed by this routine.
ErrHandler:
9010:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Same preview sequence as the first button, but it runs arpar011_atsifr instead.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
10:     On Error GoTo ErrHandler

100:    Dim frmPaNo As New frmpirmsdruka

110:    Dim arprogr As New arpar011_atsifr
120:    arprogr.Run()
130:    frmPaNo.Viewer1.Document = arprogr.Document
150:    Zalktis_Citi.Dažādi.ParaditF(frmPaNo)
9000:   Exit Sub
' Reports and clears errors the same way as the first toolbar button's handler.
ErrHandler:
9010:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub
End Class
