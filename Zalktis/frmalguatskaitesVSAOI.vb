' When Command1 is clicked, fills nine report grids for the month chosen in DateTimePicker1 from
' the OleDb connection DBcnn. One command object is reused for a chain of queries, and each query
' is read through the single reader rs, which is closed before the next ExecuteReader on the same
' connection. Grids 1 to 8 come from one per-person grouped Alga query. It runs eight times, each
' with a different filter on the rate columns or on whether the person is in the month's
' AprMenesis list. Grid 9 lists AlgaAutorligumuIzmaksa payments. ComboBox1 decides where the hours
' column comes from, and December 2020 adds extra IIN-only rows to IGrid4.
Partial Friend Class frmalguatskaitesVSAOI
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Every step carries a numeric label so that Erl in the handler can report the step that
    ''' failed, and any error jumps to ErrorHandler. Grids 1 to 8 are cleared at the start and
    ''' IGrid9 just before its own query, so a second click replaces rows instead of appending them.
    ''' Text1 receives the day part of IzmMenesis from the first Alga row paid in the chosen month,
    ''' or stays empty when that month has no such row.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10:     On Error GoTo ErrorHandler
30:     Dim strSQL As String, Rede1 As String, Rede2 As String
31:     Dim NodNr As Integer
        ' Declared without a value, rs stays Nothing until the first ExecuteReader, and the
        ' handler relies on that. Every query reuses it, which is why each reading loop ends with
        ' rs.Close before another reader is opened on DBcnn.
        Dim rs As OleDb.OleDbDataReader
35:     Dim dt As Hashtable = New Hashtable

40:     Cursor.Current = Cursors.WaitCursor

50:     IGrid1.Rows.Clear()
60:     IGrid2.Rows.Clear()
70:     IGrid3.Rows.Clear()
80:     IGrid4.Rows.Clear()
81:     IGrid5.Rows.Clear()
82:     IGrid6.Rows.Clear()
83:     IGrid7.Rows.Clear()
84:     IGrid8.Rows.Clear()

110:    Using command As New OleDb.OleDbCommand("", DBcnn)

300:        strSQL = "SELECT TOP 1 * FROM Alga, Algassaraksts WHERE Alga.AlgassarakstsID = Algassaraksts.AlgassarakstsID AND "
310:        Rede1 = strSQL & " YEAR(IzmMenesis) = " & DateTimePicker1.Value.Year & " AND "
311:        Rede1 &= " MONTH(IzmMenesis) = " & DateTimePicker1.Value.Month

320:        command.CommandText = Rede1
321:        rs = command.ExecuteReader

330:        If rs.Read Then
340:            Text1.Text = CDate(rs.Item("IzmMenesis")).Day
            Else
360:            Text1.Text = ""
            End If

380:        rs.Close()

1100:       For NodNr = 1 To 8

1470:           Rede2 = "SELECT Alga.PersonalID FROM Alga, Algassaraksts "
1480:           Rede2 = Rede2 & " WHERE Alga.AlgassarakstsID = Algassaraksts.AlgassarakstsID "
1490:           Rede2 = Rede2 & " AND YEAR(AprMenesis) = " & Me.DateTimePicker1.Value.Year & " "
1491:           Rede2 = Rede2 & " AND MONTH(AprMenesis) = " & Me.DateTimePicker1.Value.Month
1500:           strSQL = "SELECT Personal.PersonalID AS ID, Vards, Name, NMRNr, RezidentaStatuss, MAX(SkNauda) AS SN, "
1510:           strSQL = strSQL & " SUM(IIF(MONTH(AprMenesis) = " & DateTimePicker1.Value.Month & " AND YEAR(AprMenesis) = " & DateTimePicker1.Value.Year & ", Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Neapliekiempensijuf, 0)) AS Bruto, "
1515:           strSQL = strSQL & " SUM(IIF(MONTH(AprMenesis) = " & DateTimePicker1.Value.Month & " AND YEAR(AprMenesis) = " & DateTimePicker1.Value.Year & ", " & CStr(Val(Zalktis_DB.DatuIegūšana.GetAtslega("riskanodeva")) * 0.01).Replace(",", ".") & ", 0)) AS RN, "
1520:           strSQL = strSQL & " SUM(IIF(MONTH(AprMenesis) = " & DateTimePicker1.Value.Month & " AND YEAR(AprMenesis) = " & DateTimePicker1.Value.Year & ", Socnem + Socdev, 0)) AS Soc, "
1521:           strSQL = strSQL & " SUM(IIF(MONTH(AprMenesis) = " & DateTimePicker1.Value.Month & " AND YEAR(AprMenesis) = " & DateTimePicker1.Value.Year & ", (Faktdiena * 8) + Faktstunda, 0)) AS Stundas, "
1530:           If DateTimePicker1.Value.Year < 2021 Then
                    ' Before 2021, IIN is summed by IzmMenesis while every other sum uses
                    ' AprMenesis. Selecting December 2020, a row with AprMenesis November 2020 and
                    ' IzmMenesis December 2020 passes the WHERE through its IzmMenesis branch. It
                    ' adds 0 to Bruto, Soc, RN and Stundas, but its IIN is counted.
                    strSQL = strSQL & " SUM(IIF(MONTH(IzmMenesis) = " & DateTimePicker1.Value.Month & " AND YEAR(IzmMenesis) = " & DateTimePicker1.Value.Year & ", IIN, 0)) AS IIN"
                End If
