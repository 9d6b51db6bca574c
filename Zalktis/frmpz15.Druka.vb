' Prints documents built from the form's data in two ways, and keeps the account lists of the two
' grids in step with the chosen currency. Both print handlers add up the Atlaide column of IGrid1,
' read a template number from cbx_PrintTemplates and pick one of ten report classes. Templates
' that have a discount variant choose it by whether that sum is non-zero. Each report is given the
' form, configured and run, and its document is then either shown in a frmpirmsdruka preview or
' sent straight to the printer. The currency handler reloads the account list from the Account
' table, shares it as the drop-down of every account cell and blanks values the new list lacks,
' while small handlers keep the carrier and customer boxes from being left without a selection.
Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Ex
Imports Zalktis.Zalktis_Ex.Logs
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_Citi.Dažādi

Partial Friend Class frmpz15
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Preview path: builds one frmpirmsdruka, runs the report chosen by template number and
    ''' discount total, places its document in Viewer1 and hands the form to ParaditF. Any exception
    ''' is logged to the FileDbPaz channel, and the Finally block restores the cursor on every exit,
    ''' including the jump to Beigas.
    ''' </summary>
    Private Sub btn_Print_Click(sender As Object, e As EventArgs) Handles btn_Print.Click
        Try
50:
            ' With nothing picked, the first template is selected so that SelectedValue below
            ' holds a value for Convert.ToInt32.
            If cbx_PrintTemplates.SelectedIndex = -1 Then
                cbx_PrintTemplates.SelectedIndex = 0
            End If

100:
            Me.Cursor = Cursors.WaitCursor
            ' Initialize the form with the name of the documents
120:
            ' DokumentsVeids is set in the initializer before any report exists; this single form
            ' instance receives whichever document the Select Case produces.
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Izejošo paavadzīmju druka"}
130:
            ' All ten report objects are created before the template is known; only the one
            ' matched below is configured and run.
            Dim Atskaite10 = New arpavad10
131:
            Dim Atskaite101 = New arpavad101
140:
            Dim Atskaite11 = New arpavad11
150:
            Dim Atskaite12 = New arpavad12
160:
            Dim Atskaite13 = New arpavad13
170:
            Dim Atskaite14 = New arpavad14
180:
            Dim Atskaite15 = New arpavad15
190:
            Dim Atskaite16 = New arpavad16
200:
            Dim Atskaite17 = New arpavad17
210:
            Dim Atskaite20 = New arpavad20

330:
            Dim ir As Integer
            ' Atlaide collects the discount total over every IGrid1 row. It only decides between
            ' the plain and the discount layout for templates 3, 6, 7, 9 and 10, 13, 14, 17; the
            ' other templates ignore it.
            Dim Atlaide As Decimal = 0D
340:
            For ir = 0 To IGrid1.Rows.Count - 1
350:
                ' CDec turns an empty cell (Nothing) into 0, while text that is not a number
                ' throws and ends in the Catch. Example: rows holding 0, 2.50 and 0 give 2.50, so
                ' template 3 uses arpavad101; rows holding 5 and -5 sum to 0 and take arpavad10.
                Atlaide += CDec(IGrid1.Cells(ir, "Atlaide").Value)
360:
            Next

            ' The number comes from the combo's value member; a number not listed in any Case
            ' falls to Case Else.
            Dim PrintTemplate As Integer = Convert.ToInt32(cbx_PrintTemplates.SelectedValue)
            Select Case PrintTemplate
                Case 3, 6, 7, 9    'Izejošo rēķinu veidlapa
                    If Atlaide = 0D Then
                        ' Every branch keeps the same order: give the report this form, apply its
                        ' settings, Run it, and only then read Document, which Run has filled.
                        Atskaite10.UzstadVecākformu(Me)
3300:
                        ' Most reports are configured with this form's Name.
                        Atskaite10.uzstadijumi(Me.Name)
3830:
                        Atskaite10.Run()
3840:
                        Forma.Viewer1.Document = Atskaite10.Document
3841:
                    Else
                        Atskaite101.UzstVecakforma(Me)
3842:
                        Atskaite101.uzstadijumi(Me.Name)
