' Lets the user view and edit the automatic document numbering settings, which are kept as named
' values read through DatuIegūšana.GetAtslega and written through DatuIevade.SetAtslega. On load
' the form builds a six-column grid with one row per document type. There is a fixed list of rows,
' plus rows generated from the Account table for each account with Tips=1 or Tips=2. Each cell is
' filled from the setting named "Auton" + two-digit code + a part suffix. On close the same names
' are rebuilt and every cell is written back. The edit handlers keep the label column read-only
' and turn the three numeric columns into whole numbers.
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_DAL
''' <summary>
''' Grid columns are keyed "1" to "6" and sit at indexes 0 to 5. Column "1" holds the label, and
''' columns "2" to "6" hold the setting suffixes -1dala, -2dala, -2garums, -2max and -3dala. Row
''' keys are not always the same as the codes in the setting names: row "0" reads "Auton00-...", and
''' rows "8" and "9" read "Auton08-..." and "Auton09-...". Both Load and FormClosed hard-code this
''' mapping, so a new fixed document type must be added to both in the same way.
''' </summary>
Friend Class frmdokautonumuracija

    ''' <summary>
    ''' The debugger steps over this constructor instead of stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' InitializeComponent must run before the MDI setup so that IGrid1 and the other designer
        ' controls exist.
        MyBase.New()
        InitializeComponent()
        ' Through My.Forms, the default instance of frmMain becomes this form's MDI parent, and
        ' that instance is created if it does not exist yet. As a result, this form can only open
        ' inside the main window.
        Me.MdiParent = My.Forms.frmMain
        ' The parent is shown so that the child has a visible container when it is displayed.
        My.Forms.frmMain.Show()
    End Sub

    '-----------------------------------
    'Loads form and fills information
    '-----------------------------------
    Private Sub frmdokautonumuracija_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Load first gives a normal-state window the size 791 x 530 at the top left corner. It
        ' then adds the six columns, colours the three numeric ones yellow, turns off header
        ' presses and centres every column except the label. The fixed rows come next, followed by
        ' the account rows, and only then are widths and heights auto-fitted. The fitting must
        ' come last because AutoWidth measures the header and cell contents already in the grid.
        ' RSauto holds the Tips=1 accounts first and is then pointed at the Tips=2 result, so the
        ' same variable serves both queries.
        Dim RSauto As DataTable
        ' Current Account row in both loops. Only its Konts value is used, converted with CStr,
        ' both for the row key and for the label text.
        Dim rowrs As DataRow


10:     On Error GoTo ErrorHandler

11:     Me.Cursor = Cursors.WaitCursor


20:     If Me.WindowState = 0 Then
30:         Me.SetBounds(0, 0, 791, 530)
31:     End If

100:    ' clear the table
110:    '-----------------------------------------------------------------
500:    IGrid1.Rows.Clear()

520:    IGrid1.Cols.Add("1", "Dokumenta veids")
530:    IGrid1.Cols.Add("2", "Numura 1.daļa")
540:    IGrid1.Cols.Add("3", "Numura 2.daļa")
550:    IGrid1.Cols.Add("4", "2.daļas garums")
560:    IGrid1.Cols.Add("5", "2.daļas max vērt.")
570:    IGrid1.Cols.Add("6", "Numura 3.daļa")

580:    IGrid1.Cols("3").CellStyle.BackColor = Color.Yellow
590:    IGrid1.Cols("4").CellStyle.BackColor = Color.Yellow
600:    IGrid1.Cols("5").CellStyle.BackColor = Color.Yellow

601:    IGrid1.Header.AllowPress = False
602:    IGrid1.Cols("2").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
603:    IGrid1.Cols("3").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
604:    IGrid1.Cols("4").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
605:    IGrid1.Cols("5").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
606:    IGrid1.Cols("6").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter

607:    IGrid1.Header.Font = New Font(IGrid1.Font.FontFamily, 10)
609:    IGrid1.Header.AutoHeight()

        ' Parasts grāmatojums----------------------------------------------------------------------
610:    IGrid1.Rows.Add()
611:    IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "0"
620:    IGrid1.Cells("0", "1").Value = "Parasts grāmatojums"
630:    IGrid1.Cells("0", "2").Value = DatuIegūšana.GetAtslega("Auton00-1dala")
640:    IGrid1.Cells("0", "3").Value = DatuIegūšana.GetAtslega("Auton00-2dala")
650:    IGrid1.Cells("0", "4").Value = DatuIegūšana.GetAtslega("Auton00-2garums")
660:    IGrid1.Cells("0", "5").Value = DatuIegūšana.GetAtslega("Auton00-2max")
670:    IGrid1.Cells("0", "6").Value = DatuIegūšana.GetAtslega("Auton00-3dala")

        ' Izejošais--------------------------------------------------------------------------------
700:    IGrid1.Rows.Add()
701:    IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "8"
710:    IGrid1.Cells("8", "1").Value = "Izejošais rēķins"
720:    IGrid1.Cells("8", "2").Value = DatuIegūšana.GetAtslega("Auton08-1dala")
730:    IGrid1.Cells("8", "3").Value = DatuIegūšana.GetAtslega("Auton08-2dala")
740:    IGrid1.Cells("8", "4").Value = DatuIegūšana.GetAtslega("Auton08-2garums")
750:    IGrid1.Cells("8", "5").Value = DatuIegūšana.GetAtslega("Auton08-2max")
760:    IGrid1.Cells("8", "6").Value = DatuIegūšana.GetAtslega("Auton08-3dala")

        ' Ienākošais--------------------------------------------------------------------------------
800:    IGrid1.Rows.Add()
801:    IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "9"
810:    IGrid1.Cells("9", "1").Value = "Ienākošais rēķins"
820:    IGrid1.Cells("9", "2").Value = DatuIegūšana.GetAtslega("Auton09-1dala")
830:    IGrid1.Cells("9", "3").Value = DatuIegūšana.GetAtslega("Auton09-2dala")
840:    IGrid1.Cells("9", "4").Value = DatuIegūšana.GetAtslega("Auton09-2garums")
850:    IGrid1.Cells("9", "5").Value = DatuIegūšana.GetAtslega("Auton09-2max")
860:    IGrid1.Cells("9", "6").Value = DatuIegūšana.GetAtslega("Auton09-3dala")
        '-------------------------------------------------------------------------------------------
        ' Izejošais pavadzīmei--------------------------------------------------------------------------------
900:    IGrid1.Rows.Add()
901:    IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "10"
910:    IGrid1.Cells("10", "1").Value = "Izejošā pavadzīme"
920:    IGrid1.Cells("10", "2").Value = DatuIegūšana.GetAtslega("Auton10-1dala")
930:    IGrid1.Cells("10", "3").Value = DatuIegūšana.GetAtslega("Auton10-2dala")
940:    IGrid1.Cells("10", "4").Value = DatuIegūšana.GetAtslega("Auton10-2garums")
950:    IGrid1.Cells("10", "5").Value = DatuIegūšana.GetAtslega("Auton10-2max")
960:    IGrid1.Cells("10", "6").Value = DatuIegūšana.GetAtslega("Auton10-3dala")

        ' Ienākošais pavadzīmei--------------------------------------------------------------------------------
1000:   IGrid1.Rows.Add()
1001:   IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "11"
1010:   IGrid1.Cells("11", "1").Value = "Ienākošā pavadzīme"
1020:   IGrid1.Cells("11", "2").Value = DatuIegūšana.GetAtslega("Auton11-1dala")
1030:   IGrid1.Cells("11", "3").Value = DatuIegūšana.GetAtslega("Auton11-2dala")
1040:   IGrid1.Cells("11", "4").Value = DatuIegūšana.GetAtslega("Auton11-2garums")
1050:   IGrid1.Cells("11", "5").Value = DatuIegūšana.GetAtslega("Auton11-2max")
1060:   IGrid1.Cells("11", "6").Value = DatuIegūšana.GetAtslega("Auton11-3dala")
        '-------------------------------------------------------------------------------------------
        ' Pārvietošanas pavadzīme--------------------------------------------------------------------------------
1100:   IGrid1.Rows.Add()
1101:   IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "12"
1110:   IGrid1.Cells("12", "1").Value = "Pārvietošanas pavadzīme"
1120:   IGrid1.Cells("12", "2").Value = DatuIegūšana.GetAtslega("Auton12-1dala")
1130:   IGrid1.Cells("12", "3").Value = DatuIegūšana.GetAtslega("Auton12-2dala")
1140:   IGrid1.Cells("12", "4").Value = DatuIegūšana.GetAtslega("Auton12-2garums")
1150:   IGrid1.Cells("12", "5").Value = DatuIegūšana.GetAtslega("Auton12-2max")
1160:   IGrid1.Cells("12", "6").Value = DatuIegūšana.GetAtslega("Auton12-3dala")
        '-------------------------------------------------------------------------------------------
        ' Pieņemšanas akts--------------------------------------------------------------------------------
1200:   IGrid1.Rows.Add()
1201:   IGrid1.Rows(IGrid1.Rows.Count() - 1).Key = "13"
1210:   IGrid1.Cells("13", "1").Value = "Pieņemšanas akts"
1220:   IGrid1.Cells("13", "2").Value = DatuIegūšana.GetAtslega("Auton13-1dala")
1230:   IGrid1.Cells("13", "3").Value = DatuIegūšana.GetAtslega("Auton13-2dala")
1240:   IGrid1.Cells("13", "4").Value = DatuIegūšana.GetAtslega("Auton13-2garums")
1250:   IGrid1.Cells("13", "5").Value = DatuIegūšana.GetAtslega("Auton13-2max")
1260:   IGrid1.Cells("13", "6").Value = DatuIegūšana.GetAtslega("Auton13-3dala")
        '-------------------------------------------------------------------------------------------
        ' Norakstīšanas akts--------------------------------------------------------------------------------
1300:   IGrid1.Rows.Add()
1301:   IGrid1.Rows(IGrid1.Rows.Count() - 1).Key = "14"
1310:   IGrid1.Cells("14", "1").Value = "Norakstīšanas akts"
1320:   IGrid1.Cells("14", "2").Value = DatuIegūšana.GetAtslega("Auton14-1dala")
1330:   IGrid1.Cells("14", "3").Value = DatuIegūšana.GetAtslega("Auton14-2dala")
1340:   IGrid1.Cells("14", "4").Value = DatuIegūšana.GetAtslega("Auton14-2garums")
1350:   IGrid1.Cells("14", "5").Value = DatuIegūšana.GetAtslega("Auton14-2max")
1360:   IGrid1.Cells("14", "6").Value = DatuIegūšana.GetAtslega("Auton14-3dala")
        '-------------------------------------------------------------------------------------------
        ' Razosanas akts--------------------------------------------------------------------------------
1400:   IGrid1.Rows.Add()
1401:   IGrid1.Rows(IGrid1.Rows.Count() - 1).Key = "15"
1410:   IGrid1.Cells("15", "1").Value = "Ražošanas akts"
1420:   IGrid1.Cells("15", "2").Value = DatuIegūšana.GetAtslega("Auton15-1dala")
1430:   IGrid1.Cells("15", "3").Value = DatuIegūšana.GetAtslega("Auton15-2dala")
1440:   IGrid1.Cells("15", "4").Value = DatuIegūšana.GetAtslega("Auton15-2garums")
1450:   IGrid1.Cells("15", "5").Value = DatuIegūšana.GetAtslega("Auton15-2max")
1460:   IGrid1.Cells("15", "6").Value = DatuIegūšana.GetAtslega("Auton15-3dala")
        '-------------------------------------------------------------------------------------------
        ' Parcenojuma akts--------------------------------------------------------------------------------
1500:   IGrid1.Rows.Add()
1501:   IGrid1.Rows(IGrid1.Rows.Count() - 1).Key = "16"
1510:   IGrid1.Cells("16", "1").Value = "Pārcenošanas akts"
1520:   IGrid1.Cells("16", "2").Value = DatuIegūšana.GetAtslega("Auton16-1dala")
1530:   IGrid1.Cells("16", "3").Value = DatuIegūšana.GetAtslega("Auton16-2dala")
1540:   IGrid1.Cells("16", "4").Value = DatuIegūšana.GetAtslega("Auton16-2garums")
1550:   IGrid1.Cells("16", "5").Value = DatuIegūšana.GetAtslega("Auton16-2max")
1559:   IGrid1.Cells("16", "6").Value = DatuIegūšana.GetAtslega("Auton16-3dala")

        '-------------------------------------------------------------------------------------------
        ' Komunālās saimniecības rēķins--------------------------------------------------------------------------------
1560:   IGrid1.Rows.Add()
1561:   IGrid1.Rows(IGrid1.Rows.Count() - 1).Key = "17"
1562:   IGrid1.Cells("17", "1").Value = "Komunālās saimniecības rēķins"
1563:   IGrid1.Cells("17", "2").Value = DatuIegūšana.GetAtslega("Auton17-1dala")
1564:   IGrid1.Cells("17", "3").Value = DatuIegūšana.GetAtslega("Auton17-2dala")
1565:   IGrid1.Cells("17", "4").Value = DatuIegūšana.GetAtslega("Auton17-2garums")
1566:   IGrid1.Cells("17", "5").Value = DatuIegūšana.GetAtslega("Auton17-2max")
1567:   IGrid1.Cells("17", "6").Value = DatuIegūšana.GetAtslega("Auton17-3dala")

        ' -----------------------------------------------------------------------------------------

        ' kvits--------------------------------------------------------------------------------
1570:   IGrid1.Rows.Add()
1571:   IGrid1.Rows(IGrid1.Rows.Count() - 1).Key = "20"
1572:   IGrid1.Cells("20", "1").Value = "Kvīts"
1573:   IGrid1.Cells("20", "2").Value = DatuIegūšana.GetAtslega("Auton20-1dala")
1574:   IGrid1.Cells("20", "3").Value = DatuIegūšana.GetAtslega("Auton20-2dala")
1575:   IGrid1.Cells("20", "4").Value = DatuIegūšana.GetAtslega("Auton20-2garums")
1576:   IGrid1.Cells("20", "5").Value = DatuIegūšana.GetAtslega("Auton20-2max")
1577:   IGrid1.Cells("20", "6").Value = DatuIegūšana.GetAtslega("Auton20-3dala")

        ' -----------------------------------------------------------------------------------------

        ' valūtu kursa starpību norakstīšana
        '--------------------------------------------------------------------------------
1600:   IGrid1.Rows.Add()
1601:   IGrid1.Rows(IGrid1.Rows.Count() - 1).Key = "99"
1610:   IGrid1.Cells("99", "1").Value = "Valūtu kursa starp.norakst.grāmatojums"
1620:   IGrid1.Cells("99", "2").Value = DatuIegūšana.GetAtslega("Auton99-1dala")
1630:   IGrid1.Cells("99", "3").Value = DatuIegūšana.GetAtslega("Auton99-2dala")
1640:   IGrid1.Cells("99", "4").Value = DatuIegūšana.GetAtslega("Auton99-2garums")
1650:   IGrid1.Cells("99", "5").Value = DatuIegūšana.GetAtslega("Auton99-2max")
1660:   IGrid1.Cells("99", "6").Value = DatuIegūšana.GetAtslega("Auton99-3dala")

1700:   RSauto = DAL.GetDataTable(Me.Name & " Load;1700", "SELECT KONTS FROM Account WHERE Tips=1 ORDER BY Konts")
        ' Holds the row key, and the same text is the middle of the setting name. For an account
        ' 261 with Tips=1, the keys are "04261" and "05261", so the cells read "Auton04261-1dala"
        ' through "Auton05261-3dala". For a Tips=2 account 261, the key is "01261". Because the
        ' account number is simply appended, these keys are longer than the fixed two-digit codes
        ' such as "08".
        Dim i As String

1710:   For Each rowrs In RSauto.Rows
1720:       i = "04" & CStr(rowrs("Konts"))
1730:       IGrid1.Rows.Add()
1731:       IGrid1.Rows(IGrid1.Rows.Count() - 1).Key = i
1740:       IGrid1.Cells(i, "1").Value = "Kases ieņēmumu orderis kontam " & CStr(rowrs("Konts"))
1750:       IGrid1.Cells(i, "2").Value = DatuIegūšana.GetAtslega("Auton" & i & "-1dala")
1760:       IGrid1.Cells(i, "3").Value = DatuIegūšana.GetAtslega("Auton" & i & "-2dala")
1770:       IGrid1.Cells(i, "4").Value = DatuIegūšana.GetAtslega("Auton" & i & "-2garums")
1780:       IGrid1.Cells(i, "5").Value = DatuIegūšana.GetAtslega("Auton" & i & "-2max")
1790:       IGrid1.Cells(i, "6").Value = DatuIegūšana.GetAtslega("Auton" & i & "-3dala")
1791:       i = "05" & CStr(rowrs("Konts"))
1800:       IGrid1.Rows.Add()
1801:       IGrid1.Rows(IGrid1.Rows.Count() - 1).Key = i
1810:       IGrid1.Cells(i, "1").Value = "Kases izdevumu orderis kontam " & CStr(rowrs("Konts"))
1820:       IGrid1.Cells(i, "2").Value = DatuIegūšana.GetAtslega("Auton" & i & "-1dala")
1830:       IGrid1.Cells(i, "3").Value = DatuIegūšana.GetAtslega("Auton" & i & "-2dala")
1840:       IGrid1.Cells(i, "4").Value = DatuIegūšana.GetAtslega("Auton" & i & "-2garums")
1850:       IGrid1.Cells(i, "5").Value = DatuIegūšana.GetAtslega("Auton" & i & "-2max")
1860:       IGrid1.Cells(i, "6").Value = DatuIegūšana.GetAtslega("Auton" & i & "-3dala")

1880:   Next
1890:   RSauto.Clear()

        '---------------------------------------------------------------------------------
1900:   RSauto = DAL.GetDataTable(Me.Name & "Load;1900", "SELECT KONTS FROM Account WHERE Tips=2 ORDER BY Konts")
1910:   For Each rowrs In RSauto.Rows

1920:       i = "01" & CStr(rowrs("Konts"))
1930:       IGrid1.Rows.Add()
1931:       IGrid1.Rows(IGrid1.Rows.Count() - 1).Key = i
1940:       IGrid1.Cells(i, "1").Value = "Maksājuma uzdevums kontam " & CStr(rowrs("Konts"))
1950:       IGrid1.Cells(i, "2").Value = DatuIegūšana.GetAtslega("Auton" & i & "-1dala")
1960:       IGrid1.Cells(i, "3").Value = DatuIegūšana.GetAtslega("Auton" & i & "-2dala")
1970:       IGrid1.Cells(i, "4").Value = DatuIegūšana.GetAtslega("Auton" & i & "-2garums")
1980:       IGrid1.Cells(i, "5").Value = DatuIegūšana.GetAtslega("Auton" & i & "-2max")
1990:       IGrid1.Cells(i, "6").Value = DatuIegūšana.GetAtslega("Auton" & i & "-3dala")
2080:   Next
2090:   RSauto.Dispose()

        '----------------------------------------------------------------------------------
2670:   IGrid1.AutoWidthColMode = TenTec.Windows.iGridLib.iGAutoWidthColMode.HeaderAndCells
2680:   IGrid1.Cols(0).AutoWidth()
2690:   IGrid1.Cols(1).AutoWidth()
2700:   IGrid1.Cols(2).AutoWidth()
2710:   IGrid1.Cols(3).AutoWidth()
2720:   IGrid1.Cols(4).AutoWidth()
2730:   IGrid1.Cols(5).AutoWidth()
2740:   IGrid1.Rows.AutoHeight()

8220:   Me.Cursor = Cursors.Default
9000:   Exit Sub
' Any failure in Load jumps here, so none of the rows or settings after the failing label are
' loaded, but rows already added stay in the grid. Erl() returns the most recent numbered label.
' For example, a failure while reading "Auton05261-2max" is reported as 1850. The cursor is reset
' before logging so the window does not stay busy.
ErrorHandler:
9020:   Me.Cursor = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Saves the grid back into the settings once the form has closed, in the same order Load used.
    ''' Columns "2" and "6" are stored as their cell Text. Columns "3" to "5" go through Val, so
    ''' "12" becomes 12, and an empty cell or text such as "abc" becomes 0. The account queries run
    ''' again here and each cell is found by key, so every account they return must already have its
    ''' row from Load.
    ''' </summary>
    Private Sub frmdokautonumuracija_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Same key scheme as Load, e.g. "01" + Konts for Tips=2 accounts, and it must stay
        ' identical so the names written here match the names read there.
        Dim i As String
        Dim rowrs As DataRow
        ' After the Tips=1 loop this table is cleared, and the variable is then pointed at the
        ' Tips=2 result.
        Dim RSauto As DataTable