1531:           If DateTimePicker1.Value.Year >= 2021 Then
                    ' From 2021 the IIN sum uses AprMenesis like the other sums. Selecting January
                    ' 2021, a row with AprMenesis December 2020 and IzmMenesis January 2021 still
                    ' passes the WHERE through IzmMenesis, but adds 0 to every sum, including IIN.
                    strSQL = strSQL & " SUM(IIF(MONTH(AprMenesis) = " & DateTimePicker1.Value.Month & " AND YEAR(AprMenesis) = " & DateTimePicker1.Value.Year & ", IIN, 0)) AS IIN"
                End If
1540:           strSQL = strSQL & " FROM Alga, Personal, Algassaraksts"
1550:           strSQL = strSQL & " WHERE Alga.PersonalID = Personal.PersonalID  AND Alga.AlgassarakstsID = Algassaraksts.AlgassarakstsID "
1560:           strSQL = strSQL & " AND ((YEAR(AprMenesis) = " & DateTimePicker1.Value.Year
1561:           strSQL = strSQL & " AND MONTH(AprMenesis) = " & DateTimePicker1.Value.Month & ")"
1570:           strSQL = strSQL & " OR   (YEAR(IzmMenesis) = " & DateTimePicker1.Value.Year & " "
1571:           strSQL = strSQL & " AND MONTH(IzmMenesis) = " & DateTimePicker1.Value.Month & "))"

1581:           Select Case NodNr
                    ' Rede2 lists the PersonalID of every Alga row whose AprMenesis falls in the
                    ' chosen month. NOT IN keeps only persons with no such row, so they entered
                    ' through the IzmMenesis branch alone. Their Bruto, Soc, RN and Stundas are
                    ' therefore 0, and only IIN before 2021 can be non-zero.
                    Case 4
1582:                   strSQL = strSQL & " AND Alga.PersonalID NOT IN (" & Rede2 & ") "
                    ' Cases 1, 2, 3 and 5 keep rows whose Socdevlikme + Socnemlikme equals one of
                    ' the listed values, and also require the person to be in Rede2. The rate test
                    ' filters rows before GROUP BY. A person whose rows carry sums from two
                    ' different lists therefore appears in both grids, each row holding only the
                    ' sums of its own matching rows.
                    Case 1
1584:                   strSQL = strSQL & " AND (Socdevlikme + Socnemlikme) IN (33.09, 35.09, 34.09) "
1585:                   strSQL = strSQL & " AND Alga.PersonalID IN (" & Rede2 & ") "
                    ' The values are compared exactly. A row whose rate sum matches none of the
                    ' lists, and whose Socdevlikme fails the tests in cases 7 and 8, adds nothing
                    ' to grids 1 to 3 and 5 to 8.
                    Case 2
1587:                   strSQL = strSQL & " AND (Socdevlikme + Socnemlikme) IN (30.32, 30.55, 30.41, 30.14, 30.61, 30.68, 28.41, 31.78, 32.82, 32.55, 31.48, 31.07, 31.08, 31.57, 32.64, 31.70) "
1588:                   strSQL = strSQL & " AND Alga.PersonalID IN (" & Rede2 & ") "
                    Case 3
