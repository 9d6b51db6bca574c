' Shows one account's opening balance, turnover, closing balance and individual postings for one
' chosen person over a date range, and starts printed reports for the same selection. Load fills
' two single-cell dropdown grids, IGrid4 for accounts and IGrid3 for persons, and lays out the
' postings grid IGrid1 and the totals grid IGrid2. Picking an account sets Label4 to that
' account's currency, and picking a person stores their details in Tag properties; these handlers
' and the date pickers also empty IGrid1. Command1 checks both picks, fills IGrid2 from
' DatuIegūšana.Saldoapr and fills IGrid1 from the query that AprekinatSQL builds. Each report
' button passes the whole form to a report's Uzstadijumi before running it.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports GrapeCity.ActiveReports
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' MDI child form whose state lives in its controls: IGrid4 and IGrid3 hold the current account and
''' person, the two date pickers hold the range, and Label4 holds the account currency. AprekinatSQL
''' and the report setup read these controls directly.
''' </summary>
Friend Class frmklientapgr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Attaches the form to the default frmMain instance as its MDI parent, so a new instance of
    ''' this form always opens inside the main window.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = frmMain
        ' Shows the parent so the child has a visible container even if the main window was not
        ' yet shown.
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Builds the grids in this order: account picker, person picker, postings grid, totals grid.
    ''' The numbered labels let the error handler report via Erl which step failed. The start date
    ''' becomes the first day of the current month. For example, on the 17th, DateAdd adds 1 - 17 =
    ''' -16 days, and the time of day is kept.
    ''' </summary>
    Private Sub frmklientapgr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler

540:    Dim Person As New iGDropDownList

11:     Using DBcmd1 As New OleDbCommand("", DBcnn)

12:
30:         DateTimePicker1.Value = DateAdd(DateInterval.Day, 1 - DateTime.Now.Day, DateTime.Now)
40:         DateTimePicker2.Value = DateTime.Now

            'Konts
200:        IGrid4.Cols.Add("0", "0")
210:        IGrid4.Rows.Add()
220:        IGrid4.Rows(0).Key = "0"
230:        IGrid4.Header.Visible = False
240:        Dim DBreader1 As OleDbDataReader
            ' Account items use the Konts string as their value and "Konts Nosaukums" as their
            ' text. Only rows with Sinan = 1 are listed, ordered by Konts. With ComboPreferValue
            ' set, the cell stores the Konts string, which Command1 and AprekinatSQL read back.
            Dim Dropdownlist1 As New iGDropDownList

260:        DBcmd1.CommandText = "SELECT Konts, Nosaukums, Sinan FROM Account WHERE Sinan = 1 ORDER BY Konts"
261:        DBreader1 = DBcmd1.ExecuteReader

270:        Do While DBreader1.Read = True
280:            Dropdownlist1.Items.Add(CStr(DBreader1.Item("Konts")), CStr(DBreader1.Item("Konts")) & " " & CStr(DBreader1.Item("Nosaukums")))
300:        Loop

310:        DBreader1.Close()

340:        Dropdownlist1.AutoWidth = True
350:        Dropdownlist1.MaxVisibleRowCount = 20
360:        Dropdownlist1.SearchAsType.DropDownMode = iGSearchAsTypeMode.DropDownAsFound
370:        Dropdownlist1.SearchAsType.MatchRule = iGMatchRule.Contains

380:        IGrid4.Cols("0").CellStyle.DropDownControl = Dropdownlist1

390:        IGrid4.SelCellsBackColorNoFocus = System.Drawing.Color.White

400:        IGrid4.Cols("0").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
401:        IGrid4.Cols("0").CellStyle.SingleClickEdit = iGBool.True

410:        IGrid4.Cols("0").Width = IGrid4.Width - 1
420:        IGrid4.Rows("0").Height = IGrid4.Height - 1

430:        IGrid4.VScrollBar.Visibility = iGScrollBarVisibility.Hide
440:        IGrid4.HScrollBar.Visibility = iGScrollBarVisibility.Hide

441:        IGrid4.Cells(0, 0).Value = CStr(-1)

            'KLients
500:        IGrid3.Cols.Add("0", "0")
510:        IGrid3.Rows.Add()
520:        IGrid3.Rows(0).Key = "0"
530:        IGrid3.Header.Visible = False

560:        DBcmd1.CommandText = "SELECT PersonalID, Name, Vards FROM Personal WHERE Tips < 5 ORDER BY Name, Vards"
561:        DBreader1 = DBcmd1.ExecuteReader