10:     On Error GoTo ErrorHandler
20:
30:
40:     Me.Cursor = Cursors.WaitCursor
630:    DatuIevade.SetAtslega("Auton00-1dala", IGrid1.Cells("0", "2").Text)
640:    DatuIevade.SetAtslega("Auton00-2dala", Val(IGrid1.Cells("0", "3").Text))
650:    DatuIevade.SetAtslega("Auton00-2garums", Val(IGrid1.Cells("0", "4").Text))
660:    DatuIevade.SetAtslega("Auton00-2max", Val(IGrid1.Cells("0", "5").Text))
670:    DatuIevade.SetAtslega("Auton00-3dala", IGrid1.Cells("0", "6").Text)

720:    DatuIevade.SetAtslega("Auton08-1dala", IGrid1.Cells("8", "2").Text)
730:    DatuIevade.SetAtslega("Auton08-2dala", Val(IGrid1.Cells("8", "3").Text))
740:    DatuIevade.SetAtslega("Auton08-2garums", Val(IGrid1.Cells("8", "4").Text))
750:    DatuIevade.SetAtslega("Auton08-2max", Val(IGrid1.Cells("8", "5").Text))
760:    DatuIevade.SetAtslega("Auton08-3dala", IGrid1.Cells("8", "6").Text)