1590:                   strSQL = strSQL & " AND (Socdevlikme + Socnemlikme)  IN (27.01, 27.09, 27.38, 27.59, 28.26, 28.30, 25.94, 29.36, 30.30, 30.13, 29.12, 28.70, 28.75, 29.73, 30.87, 30.02) "
1591:                   strSQL = strSQL & " AND Alga.PersonalID IN (" & Rede2 & ") "
                    Case 5
1593:                   strSQL = strSQL & " AND (Socdevlikme + Socnemlikme)  IN (31.45, 30.00, 29.63, 29.05, 28.74, 29.57, 28.80) "
1594:                   strSQL = strSQL & " AND Alga.PersonalID IN (" & Rede2 & ") "
                    ' Case 6 requires Socnemlikme to be non-zero, which keeps it apart from case 8
                    ' although 24.54, 25.50 and 24.91 appear in both. A row with Socnemlikme 0 and
                    ' Socdevlikme 24.54 goes only to grid 8. A row whose two rates add up to 24.54
                    ' with Socnemlikme non-zero goes only to grid 6.
                    Case 6
1596:                   strSQL = strSQL & " AND (Socdevlikme + Socnemlikme)  IN (26.60, 25.16, 24.39, 23.86, 24.54, 25.50, 24.91) and Socnemlikme <> 0.00 "
1597:                   strSQL = strSQL & " AND Alga.PersonalID IN (" & Rede2 & ") "
                    ' Cases 7 and 8 test Socdevlikme on its own and demand Socnemlikme = 0, so the
                    ' combined sum plays no part in them.
                    Case 7
1599:                   strSQL = strSQL & " AND Socdevlikme IN (26.84, 27.73, 27.20) AND Socnemlikme = 0.00 "
1600:                   strSQL = strSQL & " AND Alga.PersonalID IN (" & Rede2 & ") "
                    Case 8
1602:                   strSQL = strSQL & " AND Socdevlikme IN (24.54, 25.50, 24.91) AND Socnemlikme = 0.00 "
1603:                   strSQL = strSQL & " AND Alga.PersonalID IN (" & Rede2 & ") "
                End Select

1610:           strSQL = strSQL & " GROUP BY Personal.PersonalID, Name, Vards, NMRNr, RezidentaStatuss ORDER BY Name"

1620:           command.CommandText = strSQL

1630:           rs = command.ExecuteReader

1640:           Do While rs.Read
1641:               Select Case NodNr
                        ' Columns 4 and 5 are always 0 and OivDatums is blank. Column 6 shows the
                        ' IIN sum only for RezidentaStatuss 0, otherwise 0. Column 7 shows RN,
                        ' which adds the constant Val(riskanodeva key) * 0.01 once for each of the
                        ' person's rows with AprMenesis in the month. With a key value of 36 and
                        ' two such rows, 0.36 per row gives 0.72. Replace turns a comma decimal
                        ' separator from CStr into the dot the SQL text needs.
                        Case 1
1649:                       IGrid1.Rows.Add()
1650:                       IGrid1.Cells(IGrid1.Rows.Count - 1, "PK").Value = CStr(rs.Item("NMRNr"))
1660:                       IGrid1.Cells(IGrid1.Rows.Count - 1, "VU").Value = CStr(rs.Item("Vards")) & " " & CStr(rs.Item("Name"))
1670:                       IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = CDec(rs.Item("Bruto"))
1680:                       IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = CDec(rs.Item("Soc"))
1690:                       IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = 0D
1700:                       IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = 0D
1710:                       IGrid1.Cells(IGrid1.Rows.Count - 1, "6").Value = If(CInt(rs.Item("RezidentaStatuss")) = 0, CDec(rs.Item("IIN")), 0D)
1720:                       IGrid1.Cells(IGrid1.Rows.Count - 1, "7").Value = CDec(rs.Item("RN"))
1730:                       IGrid1.Cells(IGrid1.Rows.Count - 1, "OivDatums").Value = ""
1731:                       If ComboBox1.SelectedIndex = 1 Then IGrid1.Cells(IGrid1.Rows.Count - 1, "Stundas").Value = Zalktis_Citi.Dažādi.Apalot(CDec(rs.Item("Stundas")))
                            ' SN is MAX(SkNauda) over the person's matching rows, so Jā appears
                            ' only when that maximum is 1. Rows with 0 and 1 give Jā; rows that
                            ' are all 0 give an empty cell.
                            IGrid1.Cells(IGrid1.Rows.Count - 1, "SkaidraNauda").Value = If(CInt(rs.Item("SN")) = 1, "Jā", "")
                        ' As in grid 1, the Stundas cell is set here only when
                        ' ComboBox1.SelectedIndex is 1, taking (Faktdiena * 8) + Faktstunda
                        ' through Apalot; 20 and 4 give 164. With index 2 the value is written
                        ' later from the timesheet query. With any other index the cell stays
                        ' empty.
                        Case 2
