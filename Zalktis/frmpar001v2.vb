' Shows a fixed table of 29 coded rows (codes 010 to 290) in IGrid1, with two amount columns: one
' for the chosen date range and one for the same range a year earlier. Load builds the columns and
' row labels and sets every amount to zero. Command1_Click fetches the amounts for the leaf rows
' through DatuIegūšana.Atskrindsumma and then calls Parekinat, which derives every subtotal and
' total row from those leaves. Manual edits to the amount columns are cleaned in BeforeCommitEdit
' and trigger the same recalculation afterwards. The toolbar buttons build report objects for
' preview or direct printing, and each guarded handler sends its failures to ErrorSystem.Kluda.
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

''' <summary>
''' The form declares no fields of its own, so every amount lives only in IGrid1 cells, and both the
''' fetch and the recalculation read and write those cells.
''' </summary>
Friend Class frmpar001v2

    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Makes the form a child window of frmMain, which is then shown so the child has a visible
        ' container.
        MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Column index 4 gets the picked range and column index 5 gets the same range moved back one
    ''' year. Only the 20 leaf rows are fetched, and the second argument to Atskrindsumma equals the
    ''' row's code in column 3: row 1 holds "020" and is fetched with 20. Check2 switches the
    ''' display format and the value scaling together, so what is shown matches what is stored.
    ''' Parekinat has to run after the loop because the total rows are never fetched.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

10:     On Error GoTo ErrorHandler
30:
40:
50:     Dim _SkDatums As Date = DateTimePicker1.Value
70:     Dim _BeigasDat As Date = DateTimePicker2.Value
80:     Cursor = Cursors.WaitCursor


310:    If Check2.Checked = False Then
320:        IGrid1.Cols.Item("5").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:        IGrid1.Cols.Item("6").CellStyle.FormatString = "{0:0.00;-0.00;-}"
340:
        Else

350:        IGrid1.Cols.Item("5").CellStyle.FormatString = "{0:0;-0;-}"
360:        IGrid1.Cols.Item("6").CellStyle.FormatString = "{0:0;-0;-}"

370:
        End If


390:    For i1 As Integer = 4 To 5
400:        If i1 = 4 Then
410:            _SkDatums = DateTimePicker1.Value
420:            _BeigasDat = DateTimePicker2.Value
430:
            End If

440:        If i1 = 5 Then
                ' DateAdd with a year interval keeps the month and day, and it moves a leap day to
                ' the last day of February in the earlier year.
                _SkDatums = DateAdd(DateInterval.Year, -1, DateTimePicker1.Value)
                _BeigasDat = DateAdd(DateInterval.Year, -1, DateTimePicker2.Value)
            End If

450:        If Me.Check1.CheckState = CheckState.Checked Then
                ' This runs after the year shift, so both periods lose their final day: an end on
                ' the 31st becomes the 30th. If both pickers hold the same day, the end ends up
                ' one day before the start.
                _BeigasDat = DateAdd(DateInterval.Day, -1, _BeigasDat)
            End If

460:        If Check2.Checked = False Then

500:            IGrid1.Cells(1, i1).Value = DatuIegūšana.Atskrindsumma(211, 20, _SkDatums, _BeigasDat)
510:            IGrid1.Cells(2, i1).Value = DatuIegūšana.Atskrindsumma(211, 30, _SkDatums, _BeigasDat)
520:            IGrid1.Cells(3, i1).Value = DatuIegūšana.Atskrindsumma(211, 40, _SkDatums, _BeigasDat)

530:            IGrid1.Cells(5, i1).Value = DatuIegūšana.Atskrindsumma(211, 60, _SkDatums, _BeigasDat)
540:            IGrid1.Cells(6, i1).Value = DatuIegūšana.Atskrindsumma(211, 70, _SkDatums, _BeigasDat)
550:            IGrid1.Cells(7, i1).Value = DatuIegūšana.Atskrindsumma(211, 80, _SkDatums, _BeigasDat)
560:            IGrid1.Cells(8, i1).Value = DatuIegūšana.Atskrindsumma(211, 90, _SkDatums, _BeigasDat)

570:            IGrid1.Cells(10, i1).Value = DatuIegūšana.Atskrindsumma(211, 110, _SkDatums, _BeigasDat)
580:            IGrid1.Cells(11, i1).Value = DatuIegūšana.Atskrindsumma(211, 120, _SkDatums, _BeigasDat)
590:            IGrid1.Cells(12, i1).Value = DatuIegūšana.Atskrindsumma(211, 130, _SkDatums, _BeigasDat)