820:    DatuIevade.SetAtslega("Auton09-1dala", IGrid1.Cells("9", "2").Text)
830:    DatuIevade.SetAtslega("Auton09-2dala", Val(IGrid1.Cells("9", "3").Text))
840:    DatuIevade.SetAtslega("Auton09-2garums", Val(IGrid1.Cells("9", "4").Text))
850:    DatuIevade.SetAtslega("Auton09-2max", Val(IGrid1.Cells("9", "5").Text))
860:    DatuIevade.SetAtslega("Auton09-3dala", IGrid1.Cells("9", "6").Text)

920:    DatuIevade.SetAtslega("Auton10-1dala", IGrid1.Cells("10", "2").Text)
930:    DatuIevade.SetAtslega("Auton10-2dala", Val(IGrid1.Cells("10", "3").Text))
940:    DatuIevade.SetAtslega("Auton10-2garums", Val(IGrid1.Cells("10", "4").Text))
950:    DatuIevade.SetAtslega("Auton10-2max", Val(IGrid1.Cells("10", "5").Text))
960:    DatuIevade.SetAtslega("Auton10-3dala", IGrid1.Cells("10", "6").Text)

1020:   DatuIevade.SetAtslega("Auton11-1dala", IGrid1.Cells("11", "2").Text)
1030:   DatuIevade.SetAtslega("Auton11-2dala", Val(IGrid1.Cells("11", "3").Text))
1040:   DatuIevade.SetAtslega("Auton11-2garums", Val(IGrid1.Cells("11", "4").Text))
1050:   DatuIevade.SetAtslega("Auton11-2max", Val(IGrid1.Cells("11", "5").Text))
1060:   DatuIevade.SetAtslega("Auton11-3dala", IGrid1.Cells("11", "6").Text)