1750:                       IGrid2.Rows.Add()
1760:                       IGrid2.Cells(IGrid2.Rows.Count - 1, "PK").Value = CStr(rs.Item("NMRNr"))
1770:                       IGrid2.Cells(IGrid2.Rows.Count - 1, "VU").Value = CStr(rs.Item("Vards")) & " " & CStr(rs.Item("Name"))
1780:                       IGrid2.Cells(IGrid2.Rows.Count - 1, "2").Value = CDec(rs.Item("Bruto"))
1790:                       IGrid2.Cells(IGrid2.Rows.Count - 1, "3").Value = CDec(rs.Item("Soc"))
1800:                       IGrid2.Cells(IGrid2.Rows.Count - 1, "4").Value = 0D
1810:                       IGrid2.Cells(IGrid2.Rows.Count - 1, "5").Value = 0D
1820:                       IGrid2.Cells(IGrid2.Rows.Count - 1, "6").Value = If(CInt(rs.Item("RezidentaStatuss")) = 0, CDec(rs.Item("IIN")), 0D)
1830:                       IGrid2.Cells(IGrid2.Rows.Count - 1, "7").Value = CDec(rs.Item("RN"))
1840:                       IGrid2.Cells(IGrid2.Rows.Count - 1, "OivDatums").Value = ""
1841:                       If ComboBox1.SelectedIndex = 1 Then IGrid2.Cells(IGrid2.Rows.Count - 1, "Stundas").Value = Zalktis_Citi.Dažādi.Apalot(CDec(rs.Item("Stundas")))
                            IGrid2.Cells(IGrid2.Rows.Count - 1, "SkaidraNauda").Value = If(CInt(rs.Item("SN")) = 1, "Jā", "")
                        Case 3
1860:                       IGrid3.Rows.Add()
1870:                       IGrid3.Cells(IGrid3.Rows.Count - 1, "PK").Value = CStr(rs.Item("NMRNr"))
1880:                       IGrid3.Cells(IGrid3.Rows.Count - 1, "VU").Value = CStr(rs.Item("Vards")) & " " & CStr(rs.Item("Name"))
1890:                       IGrid3.Cells(IGrid3.Rows.Count - 1, "2").Value = CDec(rs.Item("Bruto"))
1900:                       IGrid3.Cells(IGrid3.Rows.Count - 1, "3").Value = CDec(rs.Item("Soc"))
1910:                       IGrid3.Cells(IGrid3.Rows.Count - 1, "4").Value = 0D
1920:                       IGrid3.Cells(IGrid3.Rows.Count - 1, "5").Value = 0D
1930:                       IGrid3.Cells(IGrid3.Rows.Count - 1, "6").Value = If(CInt(rs.Item("RezidentaStatuss")) = 0, CDec(rs.Item("IIN")), 0D)
1940:                       IGrid3.Cells(IGrid3.Rows.Count - 1, "7").Value = CDec(rs.Item("RN"))
1950:                       IGrid3.Cells(IGrid3.Rows.Count - 1, "OivDatums").Value = ""
1951:                       If ComboBox1.SelectedIndex = 1 Then IGrid3.Cells(IGrid3.Rows.Count - 1, "Stundas").Value = Zalktis_Citi.Dažādi.Apalot(CDec(rs.Item("Stundas")))
                            IGrid3.Cells(IGrid3.Rows.Count - 1, "SkaidraNauda").Value = If(CInt(rs.Item("SN")) = 1, "Jā", "")
                        Case 4
                            ' Case 4 rows are added only for years before 2021. From 2021 the
                            ' query still runs but its rows are read and dropped, so IGrid4 stays
                            ' empty, since the December 2020 block below does not run then either.
                            If DateTimePicker1.Value.Year < 2021 Then
1970:                           IGrid4.Rows.Add()

1980:                           IGrid4.Cells(IGrid4.Rows.Count - 1, "PK").Value = CStr(rs.Item("NMRNr"))
1990:                           IGrid4.Cells(IGrid4.Rows.Count - 1, "VU").Value = CStr(rs.Item("Vards")) & " " & CStr(rs.Item("Name"))
                                IGrid4.Cells(IGrid4.Rows.Count - 1, "DarbaVeids").Value = "I"
