' Builds and shows an association's balance sheet in a TenTec iGrid, with assets and liabilities
' side by side for two periods, and hands report output to an ActiveReports report. The grid is
' the only shared state, and its string row keys ("A1-2-1", "P0-3", ...) and column keys ("Nr",
' "RN", "PP", "IPP") are what every method uses to find a cell. Load must run first: it creates
' the 38 keyed rows, and every other method looks cells up by those keys. Command1 fills the leaf
' rows for both periods from Atskrindsumma, and Parekinat then rebuilds every subtotal and total
' from those leaves. Grid edits are cleaned up in BeforeCommitEdit and followed by a Parekinat
' call, so totals keep tracking hand-entered numbers.
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_Ex.Logs

''' <summary>
''' Form whose grid rows form a fixed tree: headings A and P, groups such as A1 and P0-3, leaf rows
''' below them, and the totals A-KOPA and P-KOPA.
''' </summary>
Friend Class frmbiedribas_bilance_2022

    ''' <summary>
    ''' Toggles only the display precision of the two value columns; the decimal values stored in
    ''' the cells are not changed. Checked shows whole numbers and unchecked shows two decimals.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        Dim iecnum As Integer
        Try
            iecnum = 310
            ' Each format has three sections: positive;negative;zero. A cell holding 1234.56 shows
            ' "1234.56" and -3 shows "-3.00", while an exact zero shows "-" instead of a number.
            If Not Check2.Checked Then
                iecnum = 320
                IGrid1.Cols("PP").CellStyle.FormatString = "{0:0.00;-0.00;-}"
                iecnum = 330
                IGrid1.Cols("IPP").CellStyle.FormatString = "{0:0.00;-0.00;-}"
                iecnum = 340
            Else
                iecnum = 350
                ' Whole-number format: 1234.56 is displayed as "1235" and 0 is still shown as "-".
                IGrid1.Cols("PP").CellStyle.FormatString = "{0:0;-0;-}"
                iecnum = 360
                IGrid1.Cols("IPP").CellStyle.FormatString = "{0:0;-0;-}"
                iecnum = 370
            End If
            iecnum = 380
            ' Totals are recomputed after the format change, so the grid is refreshed in one pass.
            Parekinat()
        Catch ex As Exception
            WriterExceptionLogRecord(ex, Me.Name, Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the balance figures for both periods, then derives all totals. Only leaf rows and the
    ''' few ungrouped section rows (A1-1, A2-2 to A2-5, P0-4) are fetched; every group and total row
    ''' is left to Parekinat.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim iecnum As Integer
        Dim MeneserVirs As String
        Dim Datums1k, Datums2k As Date
        Dim kk As Integer
        Try
            ' The loop runs twice. Pass 1 writes the PP column and pass 2 the IPP column, each
            ' with its own date range; both passes share the same row list below.
            MeneserVirs = ""
            Cursor = Cursors.WaitCursor
            ' Each pass sets MeneserVirs (the target column) and the Datums1k..Datums2k range
            ' before any cell is written, so the calls below never see values from the previous
            ' pass.
            For kk = 1 To 2
                If kk = 1 Then MeneserVirs = "PP"
                If kk = 1 Then
                    ' PP range runs from 1 January of the picked year to the picked value itself,
                    ' including whatever time of day it carries. For a picker set to 15 March 2024
                    ' the range is 1 Jan 2024 to 15 Mar 2024.
                    Datums1k = New Date(DateTimePicker2.Value.Year, 1, 1)
                    Datums2k = DateTimePicker2.Value
                End If
                If kk = 2 Then MeneserVirs = "IPP"
                If kk = 2 Then
                    ' IPP range is the same span moved back one year with DateAdd. 15 March 2024
                    ' gives 1 Jan 2023 to 15 Mar 2023; a picked 29 February 2024 becomes 28
                    ' February 2023, since DateAdd clamps to the last valid day.
                    Datums1k = DateAdd(DateInterval.Year, -1, New Date(DateTimePicker2.Value.Year, 1, 1))
                    Datums2k = DateAdd(DateInterval.Year, -1, DateTimePicker2.Value)
                End If


                iecnum = 100
                ' Every fetch passes the same first argument 240 and an empty fourth argument. The
                ' second and third arguments are one row code, given as a number and as the same
                ' digits in text. The returned value is stored straight into the cell, so it must
                ' be convertible by CDec for Parekinat to succeed.
                IGrid1.Cells("A1-1", MeneserVirs).Value = Atskrindsumma(240, 100, "100", "", Datums1k, Datums2k)
                iecnum = 110
                IGrid1.Cells("A1-2-1", MeneserVirs).Value = Atskrindsumma(240, 200, "200", "", Datums1k, Datums2k)
                iecnum = 120
                IGrid1.Cells("A1-2-2", MeneserVirs).Value = Atskrindsumma(240, 300, "300", "", Datums1k, Datums2k)
                iecnum = 121
                IGrid1.Cells("A1-2-3", MeneserVirs).Value = Atskrindsumma(240, 320, "320", "", Datums1k, Datums2k)

                iecnum = 130
                IGrid1.Cells("A1-3-1", MeneserVirs).Value = Atskrindsumma(240, 400, "400", "", Datums1k, Datums2k)
                iecnum = 131
                IGrid1.Cells("A1-3-2", MeneserVirs).Value = Atskrindsumma(240, 420, "420", "", Datums1k, Datums2k)
                iecnum = 140
                IGrid1.Cells("A1-3-3", MeneserVirs).Value = Atskrindsumma(240, 500, "500", "", Datums1k, Datums2k)

                iecnum = 150
                IGrid1.Cells("A2-1-1", MeneserVirs).Value = Atskrindsumma(240, 600, "600", "", Datums1k, Datums2k)
                iecnum = 170
                IGrid1.Cells("A2-1-2", MeneserVirs).Value = Atskrindsumma(240, 700, "700", "", Datums1k, Datums2k)

                iecnum = 180
                IGrid1.Cells("A2-2", MeneserVirs).Value = Atskrindsumma(240, 800, "800", "", Datums1k, Datums2k)
                iecnum = 181
                IGrid1.Cells("A2-3", MeneserVirs).Value = Atskrindsumma(240, 820, "820", "", Datums1k, Datums2k)

                iecnum = 190
                IGrid1.Cells("A2-4", MeneserVirs).Value = Atskrindsumma(240, 900, "900", "", Datums1k, Datums2k)
                iecnum = 200
                IGrid1.Cells("A2-5", MeneserVirs).Value = Atskrindsumma(240, 1000, "1000", "", Datums1k, Datums2k)

                iecnum = 210
                ' Liability leaves start here. P0-1-3 itself is not fetched; Parekinat builds it
                ' from P0-1-3-1 and P0-1-3-2.
                IGrid1.Cells("P0-1-1", MeneserVirs).Value = Atskrindsumma(240, 2000, "2000", "", Datums1k, Datums2k)
                iecnum = 220
                IGrid1.Cells("P0-1-2", MeneserVirs).Value = Atskrindsumma(240, 2100, "2100", "", Datums1k, Datums2k)
                iecnum = 230
                IGrid1.Cells("P0-1-3-1", MeneserVirs).Value = Atskrindsumma(240, 2210, "2210", "", Datums1k, Datums2k)
                iecnum = 231
                IGrid1.Cells("P0-1-3-2", MeneserVirs).Value = Atskrindsumma(240, 2220, "2220", "", Datums1k, Datums2k)

                iecnum = 240
                IGrid1.Cells("P0-2-1", MeneserVirs).Value = Atskrindsumma(240, 2300, "2300", "", Datums1k, Datums2k)
                iecnum = 250
                IGrid1.Cells("P0-2-2", MeneserVirs).Value = Atskrindsumma(240, 2400, "2400", "", Datums1k, Datums2k)
                iecnum = 251
                IGrid1.Cells("P0-2-3", MeneserVirs).Value = Atskrindsumma(240, 2420, "2420", "", Datums1k, Datums2k)


                iecnum = 260
                IGrid1.Cells("P0-3-1", MeneserVirs).Value = Atskrindsumma(240, 2500, "2500", "", Datums1k, Datums2k)
                iecnum = 270
                IGrid1.Cells("P0-3-2", MeneserVirs).Value = Atskrindsumma(240, 2600, "2600", "", Datums1k, Datums2k)
                iecnum = 271
                IGrid1.Cells("P0-3-3", MeneserVirs).Value = Atskrindsumma(240, 2620, "2620", "", Datums1k, Datums2k)
                iecnum = 280
                IGrid1.Cells("P0-3-4", MeneserVirs).Value = Atskrindsumma(240, 2700, "2700", "", Datums1k, Datums2k)

                iecnum = 300
                ' P0-4 has no child rows, so the value fetched here goes into P-KOPA directly.
                IGrid1.Cells("P0-4", MeneserVirs).Value = Atskrindsumma(240, 2900, "2900", "", Datums1k, Datums2k)
            Next
            ' Runs only after both passes finish. If any fetch throws, the cells written so far
            ' stay in place, the totals keep their old values, and the cursor is still reset in
            ' the Catch block.
            Parekinat()
            Cursor = Cursors.Default
        Catch ex As Exception
            ' The wait cursor set above must be cleared here as well, or a failed load would leave
            ' it showing.
            Cursor = Cursors.Default
            WriterExceptionLogRecord(ex, Me.Name, Channels.FileDbPaz)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the whole grid layout and row tree from scratch and sets the default period. Because
    ''' Rows and Cols are cleared first, running it again leaves no duplicate rows or columns.
    ''' </summary>
    Private Sub frmbiedribas_bilance_2022_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim iecnum As Integer
        Try
            iecnum = 120
            ' Only a form in normal state is resized, to its parent form's size less 100 pixels
            ' each way. Maximized or minimized states keep their own size.
            If Me.WindowState = FormWindowState.Normal Then
                SetBounds(0, 0, ParentForm.Width - 100, ParentForm.Height - 100)

            End If
            iecnum = 130
            ' Rows are cleared before columns, and both before any Cols.Add, so the column keys
            ' below are unique when cells are looked up.
            IGrid1.Rows.Clear()
            iecnum = 140
            IGrid1.Cols.Clear()
            iecnum = 150
            ' Nr holds the Roman section number and RN the line caption; both are text-only and
            ' made non-editable in RequestEdit.
            IGrid1.Cols.Add("Nr", "Nr")

            iecnum = 160
            IGrid1.Cols.Add("RN", "Rādītāja nosaukums")

            iecnum = 190

            ' PP is headed as the year-end figure and is filled from the current-year range in
            ' Command1; the header text uses CrLf to break over two lines.
            IGrid1.Cols.Add("PP", "Pārskata gada" & ControlChars.CrLf & "beigās")

            iecnum = 200

            ' IPP is headed as the year-start figure and is filled from the prior-year range in
            ' Command1.
            IGrid1.Cols.Add("IPP", "Pārskata gada" & ControlChars.CrLf & "sākumā")

            iecnum = 201
            IGrid1.Header.Cells(0, "PP").TextAlign = iGContentAlignment.MiddleCenter
            iecnum = 202
            IGrid1.Header.Cells(0, "IPP").TextAlign = iGContentAlignment.MiddleCenter

            iecnum = 210
            ' Header clicks are disabled, so the fixed row order that Parekinat relies on is not
            ' changed by sorting.
            IGrid1.Header.AllowPress = False

            iecnum = 220
            IGrid1.SelectionMode = iGSelectionMode.One
            iecnum = 230
            ' With RowMode off, single cells rather than whole rows are selected, which lets the
            ' user edit one value cell at a time.
            IGrid1.RowMode = False

            iecnum = 240
            IGrid1.Header.AutoHeight()

            iecnum = 250
            ' The whole grid is editable here; RequestEdit then blocks the Nr and RN columns,
            ' leaving only PP and IPP open.
            IGrid1.ReadOnly = False

            iecnum = 270
            IGrid1.Cols("Nr").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
            iecnum = 280
            IGrid1.Cols("RN").CellStyle.TextAlign = iGContentAlignment.MiddleLeft
            iecnum = 300
            IGrid1.Cols("PP").CellStyle.TextAlign = iGContentAlignment.MiddleRight
            iecnum = 310
            IGrid1.Cols("IPP").CellStyle.TextAlign = iGContentAlignment.MiddleRight
            iecnum = 320
            ' Same two-decimal, dash-for-zero format that Check2 applies when it is unchecked.
            IGrid1.Cols("PP").CellStyle.FormatString = "{0:0.00;-0.00;-}"
            iecnum = 330
            IGrid1.Cols("IPP").CellStyle.FormatString = "{0:0.00;-0.00;-}"

            iecnum = 340
            ' Row indexes 0 to 37 are assigned keys below one by one. This count must match the
            ' number of keyed rows, or an index assignment would fail or an unkeyed row would be
            ' left over.
            IGrid1.Rows.Count = 38


            ' Heading rows "A" and "P" keep the value 0; Parekinat resets them to 0 on every run
            ' rather than summing anything into them.
            IGrid1.Rows(0).Key = "A"
            iecnum = 341
            IGrid1.Cells("A", "Nr").Value = ""
            iecnum = 342
            IGrid1.Cells("A", "RN").Value = "AKTĪVS"
            iecnum = 343
            IGrid1.Cells("A", "RN").Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
            iecnum = 344
            ' Every value cell starts as Decimal zero. Parekinat can then sum the whole tree right
            ' after Load, before any data is fetched or typed.
            IGrid1.Cells("A", "PP").Value = 0D
            iecnum = 345
            IGrid1.Cells("A", "IPP").Value = 0D

            IGrid1.Rows(1).Key = "A1"
            iecnum = 350
            IGrid1.Cells("A1", "Nr").Value = ""
            iecnum = 360
            IGrid1.Cells("A1", "RN").Value = "Ilgtermiņa ieguldījumi"
            iecnum = 370
            IGrid1.Cells("A1", "RN").Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
            iecnum = 380
            IGrid1.Cells("A1", "PP").Value = 0D
            iecnum = 390
            IGrid1.Cells("A1", "IPP").Value = 0D

            iecnum = 400
            IGrid1.Rows(2).Key = "A1-1"
            iecnum = 410
            IGrid1.Cells("A1-1", "Nr").Value = "I"
            iecnum = 420
            IGrid1.Cells("A1-1", "RN").Value = "Nemateriālie ieguldījumi"
            iecnum = 440
            IGrid1.Cells("A1-1", "PP").Value = 0D
            iecnum = 450
            IGrid1.Cells("A1-1", "IPP").Value = 0D

            iecnum = 460
            IGrid1.Rows(3).Key = "A1-2"
            iecnum = 470
            IGrid1.Cells("A1-2", "Nr").Value = "II"
            iecnum = 480
            IGrid1.Cells("A1-2", "RN").Value = "Pamatlīzekļi"
            iecnum = 510
            IGrid1.Cells("A1-2", "PP").Value = 0D
            iecnum = 520
            IGrid1.Cells("A1-2", "IPP").Value = 0D

            IGrid1.Rows(4).Key = "A1-2-1"
            iecnum = 550
            IGrid1.Cells("A1-2-1", "Nr").Value = ""
            iecnum = 560
            IGrid1.Cells("A1-2-1", "RN").Value = "1. Nekustamais īpašums"
            iecnum = 580
            IGrid1.Cells("A1-2-1", "PP").Value = 0D
            iecnum = 590
            IGrid1.Cells("A1-2-1", "IPP").Value = 0D

            IGrid1.Rows(5).Key = "A1-2-2"
            iecnum = 600
            IGrid1.Cells("A1-2-2", "Nr").Value = ""
            iecnum = 610
            IGrid1.Cells("A1-2-2", "RN").Value = "2. Pārējie pamatlīzekļi"
            iecnum = 620
            IGrid1.Cells("A1-2-2", "PP").Value = 0D
            iecnum = 630
            IGrid1.Cells("A1-2-2", "IPP").Value = 0D

            IGrid1.Rows(6).Key = "A1-2-3"

            IGrid1.Cells("A1-2-3", "Nr").Value = ""
            IGrid1.Cells("A1-2-3", "RN").Value = "3. Pamatlīdzekļu izveidošana un nepabeigto celtn.obj.izmaksas"

            IGrid1.Cells("A1-2-3", "PP").Value = 0D

            IGrid1.Cells("A1-2-3", "IPP").Value = 0D


            IGrid1.Rows(7).Key = "A1-3"
            iecnum = 640
            IGrid1.Cells("A1-3", "Nr").Value = "III"
            iecnum = 650
            IGrid1.Cells("A1-3", "RN").Value = "Ilgtermiņa finanšu ieguldījumi"
            iecnum = 670
            IGrid1.Cells("A1-3", "PP").Value = 0D
            iecnum = 680
            IGrid1.Cells("A1-3", "IPP").Value = 0D

            IGrid1.Rows(8).Key = "A1-3-1"
            iecnum = 690
            IGrid1.Cells("A1-3-1", "Nr").Value = ""
            iecnum = 700
            IGrid1.Cells("A1-3-1", "RN").Value = "1. Akcijas un daļas"
            iecnum = 720
            IGrid1.Cells("A1-3-1", "PP").Value = 0D
            iecnum = 730
            IGrid1.Cells("A1-3-1", "IPP").Value = 0D

            IGrid1.Rows(9).Key = "A1-3-2"
            IGrid1.Cells("A1-3-2", "Nr").Value = ""
            IGrid1.Cells("A1-3-2", "RN").Value = "2. Nākamo periodu izmaksas"
            IGrid1.Cells("A1-3-2", "PP").Value = 0D

            IGrid1.Cells("A1-3-2", "IPP").Value = 0D

            IGrid1.Rows(10).Key = "A1-3-3"
            iecnum = 750
            IGrid1.Cells("A1-3-3", "Nr").Value = ""
            iecnum = 760
            IGrid1.Cells("A1-3-3", "RN").Value = "3. Ilgtermiņa aizdevumi"
            iecnum = 780
            IGrid1.Cells("A1-3-3", "PP").Value = 0D
            iecnum = 790
            IGrid1.Cells("A1-3-3", "IPP").Value = 0D

            IGrid1.Rows(11).Key = "A2"
            iecnum = 800
            IGrid1.Cells("A2", "Nr").Value = ""
            iecnum = 810
            IGrid1.Cells("A2", "RN").Value = "Apgrozāmie līdzekļi"
            iecnum = 820
            IGrid1.Cells("A2", "RN").Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
            iecnum = 830
            IGrid1.Cells("A2", "PP").Value = 0D
            iecnum = 840
            IGrid1.Cells("A2", "IPP").Value = 0D

            IGrid1.Rows(12).Key = "A2-1"
            iecnum = 860
            ' This row addresses its Nr column as "NR", unlike the "Nr" used on every other row.
            IGrid1.Cells("A2-1", "NR").Value = "I"
            iecnum = 870
            IGrid1.Cells("A2-1", "RN").Value = "Krājumi"
            iecnum = 890
            IGrid1.Cells("A2-1", "PP").Value = 0D
            iecnum = 900
            IGrid1.Cells("A2-1", "IPP").Value = 0D

            IGrid1.Rows(13).Key = "A2-1-1"
            iecnum = 920
            IGrid1.Cells("A2-1-1", "Nr").Value = ""

            iecnum = 930
            IGrid1.Cells("A2-1-1", "RN").Value = "1. Materiāli"

            iecnum = 950
            IGrid1.Cells("A2-1-1", "PP").Value = 0D


            iecnum = 960
            IGrid1.Cells("A2-1-1", "IPP").Value = 0D


            IGrid1.Rows(14).Key = "A2-1-2"

            iecnum = 970
            IGrid1.Cells("A2-1-2", "Nr").Value = ""

            iecnum = 980
            IGrid1.Cells("A2-1-2", "RN").Value = "2. Preces"

            iecnum = 1000
            IGrid1.Cells("A2-1-2", "PP").Value = 0D

            iecnum = 1010
            IGrid1.Cells("A2-1-2", "IPP").Value = 0D

            IGrid1.Rows(15).Key = "A2-2"
            iecnum = 1030
            IGrid1.Cells("A2-2", "Nr").Value = "II"
            iecnum = 1040
            IGrid1.Cells("A2-2", "RN").Value = "Debitori"
            iecnum = 1070
            IGrid1.Cells("A2-2", "PP").Value = 0D
            iecnum = 1080
            IGrid1.Cells("A2-2", "IPP").Value = 0D

            IGrid1.Rows(16).Key = "A2-3"
            IGrid1.Cells("A2-3", "Nr").Value = "III"
            IGrid1.Cells("A2-3", "RN").Value = "Nākamo periodu izmaksas"
            IGrid1.Cells("A2-3", "PP").Value = 0D

            IGrid1.Cells("A2-3", "IPP").Value = 0D

            IGrid1.Rows(17).Key = "A2-4"
            iecnum = 1100
            IGrid1.Cells("A2-4", "Nr").Value = "IV"
            iecnum = 1110
            IGrid1.Cells("A2-4", "RN").Value = "Vērtspapīri"
            iecnum = 1130
            IGrid1.Cells("A2-4", "PP").Value = 0D
            iecnum = 1140
            IGrid1.Cells("A2-4", "IPP").Value = 0D

            IGrid1.Rows(18).Key = "A2-5"
            iecnum = 1150
            IGrid1.Cells("A2-5", "Nr").Value = "V"
            iecnum = 1160
            IGrid1.Cells("A2-5", "RN").Value = "Nauda"
            iecnum = 1180
            IGrid1.Cells("A2-5", "PP").Value = 0D
            iecnum = 1190
            IGrid1.Cells("A2-5", "IPP").Value = 0D

            iecnum = 1200
            ' Asset total row; Parekinat sets it to A1 plus A2.
            IGrid1.Rows(19).Key = "A-KOPA"
            iecnum = 1210
            IGrid1.Cells("A-KOPA", "Nr").Value = ""
            iecnum = 1220
            IGrid1.Cells("A-KOPA", "RN").Value = "AKTĪVS KOPĀ:"
            iecnum = 1230
            IGrid1.Cells("A-KOPA", "RN").Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
            iecnum = 1250
            IGrid1.Cells("A-KOPA", "PP").Value = 0D
            iecnum = 1260
            IGrid1.Cells("A-KOPA", "IPP").Value = 0D

            ' The liabilities section mirrors the asset layout, with groups P0-1 to P0-3 built
            ' from their child rows and P0-4 standing alone.
            IGrid1.Rows(20).Key = "P"
            iecnum = 1280
            IGrid1.Cells("P", "Nr").Value = ""
            iecnum = 1290
            IGrid1.Cells("P", "RN").Value = "PASĪVS"
            iecnum = 1300
            IGrid1.Cells("P", "RN").Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
            iecnum = 1310
            IGrid1.Cells("P", "PP").Value = 0D
            iecnum = 1320
            IGrid1.Cells("P", "IPP").Value = 0D

            IGrid1.Rows(21).Key = "P0-1"
            iecnum = 1330
            IGrid1.Cells("P0-1", "Nr").Value = "I"
            iecnum = 1340
            IGrid1.Cells("P0-1", "RN").Value = "Fondi"
            iecnum = 1350
            IGrid1.Cells("P0-1", "PP").Value = 0D
            iecnum = 1360
            IGrid1.Cells("P0-1", "IPP").Value = 0D

            IGrid1.Rows(22).Key = "P0-1-1"
            iecnum = 1370
            IGrid1.Cells("P0-1-1", "Nr").Value = ""
            iecnum = 1380
            IGrid1.Cells("P0-1-1", "RN").Value = "1. Pamatfonds"
            iecnum = 1390
            IGrid1.Cells("P0-1-1", "PP").Value = 0D

            iecnum = 1400
            IGrid1.Cells("P0-1-1", "IPP").Value = 0D

            IGrid1.Rows(23).Key = "P0-1-2"

            iecnum = 1410
            IGrid1.Cells("P0-1-2", "Nr").Value = ""

            iecnum = 1420
            IGrid1.Cells("P0-1-2", "RN").Value = "2. Mērķfondi"

            iecnum = 1430
            IGrid1.Cells("P0-1-2", "PP").Value = 0D

            iecnum = 1440
            IGrid1.Cells("P0-1-2", "IPP").Value = 0D

            IGrid1.Rows(24).Key = "P0-1-3"

            iecnum = 1450
            IGrid1.Cells("P0-1-3", "Nr").Value = ""

            iecnum = 1460
            IGrid1.Cells("P0-1-3", "RN").Value = "3. Rezerves fonds"

            iecnum = 1470
            IGrid1.Cells("P0-1-3", "PP").Value = 0D

            iecnum = 1480
            IGrid1.Cells("P0-1-3", "IPP").Value = 0D

            ' P0-1-3-1 and P0-1-3-2 form a third level under P0-1-3, the only four-part keys in
            ' the tree.
            IGrid1.Rows(25).Key = "P0-1-3-1"
            iecnum = 1481
            IGrid1.Cells("P0-1-3-1", "Nr").Value = ""
            iecnum = 1482
            IGrid1.Cells("P0-1-3-1", "RN").Value = "3.1. Iepriekšējo gadu rezerves fonds"
            iecnum = 1483
            IGrid1.Cells("P0-1-3-1", "PP").Value = 0D
            iecnum = 1484
            IGrid1.Cells("P0-1-3-1", "IPP").Value = 0D

            IGrid1.Rows(26).Key = "P0-1-3-2"
            iecnum = 1485
            IGrid1.Cells("P0-1-3-2", "Nr").Value = ""
            iecnum = 1486
            IGrid1.Cells("P0-1-3-2", "RN").Value = "3.2. Pārskata gada rezerves fonds"
            iecnum = 1487
            IGrid1.Cells("P0-1-3-2", "PP").Value = 0D
            iecnum = 1488
            IGrid1.Cells("P0-1-3-2", "IPP").Value = 0D

            IGrid1.Rows(27).Key = "P0-2"
            iecnum = 1490
            IGrid1.Cells("P0-2", "Nr").Value = "II"
            iecnum = 1500
            IGrid1.Cells("P0-2", "RN").Value = "Ilgtermiņa kreditori"
            iecnum = 1510
            IGrid1.Cells("P0-2", "PP").Value = 0D

            iecnum = 1520
            IGrid1.Cells("P0-2", "IPP").Value = 0D

            IGrid1.Rows(28).Key = "P0-2-1"
            iecnum = 1530
            IGrid1.Cells("P0-2-1", "Nr").Value = ""

            iecnum = 1540
            IGrid1.Cells("P0-2-1", "RN").Value = "1. Ilgtermiņa aizņēmumi no kredītiestādēm"

            iecnum = 1550
            IGrid1.Cells("P0-2-1", "PP").Value = 0D

            iecnum = 1560
            IGrid1.Cells("P0-2-1", "IPP").Value = 0D

            IGrid1.Rows(29).Key = "P0-2-2"
            iecnum = 1570
            IGrid1.Cells("P0-2-2", "Nr").Value = ""

            iecnum = 1580
            IGrid1.Cells("P0-2-2", "RN").Value = "2. Citi aizņēmumi"

            iecnum = 1590
            IGrid1.Cells("P0-2-2", "PP").Value = 0D

            iecnum = 1600
            IGrid1.Cells("P0-2-2", "IPP").Value = 0D

            IGrid1.Rows(30).Key = "P0-2-3"

            IGrid1.Cells("P0-2-3", "Nr").Value = ""
            IGrid1.Cells("P0-2-3", "RN").Value = "3. Nākamo periodu ieņēmumi"

            IGrid1.Cells("P0-2-3", "PP").Value = 0D

            IGrid1.Cells("P0-2-3", "IPP").Value = 0D

            IGrid1.Rows(31).Key = "P0-3"
            iecnum = 1610
            IGrid1.Cells("P0-3", "Nr").Value = "III"
            iecnum = 1620
            IGrid1.Cells("P0-3", "RN").Value = "Īstermiņa kreditori"
            iecnum = 1630
            IGrid1.Cells("P0-3", "PP").Value = 0D
            iecnum = 1640
            IGrid1.Cells("P0-3", "IPP").Value = 0D

            IGrid1.Rows(32).Key = "P0-3-1"
            iecnum = 1650
            IGrid1.Cells("P0-3-1", "Nr").Value = ""
            iecnum = 1660
            IGrid1.Cells("P0-3-1", "RN").Value = "1. Īstermiņa aizņēmumi no kredītiestādēm"
            iecnum = 1670
            IGrid1.Cells("P0-3-1", "PP").Value = 0D
            iecnum = 1680
            IGrid1.Cells("P0-3-1", "IPP").Value = 0D

            IGrid1.Rows(33).Key = "P0-3-2"
            iecnum = 1690
            IGrid1.Cells("P0-3-2", "Nr").Value = ""
            iecnum = 1700
            IGrid1.Cells("P0-3-2", "RN").Value = "2. Nodokļi un valsts sociālās apdrošināšanas obligātās iemaksas"
            iecnum = 1710
            IGrid1.Cells("P0-3-2", "PP").Value = 0D
            iecnum = 1720
            IGrid1.Cells("P0-3-2", "IPP").Value = 0D

            IGrid1.Rows(34).Key = "P0-3-3"
            IGrid1.Cells("P0-3-3", "Nr").Value = ""
            IGrid1.Cells("P0-3-3", "RN").Value = "3. Nākamo periodu ieņēmumi"
            IGrid1.Cells("P0-3-3", "PP").Value = 0D
            IGrid1.Cells("P0-3-3", "IPP").Value = 0D

            IGrid1.Rows(35).Key = "P0-3-4"
            IGrid1.Cells("P0-3-4", "Nr").Value = ""
            IGrid1.Cells("P0-3-4", "RN").Value = "4. Pārējie kreditori"
            IGrid1.Cells("P0-3-4", "PP").Value = 0D
            IGrid1.Cells("P0-3-4", "IPP").Value = 0D

            ' P0-4 has no children and feeds P-KOPA directly.
            IGrid1.Rows(36).Key = "P0-4"
            IGrid1.Cells("P0-4", "Nr").Value = "IV"
            IGrid1.Cells("P0-4", "RN").Value = "Naudas maksājumi uzkrājumu fondā"
            IGrid1.Cells("P0-4", "PP").Value = 0D
            IGrid1.Cells("P0-4", "IPP").Value = 0D

            ' Liabilities total; Parekinat sets it to P0-1 + P0-2 + P0-3 + P0-4.
            IGrid1.Rows(37).Key = "P-KOPA"
            iecnum = 1770
            IGrid1.Cells("P-KOPA", "Nr").Value = ""
            iecnum = 1780
            IGrid1.Cells("P-KOPA", "RN").Value = "PASĪVS KOPĀ:"
            iecnum = 1790
            IGrid1.Cells("P-KOPA", "RN").Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
            iecnum = 1800
            IGrid1.Cells("P-KOPA", "PP").Value = 0D
            iecnum = 1810
            IGrid1.Cells("P-KOPA", "IPP").Value = 0D

            iecnum = 2530
            ' The default period is the current year to date; the picker keeps the current time of
            ' day, which Command1 carries into the end date.
            DateTimePicker2.Value = DateTime.Now
            iecnum = 2550
            ' Widths are fitted only after all captions and values exist, so they match the
            ' longest text present at this point.
            IGrid1.Cols("Nr").AutoWidth()
            iecnum = 2560
            IGrid1.Cols("RN").AutoWidth()
            iecnum = 2570
            IGrid1.Cols("PP").AutoWidth()
            iecnum = 2580
            IGrid1.Cols("IPP").AutoWidth()

            IGrid1.Rows.AutoHeight()


        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Channels.FileDbPaz)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds every subtotal and total in both value columns from the leaf cells. No cell values
    ''' are passed in or returned; the grid itself holds the data, and it is called after data
    ''' loads, edits and format changes.
    ''' </summary>
    Private Sub Parekinat()
        Dim iecnum As Integer

        Try
            iecnum = 110
            ' Lowest-level groups are summed first, because A1 and A2 read their results. Example:
            ' A1-2-1 = 100, A1-2-2 = 50, A1-2-3 = 0 gives A1-2 = 150.
            IGrid1.Cells("A1-2", "PP").Value = CDec(IGrid1.Cells("A1-2-1", "PP").Value) + CDec(IGrid1.Cells("A1-2-2", "PP").Value) + CDec(IGrid1.Cells("A1-2-3", "PP").Value)
            iecnum = 120
            IGrid1.Cells("A1-3", "PP").Value = CDec(IGrid1.Cells("A1-3-1", "PP").Value) + CDec(IGrid1.Cells("A1-3-2", "PP").Value) + CDec(IGrid1.Cells("A1-3-3", "PP").Value)
            iecnum = 130
            IGrid1.Cells("A2-1", "PP").Value = CDec(IGrid1.Cells("A2-1-1", "PP").Value) + CDec(IGrid1.Cells("A2-1-2", "PP").Value)
            iecnum = 140
            ' Uses the A1-2 and A1-3 values just computed. Continuing the example with A1-1 = 10
            ' and A1-3 = 0, A1 = 10 + 150 + 0 = 160.
            IGrid1.Cells("A1", "PP").Value = CDec(IGrid1.Cells("A1-1", "PP").Value) + CDec(IGrid1.Cells("A1-2", "PP").Value) + CDec(IGrid1.Cells("A1-3", "PP").Value)
            iecnum = 150
            IGrid1.Cells("A2", "PP").Value = CDec(IGrid1.Cells("A2-1", "PP").Value) + CDec(IGrid1.Cells("A2-2", "PP").Value) + CDec(IGrid1.Cells("A2-3", "PP").Value) + CDec(IGrid1.Cells("A2-4", "PP").Value) + CDec(IGrid1.Cells("A2-5", "PP").Value)
            iecnum = 160
            ' The asset total is built from the two group sums computed above, so those lines must
            ' come first. Moving this line earlier would total stale values.
            IGrid1.Cells("A-KOPA", "PP").Value = CDec(IGrid1.Cells("A1", "PP").Value) + CDec(IGrid1.Cells("A2", "PP").Value)

            iecnum = 164
            ' P0-1-3 must be summed before P0-1, which reads it. For example, 20 + 5 gives 25, and
            ' with P0-1-1 = 100 and P0-1-2 = 0, P0-1 becomes 125.
            IGrid1.Cells("P0-1-3", "PP").Value = CDec(IGrid1.Cells("P0-1-3-1", "PP").Value) + CDec(IGrid1.Cells("P0-1-3-2", "PP").Value)
            iecnum = 165
            IGrid1.Cells("P0-1", "PP").Value = CDec(IGrid1.Cells("P0-1-1", "PP").Value) + CDec(IGrid1.Cells("P0-1-2", "PP").Value) + CDec(IGrid1.Cells("P0-1-3", "PP").Value)
            iecnum = 170
            IGrid1.Cells("P0-2", "PP").Value = CDec(IGrid1.Cells("P0-2-1", "PP").Value) + CDec(IGrid1.Cells("P0-2-2", "PP").Value) + CDec(IGrid1.Cells("P0-2-3", "PP").Value)
            iecnum = 180
            IGrid1.Cells("P0-3", "PP").Value = CDec(IGrid1.Cells("P0-3-1", "PP").Value) + CDec(IGrid1.Cells("P0-3-2", "PP").Value) + CDec(IGrid1.Cells("P0-3-3", "PP").Value) + CDec(IGrid1.Cells("P0-3-4", "PP").Value)
            iecnum = 190
            ' P0-4 is a leaf and is added directly next to the three computed groups.
            IGrid1.Cells("P-KOPA", "PP").Value = CDec(IGrid1.Cells("P0-1", "PP").Value) + CDec(IGrid1.Cells("P0-2", "PP").Value) + CDec(IGrid1.Cells("P0-3", "PP").Value) + CDec(IGrid1.Cells("P0-4", "PP").Value)

            iecnum = 210
            ' Section headings are forced back to 0 on every run, so any value typed into them is
            ' discarded.
            IGrid1.Cells("A", "PP").Value = 0D
            iecnum = 220
            IGrid1.Cells("P", "PP").Value = 0D


            iecnum = 310
            ' The IPP column repeats the PP sequence in the same dependency order. Each CDec
            ' throws on text it cannot convert; the catch then leaves the remaining totals
            ' unrecalculated.
            IGrid1.Cells("A1-2", "IPP").Value = CDec(IGrid1.Cells("A1-2-1", "IPP").Value) + CDec(IGrid1.Cells("A1-2-2", "IPP").Value) + CDec(IGrid1.Cells("A1-2-3", "IPP").Value)
            iecnum = 320
            IGrid1.Cells("A1-3", "IPP").Value = CDec(IGrid1.Cells("A1-3-1", "IPP").Value) + CDec(IGrid1.Cells("A1-3-2", "IPP").Value) + CDec(IGrid1.Cells("A1-3-3", "IPP").Value)
            iecnum = 330
            IGrid1.Cells("A2-1", "IPP").Value = CDec(IGrid1.Cells("A2-1-1", "IPP").Value) + CDec(IGrid1.Cells("A2-1-2", "IPP").Value)
            iecnum = 340
            IGrid1.Cells("A1", "IPP").Value = CDec(IGrid1.Cells("A1-1", "IPP").Value) + CDec(IGrid1.Cells("A1-2", "IPP").Value) + CDec(IGrid1.Cells("A1-3", "IPP").Value)
            iecnum = 350
            IGrid1.Cells("A2", "IPP").Value = CDec(IGrid1.Cells("A2-1", "IPP").Value) + CDec(IGrid1.Cells("A2-2", "IPP").Value) + CDec(IGrid1.Cells("A2-3", "IPP").Value) + CDec(IGrid1.Cells("A2-4", "IPP").Value) + CDec(IGrid1.Cells("A2-5", "IPP").Value)
            iecnum = 360
            IGrid1.Cells("A-KOPA", "IPP").Value = CDec(IGrid1.Cells("A1", "IPP").Value) + CDec(IGrid1.Cells("A2", "IPP").Value)

            iecnum = 365
            IGrid1.Cells("P0-1-3", "IPP").Value = CDec(IGrid1.Cells("P0-1-3-1", "IPP").Value) + CDec(IGrid1.Cells("P0-1-3-2", "IPP").Value)
            iecnum = 370
            IGrid1.Cells("P0-1", "IPP").Value = CDec(IGrid1.Cells("P0-1-1", "IPP").Value) + CDec(IGrid1.Cells("P0-1-2", "IPP").Value) + CDec(IGrid1.Cells("P0-1-3", "IPP").Value)
            iecnum = 380
            IGrid1.Cells("P0-2", "IPP").Value = CDec(IGrid1.Cells("P0-2-1", "IPP").Value) + CDec(IGrid1.Cells("P0-2-2", "IPP").Value) + CDec(IGrid1.Cells("P0-2-3", "IPP").Value)
            iecnum = 390
            IGrid1.Cells("P0-3", "IPP").Value = CDec(IGrid1.Cells("P0-3-1", "IPP").Value) + CDec(IGrid1.Cells("P0-3-2", "IPP").Value) + CDec(IGrid1.Cells("P0-3-3", "IPP").Value) + CDec(IGrid1.Cells("P0-3-4", "IPP").Value)
            iecnum = 400
            IGrid1.Cells("P-KOPA", "IPP").Value = CDec(IGrid1.Cells("P0-1", "IPP").Value) + CDec(IGrid1.Cells("P0-2", "IPP").Value) + CDec(IGrid1.Cells("P0-3", "IPP").Value) + CDec(IGrid1.Cells("P0-4", "IPP").Value)

            iecnum = 410
            ' Headings are reset for IPP too. The computed rows in both columns can be edited, and
            ' any such edit is overwritten here by the recalculated sum.
            IGrid1.Cells("A", "IPP").Value = 0D
            iecnum = 420
            IGrid1.Cells("P", "IPP").Value = 0D


        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Channels.FileDbPaz)

        End Try
    End Sub

    ''' <summary>
    ''' Runs after each committed cell edit, so all totals reflect the new value at once.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Try
            Parekinat()

        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Checks each edit in the two value columns before it is stored; Nr and RN never reach here
    ''' because RequestEdit blocks them.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
        Try

            ' Both operands of Or are evaluated, so both column lookups must succeed for any edit.
            If (e.ColIndex = IGrid1.Cols("PP").Index) Or (e.ColIndex = IGrid1.Cols("IPP").Index) Then
                If Not IsNumeric(e.NewText) Then
                    ' Text that IsNumeric rejects, such as "abc" or an empty cell, is stored as 0,
                    ' keeping every value cell convertible by CDec in Parekinat.
                    e.NewValue = 0
                End If

                ' Numeric text is converted with CDec, using the current culture's separators, and
                ' passed through Apalot before it is stored.
                If IsNumeric(e.NewText) Then e.NewValue = Apalot(CDec(e.NewText))

            End If

        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels editing in the caption columns only; every row of PP and IPP, computed rows
    ''' included, stays editable.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        Try
            ' Compares the clicked column's index with the Nr and RN indexes; setting DoDefault to
            ' False stops the editor from opening.
            If e.ColIndex = IGrid1.Cols("Nr").Index Or e.ColIndex = IGrid1.Cols("RN").Index Then
                e.DoDefault = False
            End If

        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new report, runs it and shows the result in the preview form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim iecnum As Integer
        Try
            iecnum = 100
            Dim frm As New frmpirmsdruka
            iecnum = 110
            ' A new report instance is created on every click, so each preview is generated fresh.
            Dim rep As New arbiedribas_bilance_2022
            iecnum = 120
            rep.Run()
            iecnum = 130
            ' The generated document is handed to the preview form's viewer. Unlike Button2,
            ' nothing is disposed here, as the document stays attached to the viewer after this
            ' method returns.
            frm.Viewer1.Document = rep.Document
            iecnum = 150
            ParaditF(frm)
        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Channels.FileDbPaz)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the report directly, without the preview form.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim iecnum As Integer
        ' Declared outside the Try and set to Nothing so the Finally block can tell whether
        ' construction succeeded before it disposes anything.
        Dim rep As arbiedribas_bilance_2022 = Nothing
        Try
            iecnum = 110
            rep = New arbiedribas_bilance_2022
            iecnum = 120
            rep.Run()
            iecnum = 130
            ' Print runs only after Run has generated the document; the report's pages exist only
            ' after that call.
            GrapeCity.ActiveReports.PrintExtension.Print(rep.Document, False, True, False)

        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Channels.FileDbPaz)
        Finally
            ' Cleanup runs whether printing succeeded or threw. The document is disposed before
            ' the report that produced it, and each is checked first so a partly built report is
            ' still released.
            If rep IsNot Nothing Then
                iecnum = 200
                If rep.Document IsNot Nothing Then rep.Document.Dispose()
                iecnum = 210
                rep.Dispose()
            End If
        End Try


    End Sub
End Class