1120:   DatuIevade.SetAtslega("Auton12-1dala", IGrid1.Cells("12", "2").Text)
1130:   DatuIevade.SetAtslega("Auton12-2dala", Val(IGrid1.Cells("12", "3").Text))
1140:   DatuIevade.SetAtslega("Auton12-2garums", Val(IGrid1.Cells("12", "4").Text))
1150:   DatuIevade.SetAtslega("Auton12-2max", Val(IGrid1.Cells("12", "5").Text))
1160:   DatuIevade.SetAtslega("Auton12-3dala", IGrid1.Cells("12", "6").Text)

1220:   DatuIevade.SetAtslega("Auton13-1dala", IGrid1.Cells("13", "2").Text)
1230:   DatuIevade.SetAtslega("Auton13-2dala", Val(IGrid1.Cells("13", "3").Text))
1240:   DatuIevade.SetAtslega("Auton13-2garums", Val(IGrid1.Cells("13", "4").Text))
1250:   DatuIevade.SetAtslega("Auton13-2max", Val(IGrid1.Cells("13", "5").Text))
1260:   DatuIevade.SetAtslega("Auton13-3dala", IGrid1.Cells("13", "6").Text)

1320:   DatuIevade.SetAtslega("Auton14-1dala", IGrid1.Cells("14", "2").Text)
1330:   DatuIevade.SetAtslega("Auton14-2dala", Val(IGrid1.Cells("14", "3").Text))
1340:   DatuIevade.SetAtslega("Auton14-2garums", Val(IGrid1.Cells("14", "4").Text))
1350:   DatuIevade.SetAtslega("Auton14-2max", Val(IGrid1.Cells("14", "5").Text))
1360:   DatuIevade.SetAtslega("Auton14-3dala", IGrid1.Cells("14", "6").Text)