2000:                           IGrid4.Cells(IGrid4.Rows.Count - 1, "2").Value = CDec(rs.Item("Bruto"))
2010:                           IGrid4.Cells(IGrid4.Rows.Count - 1, "3").Value = CDec(rs.Item("Soc"))
2020:                           IGrid4.Cells(IGrid4.Rows.Count - 1, "4").Value = 0D
2030:                           IGrid4.Cells(IGrid4.Rows.Count - 1, "5").Value = 0D
2040:                           IGrid4.Cells(IGrid4.Rows.Count - 1, "6").Value = If(CInt(rs.Item("RezidentaStatuss")) = 0, CDec(rs.Item("IIN")), 0D)
2050:                           IGrid4.Cells(IGrid4.Rows.Count - 1, "7").Value = CDec(rs.Item("RN"))
2060:                           IGrid4.Cells(IGrid4.Rows.Count - 1, "OivDatums").Value = ""
2061:                           If ComboBox1.SelectedIndex = 1 Then IGrid4.Cells(IGrid4.Rows.Count - 1, "Stundas").Value = Zalktis_Citi.Dažādi.Apalot(CDec(rs.Item("Stundas")))
                                IGrid4.Cells(IGrid4.Rows.Count - 1, "SkaidraNauda").Value = If(CInt(rs.Item("SN")) = 1, "Jā", "")
                            End If
                        Case 5
2170:                       IGrid5.Rows.Add()

2180:                       IGrid5.Cells(IGrid5.Rows.Count - 1, "PK").Value = CStr(rs.Item("NMRNr"))
2190:                       IGrid5.Cells(IGrid5.Rows.Count - 1, "VU").Value = CStr(rs.Item("Vards")) & " " & CStr(rs.Item("Name"))
2200:                       IGrid5.Cells(IGrid5.Rows.Count - 1, "2").Value = CDec(rs.Item("Bruto"))
2210:                       IGrid5.Cells(IGrid5.Rows.Count - 1, "3").Value = CDec(rs.Item("Soc"))
2220:                       IGrid5.Cells(IGrid5.Rows.Count - 1, "4").Value = 0D
2230:                       IGrid5.Cells(IGrid5.Rows.Count - 1, "5").Value = 0D
2240:                       IGrid5.Cells(IGrid5.Rows.Count - 1, "6").Value = If(CInt(rs.Item("RezidentaStatuss")) = 0, CDec(rs.Item("IIN")), 0D)
2250:                       IGrid5.Cells(IGrid5.Rows.Count - 1, "7").Value = CDec(rs.Item("RN"))
2260:                       IGrid5.Cells(IGrid5.Rows.Count - 1, "OivDatums").Value = ""
2261:                       If ComboBox1.SelectedIndex = 1 Then IGrid5.Cells(IGrid5.Rows.Count - 1, "Stundas").Value = Zalktis_Citi.Dažādi.Apalot(CDec(rs.Item("Stundas")))
                            IGrid5.Cells(IGrid5.Rows.Count - 1, "SkaidraNauda").Value = If(CInt(rs.Item("SN")) = 1, "Jā", "")
                        Case 6
2270:                       IGrid6.Rows.Add()

2280:                       IGrid6.Cells(IGrid6.Rows.Count - 1, "PK").Value = CStr(rs.Item("NMRNr"))
2290:                       IGrid6.Cells(IGrid6.Rows.Count - 1, "VU").Value = CStr(rs.Item("Vards")) & " " & CStr(rs.Item("Name"))
2300:                       IGrid6.Cells(IGrid6.Rows.Count - 1, "2").Value = CDec(rs.Item("Bruto"))
2310:                       IGrid6.Cells(IGrid6.Rows.Count - 1, "3").Value = CDec(rs.Item("Soc"))
2320:                       IGrid6.Cells(IGrid6.Rows.Count - 1, "4").Value = 0D
2330:                       IGrid6.Cells(IGrid6.Rows.Count - 1, "5").Value = 0D
2340:                       IGrid6.Cells(IGrid6.Rows.Count - 1, "6").Value = If(CInt(rs.Item("RezidentaStatuss")) = 0, CDec(rs.Item("IIN")), 0D)
2350:                       IGrid6.Cells(IGrid6.Rows.Count - 1, "7").Value = CDec(rs.Item("RN"))
2360:                       IGrid6.Cells(IGrid6.Rows.Count - 1, "OivDatums").Value = ""
2361:                       If ComboBox1.SelectedIndex = 1 Then IGrid6.Cells(IGrid6.Rows.Count - 1, "Stundas").Value = Zalktis_Citi.Dažādi.Apalot(CDec(rs.Item("Stundas")))
                            IGrid6.Cells(IGrid6.Rows.Count - 1, "SkaidraNauda").Value = If(CInt(rs.Item("SN")) = 1, "Jā", "")
                        ' Grid 7 keeps the grid 1 layout except for hours, which are fixed at 0
                        ' here and in grid 8 whatever ComboBox1 holds.
                        Case 7