600:            IGrid1.Cells(14, i1).Value = DatuIegūšana.Atskrindsumma(211, 150, _SkDatums, _BeigasDat)
610:            IGrid1.Cells(15, i1).Value = DatuIegūšana.Atskrindsumma(211, 160, _SkDatums, _BeigasDat)


620:            IGrid1.Cells(17, i1).Value = DatuIegūšana.Atskrindsumma(211, 180, _SkDatums, _BeigasDat)
630:            IGrid1.Cells(18, i1).Value = DatuIegūšana.Atskrindsumma(211, 190, _SkDatums, _BeigasDat)

640:            IGrid1.Cells(19, i1).Value = DatuIegūšana.Atskrindsumma(211, 200, _SkDatums, _BeigasDat)

641:            IGrid1.Cells(21, i1).Value = DatuIegūšana.Atskrindsumma(211, 220, _SkDatums, _BeigasDat)
642:            IGrid1.Cells(22, i1).Value = DatuIegūšana.Atskrindsumma(211, 230, _SkDatums, _BeigasDat)

643:            IGrid1.Cells(24, i1).Value = DatuIegūšana.Atskrindsumma(211, 250, _SkDatums, _BeigasDat)

644:            IGrid1.Cells(26, i1).Value = DatuIegūšana.Atskrindsumma(211, 270, _SkDatums, _BeigasDat)
645:            IGrid1.Cells(27, i1).Value = DatuIegūšana.Atskrindsumma(211, 280, _SkDatums, _BeigasDat)

650:
            Else
700:            IGrid1.Cells(1, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 20, _SkDatums, _BeigasDat))
710:            IGrid1.Cells(2, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 30, _SkDatums, _BeigasDat))
720:            IGrid1.Cells(3, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 40, _SkDatums, _BeigasDat))


730:            IGrid1.Cells(5, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 60, _SkDatums, _BeigasDat))
740:            IGrid1.Cells(6, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 70, _SkDatums, _BeigasDat))
750:            IGrid1.Cells(7, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 80, _SkDatums, _BeigasDat))
760:            IGrid1.Cells(8, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 90, _SkDatums, _BeigasDat))

770:            IGrid1.Cells(10, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 110, _SkDatums, _BeigasDat))
780:            IGrid1.Cells(11, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 120, _SkDatums, _BeigasDat))
790:            IGrid1.Cells(12, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 130, _SkDatums, _BeigasDat))


800:            IGrid1.Cells(14, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 150, _SkDatums, _BeigasDat))
810:            IGrid1.Cells(15, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 160, _SkDatums, _BeigasDat))


820:            IGrid1.Cells(17, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 180, _SkDatums, _BeigasDat))
830:            IGrid1.Cells(18, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 190, _SkDatums, _BeigasDat))

840:            IGrid1.Cells(19, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 200, _SkDatums, _BeigasDat))

850:            IGrid1.Cells(21, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 220, _SkDatums, _BeigasDat))
860:            IGrid1.Cells(22, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 230, _SkDatums, _BeigasDat))

870:            IGrid1.Cells(24, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 250, _SkDatums, _BeigasDat))

888:            IGrid1.Cells(26, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 270, _SkDatums, _BeigasDat))
890:            IGrid1.Cells(27, i1).Value = 100 * Dažādi.Apalot(0.01D * DatuIegūšana.Atskrindsumma(211, 280, _SkDatums, _BeigasDat))


900:
            End If

950:
        Next


960:    Parekinat()

8000:
        ' Restores the pointer on success, and the handler below does the same on failure, so the
        ' wait cursor does not stay on.
        Cursor = Cursors.Default
9000:   Exit Sub
ErrorHandler:
9020:
        Cursor = Cursors.Default