1420:   DatuIevade.SetAtslega("Auton15-1dala", IGrid1.Cells("15", "2").Text)
1430:   DatuIevade.SetAtslega("Auton15-2dala", Val(IGrid1.Cells("15", "3").Text))
1440:   DatuIevade.SetAtslega("Auton15-2garums", Val(IGrid1.Cells("15", "4").Text))
1450:   DatuIevade.SetAtslega("Auton15-2max", Val(IGrid1.Cells("15", "5").Text))
1460:   DatuIevade.SetAtslega("Auton15-3dala", IGrid1.Cells("15", "6").Text)

1520:   DatuIevade.SetAtslega("Auton16-1dala", IGrid1.Cells("16", "2").Text)
1530:   DatuIevade.SetAtslega("Auton16-2dala", Val(IGrid1.Cells("16", "3").Text))
1540:   DatuIevade.SetAtslega("Auton16-2garums", Val(IGrid1.Cells("16", "4").Text))
1550:   DatuIevade.SetAtslega("Auton16-2max", Val(IGrid1.Cells("16", "5").Text))
1560:   DatuIevade.SetAtslega("Auton16-3dala", IGrid1.Cells("16", "6").Text)

1561:   DatuIevade.SetAtslega("Auton17-1dala", IGrid1.Cells("17", "2").Text)
1562:   DatuIevade.SetAtslega("Auton17-2dala", Val(IGrid1.Cells("17", "3").Text))
1563:   DatuIevade.SetAtslega("Auton17-2garums", Val(IGrid1.Cells("17", "4").Text))
1564:   DatuIevade.SetAtslega("Auton17-2max", Val(IGrid1.Cells("17", "5").Text))
1565:   DatuIevade.SetAtslega("Auton17-3dala", IGrid1.Cells("17", "6").Text)