2363:                       IGrid7.Rows.Add()

2364:                       IGrid7.Cells(IGrid7.Rows.Count - 1, "PK").Value = CStr(rs.Item("NMRNr"))
2365:                       IGrid7.Cells(IGrid7.Rows.Count - 1, "VU").Value = CStr(rs.Item("Vards")) & " " & CStr(rs.Item("Name"))
2366:                       IGrid7.Cells(IGrid7.Rows.Count - 1, "2").Value = CDec(rs.Item("Bruto"))
2367:                       IGrid7.Cells(IGrid7.Rows.Count - 1, "3").Value = CDec(rs.Item("Soc"))
2368:                       IGrid7.Cells(IGrid7.Rows.Count - 1, "4").Value = 0D
2369:                       IGrid7.Cells(IGrid7.Rows.Count - 1, "5").Value = 0D
2370:                       IGrid7.Cells(IGrid7.Rows.Count - 1, "6").Value = If(CInt(rs.Item("RezidentaStatuss")) = 0, CDec(rs.Item("IIN")), 0D)
2371:                       IGrid7.Cells(IGrid7.Rows.Count - 1, "7").Value = CDec(rs.Item("RN"))
2372:                       IGrid7.Cells(IGrid7.Rows.Count - 1, "OivDatums").Value = ""
2373:                       IGrid7.Cells(IGrid7.Rows.Count - 1, "Stundas").Value = 0D
                            ' With ComboBox1 index 2, a later query sums D1 to D31 of Darbatabele
                            ' per NmrNr into the Hashtable dt. It then writes dt(PK) into the
                            ' Stundas cell of grids 1 to 6 only, so the 0 in grids 7 and 8 stays.
                            ' A PK absent from dt returns Nothing, leaving that cell empty. A
                            ' repeated key in dt.Add would raise an error caught by ErrorHandler,
                            ' and GROUP BY NmrNr yields one row per key.
                            IGrid7.Cells(IGrid7.Rows.Count - 1, "SkaidraNauda").Value = If(CInt(rs.Item("SN")) = 1, "Jā", "")
                        Case 8
2375:                       IGrid8.Rows.Add()

2376:                       IGrid8.Cells(IGrid8.Rows.Count - 1, "PK").Value = CStr(rs.Item("NMRNr"))
2377:                       IGrid8.Cells(IGrid8.Rows.Count - 1, "VU").Value = CStr(rs.Item("Vards")) & " " & CStr(rs.Item("Name"))
2378:                       IGrid8.Cells(IGrid8.Rows.Count - 1, "2").Value = CDec(rs.Item("Bruto"))
2379:                       IGrid8.Cells(IGrid8.Rows.Count - 1, "3").Value = CDec(rs.Item("Soc"))
2380:                       IGrid8.Cells(IGrid8.Rows.Count - 1, "4").Value = 0D
2381:                       IGrid8.Cells(IGrid8.Rows.Count - 1, "5").Value = 0D
2382:                       IGrid8.Cells(IGrid8.Rows.Count - 1, "6").Value = If(CInt(rs.Item("RezidentaStatuss")) = 0, CDec(rs.Item("IIN")), 0D)
2383:                       IGrid8.Cells(IGrid8.Rows.Count - 1, "7").Value = CDec(rs.Item("RN"))
2384:                       IGrid8.Cells(IGrid8.Rows.Count - 1, "OivDatums").Value = ""
2385:                       IGrid8.Cells(IGrid8.Rows.Count - 1, "Stundas").Value = 0D
                            IGrid8.Cells(IGrid8.Rows.Count - 1, "SkaidraNauda").Value = If(CInt(rs.Item("SN")) = 1, "Jā", "")
                        Case Else