570:        Do While DBreader1.Read = True
580:            Person.Items.Add(CInt(DBreader1.Item("PersonalID")), CStr(DBreader1.Item("Name")) & " " & CStr(DBreader1.Item("Vards")))
600:        Loop

610:        DBreader1.Close()

        End Using

640:    Person.AutoWidth = True
650:    Person.MaxVisibleRowCount = 20
660:    Person.SearchAsType.DropDownMode = iGSearchAsTypeMode.DropDownAsFound
670:    Person.SearchAsType.MatchRule = iGMatchRule.Contains

680:    IGrid3.Cols("0").CellStyle.DropDownControl = Person

690:    IGrid3.SelCellsBackColorNoFocus = System.Drawing.Color.White

700:    IGrid3.Cols("0").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
701:    IGrid3.Cols("0").CellStyle.SingleClickEdit = iGBool.True

710:    IGrid3.Cols("0").Width = IGrid3.Width - 1
720:    IGrid3.Rows("0").Height = IGrid3.Height - 1

730:    IGrid3.VScrollBar.Visibility = iGScrollBarVisibility.Hide
740:    IGrid3.HScrollBar.Visibility = iGScrollBarVisibility.Hide

741:    IGrid3.Cells(0, 0).Value = -1

        'Dažadības
1000:   IGrid1.Rows.Clear()

1010:   IGrid1.ReadOnly = True
1020:   IGrid1.RowMode = True
1030:   IGrid1.Cols.Add("1", "Unik.k.nr.")
1031:   IGrid1.Cols.Add("2", "Gada k.nr.")
1040:   IGrid1.Cols.Add("3", "Datums")
1041:   IGrid1.Cols.Add("4", "Dokuments")
1050:   IGrid1.Cols.Add("5", "Numurs")
1060:   IGrid1.Cols.Add("6", "Saturs")
1070:   IGrid1.Cols.Add("7", "Deb.konts")
1080:   IGrid1.Cols.Add("8", "Kred.konts")
1090:   IGrid1.Cols.Add("9", "Deb.summa," & Sistēmdati.BilancesValuta)
1100:   IGrid1.Cols.Add("10", "Kred.summa," & Sistēmdati.BilancesValuta)
1110:   IGrid1.Cols.Add("11", "Deb.summa," & Sistēmdati.BilancesValuta)
1120:   IGrid1.Cols.Add("12", "Kr.summa," & Sistēmdati.BilancesValuta)

1130:   IGrid1.Cols("3").CellStyle.FormatString = "{0:dd.MM.yyyy}"
1140:   IGrid1.Cols("9").CellStyle.FormatString = "{0:0.00}"
1150:   IGrid1.Cols("9").CellStyle.TextAlign = iGContentAlignment.MiddleRight
1160:   IGrid1.Cols("10").CellStyle.FormatString = "{0:0.00}"
1170:   IGrid1.Cols("10").CellStyle.TextAlign = iGContentAlignment.MiddleRight
1180:   IGrid1.Cols("11").CellStyle.FormatString = "{0:0.00}"
1190:   IGrid1.Cols("11").CellStyle.TextAlign = iGContentAlignment.MiddleRight
1200:   IGrid1.Cols("12").CellStyle.FormatString = "{0:0.00}"
1210:   IGrid1.Cols("12").CellStyle.TextAlign = iGContentAlignment.MiddleRight

1220:   IGrid1.Footer.Visible = True

1230:   IGrid1.Footer.Cells(0, "8").Value = "Kopā:"
1240:   IGrid1.Footer.Cells(0, "9").AggregateFunction = iGAggregateFunction.Sum
1250:   IGrid1.Footer.Cells(0, "10").AggregateFunction = iGAggregateFunction.Sum
1260:   IGrid1.Footer.Cells(0, "11").AggregateFunction = iGAggregateFunction.Sum
1270:   IGrid1.Footer.Cells(0, "12").AggregateFunction = iGAggregateFunction.Sum

1280:   IGrid1.MarginAfterLastRow = 20

        'Saldo apgr.
2010:   IGrid2.ReadOnly = True
2020:   IGrid2.RowMode = True

2040:   IGrid2.Cols.Add("1", "Posteņi")
2050:   IGrid2.Cols.Add("2", "Debets")
2060:   IGrid2.Cols.Add("3", "Kredīts")
2070:   IGrid2.Cols("2").CellStyle.FormatString = "{0:0.00}"
2080:   IGrid2.Cols("2").CellStyle.TextAlign = iGContentAlignment.MiddleRight
2090:   IGrid2.Cols("3").CellStyle.FormatString = "{0:0.00}"
2100:   IGrid2.Cols("3").CellStyle.TextAlign = iGContentAlignment.MiddleRight