1570:   DatuIevade.SetAtslega("Auton20-1dala", IGrid1.Cells("20", "2").Text)
1571:   DatuIevade.SetAtslega("Auton20-2dala", Val(IGrid1.Cells("20", "3").Text))
1572:   DatuIevade.SetAtslega("Auton20-2garums", Val(IGrid1.Cells("20", "4").Text))
1573:   DatuIevade.SetAtslega("Auton20-2max", Val(IGrid1.Cells("20", "5").Text))
1574:   DatuIevade.SetAtslega("Auton20-3dala", IGrid1.Cells("20", "6").Text)



1620:   DatuIevade.SetAtslega("Auton99-1dala", IGrid1.Cells("99", "2").Text)
1630:   DatuIevade.SetAtslega("Auton99-2dala", Val(IGrid1.Cells("99", "3").Text))
1640:   DatuIevade.SetAtslega("Auton99-2garums", Val(IGrid1.Cells("99", "4").Text))
1650:   DatuIevade.SetAtslega("Auton99-2max", Val(IGrid1.Cells("99", "5").Text))
1660:   DatuIevade.SetAtslega("Auton99-3dala", IGrid1.Cells("99", "6").Text)
1700:   RSauto = DAL.GetDataTable(Me.Name & " FormClosed;1700", "SELECT KONTS FROM Account WHERE Tips=1 ORDER BY Konts")