3843:
                        Atskaite101.Run()
3844:
                        Forma.Viewer1.Document = Atskaite101.Document
3890:
                    End If

                Case 4, 5    'Izejošo rēķinu veidlapa

                    Atskaite11.UzstVecakForma(Me)
4010:
                    Atskaite11.uzstadijumi(Me.Name)

4601:
                    Atskaite11.Run()
4602:
                    Forma.Viewer1.Document = Atskaite11.Document

                Case 8    'Publiskas personas rēķina veidlapa

                    Atskaite12.UzstVecakForma(Me)
5300:
                    Atskaite12.uzstadijumi(Me.Name)
5310:
                    Atskaite12.Run()
5320:
                    Forma.Viewer1.Document = Atskaite12.Document
5900:
                Case 10, 13, 14, 17     'Padevēja avansa maksājuma rēķins (vienkāršs)
                    If Atlaide = 0D Then
                        Atskaite13.UzstvecakForma(Me)
5980:
                        ' These two reports are configured with the template number itself, so
                        ' templates 10, 13, 14 and 17 share arpavad13 and arpavad14 while each
                        ' passes its own number.
                        Atskaite13.uzstadijumi(PrintTemplate)
5990:
                        Atskaite13.Run()
6000:
                        Forma.Viewer1.Document = Atskaite13.Document
6010:
                    Else
                        Atskaite14.UzsktVecakForma(Me)
6020:
                        Atskaite14.uzstadijumi(PrintTemplate)
6030:
                        Atskaite14.Run()
6040:
                        Forma.Viewer1.Document = Atskaite14.Document
6050:
                    End If

                Case 11    'Pārdošanas čeka
                    Atskaite15.UzstadVecakForma(Me)            'čeka uzstādijumi
6090:
                    Atskaite15.uzstadijumi(Me.Name)
6100:
                    Atskaite15.Run()
6110:
                    Forma.Viewer1.Document = Atskaite15.Document
                Case 12    'Pārdošanas čeka

                    Atskaite16.UzstadVecakForma(Me)            'čeka uzstādijumi

6150:
                    Atskaite16.uzstadijumi(Me.Name)
6160:
                    Atskaite16.Run()
6170:
                    Forma.Viewer1.Document = Atskaite16.Document
                Case 15   'Norakstīšana no noliktavas
                    Atskaite17.UzstVecakForma(Me)
6183:
                    ' The literal 15 equals PrintTemplate in this branch.
                    Atskaite17.uzstadijumi(15)
6184:
                    Atskaite17.Run()
6185:
                    Forma.Viewer1.Document = Atskaite17.Document

                Case 16   'Pasūtījuma Pieņemšanas Akts
6189:
                    Atskaite20.uzstvecakForma(Me)
6190:
                    Atskaite20.uzstadijumi(Me.Name)
6191:
                    Atskaite20.Run()
6192:
                    Forma.Viewer1.Document = Atskaite20.Document

                Case Else

                    ' Jumping to Beigas skips ParaditF, so no preview opens for an unlisted
                    ' template; Finally still resets the cursor.
                    GoTo Beigas

            End Select

8190:
            ' The cursor is restored before ParaditF so the preview does not appear under the wait
            ' cursor.
            Me.Cursor = Cursors.Default
8200:
            Call ParaditF(Forma)
