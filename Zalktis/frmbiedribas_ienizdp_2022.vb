' Shows a fixed 27-row income and expense statement in an iGrid, with one amount column "PP" for
' the chosen date range and one "IPP" for the same range one year earlier. Load builds the columns
' and keyed rows and seeds every amount with zero. Command1 fills the detail rows from
' Atskrindsumma. Parekinat rebuilds the subtotal, total and difference rows from them, and runs
' after each fetch, each committed edit and each format toggle. Every method finds cells through
' the same row keys and the column keys "Nr", "RN", "PP" and "IPP", so a key renamed in one place
' must be renamed in all of them. Two buttons run the arbiedribas_ienizdp_2022 report, one into a
' preview form and one straight to printing.
Option Explicit On

Imports GrapeCity.ActiveReports
Imports Zalktis.Zalktis_Ex

''' <summary>
''' Form whose grid is the only state that its handlers share; no fields hold amounts outside the
''' grid cells.
''' </summary>
Friend Class frmbiedribas_ienizdp_2022
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' Makes the form an MDI child of frmMain and shows the main form, so the child opens
        ' inside a visible parent.
        MyBase.New()
        InitializeComponent()
        MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Switches the display of both amount columns between two decimals (unchecked) and whole
    ''' numbers (checked). Only the format string changes; the stored Decimal values stay as they
    ''' are, so 12.34 shows as "12.34" or "12" and still adds up as 12.34 in the totals.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles Check2.CheckStateChanged
        Dim v As Integer
        Try
            v = 310


            ' The three format sections cover positive, negative and zero values, so a zero amount
            ' shows as "-" in either mode.
            If Check2.Checked = False Then
                v = 320
                IGrid1.Cols.Item("PP").CellStyle.FormatString = "{0:0.00;-0.00;-}"
                v = 330
                IGrid1.Cols.Item("IPP").CellStyle.FormatString = "{0:0.00;-0.00;-}"
                v = 340
            Else
                v = 350
                IGrid1.Cols.Item("PP").CellStyle.FormatString = "{0:0;-0;-}"
                v = 360
                IGrid1.Cols.Item("IPP").CellStyle.FormatString = "{0:0;-0;-}"
                v = 370
            End If
            v = 380
            ' Totals are recomputed from the detail cells after the toggle; the toggle itself has
            ' no effect on any value.
            Parekinat()
        Catch ex As Exception
            ' Errors are logged to the FileDbPaz channel and then dropped, so the form stays open
            ' with whatever format was already applied.
            Logs.WriterExceptionLogRecord(ex, "Check2_CheckStateChanged", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches every detail amount for both columns. The totals are then recomputed once, after
    ''' both passes are done.
    ''' </summary>
    Private Sub Command1_Click(eventSender As Object, eventArgs As EventArgs) Handles Command1.Click
        Dim colindex As Integer
        Dim ppd1, ppd2 As DateTime
        Try
            Dim sk As String = ""
            ' The wait cursor is reset on both paths: after a normal finish and in the Catch
            ' block.
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' Pass 1 writes column "PP" using the picker range as it is. Pass 2 writes "IPP" using
            ' both ends moved back one year. For example, 2022-01-01..2022-06-30 becomes
            ' 2021-01-01..2021-06-30. DateAdd moves a 29 February end date to 28 February.
            For colindex = 1 To 2
                If (colindex = 1) Then sk = "PP"
                If (colindex = 1) Then
                    ppd1 = DateTimePicker1.Value
                    ppd2 = DateTimePicker2.Value
                End If
                If (colindex = 2) Then sk = "IPP"
                If (colindex = 2) Then
                    ppd1 = DateAdd(DateInterval.Year, -1, DateTimePicker1.Value)
                    ppd2 = (DateAdd(DateInterval.Year, -1, DateTimePicker2.Value))
                End If
                ' Each detail row key is paired with one line code, passed both as a number and as
                ' a string, with 220 and an empty fourth argument fixed for every call. IE-6 takes
                ' code 50 and IE-5 takes code 55, even though IE-5 appears above IE-6 in the grid,
                ' so the pairing is set by key and not by row order.
                IGrid1.Cells.Item("IE-1", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 10, "10", "", ppd1, ppd2)
                IGrid1.Cells.Item("IE-2", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 20, "20", "", ppd1, ppd2)
                IGrid1.Cells.Item("IE-3", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 30, "30", "", ppd1, ppd2)
                IGrid1.Cells.Item("IE-4", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 40, "40", "", ppd1, ppd2)
                IGrid1.Cells.Item("IE-6", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 50, "50", "", ppd1, ppd2)
                IGrid1.Cells.Item("IE-5", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 55, "55", "", ppd1, ppd2)
                IGrid1.Cells.Item("IE-7", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 60, "60", "", ppd1, ppd2)

                ' The expense detail rows IZ-1-1..IZ-2-6 take codes 80..130 and 132..138, and the
                ' tax row IZ-10 takes 140. The rows IE-8, IZ, IZ-1, IZ-2, IZ-11, ST-12 and ST-12-T
                ' are not fetched here.
                IGrid1.Cells.Item("IZ-1-1", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 80, "80", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-1-2", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 90, "90", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-1-3", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 100, "100", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-1-4", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 110, "110", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-1-5", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 120, "120", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-1-6", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 130, "130", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-2-1", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 132, "132", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-2-2", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 134, "134", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-2-3", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 135, "135", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-2-4", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 136, "136", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-2-5", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 137, "137", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-2-6", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 138, "138", "", ppd1, ppd2)
                IGrid1.Cells.Item("IZ-10", sk).Value() = Zalktis.Zalktis_DB.DatuIegūšana.Atskrindsumma(220, 140, "140", "", ppd1, ppd2)

            Next colindex
            ' If any fetch throws, the loop stops early: cells already written keep their new
            ' values, this recompute is skipped and the totals stay as they were until the next
            ' recompute.
            Parekinat()
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "Command1_Click", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the grid from scratch: columns first, then 27 keyed rows with labels and zero
    ''' amounts, then the default dates and the sizing. The sizing comes last because it measures
    ''' the text already placed in the cells.
    ''' </summary>
    Private Sub frmbiedribas_ienizdp_2022_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Dim v As Integer
        Try
            v = 130
            ' Rows and columns are cleared so that the column keys added below are the only ones
            ' present.
            IGrid1.Rows.Clear()
            v = 140
            IGrid1.Cols.Clear()

            v = 150
            ' Column keys are the first argument to Add; every other method in the form looks up
            ' cells by these keys.
            IGrid1.Cols.Add("Nr", "Nr")
            v = 160
            IGrid1.Cols.Add("RN", "Rādītāja nosaukums")


            v = 190
            IGrid1.Cols.Add("PP", "Pārskata gads")
            v = 200
            ' The header text is split over two lines with vbCrLf, which Header.AutoHeight below
            ' makes room for.
            IGrid1.Cols.Add("IPP", "Iepriekšējais" & vbCrLf & "pārskata gads")
            v = 201
            IGrid1.Header.Cells(0, "PP").TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
            v = 202
            IGrid1.Header.Cells(0, "IPP").TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
            v = 210
            IGrid1.Header.AllowPress = False

            v = 220
            ' Cell-level selection with several cells allowed, rather than selection of whole
            ' rows.
            IGrid1.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.MultiSimple
            v = 230
            IGrid1.RowMode = False

            v = 240
            IGrid1.Header.AutoHeight()

            v = 250
            ' The whole grid is made editable, but RequestEdit then cancels editing in "Nr" and
            ' "RN", so only the amount cells can be edited.
            IGrid1.ReadOnly = False
            v = 270

            IGrid1.Cols.Item("Nr").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter

            v = 280
            IGrid1.Cols.Item("RN").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleLeft

            v = 300
            IGrid1.Cols.Item("PP").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
            v = 310
            IGrid1.Cols.Item("IPP").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
            v = 320
            ' The starting formats are the same strings that Check2 applies when it is unchecked,
            ' so the grid starts with two decimals.
            IGrid1.Cols.Item("PP").CellStyle.FormatString = "{0:0.00;-0.00;-}"
            v = 330
            IGrid1.Cols.Item("IPP").CellStyle.FormatString = "{0:0.00;-0.00;-}"
            v = 340
            ' Fixing the count at 27 gives row indices 0..26. Each one gets a key, and the other
            ' methods address rows only through these keys.
            IGrid1.Rows.Count = 27
            IGrid1.Rows(0).Key = "IE-1"
            v = 350
            IGrid1.Cells.Item("IE-1", "Nr").Value() = "I"

            v = 360
            IGrid1.Cells.Item("IE-1", "RN").Value() = "Biedru nauda, iestāšanās nauda un citas gadskārtējās iemaksas"

            v = 380
            ' Amount cells start as Decimal zero, which the zero section of the format shows as
            ' "-" until data is fetched or typed in.
            IGrid1.Cells.Item("IE-1", "PP").Value() = 0D
            v = 390
            IGrid1.Cells.Item("IE-1", "IPP").Value() = 0D

            v = 400
            IGrid1.Rows(1).Key = "IE-2"
            v = 410
            IGrid1.Cells.Item("IE-2", "Nr").Value() = "II"

            v = 420
            IGrid1.Cells.Item("IE-2", "RN").Value() = "Saņemtie ziedojumi un dāvinājumi"

            v = 440
            IGrid1.Cells.Item("IE-2", "PP").Value() = 0D
            v = 450
            IGrid1.Cells.Item("IE-2", "IPP").Value() = 0D

            v = 460
            IGrid1.Rows(2).Key = "IE-3"
            v = 470
            IGrid1.Cells.Item("IE-3", "Nr").Value() = "III"

            v = 480
            IGrid1.Cells.Item("IE-3", "RN").Value() = "Saņemtie mantojumi"

            v = 510
            IGrid1.Cells.Item("IE-3", "PP").Value() = 0D
            v = 520
            IGrid1.Cells.Item("IE-3", "IPP").Value() = 0D

            IGrid1.Rows(3).Key = "IE-4"
            v = 550
            IGrid1.Cells.Item("IE-4", "Nr").Value() = "IV"

            v = 560
            IGrid1.Cells.Item("IE-4", "RN").Value() = "Saņemtās dotācijas un subsīdijas"

            v = 580
            IGrid1.Cells.Item("IE-4", "PP").Value() = 0D
            v = 590
            IGrid1.Cells.Item("IE-4", "IPP").Value() = 0D

            ' Index 4 holds IE-5 and index 5 holds IE-6, the reverse of the order of their codes
            ' in Command1_Click.
            IGrid1.Rows(4).Key = "IE-5"
            v = 600
            IGrid1.Cells.Item("IE-5", "Nr").Value() = "V"

            v = 610
            IGrid1.Cells.Item("IE-5", "RN").Value() = "No ES fondiem, ES Ekonomikas zonas fondiem un citiem ārvalstu fondiem saņemtais finansējums"

            v = 620
            IGrid1.Cells.Item("IE-5", "PP").Value() = 0D
            v = 630
            IGrid1.Cells.Item("IE-5", "IPP").Value() = 0D

            IGrid1.Rows(5).Key = "IE-6"
            v = 631
            IGrid1.Cells.Item("IE-6", "Nr").Value() = "VI"

            v = 632
            IGrid1.Cells.Item("IE-6", "RN").Value() = "Ieņēmumi no saimnieciskās darbības"

            v = 633
            IGrid1.Cells.Item("IE-6", "PP").Value() = 0D
            v = 634
            IGrid1.Cells.Item("IE-6", "IPP").Value() = 0D
            IGrid1.Rows(6).Key = "IE-7"

            v = 640
            IGrid1.Cells.Item("IE-7", "Nr").Value() = "VII"

            v = 650
            IGrid1.Cells.Item("IE-7", "RN").Value() = "Citi ieņēmumi"

            v = 670
            IGrid1.Cells.Item("IE-7", "PP").Value() = 0D
            v = 680
            IGrid1.Cells.Item("IE-7", "IPP").Value() = 0D
            IGrid1.Rows(7).Key = "IE-8"

            v = 690
            IGrid1.Cells.Item("IE-8", "Nr").Value() = "VIII"

            v = 700
            IGrid1.Cells.Item("IE-8", "RN").Value() = "Ieņēmumi kopā"

            v = 710
            ' Only the label cell of the total rows is set to bold; the amount cells keep the grid
            ' font.
            IGrid1.Cells.Item("IE-8", "RN").Font = New Font(IGrid1.Font, FontStyle.Bold)
            v = 720
            IGrid1.Cells.Item("IE-8", "PP").Value() = 0D
            v = 730
            IGrid1.Cells.Item("IE-8", "IPP").Value() = 0D

            v = 740
            ' Heading row for the expenses. Its amounts are seeded with zero here, and neither
            ' Command1_Click nor Parekinat writes them afterwards.
            IGrid1.Rows(8).Key = "IZ"

            v = 750
            IGrid1.Cells.Item("IZ", "Nr").Value() = "IX"

            v = 760
            IGrid1.Cells.Item("IZ", "RN").Value() = "Izdevumi:"

            v = 780
            IGrid1.Cells.Item("IZ", "PP").Value() = 0D
            v = 790
            IGrid1.Cells.Item("IZ", "IPP").Value() = 0D


            ' IZ-1 and IZ-2 are subtotal rows that Parekinat sums from their six child rows each.
            IGrid1.Rows(9).Key = "IZ-1"
            v = 791
            IGrid1.Cells.Item("IZ-1", "Nr").Value() = ""
            v = 792
            IGrid1.Cells.Item("IZ-1", "RN").Value() = "(1) Izdevumi, izņemot izdevumus saimnieciskās darbības veikšanai:"

            v = 793
            IGrid1.Cells.Item("IZ-1", "PP").Value() = 0D
            v = 794
            IGrid1.Cells.Item("IZ-1", "IPP").Value() = 0D

            IGrid1.Rows(10).Key = "IZ-1-1"
            v = 800
            IGrid1.Cells.Item("IZ-1-1", "Nr").Value() = ""

            v = 810
            IGrid1.Cells.Item("IZ-1-1", "RN").Value() = "1. Atbalsta maksājumi personām"


            v = 830
            IGrid1.Cells.Item("IZ-1-1", "PP").Value() = 0D
            v = 840
            IGrid1.Cells.Item("IZ-1-1", "IPP").Value() = 0D

            IGrid1.Rows(11).Key = "IZ-1-2"
            v = 860
            IGrid1.Cells.Item("IZ-1-2", "NR").Value() = ""

            v = 870
            IGrid1.Cells.Item("IZ-1-2", "RN").Value() = "2. Materiālu izdevumi"

            v = 890
            IGrid1.Cells.Item("IZ-1-2", "PP").Value() = 0D
            v = 900
            IGrid1.Cells.Item("IZ-1-2", "IPP").Value() = 0D

            IGrid1.Rows(12).Key = "IZ-1-3"
            v = 920
            IGrid1.Cells.Item("IZ-1-3", "Nr").Value() = ""

            v = 930
            IGrid1.Cells.Item("IZ-1-3", "RN").Value() = "3. Darba samaksa"

            v = 950
            IGrid1.Cells.Item("IZ-1-3", "PP").Value() = 0D
            v = 960
            IGrid1.Cells.Item("IZ-1-3", "IPP").Value() = 0D

            IGrid1.Rows(13).Key = "IZ-1-4"
            v = 970
            IGrid1.Cells.Item("IZ-1-4", "Nr").Value() = ""

            v = 980
            IGrid1.Cells.Item("IZ-1-4", "RN").Value() = "4. Sociālās apdrošināšanas un nodrošinājuma maksājumi"

            v = 1000
            IGrid1.Cells.Item("IZ-1-4", "PP").Value() = 0D
            v = 1010
            IGrid1.Cells.Item("IZ-1-4", "IPP").Value() = 0D

            IGrid1.Rows(14).Key = "IZ-1-5"
            v = 1030
            IGrid1.Cells.Item("IZ-1-5", "Nr").Value() = ""

            v = 1040
            IGrid1.Cells.Item("IZ-1-5", "RN").Value() = "5. Pamatlīdzekļu un nemateriālo ieguldījumu nolietojums un norakstīšana"

            v = 1070
            IGrid1.Cells.Item("IZ-1-5", "PP").Value() = 0D
            v = 1080
            IGrid1.Cells.Item("IZ-1-5", "IPP").Value() = 0D

            IGrid1.Rows(15).Key = "IZ-1-6"
            v = 1100
            IGrid1.Cells.Item("IZ-1-6", "Nr").Value() = ""

            v = 1110
            IGrid1.Cells.Item("IZ-1-6", "RN").Value() = "6. Citi izdevumi"

            v = 1130
            IGrid1.Cells.Item("IZ-1-6", "PP").Value() = 0D
            v = 1140
            IGrid1.Cells.Item("IZ-1-6", "IPP").Value() = 0D

            IGrid1.Rows(16).Key = "IZ-2"
            v = 1791
            IGrid1.Cells.Item("IZ-2", "Nr").Value() = ""
            v = 1792
            IGrid1.Cells.Item("IZ-2", "RN").Value() = "(2) Izdevumi saimnieciskās darbības veikšanai:"

            v = 1793
            IGrid1.Cells.Item("IZ-2", "PP").Value() = 0D
            v = 1794
            IGrid1.Cells.Item("IZ-2", "IPP").Value() = 0D

            IGrid1.Rows(17).Key = "IZ-2-1"
            v = 1800
            IGrid1.Cells.Item("IZ-2-1", "Nr").Value() = ""

            v = 1810
            IGrid1.Cells.Item("IZ-2-1", "RN").Value() = "1. Saimn.darbības veikšanai saņemto citu personu pakalpojumi"

            v = 1830
            IGrid1.Cells.Item("IZ-2-1", "PP").Value() = 0D
            v = 1840
            IGrid1.Cells.Item("IZ-2-1", "IPP").Value() = 0D

            IGrid1.Rows(18).Key = "IZ-2-2"
            v = 1860
            IGrid1.Cells.Item("IZ-2-2", "NR").Value() = ""

            v = 1870
            IGrid1.Cells.Item("IZ-2-2", "RN").Value() = "2. Materiālu izdevumi"

            v = 1890
            IGrid1.Cells.Item("IZ-2-2", "PP").Value() = 0D
            v = 1900
            IGrid1.Cells.Item("IZ-2-2", "IPP").Value() = 0D

            IGrid1.Rows(19).Key = "IZ-2-3"
            v = 1920
            IGrid1.Cells.Item("IZ-2-3", "Nr").Value() = ""

            v = 1930
            IGrid1.Cells.Item("IZ-2-3", "RN").Value() = "3. Darba samaksa"

            v = 1950
            IGrid1.Cells.Item("IZ-2-3", "PP").Value() = 0D
            v = 1960
            IGrid1.Cells.Item("IZ-2-3", "IPP").Value() = 0D

            IGrid1.Rows(20).Key = "IZ-2-4"
            v = 1970
            IGrid1.Cells.Item("IZ-2-4", "Nr").Value() = ""

            v = 1980
            IGrid1.Cells.Item("IZ-2-4", "RN").Value() = "4. Sociālās apdrošināšanas un nodrošinājuma maksājumi"

            v = 2000
            IGrid1.Cells.Item("IZ-2-4", "PP").Value() = 0D
            v = 2010
            IGrid1.Cells.Item("IZ-2-4", "IPP").Value() = 0D

            IGrid1.Rows(21).Key = "IZ-2-5"
            v = 2030
            IGrid1.Cells.Item("IZ-2-5", "Nr").Value() = ""

            v = 2040
            IGrid1.Cells.Item("IZ-2-5", "RN").Value() = "5. Pamatlīdzekļu un nemateriālo ieguldījumu nolietojums un norakstīšana"

            v = 2070
            IGrid1.Cells.Item("IZ-2-5", "PP").Value() = 0D
            v = 2080
            IGrid1.Cells.Item("IZ-2-5", "IPP").Value() = 0D

            IGrid1.Rows(22).Key = "IZ-2-6"
            v = 2100
            IGrid1.Cells.Item("IZ-2-6", "Nr").Value() = ""

            v = 2110
            IGrid1.Cells.Item("IZ-2-6", "RN").Value() = "6. Citi izdevumi"

            v = 2130
            IGrid1.Cells.Item("IZ-2-6", "PP").Value() = 0D
            v = 2140
            IGrid1.Cells.Item("IZ-2-6", "IPP").Value() = 0D

            ' The tax row is fetched directly and added into the expense total IZ-11 next to the
            ' two subtotals.
            IGrid1.Rows(23).Key = "IZ-10"
            v = 2150
            IGrid1.Cells.Item("IZ-10", "Nr").Value() = "X"

            v = 2160
            IGrid1.Cells.Item("IZ-10", "RN").Value() = "Nodokļi"

            v = 2180
            IGrid1.Cells.Item("IZ-10", "PP").Value() = 0D
            v = 2190
            IGrid1.Cells.Item("IZ-10", "IPP").Value() = 0D

            v = 2200
            ' IZ-11 is the expense total that Parekinat computes as IZ-1 + IZ-2 + IZ-10.
            IGrid1.Rows(24).Key = "IZ-11"
            v = 2210
            IGrid1.Cells.Item("IZ-11", "Nr").Value() = "XI"

            v = 2220
            IGrid1.Cells.Item("IZ-11", "RN").Value() = "Izdevumi kopā"

            v = 2230
            IGrid1.Cells.Item("IZ-11", "RN").Font = New Font(IGrid1.Font, FontStyle.Bold)
            v = 2250
            IGrid1.Cells.Item("IZ-11", "PP").Value() = 0D
            v = 2260
            IGrid1.Cells.Item("IZ-11", "IPP").Value() = 0D
            IGrid1.Rows(25).Key = "ST-12"

            v = 2280
            IGrid1.Cells.Item("ST-12", "Nr").Value() = "XII"

            v = 2290
            IGrid1.Cells.Item("ST-12", "RN").Value() = "Ieņēmumu un izdevumu starpība"
            v = 2300
            IGrid1.Cells.Item("ST-12", "RN").Font = New Font(IGrid1.Font, FontStyle.Bold)
            v = 2310
            IGrid1.Cells.Item("ST-12", "PP").Value() = 0D
            v = 2320
            IGrid1.Cells.Item("ST-12", "IPP").Value() = 0D


            ' This row is computed as IE-6 minus IZ-2 in both columns.
            IGrid1.Rows(26).Key = "ST-12-T"
            v = 2330
            IGrid1.Cells.Item("ST-12-T", "Nr").Value() = ""
            v = 2340
            IGrid1.Cells.Item("ST-12-T", "RN").Value() = "t.sk. ieņēmumu un izdevumu starpība no saimnieciskās darbības."
            v = 2350
            IGrid1.Cells.Item("ST-12-T", "RN").Font = New Font(IGrid1.Font, FontStyle.Bold)
            v = 2360
            IGrid1.Cells.Item("ST-12-T", "PP").Value() = 0D
            v = 2370
            IGrid1.Cells.Item("ST-12-T", "IPP").Value() = 0D

            v = 2530
            ' The default range runs from 1 January of the current year to now. Because 1 January
            ' is never later than now, neither picker handler needs to move the other date.
            DateTimePicker2.Value = Date.Now
            v = 2540
            DateTimePicker1.Value = New DateTime(Now.Year, 1, 1)
            v = 2550
            ' Column widths are measured after all texts are in place, so each column fits its
            ' longest label or value.
            IGrid1.Cols.Item("Nr").AutoWidth()
            v = 2560
            IGrid1.Cols.Item("RN").AutoWidth()

            v = 2570
            IGrid1.Cols.Item("PP").AutoWidth()
            v = 2580
            IGrid1.Cols.Item("IPP").AutoWidth()

            v = 2590
            IGrid1.Rows.AutoHeight()

        Catch ex As Exception
            ' A failure here is logged as "Load" and leaves the grid built only up to the step
            ' that failed.
            Logs.WriterExceptionLogRecord(ex, "Load", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the derived rows in each column from the current cell values. Order matters:
    ''' IE-8, IZ-1 and IZ-2 come first, then IZ-11 from the two subtotals plus IZ-10, then the
    ''' differences. With IE-8 = 1000, IZ-1 = 400, IZ-2 = 300 and IZ-10 = 50, this gives IZ-11 = 750
    ''' and ST-12 = 250. With IE-6 = 500, ST-12-T = 500 - 300 = 200. If a cell cannot be converted
    ''' by CDec, the error is logged and the rows after it keep their old values.
    ''' </summary>
    Private Sub Parekinat()
        Try
            ' The doubled plus sign before IE-6 reads as a unary plus, so IE-6 is simply one of
            ' the seven income rows added together.
            IGrid1.Cells.Item("IE-8", "PP").Value = CDec(IGrid1.Cells.Item("IE-1", "PP").Value) + CDec(IGrid1.Cells.Item("IE-2", "PP").Value) + CDec(IGrid1.Cells.Item("IE-3", "PP").Value) + CDec(IGrid1.Cells.Item("IE-4", "PP").Value) + CDec(IGrid1.Cells.Item("IE-5", "PP").Value) + + CDec(IGrid1.Cells.Item("IE-6", "PP").Value) + CDec(IGrid1.Cells.Item("IE-7", "PP").Value)
            IGrid1.Cells.Item("IZ-1", "PP").Value = CDec(IGrid1.Cells.Item("IZ-1-1", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-1-2", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-1-3", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-1-4", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-1-5", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-1-6", "PP").Value)
            IGrid1.Cells.Item("IZ-2", "PP").Value = CDec(IGrid1.Cells.Item("IZ-2-1", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-2-2", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-2-3", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-2-4", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-2-5", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-2-6", "PP").Value)

            IGrid1.Cells.Item("IZ-11", "PP").Value = CDec(IGrid1.Cells.Item("IZ-1", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-2", "PP").Value) + CDec(IGrid1.Cells.Item("IZ-10", "PP").Value)
            IGrid1.Cells.Item("ST-12", "PP").Value = CDec(IGrid1.Cells.Item("IE-8", "PP").Value) - CDec(IGrid1.Cells.Item("IZ-11", "PP").Value)
            ' ST-12-T uses IZ-2, which was computed a few lines above, so it must stay after that
            ' line.
            IGrid1.Cells.Item("ST-12-T", "PP").Value = CDec(IGrid1.Cells.Item("IE-6", "PP").Value) - CDec(IGrid1.Cells.Item("IZ-2", "PP").Value)
            ' The "IPP" column repeats the same formulas and order as "PP" but reads only "IPP"
            ' cells; the two columns never mix.
            IGrid1.Cells.Item("IE-8", "IPP").Value = CDec(IGrid1.Cells.Item("IE-1", "IPP").Value) + CDec(IGrid1.Cells.Item("IE-2", "IPP").Value) + CDec(IGrid1.Cells.Item("IE-3", "IPP").Value) + CDec(IGrid1.Cells.Item("IE-4", "IPP").Value) + CDec(IGrid1.Cells.Item("IE-5", "IPP").Value) + + CDec(IGrid1.Cells.Item("IE-6", "IPP").Value) + CDec(IGrid1.Cells.Item("IE-7", "IPP").Value)
            IGrid1.Cells.Item("IZ-1", "IPP").Value = CDec(IGrid1.Cells.Item("IZ-1-1", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-1-2", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-1-3", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-1-4", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-1-5", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-1-6", "IPP").Value)
            IGrid1.Cells.Item("IZ-2", "IPP").Value = CDec(IGrid1.Cells.Item("IZ-2-1", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-2-2", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-2-3", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-2-4", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-2-5", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-2-6", "IPP").Value)

            IGrid1.Cells.Item("IZ-11", "IPP").Value = CDec(IGrid1.Cells.Item("IZ-1", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-2", "IPP").Value) + CDec(IGrid1.Cells.Item("IZ-10", "IPP").Value)
            IGrid1.Cells.Item("ST-12", "IPP").Value = CDec(IGrid1.Cells.Item("IE-8", "IPP").Value) - CDec(IGrid1.Cells.Item("IZ-11", "IPP").Value)
            IGrid1.Cells.Item("ST-12-T", "IPP").Value = CDec(IGrid1.Cells.Item("IE-6", "IPP").Value) - CDec(IGrid1.Cells.Item("IZ-2", "IPP").Value)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "Parekinat", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps start no later than end. If the start is moved past the end, the end follows it. For
    ''' example, a start of 2022-05-01 against an end of 2022-03-01 sets the end to 2022-05-01. The
    ''' other handler then fires, finds its condition false and changes nothing, so the two handlers
    ''' do not loop.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        If DateTimePicker1.Value > DateTimePicker2.Value Then DateTimePicker2.Value = DateTimePicker1.Value
    End Sub

    ''' <summary>
    ''' Mirror rule: an end moved before the start pulls the start back to the same date.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        If DateTimePicker2.Value < DateTimePicker1.Value Then DateTimePicker1.Value = DateTimePicker2.Value
    End Sub

    ''' <summary>
    ''' Recomputing after each commit carries an edited detail amount into the totals right away. A
    ''' value typed into a computed row is overwritten at this same recompute.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Parekinat()
    End Sub

    ''' <summary>
    ''' Checks typed text in the two amount columns before it is stored. Text that is not numeric,
    ''' such as "abc" or an empty cell, is stored as 0. Numeric text is converted with CDec and
    ''' passed through Apalot, and the result is stored. Both checks go by the current culture's
    ''' number format.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
        If e.ColIndex = IGrid1.Cols.Item("PP").Index Or e.ColIndex = IGrid1.Cols.Item("IPP").Index Then
            If Not IsNumeric(e.NewText) Then e.NewValue = 0
            If IsNumeric(e.NewText) Then e.NewValue = Zalktis_Citi.Dažādi.Apalot(CDec(e.NewText))
        End If
    End Sub

    ''' <summary>
    ''' Cancels editing in the number and label columns. Amount cells stay editable in every row,
    ''' including the computed ones that Parekinat overwrites.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        If e.ColIndex = IGrid1.Cols.Item("Nr").Index Or e.ColIndex = IGrid1.Cols.Item("RN").Index Then e.DoDefault = False
    End Sub

    ''' <summary>
    ''' Runs the report before showing it, so the viewer receives a finished document. The document
    ''' stays alive with the preview form that shows it and is not disposed here, unlike in
    ''' Button2_Click.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim prow As New frmpirmsdruka
            Dim Bd As New arbiedribas_ienizdp_2022
            Bd.Run()
            prow.Viewer1.Document = Bd.Document

            Zalktis_Citi.Dažādi.ParaditF(prow)

        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "Button1_Click", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim v As Integer
        ' Declared outside Try and set to Nothing so that Finally can tell whether the report was
        ' ever created. If the constructor throws, there is nothing to dispose.
        Dim Bd As arbiedribas_ienizdp_2022 = Nothing
        Try

            v = 110
            Bd = New arbiedribas_ienizdp_2022
            v = 120
            Bd.Run()
            v = 130
            ' The report runs completely before printing starts, because Print receives its
            ' finished document.
            PrintExtension.Print(Bd.Document, False, True, False)
            v = 200
            ' The document and the report are released after printing returns, and also when an
            ' exception occurs, in which case the error is logged first.
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "Button2_Click", Logs.Channels.FileDbPaz)
        Finally
            If Bd IsNot Nothing Then
                ' The document is disposed before the report that produced it.
                Bd.Document.Dispose()
                v = 210
                Bd.Dispose()
            End If
        End Try
    End Sub
End Class