1710:   For Each rowrs In RSauto.Rows
1720:       i = "04" & CStr(rowrs("Konts"))
1750:       DatuIevade.SetAtslega("Auton" & i & "-1dala", IGrid1.Cells(i, "2").Text)
1760:       DatuIevade.SetAtslega("Auton" & i & "-2dala", Val(IGrid1.Cells(i, "3").Text))
1770:       DatuIevade.SetAtslega("Auton" & i & "-2garums", Val(IGrid1.Cells(i, "4").Text))
1780:       DatuIevade.SetAtslega("Auton" & i & "-2max", Val(IGrid1.Cells(i, "5").Text))
1790:       DatuIevade.SetAtslega("Auton" & i & "-3dala", IGrid1.Cells(i, "6").Text)

1791:       i = "05" & CStr(rowrs("Konts"))
1820:       DatuIevade.SetAtslega("Auton" & i & "-1dala", IGrid1.Cells(i, "2").Text)
1830:       DatuIevade.SetAtslega("Auton" & i & "-2dala", Val(IGrid1.Cells(i, "3").Text))
1840:       DatuIevade.SetAtslega("Auton" & i & "-2garums", Val(IGrid1.Cells(i, "4").Text))
1850:       DatuIevade.SetAtslega("Auton" & i & "-2max", Val(IGrid1.Cells(i, "5").Text))
1860:       DatuIevade.SetAtslega("Auton" & i & "-3dala", IGrid1.Cells(i, "6").Text)
1880:   Next
1890:   RSauto.Clear()
1900:   RSauto = DAL.GetDataTable(Me.Name & "FormClosing;1900", "SELECT KONTS FROM Account WHERE Tips=2 ORDER BY Konts")