9030:
        ' Erl() reports the labelled statement reached before the error, which shows which fetch
        ' failed. Cells written before the failure keep their new values, but Parekinat is
        ' skipped, so the totals can be stale.
        ErrorSystem.Kluda(Name, "Sub Command1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()


    End Sub

    ''' <summary>
    ''' Creates six columns keyed "1" to "6" (indices 0 to 5) and fills rows 0 to 28. Each row gets
    ''' its number in index 0, its label in index 1 and its code text in index 3, and index 2 is
    ''' left empty. Both amount cells start as 0D, so Parekinat's CDec conversions have decimals to
    ''' read, and the format "{0:0.00;-0.00;-}" shows them as "-" (1234.5 shows as "1234.50"). The
    ''' default range runs from 1 January of the current year to now.
    ''' </summary>
    Private Sub frmpar001v2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

10:     On Error GoTo ErrorHandler


120:
        ' This applies only to a normal window, not a minimized or maximized one. The form is
        ' placed at the top left and made 100 pixels smaller than its parent in each direction: a
        ' 1200 by 800 parent gives 1100 by 700.
        If WindowState = FormWindowState.Normal Then Me.SetBounds(0, 0, Me.ParentForm.Width - 100, Me.ParentForm.Height - 100)


130:    IGrid1.Rows.Clear()
140:    IGrid1.Cols.Clear()

150:    IGrid1.Cols.Add("1", "N")
160:    IGrid1.Cols.Add("2", "Posteņa nosaukums")
170:    IGrid1.Cols.Add("3", "Piez." & vbCrLf & "Nr.")
180:    IGrid1.Cols.Add("4", "Rindas" & vbCrLf & "kods")
190:    IGrid1.Cols.Add("5", "Pārskata gada" & vbCrLf & "beigās")
200:    IGrid1.Cols.Add("6", "Iepriekšējā pārskata" & vbCrLf & "gada beigās")
201:    IGrid1.Header.Cells(0, "5").TextAlign = iGContentAlignment.MiddleCenter
202:    IGrid1.Header.Cells(0, "6").TextAlign = iGContentAlignment.MiddleCenter

210:    IGrid1.Header.AllowPress = False
220:    IGrid1.SelectionMode = iGSelectionMode.MultiSimple

230:    IGrid1.RowMode = False
240:    IGrid1.Header.AutoHeight()

250:    IGrid1.ReadOnly = False

270:    IGrid1.Cols.Item("1").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
280:    IGrid1.Cols.Item("3").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
290:    IGrid1.Cols.Item("4").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
300:    IGrid1.Cols.Item("5").CellStyle.TextAlign = iGContentAlignment.MiddleRight
310:    IGrid1.Cols.Item("6").CellStyle.TextAlign = iGContentAlignment.MiddleRight

320:    IGrid1.Cols.Item("5").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:    IGrid1.Cols.Item("6").CellStyle.FormatString = "{0:0.00;-0.00;-}"

340:    IGrid1.Rows.Count = 29

350:    IGrid1.Cells(0, 0).Value = "1"
360:    IGrid1.Cells(0, 1).Value = "Neto apgrozījums"

370:    IGrid1.Cells(0, 3).Value = "010"
380:    IGrid1.Cells(0, 4).Value = 0D
390:    IGrid1.Cells(0, 5).Value = 0D

400:
401:    IGrid1.Cells(1, 0).Value = " "
402:    IGrid1.Cells(1, 1).Value = "a) no lauksaimnieciskās darbības"
403:    IGrid1.Cells(1, 3).Value = "020"
404:    IGrid1.Cells(1, 4).Value = 0D
405:    IGrid1.Cells(1, 5).Value = 0D
406:

407:    IGrid1.Cells(2, 0).Value = " "
408:    IGrid1.Cells(2, 1).Value = "b) no citiem pamatdarbības veidiem"
409:    IGrid1.Cells(2, 3).Value = "030"
410:    IGrid1.Cells(2, 4).Value = 0D
411:    IGrid1.Cells(2, 5).Value = 0D
412:

413:    IGrid1.Cells(3, 0).Value = "2"
414:    IGrid1.Cells(3, 1).Value = "Pārdotās prod. ražošanas pašizmaksa, pārdoto preču vai sniegto pak.ieg.izmaksas"
415:    IGrid1.Cells(3, 3).Value = "040"
416:    IGrid1.Cells(3, 4).Value = 0D
417:    IGrid1.Cells(3, 5).Value = 0D
418:

470:    IGrid1.Cells(4, 0).Value = "3"
480:    IGrid1.Cells(4, 1).Value = "Bruto peļņa vai zaudējumi"
490:    IGrid1.Cells(4, 1).Font = New Font(IGrid1.Font, FontStyle.Bold)
500:    IGrid1.Cells(4, 3).Value = "050"
510:    IGrid1.Cells(4, 4).Value = 0D
520:    IGrid1.Cells(4, 5).Value = 0D

550:    IGrid1.Cells(5, 0).Value = "4"
560:    IGrid1.Cells(5, 1).Value = "Pārdošanas izmaksas"
570:    IGrid1.Cells(5, 3).Value = "060"
580:    IGrid1.Cells(5, 4).Value = 0D
590:    IGrid1.Cells(5, 5).Value = 0D



600:    IGrid1.Cells(6, 0).Value = "5"
610:    IGrid1.Cells(6, 1).Value = "Administrācijas izmaksas"
620:    IGrid1.Cells(6, 3).Value = "070"
630:    IGrid1.Cells(6, 4).Value = 0D
        ' Row 6 (code 070) is a leaf: Command1_Click fills it from code 70, and Parekinat adds it
        ' into row 23.
        IGrid1.Cells(6, 5).Value = 0D


640:    IGrid1.Cells(7, 0).Value = "6"
650:    IGrid1.Cells(7, 1).Value = "Pārējie saimnieciskās darbības ieņēmumi"
660:    IGrid1.Cells(7, 3).Value = "080"
670:    IGrid1.Cells(7, 4).Value = 0D
680:    IGrid1.Cells(7, 5).Value = 0D

690:    IGrid1.Cells(8, 0).Value = "7"
700:    IGrid1.Cells(8, 1).Value = "Pārējās saimnieciskās darbības izmaksas"
710:    IGrid1.Cells(8, 3).Value = "090"
720:    IGrid1.Cells(8, 4).Value = 0D
730:    IGrid1.Cells(8, 5).Value = 0D

740:

750:    IGrid1.Cells(9, 0).Value = "8"
760:    IGrid1.Cells(9, 1).Value = "Ieņēmumi no līdzdalības:"
770:    IGrid1.Cells(9, 3).Value = "100"
780:    IGrid1.Cells(9, 4).Value = 0D
790:    IGrid1.Cells(9, 5).Value = 0D

791:    IGrid1.Cells(10, 0).Value = " "
792:    IGrid1.Cells(10, 1).Value = "a) radniecīgo sabiedrību kapitālā"
793:    IGrid1.Cells(10, 3).Value = "110"
794:    IGrid1.Cells(10, 4).Value = 0D
795:    IGrid1.Cells(10, 5).Value = 0D
796:

797:    IGrid1.Cells(11, 0).Value = " "
798:    IGrid1.Cells(11, 1).Value = "b) asociēto sabiedrību kapitālā"
799:    IGrid1.Cells(11, 3).Value = "120"
800:    IGrid1.Cells(11, 4).Value = 0D
801:    IGrid1.Cells(11, 5).Value = 0D

802:    IGrid1.Cells(12, 0).Value = " "
803:    IGrid1.Cells(12, 1).Value = "c) citu sabiedrību kapitālā"
804:    IGrid1.Cells(12, 3).Value = "130"
805:    IGrid1.Cells(12, 4).Value = 0D
806:    IGrid1.Cells(12, 5).Value = 0D
808:

809:    IGrid1.Cells(13, 0).Value = "9"
810:    IGrid1.Cells(13, 1).Value = "Ieņēmumi no pārējiem vērtspapīriem un aizdevumiem, kas veidojuši ilgtermiņa fin.ieguldījumus:"
820:    IGrid1.Cells(13, 3).Value = "140"
830:    IGrid1.Cells(13, 4).Value = 0D
840:    IGrid1.Cells(13, 5).Value = 0D
850:

851:    IGrid1.Cells(14, 0).Value = " "
852:    IGrid1.Cells(14, 1).Value = "a) no radniecīgajām sabiedrībām"
853:    IGrid1.Cells(14, 3).Value = "150"
854:    IGrid1.Cells(14, 4).Value = 0D
855:    IGrid1.Cells(14, 5).Value = 0D
856:

857:    IGrid1.Cells(15, 0).Value = " "
858:    IGrid1.Cells(15, 1).Value = "b) no asociētajām sabiedrībām un citām sabiedrībām, kā arī no vērtsp. un citiem ilgt.debitoriem"
859:    IGrid1.Cells(15, 3).Value = "160"
860:    IGrid1.Cells(15, 4).Value = 0D
861:    IGrid1.Cells(15, 5).Value = 0D

869:    IGrid1.Cells(16, 0).Value = "10"
870:    IGrid1.Cells(16, 1).Value = "Pārējie procentu ieņēmumi un tamlīdzīgi ieņēmumi:"
880:    IGrid1.Cells(16, 3).Value = "170"
890:    IGrid1.Cells(16, 4).Value = 0D
900:    IGrid1.Cells(16, 5).Value = 0D
910:

911:    IGrid1.Cells(17, 0).Value = " "
912:    IGrid1.Cells(17, 1).Value = "a) no radniecīgajām sabiedrībām"
913:    IGrid1.Cells(17, 3).Value = "180"
914:    IGrid1.Cells(17, 4).Value = 0D
915:    IGrid1.Cells(17, 5).Value = 0D
916:

917:    IGrid1.Cells(18, 0).Value = " "
918:    IGrid1.Cells(18, 1).Value = "b) no citām personām"
919:    IGrid1.Cells(18, 3).Value = "190"
920:    IGrid1.Cells(18, 4).Value = 0D
921:    IGrid1.Cells(18, 5).Value = 0D

929:    IGrid1.Cells(19, 0).Value = "11"
930:    IGrid1.Cells(19, 1).Value = "Ilgtermiņa un īstermiņa finansu ieguldījumu vērtības samazinājuma korekcijas"
940:    IGrid1.Cells(19, 3).Value = "200"
950:    IGrid1.Cells(19, 4).Value = 0D
960:    IGrid1.Cells(19, 5).Value = 0D

970:    IGrid1.Cells(20, 0).Value = "12"
980:    IGrid1.Cells(20, 1).Value = "Procentu maksājumi un tamlīdzīgas izmaksas:"
990:    IGrid1.Cells(20, 3).Value = "210"
1000:   IGrid1.Cells(20, 4).Value = 0D
1010:   IGrid1.Cells(20, 5).Value = 0D
1020:

1021:   IGrid1.Cells(21, 0).Value = " "
1022:   IGrid1.Cells(21, 1).Value = "a) no radniecīgajām sabiedrībām"
1023:   IGrid1.Cells(21, 3).Value = "220"
1024:   IGrid1.Cells(21, 4).Value = 0D
1025:   IGrid1.Cells(21, 5).Value = 0D
1026:

1027:   IGrid1.Cells(22, 0).Value = " "
1028:   IGrid1.Cells(22, 1).Value = "b) no citām personām"
1029:   IGrid1.Cells(22, 3).Value = "230"
1030:   IGrid1.Cells(22, 4).Value = 0D
1031:   IGrid1.Cells(22, 5).Value = 0D
1032:

1039:   IGrid1.Cells(23, 0).Value = "13"
1040:   IGrid1.Cells(23, 1).Value = "Peļņa vai zaudējumi pirms UIN"
1050:   IGrid1.Cells(23, 1).Font = New Font(IGrid1.Font, FontStyle.Bold)
1060:   IGrid1.Cells(23, 3).Value = "240"
1070:   IGrid1.Cells(23, 4).Value = 0D
1080:   IGrid1.Cells(23, 5).Value = 0D
1090:

1100:   IGrid1.Cells(24, 0).Value = "14"
1110:   IGrid1.Cells(24, 1).Value = "Uzņēmumu ienākuma nodoklis par pārskata gadu"
1120:   IGrid1.Cells(24, 3).Value = "250"
1130:   IGrid1.Cells(24, 4).Value = 0D
1140:   IGrid1.Cells(24, 5).Value = 0D

1150:   IGrid1.Cells(25, 0).Value = "15"
1160:   IGrid1.Cells(25, 1).Value = "Peļņa vai zaudējumi pēc UIN aprēķināšanas"
1170:   IGrid1.Cells(25, 3).Value = "260"
1180:   IGrid1.Cells(25, 4).Value = 0D
1190:   IGrid1.Cells(25, 5).Value = 0D
1200:


1210:   IGrid1.Cells(26, 0).Value = "16"
1220:   IGrid1.Cells(26, 1).Value = "Ieņēmumi vai izmaksas no atliktā nodokļa aktīvu vai saistību atlikumu izmaiņām"
1240:   IGrid1.Cells(26, 3).Value = "270"
1250:   IGrid1.Cells(26, 4).Value = 0D
1260:   IGrid1.Cells(26, 5).Value = 0D
1270:

1280:   IGrid1.Cells(27, 0).Value = "17"
1290:   IGrid1.Cells(27, 1).Value = "Ārkārtas dividendes"
1300:   IGrid1.Cells(27, 3).Value = "280"
1310:   IGrid1.Cells(27, 4).Value = 0D
1320:   IGrid1.Cells(27, 5).Value = 0D

1460:
1470:   IGrid1.Cells(28, 0).Value = "18"
1480:   IGrid1.Cells(28, 1).Value = "Pārskata gada peļņa vai zaudējumi"
1490:   IGrid1.Cells(28, 1).Font = New Font(IGrid1.Font, FontStyle.Bold)
1500:   IGrid1.Cells(28, 3).Value = "290"
1510:   IGrid1.Cells(28, 4).Value = 0D
1520:   IGrid1.Cells(28, 5).Value = 0D

1530:   DateTimePicker2.Value = Date.Now
1540:   DateTimePicker1.Value = New Date(Now.Year, 1, 1)

1550:   IGrid1.Cols.Item(0).AutoWidth()
1560:   IGrid1.Cols.Item(1).AutoWidth()
1570:   IGrid1.Cols.Item(2).AutoWidth()
1580:   IGrid1.Cols.Item(3).AutoWidth()
1590:   IGrid1.Cols.Item(4).AutoWidth()
1600:   IGrid1.Cols.Item(5).AutoWidth()

        ' Runs after the AutoWidth calls, so rows are measured with the column widths just set.
        IGrid1.Rows.AutoHeight()
9560:   Exit Sub
' The cursor is reset here as in the other handlers, though Load never sets it to the wait cursor.
ErrorHandler:
9580:   Cursor = Cursors.Default
9590:   ErrorSystem.Kluda(Name, "Sub frmpar01_Load", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Rebuilds the nine total rows (0, 4, 9, 13, 16, 20, 23, 25, 28) for both amount columns using
    ''' plain addition. Any row meant to reduce a total must therefore already hold a negative
    ''' value. The order matters: the group subtotals come first, then row 4, which uses row 0, then
    ''' row 23, then row 25, then row 28. Changing that order would make the later totals read old
    ''' values.
    ''' </summary>
    Private Sub Parekinat()
10:     On Error GoTo ErrorHandler
20:

130:    For i1 As Integer = 4 To 5
            ' With rows 1 and 2 at 100 and 50, row 0 becomes 150; with row 3 at -40, row 4 then
            ' becomes 110.
            IGrid1.Cells(0, i1).Value = CDec(IGrid1.Cells(1, i1).Value) + CDec(IGrid1.Cells(2, i1).Value)
            IGrid1.Cells(9, i1).Value = CDec(IGrid1.Cells(10, i1).Value) + CDec(IGrid1.Cells(11, i1).Value) + CDec(IGrid1.Cells(12, i1).Value)
            IGrid1.Cells(13, i1).Value = CDec(IGrid1.Cells(14, i1).Value) + CDec(IGrid1.Cells(15, i1).Value)
            IGrid1.Cells(16, i1).Value = CDec(IGrid1.Cells(17, i1).Value) + CDec(IGrid1.Cells(18, i1).Value)
            ' Rows 0, 9, 13, 16 and 20 must be set before row 23 adds rows 9, 13, 16 and 20, and
            ' before row 4 uses row 0. Row 23 leaves out rows 0 to 3 because row 4 already
            ' contains them.
            IGrid1.Cells(20, i1).Value = CDec(IGrid1.Cells(21, i1).Value) + CDec(IGrid1.Cells(22, i1).Value)

140:        IGrid1.Cells(4, i1).Value = CDec(IGrid1.Cells(0, i1).Value) + CDec(IGrid1.Cells(3, i1).Value)

150:        IGrid1.Cells(23, i1).Value = CDec(IGrid1.Cells(4, i1).Value) + CDec(IGrid1.Cells(5, i1).Value) + CDec(IGrid1.Cells(6, i1).Value) + CDec(IGrid1.Cells(7, i1).Value) + CDec(IGrid1.Cells(8, i1).Value) + CDec(IGrid1.Cells(9, i1).Value) + CDec(IGrid1.Cells(13, i1).Value) + CDec(IGrid1.Cells(16, i1).Value) + CDec(IGrid1.Cells(19, i1).Value) + CDec(IGrid1.Cells(20, i1).Value)


160:        IGrid1.Cells(25, i1).Value = CDec(IGrid1.Cells(23, i1).Value) + CDec(IGrid1.Cells(24, i1).Value)
170:        IGrid1.Cells(28, i1).Value = CDec(IGrid1.Cells(25, i1).Value) + CDec(IGrid1.Cells(26, i1).Value) + CDec(IGrid1.Cells(27, i1).Value)
180:    Next

9000:   Exit Sub
ErrorHandler:
9020:   Cursor = Cursors.Default
9030:   ErrorSystem.Kluda(Name, "Sub Parekinat", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Keeps the start no later than the end. Setting DateTimePicker2 here fires its own handler,
    ''' which then finds the dates in order and changes nothing, so the two handlers do not loop.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If DateTimePicker1.Value > DateTimePicker2.Value Then
            DateTimePicker2.Value = DateTimePicker1.Value
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the start picker: if the end is moved before the start, the start follows it
    ''' down.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        If DateTimePicker2.Value < DateTimePicker1.Value Then
            DateTimePicker1.Value = DateTimePicker2.Value
        End If
    End Sub

    ''' <summary>
    ''' Recalculates every total after any committed edit. A value typed into a total row, such as
    ''' row 0, is therefore overwritten at once by the sum of its parts.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Parekinat()
    End Sub

    ''' <summary>
    ''' Only the amount columns (indices 4 and 5) are cleaned here. Column index 2 passes through
    ''' unchanged.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit

        ' Columns 0, 1 and 3 need no cleaning here because RequestEdit already stops edits to
        ' them.
        If e.ColIndex = 0 Or e.ColIndex = 1 Or e.ColIndex = 3 Then

        ElseIf e.ColIndex = 4 Or e.ColIndex = 5 Then
            ' Text that IsNumeric rejects, such as "abc", is stored as 0, so Parekinat's CDec
            ' calls never meet text.
            If Not IsNumeric(e.NewText) Then
                e.NewValue = 0
            End If

            If IsNumeric(e.NewText) Then
                ' Numeric text is converted to Decimal and passed through Dažādi.Apalot before it
                ' is stored.
                e.NewValue = Dažādi.Apalot(CDec(e.NewText))

            End If

        End If

    End Sub

    Private Sub IGrid1_RequestEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        ' Setting DoDefault to False stops the editor opening for the number, label and code
        ' columns, so only the note column and the two amount columns can be edited.
        If e.ColIndex = 0 Or e.ColIndex = 1 Or e.ColIndex = 3 Then
            e.DoDefault = False

        End If

    End Sub


    ''' <summary>
    ''' Builds a new arpar001v2 report, runs it, and hands its document to a new frmpirmsdruka
    ''' viewer shown through Dažādi.ParaditF. Neither object is disposed here because the viewer
    ''' keeps showing the document.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click

10:     On Error GoTo ErrorHandler


100:    Dim Forma1 As New frmpirmsdruka
110:    Dim rep1 As New arpar001v2


120:    rep1.Run()
130:    Forma1.Viewer1.Document = rep1.Document

150:    Dažādi.ParaditF(Forma1)

9000:   Exit Sub
ErrorHandler:
9010:   ErrorSystem.Kluda(Name, "ToolStripButton1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Follows the same preview path as ToolStripButton1_Click, but with the arpar001v2_atsifr
    ''' report.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click

10:     On Error GoTo ErrorHandler


100:    Dim Forma1 As New frmpirmsdruka
110:    Dim rep1 As New arpar001v2_atsifr


120:    rep1.Run()
130:    Forma1.Viewer1.Document = rep1.Document

150:    Dažādi.ParaditF(Forma1)

9000:   Exit Sub
ErrorHandler:
9010:   ErrorSystem.Kluda(Name, "ToolStripButton2_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Sends the arpar001v2 report straight to GrapeCity.ActiveReports.PrintExtension.Print without
    ''' a viewer, then disposes the document before the report itself.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
10:     On Error GoTo ErrorHandler

110:    Dim rep1 As New arpar001v2

120:    rep1.Run()
130:    GrapeCity.ActiveReports.PrintExtension.Print(rep1.Document, False, True, False)


200:    rep1.Document.Dispose()
210:    rep1.Dispose()

9000:   Exit Sub
ErrorHandler:
9010:   ErrorSystem.Kluda(Name, "ToolStripButton3_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
        ' rep1 is Nothing if the error came from its constructor, hence the check. Otherwise the
        ' document and the report are disposed in the same order as on the normal path.
        If rep1 IsNot Nothing Then
            If rep1.Document IsNot Nothing Then rep1.Document.Dispose()
            rep1.Dispose()
        End If

    End Sub
End Class