2110:   IGrid2.Rows.Count = 6

2120:   IGrid2.Header.AllowPress = False

9999:   Exit Sub
' Restores the normal cursor and reports the failing label through ErrorSystem.Kluda. Any grid
' steps after the failing one stay unconfigured.
ErrorHandler:
10010:  Me.Cursor = System.Windows.Forms.Cursors.Default
10020:  ErrorSystem.Kluda(Me.Name, "Form_Load", Erl, Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Recalculates both result grids for the current account, person and dates. The string "-1" in
    ''' IGrid4 and the integer -1 in IGrid3 are the "nothing chosen" values that Load puts there;
    ''' either one stops the run with a message and moves focus to that picker. IGrid1 is cleared
    ''' before refilling, so repeated clicks never add duplicate rows.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10:     On Error GoTo ErrorHandler

        ' SIeks and SVid hold a D-coded and a K-coded Saldoapr result at a time and are reused for
        ' each row of IGrid2. For the balance rows they are netted onto one side. For example, 150
        ' and 100 give debit 50 and credit 0, 100 and 150 give debit 0 and credit 50, and equal
        ' values give 0 on both sides. Turnover rows show both values unnetted. Rows 0-2 always
        ' use the literal currency "Ls". When Label4 differs from Sistēmdati.BilancesValuta, rows
        ' 3-5 repeat the calculation in Label4's currency with yellow labels; otherwise IGrid2 is
        ' cut to 3 rows.
        Dim SIeks, SVid As Decimal

20:     If CStr(IGrid4.Cells(0, 0).Value) = "-1" Then
30:         MessageBox.Show("Nav izvēlēts konts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:         IGrid4.Focus()
50:         Exit Sub
        End If

70:     If CInt(IGrid3.Cells(0, 0).Value) = -1 Then
80:         MessageBox.Show("Nav izvēlēts klients !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
90:         IGrid3.Focus()
100:        Exit Sub
        End If

200:    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

210:    'Saldo apgr.
220:
        'Dažadības
230:    IGrid1.Rows.Clear()

240:    If Label4.Text = Sistēmdati.BilancesValuta Then
296:        IGrid2.Rows.Count = 3
297:
        Else
298:        IGrid2.Rows.Count = 6
299:
        End If

300:    'Saldo apgr.
310:

311:    If Label4.Text <> Sistēmdati.BilancesValuta Then
315:
320:        SIeks = DatuIegūšana.Saldoapr("DTS", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, Label4.Text, CInt(IGrid3.Cells(0, 0).Value))
330:        SVid = DatuIegūšana.Saldoapr("KTS", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, Label4.Text, CInt(IGrid3.Cells(0, 0).Value))

335:        IGrid2.Cells(3, 0).Value = "Sākuma saldo, " & Label4.Text
336:        IGrid2.Cells(3, 0).BackColor = Color.Yellow
340:        IGrid2.Cells(3, 1).Value = CDec(IIf(SIeks > SVid, SIeks - SVid, 0))
350:        IGrid2.Cells(3, 2).Value = CDec(IIf(SIeks < SVid, SVid - SIeks, 0))

360:        SIeks = DatuIegūšana.Saldoapr("DTA", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, Label4.Text, CInt(IGrid3.Cells(0, 0).Value))
370:        SVid = DatuIegūšana.Saldoapr("KTA", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, Label4.Text, CInt(IGrid3.Cells(0, 0).Value))

375:        IGrid2.Cells(4, 0).Value = "Apgrozījums, " & Label4.Text
376:        IGrid2.Cells(4, 0).BackColor = Color.Yellow
380:        IGrid2.Cells(4, 1).Value = SIeks
390:        IGrid2.Cells(4, 2).Value = SVid

400:        SIeks = DatuIegūšana.Saldoapr("DTB", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, Label4.Text, CInt(IGrid3.Cells(0, 0).Value))
410:        SVid = DatuIegūšana.Saldoapr("KTB", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, Label4.Text, CInt(IGrid3.Cells(0, 0).Value))

415:        IGrid2.Cells(5, 0).Value = "Beigu saldo, " & Label4.Text
416:        IGrid2.Cells(5, 0).BackColor = Color.Yellow
420:        IGrid2.Cells(5, 1).Value = CDec(IIf(SIeks > SVid, SIeks - SVid, 0))
430:        IGrid2.Cells(5, 2).Value = CDec(IIf(SIeks < SVid, SVid - SIeks, 0))
440:
450:
        End If

500:    'Ls
510:    SIeks = DatuIegūšana.Saldoapr("DTS", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, "Ls", CInt(IGrid3.Cells(0, 0).Value))
520:    SVid = DatuIegūšana.Saldoapr("KTS", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, "Ls", CInt(IGrid3.Cells(0, 0).Value))

525:    IGrid2.Cells(0, 0).Value = "Sākuma saldo," & Sistēmdati.BilancesValuta
530:    IGrid2.Cells(0, 1).Value = CDec(IIf(SIeks > SVid, SIeks - SVid, 0))
540:    IGrid2.Cells(0, 2).Value = CDec(IIf(SIeks < SVid, SVid - SIeks, 0))

550:    SIeks = DatuIegūšana.Saldoapr("DTA", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, "Ls", CInt(IGrid3.Cells(0, 0).Value))
560:    SVid = DatuIegūšana.Saldoapr("KTA", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, "Ls", CInt(IGrid3.Cells(0, 0).Value))

565:    IGrid2.Cells(1, 0).Value = "Apgrozījums," & Sistēmdati.BilancesValuta
570:    IGrid2.Cells(1, 1).Value = SIeks
580:    IGrid2.Cells(1, 2).Value = SVid

590:    SIeks = DatuIegūšana.Saldoapr("DTB", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, "Ls", CInt(IGrid3.Cells(0, 0).Value))
600:    SVid = DatuIegūšana.Saldoapr("KTB", Trim(CStr(IGrid4.Cells(0, 0).Value)), DateTimePicker1.Value, DateTimePicker2.Value, "Ls", CInt(IGrid3.Cells(0, 0).Value))

605:    IGrid2.Cells(2, 0).Value = "Beigu saldo," & Sistēmdati.BilancesValuta
610:    IGrid2.Cells(2, 1).Value = CDec(IIf(SIeks > SVid, SIeks - SVid, 0))
620:    IGrid2.Cells(2, 2).Value = CDec(IIf(SIeks < SVid, SVid - SIeks, 0))

2011:   Using DBcmd1 As New OleDbCommand("", DBcnn)
2012:
2230:       DBcmd1.CommandText = AprekinatSQL()

2231:       Using DBreader1 As OleDbDataReader = DBcmd1.ExecuteReader

2240:       Do While DBreader1.Read = True

2250:           IGrid1.Rows.Add()

2260:           IGrid1.Cells(IGrid1.Rows.Count - 1, 0).Value = CDec(DBreader1.Item("Hr"))
2261:           IGrid1.Cells(IGrid1.Rows.Count - 1, 1).Value = CDec(DBreader1.Item("GadaID"))
2270:           IGrid1.Cells(IGrid1.Rows.Count - 1, 2).Value = CDate(DBreader1.Item("Datums"))
2280:           IGrid1.Cells(IGrid1.Rows.Count - 1, 3).Value = CStr(DBreader1.Item("Dokuments"))
2290:           IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = CStr(DBreader1.Item("Serija")) & " " & CStr(DBreader1.Item("Numurs"))
2300:           IGrid1.Cells(IGrid1.Rows.Count - 1, 5).Value = CStr(DBreader1.Item("Saturs"))
2310:           IGrid1.Cells(IGrid1.Rows.Count - 1, 6).Value = CStr(DBreader1.Item("D_konts"))
2320:           IGrid1.Cells(IGrid1.Rows.Count - 1, 7).Value = CStr(DBreader1.Item("K_konts"))
2330:           IGrid1.Cells(IGrid1.Rows.Count - 1, 8).Value = Dažādi.CipTxtToDec(System.Convert.ToString(DBreader1.Item("D_SummaLVL")))
2340:           IGrid1.Cells(IGrid1.Rows.Count - 1, 9).Value = Dažādi.CipTxtToDec(System.Convert.ToString(DBreader1.Item("K_SummaLVL")))
2341:           IGrid1.Cells(IGrid1.Rows.Count - 1, 10).Value = CDec(DBreader1.Item("D_Summa"))
2342:           IGrid1.Cells(IGrid1.Rows.Count - 1, 11).Value = CDec(DBreader1.Item("K_Summa"))
2360:
            Loop

2361:       DBreader1.Close()
            End Using
2362:
        End Using

2370:   If Label4.Text = DatuIegūšana.GetAtslega("Bilancesvaluta") Then
            'Dažadības
2380:       IGrid1.Cols(10).Visible = False
2390:       IGrid1.Cols(11).Visible = False
2400:
        Else
            'Dažadības
2410:       IGrid1.Cols(10).Visible = True
2420:       IGrid1.Cols(11).Visible = True
2430:       IGrid1.Header.Cells(0, 10).Value = "Deb.summa " & Label4.Text
2440:       IGrid1.Header.Cells(0, 11).Value = "Kr.summa " & Label4.Text
2450:
        End If

        'Dažadības
3380:   IGrid1.Cols(0).AutoWidth()
3381:   IGrid1.Cols(1).AutoWidth()
3390:   IGrid1.Cols(2).AutoWidth()
3400:   IGrid1.Cols(4).AutoWidth()
3410:   IGrid1.Cols(6).AutoWidth()
3420:   IGrid1.Cols(7).AutoWidth()
3430:   IGrid1.Cols(8).AutoWidth()
3440:   IGrid1.Cols(9).AutoWidth()
3442:   IGrid1.Cols(10).AutoWidth()
3443:   IGrid1.Cols(11).AutoWidth()

3444:   IGrid1.Rows.AutoHeight()

        'Saldo apgr.
3450:   IGrid2.Cols(0).AutoWidth()
3460:   IGrid2.Cols(1).AutoWidth()
3470:   IGrid2.Cols(2).AutoWidth()
3471:   IGrid2.Rows.AutoHeight()

3480:   Me.Cursor = System.Windows.Forms.Cursors.Default

9999:   Exit Sub
' Same handling as in Load. The wait cursor set before the failure is reset here, and the grids
' keep whatever was filled up to that label.
ErrorHandler:
10010:  Me.Cursor = System.Windows.Forms.Cursors.Default
10020:  ErrorSystem.Kluda(Me.Name, "Command1_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Builds a UNION ALL of three SELECTs over Hrono joined to Hronokont, for one account (the
    ''' trimmed IGrid4 value) and one person (IGrid3's value as an integer). It keeps only rows with
    ''' Hrono.Kontets = 1. The first branch takes postings with the account on the debit side only
    ''' and puts the text '0' in the credit amounts. The second takes credit-only postings and puts
    ''' '0' in the debit amounts. The third takes postings with the account on both sides and fills
    ''' both amounts from the same columns.
    ''' </summary>
    Public Function AprekinatSQL() As String
10:     On Error GoTo ErrorHandler

20:
1400:
        ' DK accumulates the SQL text. The account value has each ' doubled before it goes between
        ' quotes, and the person id passes through CInt, so only a number is embedded.
        Dim DK As String

1410:   DK = "SELECT Hrono.HronoID AS Hr, GadaID, "
1420:   DK += " Hrono.Datums AS Datums, "
1430:   DK += " Hrono.DocName AS Dokuments, Hrono.Docnr AS Numurs, Hrono.Rezerve1 AS Serija, "
1440:   DK += " Hrono.Pamatojums as Saturs, "
1450:   DK += " Hronokont.DKonts AS D_konts, Hronokont.KKonts AS K_Konts, "
1460:   DK += " Hronokont.SummaLVL AS D_SummaLVL, '0' AS K_SummaLVL, "
1461:   DK += " Hronokont.Summa AS D_Summa, '0' AS K_Summa "
1470:   DK += " FROM Hrono, Hronokont WHERE "

1520:   DK += " DKonts = '" & Replace(Trim(CStr(IGrid4.Cells(0, 0).Value)), "'", "''") & "' AND "
1530:   DK += " KKonts <> '" & Replace(Trim(CStr(IGrid4.Cells(0, 0).Value)), "'", "''") & "' AND "

1550:   DK += " Hrono.HronoID = Hronokont.HronoID "
1560:   DK += " AND Hrono.Kontets = 1 "
1570:   DK += " AND Hrono.PersonalID = " & CInt(IGrid3.Cells(0, 0).Value)
1580:   DK += " AND Hrono.Datums > # "
1590:   DK += DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM# "
1600:
1610:   DK += " AND Hrono.Datums < # "
1620:   DK += DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM# "
1630:
1700:
1710:   DK += " UNION ALL SELECT Hrono.HronoID AS Hr, GadaID, "
1720:   DK += " Hrono.Datums AS Datums,"
1730:   DK += " Hrono.DocName AS Dokuments, Hrono.Docnr AS Numurs, Hrono.Rezerve1 AS Serija, "
1740:   DK += " Hrono.Pamatojums as Saturs,"
1750:   DK += " Hronokont.DKonts AS D_konts, Hronokont.KKonts AS K_Konts,"
1760:   DK += " '0' AS D_SummaLVL, Hronokont.SummaLVL AS K_SummaLVL, "
1761:   DK += " '0' AS D_Summa, Hronokont.Summa AS K_Summa "
1770:   DK += " FROM Hrono, Hronokont WHERE "

1820:   DK += " KKonts = '" & Replace(Trim(CStr(IGrid4.Cells(0, 0).Value)), "'", "''") & "' AND"
1830:   DK += " DKonts <> '" & Replace(Trim(CStr(IGrid4.Cells(0, 0).Value)), "'", "''") & "' AND"

1880:   DK += " Hrono.HronoID = Hronokont.HronoID"
1890:   DK += " AND Hrono.Kontets = 1"
1900:   DK += " AND Hrono.PersonalID = " & CInt(IGrid3.Cells(0, 0).Value)
1910:   DK += " AND Hrono.Datums > #"
1920:   DK += DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
1930:
1940:   DK += " AND Hrono.Datums < #"
1950:   DK += DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
1960:
1970:
1980:   DK += " UNION ALL SELECT Hrono.HronoID AS Hr, GadaID, "
1990:   DK += " Hrono.Datums AS Datums,"
2000:   DK += " Hrono.DocName AS Dokuments, Hrono.Docnr AS Numurs, Hrono.Rezerve1 AS Serija, "
2010:   DK += " Hrono.Pamatojums as Saturs,"
2020:   DK += " Hronokont.DKonts AS D_konts, Hronokont.KKonts AS K_Konts,"
2030:   DK += " Hronokont.SummaLVL AS D_SummaLVL, Hronokont.SummaLVL AS K_SummaLVL, "
2031:   DK += " Hronokont.Summa AS D_Summa, Hronokont.Summa AS K_Summa "
2040:   DK += " FROM Hrono, Hronokont WHERE "

2090:   DK += " DKonts = '" & Replace(Trim(CStr(IGrid4.Cells(0, 0).Value)), "'", "''") & "' AND"
2100:   DK += " KKonts = '" & Replace(Trim(CStr(IGrid4.Cells(0, 0).Value)), "'", "''") & "' AND"

2120:   DK += " Hrono.HronoID = Hronokont.HronoID"
2130:   DK += " AND Hrono.Kontets = 1"
2140:   DK += " AND Hrono.PersonalID = " & CInt(IGrid3.Cells(0, 0).Value)
2150:   DK += " AND Hrono.Datums > #"
2160:   DK += DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
2170:
2180:   DK += " AND Hrono.Datums < #"
2190:   DK += DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
2200:
2210:   DK = "SELECT * FROM (" & DK & ") ORDER BY Datums"

3000:   AprekinatSQL = DK
9999:   Exit Function
' Reports the error and clears it. The function then returns its default value, Nothing, instead
' of a query, and the caller's ExecuteReader runs under the caller's own error handler.
ErrorHandler:
10010:  Me.Cursor = System.Windows.Forms.Cursors.Default
10020:  ErrorSystem.Kluda(Me.Name, "Function SQL", Erl, Err.Number, Err.Source, Err.Description)
10030:  Err.Clear()
    End Function

    ''' <summary>
    ''' Changing the start date empties the postings list so it cannot show rows for another range.
    ''' IGrid2 keeps its old figures until Command1 runs again.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DateTimePicker1.ValueChanged
        IGrid1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Same as for the start date: only IGrid1 is emptied.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DateTimePicker2.ValueChanged
        IGrid1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Builds the arklientapgr2 report from this form's current selection, runs it, and shows it in
    ''' a new frmpirmsdruka preview titled "Salīdzināšanas akts". The cursor is reset before the
    ''' preview opens, so it does not stay busy while the preview is displayed.
    ''' </summary>
    Private Sub btnSalidzinasanasAkts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalidzinasanasAkts.Click
10:     On Error GoTo ErrorHandler

20:     Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

100:    Dim ParaditF As New frmpirmsdruka

110:    Dim Klientapgr1 As New arklientapgr2()
        ' Uzstadijumi receives the whole form, so the report reads the same controls that Command1
        ' and AprekinatSQL use. It must come before Run.
        Klientapgr1.Uzstadijumi(Me)

210:    Klientapgr1.Run()
        ' The preview gets its title and the finished document only after Run has completed.
        ParaditF.DokumentsVeids = ("Salīdzināšanas akts")
220:    ParaditF.Viewer1.Document = Klientapgr1.Document

230:    Me.Cursor = System.Windows.Forms.Cursors.Default
240:    Dažādi.ParaditF(ParaditF)
250:
400:
420:
9000:   Exit Sub
' Resets the cursor and reports the error. No preview is shown.
ErrorHandler:
10000:  Me.Cursor = System.Windows.Forms.Cursors.Default
10030:  ErrorSystem.Kluda(Me.Name, "btnSalidzinasanasAkts_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Chooses between two reports by currency. arklientapgr runs when Label4 equals the value that
    ''' DatuIegūšana.GetAtslega returns for "Bilancesvaluta"; otherwise arklientapgr1 runs. Both
    ''' reports and both preview forms are created and given the form before the check, even though
    ''' only one of each is used.
    ''' </summary>
    Private Sub btnMasvlabot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMasvlabot.Click
10:     On Error GoTo ErrorHandler

20:     Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

100:    Dim ParaditF As New frmpirmsdruka
101:    Dim ParaditF1 As New frmpirmsdruka

110:    Dim Klientapgr As New arklientapgr()
111:    Dim Klientapgr1 As New arklientapgr1()
112:    Klientapgr.Uzstadijumi(Me)
113:    Klientapgr1.Uzstadijumi(Me)

200:    If Label4.Text = DatuIegūšana.GetAtslega("Bilancesvaluta") Then

210:        Klientapgr.Run()
220:        ParaditF.Viewer1.Document = Klientapgr.Document
230:        Me.Cursor = System.Windows.Forms.Cursors.Default
240:        Dažādi.ParaditF(ParaditF)
250:
260:
        Else

270:        Klientapgr1.Run()
280:        ParaditF1.Viewer1.Document = Klientapgr1.Document
290:        Me.Cursor = System.Windows.Forms.Cursors.Default
300:        Dažādi.ParaditF(ParaditF1)
310:
        End If

9000:   Exit Sub
' Same cursor reset and error report as the other report buttons.
ErrorHandler:
10000:  Me.Cursor = System.Windows.Forms.Cursors.Default
10030:  ErrorSystem.Kluda(Me.Name, "btnMasvlabot_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Setting DoDefault to False cancels header dragging, so columns keep the positions that the
    ''' code's index-based access depends on.
    ''' </summary>
    Private Sub IGrid1_ColHdrStartDrag(ByVal sender As Object, ByVal e As iGColHdrStartDragEventArgs) Handles IGrid1.ColHdrStartDrag
        e.DoDefault = False
    End Sub
    ''' <summary>
    ''' Same for the totals grid, whose fixed column order Command1 relies on when it writes cells
    ''' by index.
    ''' </summary>
    Private Sub IGrid2_ColHdrStartDrag(ByVal sender As Object, ByVal e As iGColHdrStartDragEventArgs) Handles IGrid2.ColHdrStartDrag
        e.DoDefault = False
    End Sub
    ''' <summary>
    ''' After a person is picked, IGrid1 is emptied. For a real pick, which is anything other than
    ''' -1, the person's Personal row is read. NMRnr goes into IGrid3.Tag, and "street, city,
    ''' postcode" goes into Command1.Tag, where the reports that get this form can find them. The id
    ''' is embedded after CInt, so only a number reaches the SQL.
    ''' </summary>
    Private Sub IGrid3_AfterCommitEdit(ByVal sender As Object, ByVal e As iGAfterCommitEditEventArgs) Handles IGrid3.AfterCommitEdit
10:     On Error GoTo ErrorHandler

20:     Dim DBcmd1 As New OleDbCommand("", DBcnn)

30:     'Saldā apgrozījumā
100:    IGrid1.Rows.Clear()

210:    If Not CInt(IGrid3.Cells(0, 0).Value) = -1 Then
220:        DBcmd1.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & CInt(IGrid3.Cells(0, 0).Value)
230:        Using DBreader1 As OleDbDataReader = DBcmd1.ExecuteReader()

240:        DBreader1.Read()
250:        IGrid3.Tag = CStr(DBreader1.Item("NMRnr"))
260:        Command1.Tag = CStr(DBreader1.Item("Adressstreet")) & ", " & CStr(DBreader1.Item("Adresscity")) & ", " & CStr(DBreader1.Item("Pastaindekss"))
270:        DBreader1.Close()
            End Using
280:        DBcmd1.Dispose()
300:
        End If

9999:   Exit Sub
' DBcmd1 is created outside any Using block, so the handler disposes it here as well as on the
' normal path.
ErrorHandler:
10010:  Me.Cursor = System.Windows.Forms.Cursors.Default
10020:  ErrorSystem.Kluda(Me.Name, "IGrid3_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
        If DBcmd1 IsNot Nothing Then DBcmd1.Dispose()
10030:  Err.Clear()
    End Sub
    ''' <summary>
    ''' After an account is picked, its Account row is looked up by Konts. Label4 gets the row's
    ''' Valuta, or an empty string if there is no such row. Every currency comparison in Command1
    ''' and the report buttons reads Label4, and IGrid1 is emptied afterwards.
    ''' </summary>
    Private Sub IGrid4_AfterCommitEdit(ByVal sender As Object, ByVal e As iGAfterCommitEditEventArgs) Handles IGrid4.AfterCommitEdit
10:     On Error GoTo ErrorHandler

20:     Dim DBcmd1 As New OleDbCommand("", DBcnn)
30:
100:    DBcmd1.CommandText = "SELECT * FROM Account WHERE Konts = ?"
        ' OleDb binds parameters by position to each ?, so the name "@Konts" is only a label. The
        ' trimmed value matches the trimmed form that AprekinatSQL uses.
        DBcmd1.Parameters.AddWithValue("@Konts", Trim(CStr(IGrid4.Cells(0, 0).Value)))
101:    Using DBreader1 As OleDbDataReader = DBcmd1.ExecuteReader()

110:    If DBreader1.Read = False Then
120:        Label4.Text = ""
130:
        Else
140:        Label4.Text = CStr(DBreader1.Item("Valuta"))
150:
        End If
160:    DBreader1.Close()
        End Using
170:    DBcmd1.Dispose()

        'Saldā apgrozījumā
180:    IGrid1.Rows.Clear()
190:
9000:   Exit Sub
' Resets the cursor, reports the error and clears it. Label4 keeps its previous value, and IGrid1
' is not emptied on this path.
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "IGrid4_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Opens the posting behind the selected row. Column key "1" holds the HronoID that Command1
    ''' stored there. Nothing happens when no row is current.
    ''' </summary>
    Private Sub btnLabot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLabot.Click
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        Dažādi.AtvertGramatojumu(CInt(IGrid1.Cells(IGrid1.CurRow.Index, "1").Value), True)
    End Sub
    ''' <summary>
    ''' Shows the default instance of frmklientapgr01 through Dažādi.ParaditF and passes it no data
    ''' from this form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dažādi.ParaditF(frmklientapgr01)

    End Sub

    ''' <summary>
    ''' Sends the currency-appropriate report straight to the printer with no preview. It chooses
    ''' arklientapgr when Label4 equals Sistēmdati.BilancesValuta, and arklientapgr1 otherwise.
    ''' </summary>
    Private Sub btnStornet_Click(sender As Object, e As EventArgs) Handles btnStornet.Click
0:      On Error GoTo ErrorHandler

20:     Me.Cursor = Cursors.WaitCursor

110:    Dim Klientapgr As New arklientapgr()
111:    Dim Klientapgr1 As New arklientapgr1()
        ' Both reports are configured with the form before the currency check, although only one
        ' of them is run.
        Klientapgr.Uzstadijumi(Me)
        Klientapgr1.Uzstadijumi(Me)

200:    If Label4.Text = Sistēmdati.BilancesValuta Then
210:        Klientapgr.Run()
220:        Klientapgr.Document.Print(False, True, False)
260:
        Else
270:        Klientapgr1.Run()
280:        Klientapgr1.Document.Print(False, True, False)
        End If
        ' Reached only when printing returns without an error. The handler below resets the cursor
        ' on the failure path.
        Me.Cursor = Cursors.Default
9000:   Exit Sub
' Resets the cursor and reports the error. Nothing is printed after a failure.
ErrorHandler:
10000:  Me.Cursor = System.Windows.Forms.Cursors.Default
10030:  ErrorSystem.Kluda(Me.Name, "btnStornet_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Same flow as btnSalidzinasanasAkts_Click, but it uses the arklientapgr2en report and titles
    ''' the preview "Account statement".
    ''' </summary>
    Private Sub btnAccountStatement_Click(sender As Object, e As EventArgs) Handles btnAccountStatement.Click
10:     On Error GoTo ErrorHandler

20:     Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

100:    Dim ParaditF As New frmpirmsdruka
110:    Dim Klientapgr1 As New arklientapgr2en()
        ' The report reads this form's current selection during Uzstadijumi, so this call must
        ' come before Run.
        Klientapgr1.Uzstadijumi(Me)

210:    Klientapgr1.Run()
        ' The title is set on the preview only after the report has run. The document is then
        ' attached and the preview is shown.
        ParaditF.DokumentsVeids = ("Account statement")
220:    ParaditF.Viewer1.Document = Klientapgr1.Document

230:    Me.Cursor = System.Windows.Forms.Cursors.Default
240:    Dažādi.ParaditF(ParaditF)

9000:   Exit Sub
' Resets the cursor and reports the error under this handler's name. No preview form is shown.
ErrorHandler:
10000:  Me.Cursor = System.Windows.Forms.Cursors.Default
10030:  ErrorSystem.Kluda(Me.Name, "btnAccountStatement_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub
End Class