1910:   For Each rowrs In RSauto.Rows

1920:       i = "01" & CStr(rowrs("Konts"))
1950:       DatuIevade.SetAtslega("Auton" & i & "-1dala", IGrid1.Cells(i, "2").Text)
1960:       DatuIevade.SetAtslega("Auton" & i & "-2dala", Val(IGrid1.Cells(i, "3").Text))
1970:       DatuIevade.SetAtslega("Auton" & i & "-2garums", Val(IGrid1.Cells(i, "4").Text))
1980:       DatuIevade.SetAtslega("Auton" & i & "-2max", Val(IGrid1.Cells(i, "5").Text))
1990:       DatuIevade.SetAtslega("Auton" & i & "-3dala", IGrid1.Cells(i, "6").Text)
2080:   Next
2090:   RSauto.Dispose()

2200:   Me.Cursor = Cursors.Default
9000:   Exit Sub
' Logs the failing label and clears the error. Settings written before the failure stay saved, and
' those after it are not written. The form has already closed, so no retry is offered.
ErrorHandler:
9020:   Me.Cursor = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "FormClosed", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Runs after a cell edit is committed. Indexes 2, 3 and 4 are the yellow columns "3", "4" and
    ''' "5", which are the numeric second-part value, its length and its maximum. Each is replaced
    ''' with CInt(Val(...)), so "7.5" becomes 8, "2.5" becomes 2 (CInt rounds halves to even), "15x"
    ''' becomes 15, and an empty cell becomes 0. Columns "2" and "6" stay free text, which is why
    ''' FormClosed saves them as Text without Val.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
10:     On Error GoTo ErrorHandler

100:    If e.ColIndex > 1 And e.ColIndex < 5 Then
110:        IGrid1.Cells(e.RowIndex, e.ColIndex).Value = CInt(Val(IGrid1.Cells(e.RowIndex, e.ColIndex).Value))
120:    End If
9000:   Exit Sub
' Here Cursor.Current is reset rather than Me.Cursor, the error is logged with the label where it
' happened, and the error is then cleared so the grid stays usable.
ErrorHandler:
9020:   Cursor.Current = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "iGrid1_AfterCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Index 0 is the label column. Blocking its editor keeps the document type names fixed, since
    ''' Load builds them fresh and FormClosed never saves them.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
10:     On Error GoTo ErrorHandler

100:    If e.ColIndex = 0 Then e.DoDefault = False

9000:   Exit Sub
' Same logging pattern as the other grid handler: the cursor is reset, the error is reported with
' its label, and the error is cleared.
ErrorHandler:
9020:   Cursor.Current = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "iGrid1_RequestEdit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