Beigas:
        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Logs.Channels.FileDbPaz)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Runs when the currency in ComboBox1 changes. It shows the rate, relabels the sum columns and
    ''' shows or hides the balance-currency ones, then reloads the account list for that currency.
    ''' It makes the list the drop-down of every account cell in both grids, clears account values
    ''' the new list lacks, and finally calls Parrekinat.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim BilancesValuta As String
        Dim ir, j As Integer
        Dim Atrasts As Boolean

        Try

20:
            ' The balance currency is read from stored settings through GetAtslega; comparing it
            ' with the combo text decides both the column layout and which query runs.
            BilancesValuta = GetAtslega("BilancesValuta")

21:
22:
23:
24:
25:

            Dim SQLstri As String
            Dim c = New iGDropDownList

30:
            ' DBcnn must already be open, since the command never opens it; Using disposes the
            ' command after the reader has been drained and closed.
            Using MyCommand = New OleDbCommand("", DBcnn)

32:
40:
                ' Label22 shows the rate for the selected currency on the date in DateTimePicker1.
                Label22.Text = Valkurss(ComboBox1.Text, DateTimePicker1.Value)


100:
                ' Column visibility is the only difference between the branches. Both set the same
                ' headers: for example USD gives "Summa, USD" on IGrid1 Summaaratl and IGrid2
                ' SummaVAL, and IGrid2 SummaLVL always carries the balance currency.
                If ComboBox1.Text = BilancesValuta Then
110:
                    IGrid1.Cols("SummaLVL").Visible = False
120:
                    IGrid2.Cols("SummaLVL").Visible = False
130:
                    IGrid1.Cols("Summaaratl").Text = "Summa, " + ComboBox1.Text
140:
                    IGrid2.Cols("SummaVAL").Text = "Summa, " + ComboBox1.Text
150:
                    IGrid2.Cols("SummaLVL").Text = "Summa, " + BilancesValuta
160:
                Else
170:
                    IGrid1.Cols("SummaLVL").Visible = True
180:
                    IGrid2.Cols("SummaLVL").Visible = True
190:
                    IGrid1.Cols("Summaaratl").Text = "Summa, " + ComboBox1.Text
200:
                    IGrid2.Cols("SummaVAL").Text = "Summa, " + ComboBox1.Text
210:
                    IGrid2.Cols("SummaLVL").Text = "Summa, " + BilancesValuta
220:
                End If
300:
                ' Widths and heights are refit after the header texts change, since a new currency
                ' code can change header length.
                IGrid1.Cols.AutoWidth()

310:
                IGrid1.Rows.AutoHeight()
320:
                IGrid2.Cols.AutoWidth()

330:
                IGrid2.Rows.AutoHeight()


1500:
1520:


                ' OleDb binds "?" placeholders by position and ignores the names given to
                ' AddWithValue, so parameters must be added in the order their placeholders
                ' appear.
                If ComboBox1.Text = GetAtslega("BilancesValuta") Then
1525:
1530:
                    SQLstri = "SELECT * FROM Account WHERE Sinan = 1 AND Tips <> 4 AND Valuta = ? ORDER BY Konts"
                    MyCommand.Parameters.AddWithValue("@Valuta", Trim(ComboBox1.Text))
1540:
                Else
1545:
1550:
                    ' The first placeholder (Tips = 0) gets the balance currency and the second
                    ' (Tips <> 4) the selected one, matching the order of the two AddWithValue
                    ' calls. Type-0 accounts in the balance currency are therefore listed
                    ' alongside the chosen currency's accounts.
                    SQLstri = "SELECT * FROM Account WHERE Sinan = 1 AND ((Tips = 0 AND Valuta = ?) OR (Tips <> 4 AND Valuta = ?)) ORDER BY Konts"
                    MyCommand.Parameters.AddWithValue("@BilancesValuta", If(GetAtslega("Bilancesvaluta"), ""))
                    MyCommand.Parameters.AddWithValue("@Valuta", Trim(ComboBox1.Text))

1560:
                End If

1570:

                MyCommand.CommandText = SQLstri


                Dim sqlreader5 As OleDbDataReader
1571:


                sqlreader5 = MyCommand.ExecuteReader()

1590:
                Do While sqlreader5.Read

1600:
                    ' Each item stores the account number as its value and "Konts - Nosaukums" as
                    ' its text; the value is what the cells hold and what the checks below compare
                    ' against.
                    c.Items.Add(CStr(sqlreader5("Konts")), CStr(sqlreader5("Konts")) + " - " + CStr(sqlreader5("Nosaukums")))
1610:
                Loop
1620:
                sqlreader5.Close()
1630:
            End Using
1640:
            ' The list widens to fit its texts and shows at most 15 rows at once; the search modes
            ' are set from numeric values cast to the iGrid enums.
            c.AutoWidth = True
1650:
            c.MaxVisibleRowCount = 15

1660:
            c.SearchAsType.DropDownMode = CType(2, iGSearchAsTypeMode)
1670:
            c.SearchAsType.MatchRule = CType(0, iGMatchRule)

1720:
            ' The same list object c is attached to every IGrid1 account column and to the Debets
            ' and Kredits cells of the rindaUzcenojums and rindaPVN rows in IGrid2. Because each
            ' currency change builds a fresh c and reassigns it everywhere, all drop-downs always
            ' show the same list.
            IGrid1.Cols("Debets").CellStyle.DropDownControl = c
1730:
            IGrid1.SelCellsBackColorNoFocus = Color.White
1740:
            IGrid1.Cols("Debets").CellStyle.TypeFlags = CType(12, iGCellTypeFlags)
1750:
            IGrid1.Cols("Debets").CellStyle.SingleClickEdit = iGBool.True
1751:
            IGrid1.Cols("Kredits").CellStyle.DropDownControl = c
1752:
            IGrid1.SelCellsBackColorNoFocus = Color.White
1753:
            IGrid1.Cols("Kredits").CellStyle.TypeFlags = CType(12, iGCellTypeFlags)
1754:
            IGrid1.Cols("Kredits").CellStyle.SingleClickEdit = iGBool.True
1755:
            IGrid1.Cols("NolDebets").CellStyle.DropDownControl = c
1756:
            IGrid1.Cols("NolDebets").CellStyle.TypeFlags = CType(12, iGCellTypeFlags)
1757:
            IGrid1.Cols("NolDebets").CellStyle.SingleClickEdit = iGBool.True


1760:
            IGrid2.Cells("rindaUzcenojums", "Debets").DropDownControl = c
1770:
            IGrid2.SelCellsBackColorNoFocus = Color.White
1780:
            IGrid2.Cells("rindaUzcenojums", "Debets").TypeFlags = CType(12, iGCellTypeFlags)
1790:
            IGrid2.Cells("rindaUzcenojums", "Debets").SingleClickEdit = iGBool.True
1800:
            IGrid2.Cells("rindaUzcenojums", "Kredits").DropDownControl = c
1810:
            IGrid2.SelCellsBackColorNoFocus = Color.White
1820:
            IGrid2.Cells("rindaUzcenojums", "Kredits").TypeFlags = CType(12, iGCellTypeFlags)
1830:
            IGrid2.Cells("rindaUzcenojums", "Kredits").SingleClickEdit = iGBool.True
            '-----------------------------------------------------------
1840:
            IGrid2.Cells("rindaPVN", "Debets").DropDownControl = c
1841:
            IGrid2.SelCellsBackColorNoFocus = Color.White
1842:
            IGrid2.Cells("rindaPVN", "Debets").TypeFlags = CType(12, iGCellTypeFlags)
1843:
            IGrid2.Cells("rindaPVN", "Debets").SingleClickEdit = iGBool.True
1844:
            IGrid2.Cells("rindaPVN", "Kredits").DropDownControl = c
1845:
            IGrid2.SelCellsBackColorNoFocus = Color.White
1846:
            IGrid2.Cells("rindaPVN", "Kredits").TypeFlags = CType(12, iGCellTypeFlags)
1847:
            IGrid2.Cells("rindaPVN", "Kredits").SingleClickEdit = iGBool.True

1920:
1930:

            ' An account cell keeps its value only if that value matches an item value in the new
            ' list; otherwise it is set to an empty string. Matching is an exact string comparison
            ' after CStr, so "2310" and "2310 " differ. Example: an account returned only by the
            ' previous currency's query is cleared after the switch.
            If IGrid1.Rows.Count > 0 Then
1940:
                ' Debets, Kredits and NolDebets are checked in three separate passes over the
                ' rows; each inner loop stops at the first match.
                For ir = 0 To IGrid1.Rows.Count - 1
1950:
                    Atrasts = False
1951:

                    For j = 0 To c.Items.Count - 1
1952:
                        If CStr(c.Items(j).Value) = CStr(IGrid1.Cells(ir, "Debets").Value) Then
                            Atrasts = True
                            Exit For
                        End If
1953:
                    Next
1954:
                    If Atrasts = False Then
                        IGrid1.Cells(ir, "Debets").Value = ""
                    End If
1960:
                Next
                '-------------------------

1961:
                For ir = 0 To IGrid1.Rows.Count - 1
1962:
                    Atrasts = False
1963:
                    For j = 0 To c.Items.Count - 1
1964:
                        If CStr(c.Items(j).Value) = CStr(IGrid1.Cells(ir, "Kredits").Value) Then
                            Atrasts = True
                            Exit For
                        End If
1965:
                    Next
1966:
                    If Atrasts = False Then
                        IGrid1.Cells(ir, "Kredits").Value = ""
                    End If
1967:
                Next

                '-------------------------

1968:
                For ir = 0 To IGrid1.Rows.Count - 1
1969:
                    Atrasts = False
1970:
                    For j = 0 To c.Items.Count - 1
1971:
                        If CStr(c.Items(j).Value) = CStr(IGrid1.Cells(ir, "NolDebets").Value) Then
                            Atrasts = True
                            Exit For
                        End If
1972:
                    Next
1973:
                    If Atrasts = False Then
                        IGrid1.Cells(ir, "NolDebets").Value = ""
                    End If
1974:
                Next

2000:
            End If

2010:
            ' The four fixed IGrid2 cells get the same check without a row loop because they are
            ' addressed by row key; Atrasts has to be reset before each one, or a match for one
            ' cell would keep the next.
            Atrasts = False
2020:
            For j = 0 To c.Items.Count - 1
2030:
                If CStr(c.Items(j).Value) = CStr(IGrid2.Cells("rindaUzcenojums", "Debets").Value) Then
                    Atrasts = True
                    Exit For
                End If
2040:
            Next
2050:
            If Atrasts = False Then
                IGrid2.Cells("rindaUzcenojums", "Debets").Value = ""
            End If

2060:
            Atrasts = False
2070:
            For j = 0 To c.Items.Count - 1
2080:
                If CStr(c.Items(j).Value) = CStr(IGrid2.Cells("rindaUzcenojums", "Kredits").Value) Then
                    Atrasts = True
                    Exit For
                End If
2090:
            Next
2100:
            If Atrasts = False Then
                IGrid2.Cells("rindaUzcenojums", "Kredits").Value = ""
            End If
2110:
            Atrasts = False
2120:
            For j = 0 To c.Items.Count - 1
2130:
                If CStr(c.Items(j).Value) = CStr(IGrid2.Cells("rindaPVN", "Debets").Value) Then
                    Atrasts = True
                    Exit For
                End If
2140:
            Next
2150:
            If Atrasts = False Then
                IGrid2.Cells("rindaPVN", "Debets").Value = ""
            End If
2160:
            Atrasts = False
2170:
            For j = 0 To c.Items.Count - 1
2180:
                If CStr(c.Items(j).Value) = CStr(IGrid2.Cells("rindaPVN", "Kredits").Value) Then
                    Atrasts = True
                    Exit For
                End If
2190:
            Next
2200:
            If Atrasts = False Then
                IGrid2.Cells("rindaPVN", "Kredits").Value = ""
            End If

            '**********************************************

2210:
            ' Parrekinat runs last, with row 0 and the Summaaratl column index, once headers,
            ' lists and cleared cells already reflect the new currency.
            Parrekinat(0, IGrid1.Cols("Summaaratl").Index)

        Catch ex As Exception
            ' Errors from the settings read, the query or a missing column name are logged;
            ' changes made before the failure stay applied.
            WriterExceptionLogRecord(ex, , Logs.Channels.FileDbPaz)

        End Try

    End Sub

    ''' <summary>
    ''' Direct-print path: it makes the same template and discount choice as btn_Print_Click, but
    ''' sends the rendered document to PrintExtension.Print instead of a preview form. The inner
    ''' Try/Finally disposes the reports; the outer Catch logs failures from printing or from
    ''' disposal.
    ''' </summary>
    Private Sub btn_FastPrint_Click(sender As Object, e As EventArgs) Handles btn_FastPrint.Click
        Try
            Dim PrintTemplate As Integer
            Dim ir As Integer
            Dim Atlaide As Decimal = 0D

            If cbx_PrintTemplates.SelectedIndex = -1 Then
                cbx_PrintTemplates.SelectedIndex = 0
            End If

            Me.Cursor = Cursors.WaitCursor

            Dim Atskaite10 = New arpavad10
            Dim Atskaite101 = New arpavad101
            Dim Atskaite11 = New arpavad11
            Dim Atskaite12 = New arpavad12
            Dim Atskaite13 = New arpavad13
            Dim Atskaite14 = New arpavad14
            Dim Atskaite15 = New arpavad15
            Dim Atskaite16 = New arpavad16
            Dim Atskaite17 = New arpavad17
            Dim Atskaite20 = New arpavad20

            ' Summing, rendering and printing sit inside this inner Try so the Finally below
            ' releases the reports on success, on an exception, or on the jump to Beigas.
            Try

            For ir = 0 To IGrid1.Rows.Count - 1
                Atlaide += CDec(IGrid1.Cells(ir, "Atlaide").Value)
            Next

            PrintTemplate = Convert.ToInt32(cbx_PrintTemplates.SelectedValue)
            Select Case PrintTemplate
                Case 3, 6, 7, 9    'Izejošo rēķinu veidlapa
                    If Atlaide = 0D Then
                        Atskaite10.UzstadVecākformu(Me)

                        Atskaite10.uzstadijumi(Me.Name)
                        Atskaite10.Run()
                        ' Each branch puts the cursor back before printing starts, so the print
                        ' call does not run under the wait cursor.
                        Me.Cursor = Cursors.Default
                        GrapeCity.ActiveReports.PrintExtension.Print(Atskaite10.Document, False, True, False)
                    Else
                        Atskaite101.UzstVecakforma(Me)

                        Atskaite101.uzstadijumi(Me.Name)
                        Atskaite101.Run()
                        Me.Cursor = Cursors.Default
                        GrapeCity.ActiveReports.PrintExtension.Print(Atskaite101.Document, False, True, False)

                    End If

                Case 4, 5    'Izejošo rēķinu veidlapa

                    Atskaite11.UzstVecakForma(Me)

                    Atskaite11.uzstadijumi(Me.Name)

                    Atskaite11.Run()
                    Me.Cursor = Cursors.Default
                    GrapeCity.ActiveReports.PrintExtension.Print(Atskaite11.Document, False, True, False)


                Case 8    'Publiskas personas rēķina veidlapa

                    Atskaite12.UzstVecakForma(Me)
                    Atskaite12.uzstadijumi(Me.Name)
                    Atskaite12.Run()
                    Me.Cursor = Cursors.Default
                    GrapeCity.ActiveReports.PrintExtension.Print(Atskaite12.Document, False, True, False)
                Case 10, 13, 14, 17     'Padevēja avansa maksājuma rēķins (vienkāršs)
                    If Atlaide = 0D Then
                        Atskaite13.UzstvecakForma(Me)
                        ' As in the preview path, these two reports take the template number
                        ' rather than the form name.
                        Atskaite13.uzstadijumi(PrintTemplate)
                        Atskaite13.Run()
                        Me.Cursor = Cursors.Default
                        GrapeCity.ActiveReports.PrintExtension.Print(Atskaite13.Document, False, True, False)
                    Else
                        Atskaite14.UzsktVecakForma(Me)
                        Atskaite14.uzstadijumi(PrintTemplate)
                        Atskaite14.Run()
                        Me.Cursor = Cursors.Default
                        GrapeCity.ActiveReports.PrintExtension.Print(Atskaite14.Document, False, True, False)
                    End If
                Case 11    'Pārdošanas čeka
                    Atskaite15.UzstadVecakForma(Me)
                    'čeka uzstādijumi
                    Atskaite15.uzstadijumi(Me.Name)
                    Atskaite15.Run()
                    Me.Cursor = Cursors.Default
                    GrapeCity.ActiveReports.PrintExtension.Print(Atskaite15.Document, False, True, False)
                Case 12    'Pārdošanas čeka

                    Atskaite16.UzstadVecakForma(Me)
                    'čeka uzstādijumi

                    Atskaite16.uzstadijumi(Me.Name)
                    Atskaite16.Run()
                    Me.Cursor = Cursors.Default
                    GrapeCity.ActiveReports.PrintExtension.Print(Atskaite16.Document, False, True, False)
                Case 15   'Norakstīšana no noliktavas
                    Atskaite17.UzstVecakForma(Me)
                    Atskaite17.uzstadijumi(15)
                    Atskaite17.Run()
                    Me.Cursor = Cursors.Default
                    GrapeCity.ActiveReports.PrintExtension.Print(Atskaite17.Document, False, True, False)

                Case 16   'Pasūtījuma Pieņemšanas Akts
                    Atskaite20.uzstvecakForma(Me)
                    Atskaite20.uzstadijumi(Me.Name)
                    Atskaite20.Run()
                    Me.Cursor = Cursors.Default
                    GrapeCity.ActiveReports.PrintExtension.Print(Atskaite20.Document, False, True, False)

                Case Else

                    ' An unlisted template number jumps to the end, so nothing is printed; the
                    ' reports are still disposed below.
                    GoTo Beigas

            End Select

            Finally
            ' Each of the ten reports is disposed, its Document first and then the report itself,
            ' whether or not it was the one that ran. If one disposal throws, the remaining ones
            ' are not reached and the outer Catch logs the error.
            Me.Cursor = Cursors.Default
            Atskaite10.Document.Dispose()
            Atskaite10.Dispose()
            Atskaite101.Document.Dispose()
            Atskaite101.Dispose()
            Atskaite11.Document.Dispose()
            Atskaite11.Dispose()
            Atskaite12.Document.Dispose()
            Atskaite12.Dispose()
            Atskaite13.Document.Dispose()
            Atskaite13.Dispose()
            Atskaite14.Document.Dispose()
            Atskaite14.Dispose()
            Atskaite15.Document.Dispose()
            Atskaite15.Dispose()
            Atskaite16.Document.Dispose()
            Atskaite16.Dispose()
            Atskaite17.Document.Dispose()
            Atskaite17.Dispose()
            Atskaite20.Document.Dispose()
            Atskaite20.Dispose()
            End Try

Beigas:
        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Logs.Channels.FileDbPaz)

        End Try

    End Sub

#Region "Lots un izvēle"

    ''' <summary>
    ''' When focus leaves with nothing selected, the first carrier is chosen if the list has any, so
    ''' the box is not left blank; an empty list leaves the index at -1.
    ''' </summary>
    Private Sub cbx_carrier_LostFocus(sender As Object, e As EventArgs) Handles cbx_carrier.LostFocus
        Try
            If cbx_carrier.SelectedIndex = -1 Then
                If cbx_carrier.Items.Count > 0 Then cbx_carrier.SelectedIndex = 0
            End If
        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Logs.Channels.FileDbPaz)

        End Try

    End Sub

    ''' <summary>
    ''' Same rule as cbx_carrier_LostFocus, applied to the customer box.
    ''' </summary>
    Private Sub cbx_Customer_LostFocus(sender As Object, e As EventArgs) Handles cbx_Customer.LostFocus
        Try
            If cbx_Customer.SelectedIndex = -1 Then
                If cbx_Customer.Items.Count > 0 Then cbx_Customer.SelectedIndex = 0
            End If
        Catch ex As Exception
            WriterExceptionLogRecord(ex, , Logs.Channels.FileDbPaz)

        End Try

    End Sub

    ''' <summary>
    ''' Any key press closes the open list, so typing in the box does not leave the drop-down
    ''' hanging open.
    ''' </summary>
    Private Sub cbx_Customer_KeyDown(sender As Object, e As KeyEventArgs) Handles cbx_Customer.KeyDown
        cbx_Customer.DroppedDown = False

    End Sub

    ''' <summary>
    ''' Same behaviour as cbx_Customer_KeyDown, for the carrier box.
    ''' </summary>
    Private Sub cbx_carrier_KeyDown(sender As Object, e As KeyEventArgs) Handles cbx_carrier.KeyDown
        cbx_carrier.DroppedDown = False

    End Sub

#End Region

End Class