2387:                       MessageBox.Show("Nav citu igrid!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Select
                Loop
2420:           rs.Close()
            Next

2460:       If ComboBox1.SelectedIndex = 2 Then
                'Atlasa ar stundām
2480:           command.CommandText = "SELECT NmrNr, SUM(val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31)) AS Stundas " & _
                    " FROM Darbatabele, Darbatabelessaraksts, Personal " & _
                    "  WHERE Darbatabelessaraksts.DarbatabelessarakstsID=DarbaTabele.DarbatabelessarakstsID " & _
                    " AND Darbatabele.PersonalID=Personal.PersonalID " & _
                    " AND DarbaTabele.Numurs=0 " & _
                    " AND YEAR(AprMenesis) = " & DateTimePicker1.Value.Year & " AND Month(AprMenesis) = " & DateTimePicker1.Value.Month & _
                    " GROUP BY  NmrNr"

2490:           rs = command.ExecuteReader

2500:           Do While rs.Read
2510:               dt.Add(CStr(rs.Item("NmrNr")), CDec(rs.Item("Stundas")))
                Loop

2530:           rs.Close()

2600:           For NodNr = 0 To IGrid1.Rows.Count - 1
2610:               IGrid1.Cells(NodNr, "Stundas").Value = dt.Item(CStr(IGrid1.Cells(NodNr, "PK").Value))
                Next
2630:           For NodNr = 0 To IGrid2.Rows.Count - 1
2640:               IGrid2.Cells(NodNr, "Stundas").Value = dt.Item(CStr(IGrid2.Cells(NodNr, "PK").Value))
                Next

2660:           For NodNr = 0 To IGrid3.Rows.Count - 1
2670:               IGrid3.Cells(NodNr, "Stundas").Value = dt.Item(CStr(IGrid3.Cells(NodNr, "PK").Value))
                Next
2690:           For NodNr = 0 To IGrid4.Rows.Count - 1
2700:               IGrid4.Cells(NodNr, "Stundas").Value = dt.Item(CStr(IGrid4.Cells(NodNr, "PK").Value))
                Next
2720:           For NodNr = 0 To IGrid5.Rows.Count - 1
2730:               IGrid5.Cells(NodNr, "Stundas").Value = dt.Item(CStr(IGrid5.Cells(NodNr, "PK").Value))
                Next
2750:           For NodNr = 0 To IGrid6.Rows.Count - 1
2760:               IGrid6.Cells(NodNr, "Stundas").Value = dt.Item(CStr(IGrid6.Cells(NodNr, "PK").Value))
                Next
            End If

2990:       IGrid9.Rows.Clear()
3000:       command.CommandText = "SELECT NMRNr, Vards, Name, Summa, AprekVSAOI " & _
                    "FROM AlgaAutorligumuIzmaksa, AlgaAutorligumuIzmaksuSaraksts, Personal " & _
                    " WHERE  AlgaAutorligumuIzmaksuSaraksts.AlgaAutorligumuIzmaksuSarakstsID = AlgaAutorligumuIzmaksa.AlgaAutorligumuIzmaksuSarakstsID AND " & _
                    "AlgaAutorligumuIzmaksa.PersonalID = Personal.PersonalID " & _
                    " AND IINKods = 1003 " & _
                    " AND YEAR(AprMenesis)= " & DateTimePicker1.Value.Year & " And Month(AprMenesis) = " & DateTimePicker1.Value.Month & _
                    " ORDER BY Name, Vards "
3200:       rs = command.ExecuteReader()
3210:       Do While rs.Read()
                ' Each AlgaAutorligumuIzmaksa record with IINKods 1003 and AprMenesis in the
                ' chosen month becomes its own row without grouping, so a person with two such
                ' payments appears twice. Column 2 takes Summa and column 3 AprekVSAOI. ComboBox1
                ' and the rate filters play no part here.
                IGrid9.Rows.Add()
3220:           IGrid9.Cells(IGrid9.Rows.Count - 1, "PK").Value = CStr(rs.Item("NMRNr"))
3230:           IGrid9.Cells(IGrid9.Rows.Count - 1, "VU").Value = CStr(rs.Item("Vards")) & " " & CStr(rs.Item("Name"))
3240:           IGrid9.Cells(IGrid9.Rows.Count - 1, "2").Value = CDec(rs.Item("Summa"))
3250:           IGrid9.Cells(IGrid9.Rows.Count - 1, "3").Value = CDec(rs.Item("AprekVSAOI"))
            Loop
3270:       rs.Close()

            If DateTimePicker1.Value.Year = 2020 And DateTimePicker1.Value.Month = 12 Then
4500:           strSQL = "SELECT Personal.PersonalID AS ID, Vards, Name, NMRNr, SUM(IIN) AS IIN"
4540:           strSQL = strSQL & " FROM Alga, Personal, Algassaraksts"
4550:           strSQL = strSQL & " WHERE Alga.PersonalID = Personal.PersonalID AND Alga.AlgassarakstsID = Algassaraksts.AlgassarakstsID "
4560:           strSQL = strSQL & " AND YEAR(AprMenesis) = " & DateTimePicker1.Value.Year & " "
4561:           strSQL = strSQL & " AND MONTH(AprMenesis) = " & DateTimePicker1.Value.Month & " "
4570:           strSQL = strSQL & " AND YEAR(IzmMenesis) = 2021 "
4571:           strSQL = strSQL & " AND MONTH(IzmMenesis) = 1 "
4610:           strSQL = strSQL & " GROUP BY Personal.PersonalID, Name, Vards, NMRNr ORDER BY Name"

                ' strSQL was reassigned from scratch above, so no filter from the loop's last
                ' query carries into this one.
                command.CommandText = strSQL

                ' The IGrid9 reader was closed just before, so the connection has no open reader
                ' when this one starts.
                rs = command.ExecuteReader

                Do While rs.Read
4970:               IGrid4.Rows.Add()
4980:               IGrid4.Cells(IGrid4.Rows.Count - 1, "PK").Value = CStr(rs.Item("NMRNr"))
4990:               IGrid4.Cells(IGrid4.Rows.Count - 1, "VU").Value = CStr(rs.Item("Vards")) & " " & CStr(rs.Item("Name"))
                    ' All sums except column 6 are 0, and there is no RezidentaStatuss test, so
                    ' the IIN shows whatever the status, unlike column 6 in case 4; SkaidraNauda
                    ' is not set on these rows.
                    IGrid4.Cells(IGrid4.Rows.Count - 1, "DarbaVeids").Value = "V"
5000:               IGrid4.Cells(IGrid4.Rows.Count - 1, "2").Value = 0D
5010:               IGrid4.Cells(IGrid4.Rows.Count - 1, "3").Value = 0D
5020:               IGrid4.Cells(IGrid4.Rows.Count - 1, "4").Value = 0D
5030:               IGrid4.Cells(IGrid4.Rows.Count - 1, "5").Value = 0D
5040:               IGrid4.Cells(IGrid4.Rows.Count - 1, "6").Value = CDec(rs.Item("IIN"))
5050:               IGrid4.Cells(IGrid4.Rows.Count - 1, "7").Value = 0D
5060:               IGrid4.Cells(IGrid4.Rows.Count - 1, "OivDatums").Value = ""
5061:               IGrid4.Cells(IGrid4.Rows.Count - 1, "Stundas").Value = 0D
                Loop
                ' Closed here, like after every other query, so no reader is left open on DBcnn
                ' once the method returns.
                rs.Close()
            End If

        End Using

5800:   IGrid1.Rows.AutoHeight()
5810:   IGrid2.Rows.AutoHeight()
5820:   IGrid3.Rows.AutoHeight()
5830:   IGrid4.Rows.AutoHeight()
5840:   IGrid5.Rows.AutoHeight()
5850:   IGrid6.Rows.AutoHeight()
5860:   IGrid7.Rows.AutoHeight()
5870:   IGrid8.Rows.AutoHeight()
5880:   IGrid9.Rows.AutoHeight()

8000:   Cursor.Current = Cursors.Default

9000:   Exit Sub

' Reached from any failing step. The cursor is reset first so the wait cursor set at the start
' does not stay on. Rows added before the failure stay in the grids.
ErrorHandler:
9020:   Cursor.Current = Cursors.Default
        ' rs is Nothing when the failure came before the first ExecuteReader, and already closed
        ' when it came between queries, so both are checked before Close. Kluda then receives the
        ' form Name, the method name and Erl, the last numeric label passed, with the error
        ' details.
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
9030:   Zalktis_Citi.ErrorSystem.Kluda(Name, "Sub Command1_Click", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
