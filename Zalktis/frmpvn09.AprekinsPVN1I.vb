' Fills the IGridPVN1I grid with one row per Hrono entry whose lines hit the accounts of a
' configured group, then can merge or fold the small rows. For each Parskveids group under
' Parskatkods 101, the method loads the group's accounts into hs. It then finds the entries of the
' chosen period that touch those accounts and reads every line of each entry together with its
' Personal record. SummaLVL is split into a sum on non-group accounts and a sum on group accounts.
' Each group tags its rows with a DarVeids code and a column 6 value. The date filter, the account
' hashtable and the per-entry accumulators are shared by all groups and are reset between them,
' and the two checkbox passes then work only on the finished grid.
Imports Zalktis.Zalktis_Citi

Partial Class frmpvn09
    Inherits Form

    ''' <summary>
    ''' Reads the year from ComboBox1, the period from ComboBox2, the threshold from NumBoxPVN1I and
    ''' the states of CheckBox1 and Check1, and needs DBcnn to be open, since ExecuteReader is
    ''' called on it. It clears the grid and Label3 first, so each call rebuilds the grid from
    ''' scratch. Groups run in a fixed order (A, R1 to R9, I, K), so rows come out grouped by code
    ''' in that order and, within a group, by entry date. The merge and fold passes append their V
    ''' and T rows at the end. An entry that touches the accounts of several groups gives one row in
    ''' each of them.
    ''' </summary>
    Private Sub AprekinatPVN1I()

10:         On Error GoTo Error_Handler
20:
21:
        ' m holds the account-list query of the current group. It is run on its own to fill hs and
        ' is then pasted into the entry query as the IN subquery, so both always use the same
        ' group. f holds the entry query first and then, for each entry in turn, the line query.
        Dim f, m As String
        ' Stays empty only on the Case Else path, which leaves before n is used. Every other case
        ' sets it to a clause that starts with " AND" and ends with a space, because it is spliced
        ' between "Kontets = 1 " and "AND DKonts"; without the trailing space the two would run
        ' together.
        Dim n As String = ""
22:
        ' Outer row index for both post-processing passes; the inner scans declare their own loop
        ' counters.
        Dim i1 As Integer
23:
        ' Column 6 value for Parskveids 1 rows only. Each line of the entry sets it to 1, then to
        ' 2 when DocName in lower case contains čeks or kvīts, so the last line decides. It is not
        ' part of the reset, so an entry with no lines keeps the previous entry's value, which is
        ' 0 before the first.
        Dim Rekina As Integer
24:
        ' PersonalID of the row that starts a merge scan; only rows carrying this same id are
        ' summed and marked.
        Dim PirmaisKods As Integer
        ' Name and PVNNr text copied from the starting row into the V row, since the merged rows
        ' themselves are removed afterwards.
        Dim izmS, izmS1 As String
25:
        ' SummaVisa and PVNVisa collect totals in the merge and fold passes. SummaMin is the
        ' threshold, read from NumBoxPVN1I only after the grid is filled.
        Dim SummaVisa, PVNVisa, SummaMin As Decimal
        ' True while the current group has at least one account. A group with none skips its entry
        ' query, since its IN subquery would return no accounts. The flag is set back to True
        ' before the next group is loaded.
        Dim NebutAsSveda As Boolean = True
26:
        ' Per-entry values for one grid row. Each line of the entry overwrites the text, date and
        ' id fields, so the last line read decides them, while the two sums accumulate over all
        ' lines.
        Dim PirmVards As String = ""
        Dim PVNNr As String = ""
        ' Sum of SummaLVL over the lines whose DKonts is not a group account. The line query reads
        ' every Hronokont line of the entry, not only the Kontets = 1 lines matched by the entry
        ' query. The test uses hs.ContainsValue, which gives the same answer as a key lookup
        ' because each key equals its value.
        Dim SummaBezPVN As Decimal = 0
        ' Sum of SummaLVL over the lines whose DKonts is a group account. Example: an entry with a
        ' line of 100 on another account and a line of 21 on a group account gives Summa 100 and
        ' PVN 21.
        Dim SummaPVN As Decimal = 0
        Dim DocNr As String = ""
        ' Starts at the current time and is set to Date.MinValue after each row, so an entry whose
        ' line query returns nothing keeps whichever of these two it holds at that point.
        Dim Datums As Date = Date.Now
        ' A value of -1 means that no line was read for the entry. Rows with a negative PersonalID
        ' are never gathered by the CheckBox1 merge.
        Dim PersRekins As Integer = -1
        ' Declared outside the Using blocks so the error handler can still reach and close a
        ' reader that an error left open.
        Dim rsr As OleDb.OleDbDataReader = Nothing
        Dim rsr1 As OleDb.OleDbDataReader = Nothing
27:
28:
        ' Account codes of the group being processed; key and value are the same code. A code
        ' listed twice within one group is taken once. The hashtable must be cleared before the
        ' next group is loaded.
        Dim hs As New Hashtable
55:
        ' DarVeids codes kept out of the CheckBox1 merge. As the grid is built here, only A rows
        ' take part. V is listed so that the rows this merge appends are never merged again.
        Dim rindkonti As New ArrayList
56:         rindkonti.Add("I")
57:         rindkonti.Add("K")
58:         rindkonti.Add("V")
59:         rindkonti.Add("R1")
60:         rindkonti.Add("R2")
61:         rindkonti.Add("R3")
62:         rindkonti.Add("R4")
63:         rindkonti.Add("R5")
64:         rindkonti.Add("R6")
65:         rindkonti.Add("R7")
66:         rindkonti.Add("R8")
67:         rindkonti.Add("R9")
68:
        ' DarVeids codes kept out of the Check1 fold. V is absent, so a V row is folded like an A
        ' row when its absolute sum is under the threshold, and so is any row whose code is not
        ' listed.
        Dim rindkontiR As New ArrayList
69:         rindkontiR.Add("I")
70:         rindkontiR.Add("K")
71:         rindkontiR.Add("R1")
72:         rindkontiR.Add("R2")
73:         rindkontiR.Add("R3")
74:         rindkontiR.Add("R4")
75:         rindkontiR.Add("R5")
76:         rindkontiR.Add("R6")
77:         rindkontiR.Add("R7")
78:         rindkontiR.Add("R8")
79:         rindkontiR.Add("R9")

30:
        ' Runs each group's account query and then its entry query. GROUP BY on HronoID and Datums
        ' gives one row per entry even when several of its lines hit group accounts. rsr stays
        ' open on this command while the line query runs on Contextr1.
        Using Contextr As New OleDb.OleDbCommand("", DBcnn)
40:
            ' Runs the per-entry line query on its own command, so the entry reader on Contextr
            ' keeps its position while each entry's lines are read.
            Using Contextr1 As New OleDb.OleDbCommand("", DBcnn)
41:
42:

50:                 Cursor = Cursors.WaitCursor
51:                 IGridPVN1I.Rows.Clear()
52:                 Label3.Text = ""

                ' Year text for the date literals. Val reads the leading number of ComboBox1's
                ' text and gives 0 when there is none, and Truncate drops any fraction, so "2024"
                ' and "2024.7" both give "2024".
                Dim Gads As String = Math.Truncate(Val(ComboBox1.Text)).ToString("0")

80:                 Select Case ComboBox2.SelectedIndex

                    ' Indexes 0 to 11 are the months January to December. The month number is the
                    ' index plus one, written with two digits.
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                        ' The upper day comes from DateSerial with day 0 of the next month, which
                        ' is the last day of this month. Example: index 1 in 2024 gives
                        ' DateSerial(2024, 3, 0) = 29 February, so n becomes " AND Datums >=
                        ' #02/01/2024 00:00:00 AM#  AND Datums < #02/29/2024 23:59:59 PM# ". For
                        ' index 11, DateSerial(year, 13, 0) rolls into January of the next year
                        ' and back to 31 December. The literals are written month/day/year.
                        n = " AND Datums >= #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/01/"
81:                         n = n & Gads & " 00:00:00 AM# "
82:                         n = n & " AND Datums < #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/" & DateSerial(CInt(Val(ComboBox1.Text)), ComboBox2.SelectedIndex + 1 + 1, 0).Day.ToString("00") & "/"
83:                         n = n & Gads & " 23:59:59 PM# "
84:
                    ' Indexes 12 to 15 are quarters. Their end days are fixed because those months
                    ' never change length; this one runs from 1 January to 31 March.
                    Case 12
85:                         n = " AND Datums >= #01/01/" & Gads & " 00:00:00 AM# "
86:                         n = n & " AND Datums < #03/31/" & Gads & " 23:59:59 PM# "
87:
                    ' Second quarter, from 1 April to 30 June, in the same literal form.
                    Case 13
88:                         n = " AND Datums >= #04/01/" & Gads & " 00:00:00 AM# "
89:                         n = n & " AND Datums < #06/30/" & Gads & " 23:59:59 PM# "
90:
                    ' Third quarter, from 1 July to 30 September.
                    Case 14
91:                         n = " AND Datums >= #07/01/" & Gads & " 00:00:00 AM# "
92:                         n = n & " AND Datums < #09/30/" & Gads & " 23:59:59 PM# "
93:
                    ' Fourth quarter, from 1 October to 31 December.
                    Case 15
94:                         n = " AND Datums >= #10/01/" & Gads & " 00:00:00 AM# "
95:                         n = n & " AND Datums < #12/31/" & Gads & " 23:59:59 PM# "
96:
                    ' Indexes 16 and 17 are half-years; this one runs from 1 January to 30 June.
                    Case 16
97:                         n = " AND Datums >= #01/01/" & Gads & " 00:00:00 AM# "
98:                         n = n & " AND Datums < #06/30/" & Gads & " 23:59:59 PM# "
99:
                    ' Second half-year, from 1 July to 31 December.
                    Case 17
100:                        n = " AND Datums >= #07/01/" & Gads & " 00:00:00 AM# "
101:                        n = n & " AND Datums < #12/31/" & Gads & " 23:59:59 PM# "
102:
                    ' Any other index, including -1 when nothing is selected, ends the method
                    ' here. The grid is already cleared at this point and no row has been added.
                    Case Else
103:                        MessageBox.Show("Kļūda case izvēlē, selectindex vērtība: " & ComboBox2.SelectedIndex)
                        Cursor = Cursors.Default
                        ' Leaving from inside the Using blocks still disposes both commands, and
                        ' no reader has been opened yet, so nothing is left for the error handler.
                        Exit Sub
104:
                End Select
105:

106:                m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 1 AND Parskatkods = 101"
107:                Contextr.CommandText = m
108:                rsr = Contextr.ExecuteReader
109:                If Not rsr.HasRows Then
110:                    NebutAsSveda = False
111:
                Else
112:                    Do While rsr.Read
113:                        If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
114:
                    Loop
115:
                End If
116:                rsr.Close()

117:                If NebutAsSveda Then
118:                    f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
120:                    Contextr.CommandText = f
130:                    rsr = Contextr.ExecuteReader
140:                    Do While rsr.Read
150:                        f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
160:                        Contextr1.CommandText = f
170:                        rsr1 = Contextr1.ExecuteReader
180:                        Do While rsr1.Read
190:                            PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
191:                            PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
192:                            If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
193:                            If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
194:                            DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
195:                            Datums = rsr1("Datums")
196:                            PersRekins = CInt(rsr1("Hrono.PersonalID"))
197:                            Rekina = 1
198:                            If CStr(rsr1("DocName")).ToLower.Contains("čeks") Or CStr(rsr1("DocName")).ToLower.Contains("kvīts") Then
199:                                Rekina = 2
200:
                            End If
205:
                        Loop
206:                        rsr1.Close()

230:                        IGridPVN1I.Rows.Add()
231:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
240:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
250:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
260:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
270:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
290:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
310:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
320:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "A"
321:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = Rekina

322:                        PirmVards = ""
                        ' Resetting after each row keeps one entry's values from carrying into the
                        ' next. An entry whose line query returns no rows therefore gives a row
                        ' with PersonalID -1, an empty name and number, zero sums and
                        ' Date.MinValue. The merge pass skips such a row, while the fold pass
                        ' treats it like any other A row with Summa 0.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        ' Both sums must restart at zero because the line loop adds to them rather
                        ' than assigning them.
                        SummaPVN = 0
                        DocNr = ""
                        ' The date set here only shows in a row whose entry has no lines; any line
                        ' read overwrites it.
                        Datums = Date.MinValue
323:
                    Loop
340:                    rsr.Close()
350:
                End If

360:                NebutAsSveda = True
370:                hs.Clear()

400:                m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 2 AND Parskatkods = 101"
401:                Contextr.CommandText = m
402:                rsr = Contextr.ExecuteReader
403:                If Not rsr.HasRows Then
405:                    NebutAsSveda = False
406:
                Else
407:                    Do While rsr.Read
408:                        If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
409:
                    Loop
410:
                End If
411:                rsr.Close()

412:                If NebutAsSveda Then
413:                    f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
420:                    Contextr.CommandText = f
430:                    rsr = Contextr.ExecuteReader
440:                    Do While rsr.Read
450:                        f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
460:                        Contextr1.CommandText = f
470:                        rsr1 = Contextr1.ExecuteReader
480:                        Do While rsr1.Read
490:                            PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
491:                            PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
492:                            If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
493:                            If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
494:                            DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
495:                            Datums = rsr1("Datums")
496:                            PersRekins = CInt(rsr1("Hrono.PersonalID"))
497:
                        Loop
498:                        rsr1.Close()

530:                        IGridPVN1I.Rows.Add()
531:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
540:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
550:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
560:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
570:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
590:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
610:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
620:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R1"
621:                        IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1

622:                        PirmVards = ""
                        ' Parskveids 2 rows are tagged R1 and always get 1 in column 6; Rekina is
                        ' not used here. The R codes are in both exclusion lists, so rows from
                        ' this block and the following R blocks are never merged or folded and
                        ' keep their own sums whatever the threshold.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
623:
                    Loop
640:                    rsr.Close()
650:
                End If

660:                NebutAsSveda = True
670:                hs.Clear()

1400:               m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 3 AND Parskatkods = 101"
1401:               Contextr.CommandText = m
1402:               rsr = Contextr.ExecuteReader
1403:               If Not rsr.HasRows Then
1405:                   NebutAsSveda = False
1406:
                Else
1407:                   Do While rsr.Read
1408:                       If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
1409:
                    Loop
1410:
                End If
1411:               rsr.Close()

1412:               If NebutAsSveda Then
1413:                   f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1420:                   Contextr.CommandText = f
1430:                   rsr = Contextr.ExecuteReader
1440:                   Do While rsr.Read
1450:                       f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
1460:                       Contextr1.CommandText = f
1470:                       rsr1 = Contextr1.ExecuteReader
1480:                       Do While rsr1.Read
1490:                           PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
1491:                           PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
1492:                           If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
1493:                           If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
1494:                           DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
1495:                           Datums = rsr1("Datums")
1496:                           PersRekins = CInt(rsr1("Hrono.PersonalID"))
1497:
                        Loop
1498:                       rsr1.Close()

1530:                       IGridPVN1I.Rows.Add()
1531:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
1540:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
1550:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
1560:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
1570:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
1590:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
1610:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
1620:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R2"
1621:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1

1622:                       PirmVards = ""
                        ' Parskveids 3 rows are tagged R2 with 1 in column 6. The reset prepares
                        ' the accumulators for the next entry of the same group, and hs is cleared
                        ' only after the whole group is done.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
1623:
                    Loop
1640:                   rsr.Close()
1650:
                End If

1660:               NebutAsSveda = True
1670:               hs.Clear()

1700:               m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 4 AND Parskatkods = 101"
1701:               Contextr.CommandText = m
1702:               rsr = Contextr.ExecuteReader
1703:               If Not rsr.HasRows Then
1705:                   NebutAsSveda = False
1706:
                Else
1707:                   Do While rsr.Read
1708:                       If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
1709:
                    Loop
1710:
                End If
1711:               rsr.Close()

1712:               If NebutAsSveda Then
1713:                   f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1720:                   Contextr.CommandText = f
1730:                   rsr = Contextr.ExecuteReader
1740:                   Do While rsr.Read
1750:                       f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
1760:                       Contextr1.CommandText = f
1770:                       rsr1 = Contextr1.ExecuteReader
1780:                       Do While rsr1.Read
1790:                           PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
1791:                           PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
1792:                           If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
1793:                           If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
1794:                           DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
1795:                           Datums = rsr1("Datums")
1796:                           PersRekins = CInt(rsr1("Hrono.PersonalID"))
1797:
                        Loop
1798:                       rsr1.Close()

1830:                       IGridPVN1I.Rows.Add()
1931:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
1840:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
1850:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
1860:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
1870:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
1890:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
1910:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
1920:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R3"
1921:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1

1922:                       PirmVards = ""
                        ' Parskveids 4 rows are tagged R3 with 1 in column 6. Each block uses the
                        ' same date filter n that the period selection built.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
1923:
                    Loop
1940:                   rsr.Close()
1950:
                End If

1960:               NebutAsSveda = True
1970:               hs.Clear()

1980:               m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 6 AND Parskatkods = 101"
1981:               Contextr.CommandText = m
1982:               rsr = Contextr.ExecuteReader
1983:               If Not rsr.HasRows Then
1985:                   NebutAsSveda = False
1986:
                Else
1987:                   Do While rsr.Read
1988:                       If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
1989:
                    Loop
1990:
                End If
1991:               rsr.Close()

1992:               If NebutAsSveda Then
1993:                   f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1995:                   Contextr.CommandText = f
1996:                   rsr = Contextr.ExecuteReader
1997:                   Do While rsr.Read
1998:                       f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
2000:                       Contextr1.CommandText = f
2001:                       rsr1 = Contextr1.ExecuteReader
2002:                       Do While rsr1.Read
2003:                           PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
2004:                           PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
2005:                           If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
2006:                           If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
2007:                           DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
2008:                           Datums = rsr1("Datums")
2009:                           PersRekins = CInt(rsr1("Hrono.PersonalID"))
2010:
                        Loop
2011:                       rsr1.Close()

2012:                       IGridPVN1I.Rows.Add()
2013:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
2014:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
2015:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
2016:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
2017:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
2018:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
2019:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
2020:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R4"
2021:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1

2022:                       PirmVards = ""
                        ' Parskveids 6 rows are tagged R4 with 1 in column 6. Parskveids 5 is not
                        ' handled at this point in the sequence but in the last block, whose rows
                        ' are tagged K.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
2023:
                    Loop
2024:                   rsr.Close()
2025:
                End If

2026:               NebutAsSveda = True
2027:               hs.Clear()

2028:               m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 7 AND Parskatkods = 101"
2029:               Contextr.CommandText = m
2030:               rsr = Contextr.ExecuteReader
2031:               If Not rsr.HasRows Then
2032:                   NebutAsSveda = False
2033:
                Else
2034:                   Do While rsr.Read
2035:                       If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
2036:
                    Loop
2037:
                End If
2038:               rsr.Close()

2039:               If NebutAsSveda Then
2040:                   f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2041:                   Contextr.CommandText = f
2042:                   rsr = Contextr.ExecuteReader
2043:                   Do While rsr.Read
2044:                       f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
2045:                       Contextr1.CommandText = f
2046:                       rsr1 = Contextr1.ExecuteReader
2047:                       Do While rsr1.Read
2048:                           PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
2049:                           PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
2050:                           If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
2051:                           If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
2052:                           DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
2053:                           Datums = rsr1("Datums")
2054:                           PersRekins = CInt(rsr1("Hrono.PersonalID"))
2055:
                        Loop
2056:                       rsr1.Close()

2057:                       IGridPVN1I.Rows.Add()
2058:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
2059:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
2060:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
2061:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
2062:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
2063:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
2064:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
2065:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R5"
2066:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1

2067:                       PirmVards = ""
                        ' Parskveids 7 rows are tagged R5 with 1 in column 6.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
2068:
                    Loop
2069:                   rsr.Close()
2070:
                End If

2071:               NebutAsSveda = True
2072:               hs.Clear()

2075:               m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 8 AND Parskatkods = 101"
2076:               Contextr.CommandText = m
2077:               rsr = Contextr.ExecuteReader
2078:               If Not rsr.HasRows Then
2079:                   NebutAsSveda = False
2080:
                Else
2081:                   Do While rsr.Read
2082:                       If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
2083:
                    Loop
2084:
                End If
2085:               rsr.Close()

2086:               If NebutAsSveda Then
2087:                   f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2088:                   Contextr.CommandText = f
2089:                   rsr = Contextr.ExecuteReader
2090:                   Do While rsr.Read
2091:                       f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
2092:                       Contextr1.CommandText = f
2093:                       rsr1 = Contextr1.ExecuteReader
2094:                       Do While rsr1.Read
2095:                           PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
2096:                           PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
2097:                           If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
2098:                           If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
2099:                           DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
2100:                           Datums = rsr1("Datums")
2101:                           PersRekins = CInt(rsr1("Hrono.PersonalID"))
2102:
                        Loop
2103:                       rsr1.Close()

2104:                       IGridPVN1I.Rows.Add()
2105:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
2106:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
2107:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
2108:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
2109:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
2110:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
2111:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
2112:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R6"
2113:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1

2114:                       PirmVards = ""
                        ' Parskveids 8 rows are tagged R6 with 1 in column 6.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
2115:
                    Loop
2116:                   rsr.Close()
2117:
                End If

2118:               NebutAsSveda = True
2119:               hs.Clear()

2120:               m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 9 AND Parskatkods = 101"
2121:               Contextr.CommandText = m
2122:               rsr = Contextr.ExecuteReader
2123:               If Not rsr.HasRows Then
2124:                   NebutAsSveda = False
2125:
                Else
2126:                   Do While rsr.Read
2127:                       If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
2128:
                    Loop
2129:
                End If
2130:               rsr.Close()

2131:               If NebutAsSveda Then
2132:                   f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2133:                   Contextr.CommandText = f
2134:                   rsr = Contextr.ExecuteReader
2135:                   Do While rsr.Read
2136:                       f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
2137:                       Contextr1.CommandText = f
2138:                       rsr1 = Contextr1.ExecuteReader
2139:                       Do While rsr1.Read
2140:                           PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
2141:                           PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
2142:                           If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
2143:                           If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
2144:                           DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
2145:                           Datums = rsr1("Datums")
2146:                           PersRekins = CInt(rsr1("Hrono.PersonalID"))
2147:
                        Loop
2148:                       rsr1.Close()

2149:                       IGridPVN1I.Rows.Add()
2150:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
2151:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
2152:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
2153:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
2154:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
2155:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
2156:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
2157:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R7"
2158:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1

2159:                       PirmVards = ""
                        ' Parskveids 9 rows are tagged R7 with 1 in column 6.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
2160:
                    Loop
2161:                   rsr.Close()
2162:
                End If

2163:               NebutAsSveda = True
2164:               hs.Clear()

2165:               m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 10 AND Parskatkods = 101"
2166:               Contextr.CommandText = m
2167:               rsr = Contextr.ExecuteReader
2168:               If Not rsr.HasRows Then
2169:                   NebutAsSveda = False
2170:
                Else
2171:                   Do While rsr.Read
2172:                       If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
2173:
                    Loop
2174:
                End If
2175:               rsr.Close()

2176:               If NebutAsSveda Then
2177:                   f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2178:                   Contextr.CommandText = f
2179:                   rsr = Contextr.ExecuteReader
2180:                   Do While rsr.Read
2181:                       f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
2182:                       Contextr1.CommandText = f
2183:                       rsr1 = Contextr1.ExecuteReader
2184:                       Do While rsr1.Read
2185:                           PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
2186:                           PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
2187:                           If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
2188:                           If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
2189:                           DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
2190:                           Datums = rsr1("Datums")
2191:                           PersRekins = CInt(rsr1("Hrono.PersonalID"))
2192:
                        Loop
2193:                       rsr1.Close()

2194:                       IGridPVN1I.Rows.Add()
2195:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
2196:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
2197:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
2198:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
2199:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
2200:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
2201:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
2202:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R8"
2203:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1

2204:                       PirmVards = ""
                        ' Parskveids 10 rows are tagged R8 with 1 in column 6.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
2205:
                    Loop
2206:                   rsr.Close()
2207:
                End If

2208:               NebutAsSveda = True
2209:               hs.Clear()

2210:               m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 11 AND Parskatkods = 101"
2211:               Contextr.CommandText = m
2212:               rsr = Contextr.ExecuteReader
2213:               If Not rsr.HasRows Then
2214:                   NebutAsSveda = False
2215:
                Else
2216:                   Do While rsr.Read
2217:                       If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
2218:
                    Loop
2219:
                End If
2220:               rsr.Close()

2221:               If NebutAsSveda Then
2222:                   f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2223:                   Contextr.CommandText = f
2224:                   rsr = Contextr.ExecuteReader
2225:                   Do While rsr.Read
2226:                       f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
2227:                       Contextr1.CommandText = f
2228:                       rsr1 = Contextr1.ExecuteReader
2229:                       Do While rsr1.Read
2230:                           PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
2231:                           PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
2232:                           If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
2233:                           If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
2234:                           DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
2235:                           Datums = rsr1("Datums")
2236:                           PersRekins = CInt(rsr1("Hrono.PersonalID"))
2237:
                        Loop
2238:                       rsr1.Close()

2239:                       IGridPVN1I.Rows.Add()
2240:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
2241:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
2242:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
2243:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
2244:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
2245:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
2246:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
2247:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R9"
2248:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1

2249:                       PirmVards = ""
                        ' Parskveids 11 rows are tagged R9 with 1 in column 6, which closes the
                        ' run of R groups.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
2250:
                    Loop
2251:                   rsr.Close()
2252:
                End If

2253:               NebutAsSveda = True
2254:               hs.Clear()

2273:               m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 30 AND Parskatkods = 101"
2274:               Contextr.CommandText = m
2275:               rsr = Contextr.ExecuteReader
2276:               If Not rsr.HasRows Then
2277:                   NebutAsSveda = False
2278:
                Else
2279:                   Do While rsr.Read
2280:                       If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
2281:
                    Loop
2282:
                End If
2283:               rsr.Close()

2284:               If NebutAsSveda Then
2285:                   f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2286:                   Contextr.CommandText = f
2287:                   rsr = Contextr.ExecuteReader
2288:                   Do While rsr.Read
2289:                       f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
2290:                       Contextr1.CommandText = f
2291:                       rsr1 = Contextr1.ExecuteReader
2292:                       Do While rsr1.Read
2293:                           PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
2294:                           PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
2295:                           If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
2296:                           If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
2297:                           DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
2298:                           Datums = rsr1("Datums")
2299:                           PersRekins = CInt(rsr1("Hrono.PersonalID"))
2300:
                        Loop
2301:                       rsr1.Close()

2302:                       IGridPVN1I.Rows.Add()
2303:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
2304:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
2305:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
2306:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
2307:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
2308:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
2309:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
2310:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "I"
2311:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 6

2312:                       PirmVards = ""
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
2313:
                    Loop
2314:                   rsr.Close()
2315:
                End If

2316:               NebutAsSveda = True
2317:               hs.Clear()

2380:               m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 5 AND Parskatkods = 101"
2381:               Contextr.CommandText = m
2382:               rsr = Contextr.ExecuteReader
2383:               If Not rsr.HasRows Then
2384:                   NebutAsSveda = False
2385:
                Else
2386:                   Do While rsr.Read
2387:                       If Not hs.ContainsKey(CStr(rsr("Parskkonts"))) Then hs.Add(CStr(rsr("Parskkonts")), CStr(rsr("Parskkonts")))
2388:
                    Loop
2389:
                End If
2390:               rsr.Close()

2391:               If NebutAsSveda Then
2392:                   f = "SELECT Hrono.HronoID, Datums " &
                        "FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " &
                        "WHERE Kontets = 1 " & n & "AND DKonts IN (" &
                        m & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2393:                   Contextr.CommandText = f
2394:                   rsr = Contextr.ExecuteReader
2395:                   Do While rsr.Read
2396:                       f = "SELECT * " &
                            "FROM Hrono, Hronokont, Personal  " &
                            "WHERE Hrono.HronoID = Hronokont.HronoID  " &
                            "AND Hrono.PersonalID = Personal.PersonalID  " &
                            "AND Hrono.HronoID = " & CInt(rsr("HronoID"))
2397:                       Contextr1.CommandText = f
2398:                       rsr1 = Contextr1.ExecuteReader
2399:                       Do While rsr1.Read
2400:                           PirmVards = CStr(rsr1("Name")) & " " & CStr(rsr1("Vards"))
2401:                           PVNNr = If(IsDBNull(rsr1("PvnNr")), "", CStr(rsr1("PvnNr")))
2402:                           If Not hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaBezPVN = SummaBezPVN + CDec(rsr1("SummaLVL"))
2403:                           If hs.ContainsValue(CStr(rsr1("DKonts"))) Then SummaPVN = SummaPVN + CDec(rsr1("SummaLVL"))
2404:                           DocNr = CStr(rsr1("Hrono.Rezerve1")) & " " & CStr(rsr1("Docnr"))
2405:                           Datums = rsr1("Datums")
2406:                           PersRekins = CInt(rsr1("Hrono.PersonalID"))
2407:
                        Loop
2408:                       rsr1.Close()

2410:                       IGridPVN1I.Rows.Add()
2420:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PersRekins
2430:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = PirmVards
2440:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = PVNNr
2450:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaBezPVN
2460:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = SummaPVN
2470:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = DocNr
2480:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = Datums
2490:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "K"
2491:                       IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 3

2492:                       PirmVards = ""
                        ' Parskveids 5 rows are tagged K with 3 in column 6. This group runs last,
                        ' so its rows end the grid before the merge and fold passes append
                        ' anything. K is in both exclusion lists.
                        PersRekins = -1
                        PVNNr = ""
                        SummaBezPVN = 0
                        SummaPVN = 0
                        DocNr = ""
                        Datums = Date.MinValue
2493:
                    Loop
2494:                   rsr.Close()
2495:
                End If

2496:               NebutAsSveda = True
2497:               hs.Clear()
2498:
            End Using
2505:
        End Using

        ' Read once and used by both passes below. With a value of 0 the Check1 fold finds no row,
        ' since no absolute value is below 0.
        SummaMin = NumBoxPVN1I.Value
2851:

2860:       If CheckBox1.CheckState = CheckState.Checked Then
2880:           If IGridPVN1I.Rows.Count > 0 Then
2890:               For i1 = 0 To IGridPVN1I.Rows.Count - 1
2900:                   If rindkonti.Contains(CStr(IGridPVN1I.Cells(i1, "DarVeids").Value)) Then
2907:
                    Else
                        ' Negative ids are skipped as starting rows. Rows with -1 have no person,
                        ' and rows with -2 were already merged by an earlier starting row, so each
                        ' row joins at most one V row.
                        If CInt(IGridPVN1I.Cells(i1, "PersonalID").Value) < 0 Then
2908:
                        Else
2910:                           SummaVisa = 0
                            ' Totals restart for every starting row. The scan covers this row and
                            ' every later one. A For limit is evaluated once when its loop starts,
                            ' so the outer loop never reaches the V rows this pass appends, while
                            ' the inner scans see them and skip them as V.
                            PVNVisa = 0
2920:                           PirmaisKods = CInt(IGridPVN1I.Cells(i1, "PersonalID").Value)
2940:                           izmS = CStr(IGridPVN1I.Cells(i1, "1").Value)
2950:                           izmS1 = CStr(IGridPVN1I.Cells(i1, "2").Value)

2960:                           For i As Integer = i1 To IGridPVN1I.Rows.Count - 1
2970:                               If rindkonti.Contains(CStr(IGridPVN1I.Cells(i, "DarVeids").Value)) Then
2977:
                                Else
                                    ' Only rows below the threshold are gathered; a row at or
                                    ' above it stays as it is. The comparison is signed, so a
                                    ' negative sum always counts as small. Example with SummaMin
                                    ' 100 and one person's A rows of 40, 70 and 150: starting at
                                    ' 40, the scan gathers 40 and 70 for a total of 110.
                                    If CDec(IGridPVN1I.Cells(i, "Summa").Value) >= SummaMin Then
2978:
                                    Else
                                        ' Rows with -1 and rows already marked -2 are never
                                        ' gathered.
                                        If CInt(IGridPVN1I.Cells(i, "PersonalID").Value) < 0 Then
2979:
                                        Else
2980:                                           If PirmaisKods = CInt(IGridPVN1I.Cells(i, "PersonalID").Value) Then
2990:                                               SummaVisa = SummaVisa + CDec(IGridPVN1I.Cells(i, "Summa").Value)
                                                ' Continuing the example, 110 reaches 100, so 40 and
                                                ' 70 are marked and one V row of 110 is appended.
                                                ' When the outer loop reaches 70 it now reads -2 and
                                                ' is skipped, and at 150 the scan gathers nothing.
                                                ' Had the rows been 40 and 30, the total of 70 would
                                                ' stay under 100 and no row would change.
                                                PVNVisa = PVNVisa + CDec(IGridPVN1I.Cells(i, "PVN").Value)
3000:
                                            End If
3010:
                                        End If
                                    End If
                                End If
3020:
                            Next

3030:                           If SummaVisa >= SummaMin Then
3031:                               For i As Integer = i1 To IGridPVN1I.Rows.Count - 1
3032:                                   If rindkonti.Contains(CStr(IGridPVN1I.Cells(i, "DarVeids").Value)) Then
3039:
                                    Else
                                        ' The marking scan repeats the gathering tests exactly, so
                                        ' precisely the rows that were summed get -2. If one
                                        ' scan's tests changed without the other, rows could be
                                        ' removed without being counted in a V row, or counted
                                        ' without being removed.
                                        If CDec(IGridPVN1I.Cells(i, "Summa").Value) >= SummaMin Then
3040:
                                        Else
                                            ' Marking with -2 also keeps these rows out of the
                                            ' scans of later starting rows. They are removed by
                                            ' the backward loop after the pass; going backwards
                                            ' keeps RemoveAt from shifting rows that are still to
                                            ' be checked.
                                            If CInt(IGridPVN1I.Cells(i, "PersonalID").Value) < 0 Then
3041:
                                            Else
3042:                                               If PirmaisKods = CInt(IGridPVN1I.Cells(i, "PersonalID").Value) Then
                                                    'marķē dzēšanai
3043:                                                   IGridPVN1I.Cells(i, "PersonalID").Value = -2
3044:
                                                End If
3045:
                                            End If
                                        End If
                                    End If
3046:
                                Next
3047:                               IGridPVN1I.Rows.Add()
3048:                               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = PirmaisKods
3049:                               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = izmS
3050:                               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = izmS1
3060:                               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaVisa
3070:                               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = PVNVisa
3081:                               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "V"
3100:
                            End If
3110:
                        End If
                    End If
3120:
                Next

                'izņem tās kurām ir atzīmētas dzēšanai
3130:               For i51 As Integer = IGridPVN1I.Rows.Count - 1 To 0 Step -1
3140:                   If CInt(IGridPVN1I.Cells(i51, "PersonalID").Value) = -2 Then
3150:                       IGridPVN1I.Rows.RemoveAt(i51)
3160:
                    End If
3170:
                Next
3400:
            End If
        End If

3860:       If Check1.CheckState = CheckState.Checked Then
3870:           SummaVisa = 0
            ' The fold totals start at zero once and gather over the whole grid, whatever person a
            ' row belongs to. Example with SummaMin 100: A rows of 40 (PVN 8), -30 (PVN -6) and
            ' 250 give a T row of 10 and 2, and the 250 row stays. Rows of 50 and -50 with PVN 10
            ' and -10 are removed, but no T row is added because both totals are zero. The
            ' backward removal loop repeats the summing loop's tests, so exactly the summed rows
            ' are removed.
            PVNVisa = 0
3880:           If IGridPVN1I.Rows.Count > 0 Then
3890:               For i1 = 0 To IGridPVN1I.Rows.Count - 1
3900:                   If Math.Abs(CDec(IGridPVN1I.Cells(i1, "Summa").Value)) < SummaMin Then
3901:                       If rindkontiR.Contains(CStr(IGridPVN1I.Cells(i1, "DarVeids").Value)) Then
3902:
                        Else
3910:                           SummaVisa = SummaVisa + CDec(IGridPVN1I.Cells(i1, "Summa").Value)
3920:                           PVNVisa = PVNVisa + CDec(IGridPVN1I.Cells(i1, "PVN").Value)
3921:
                        End If
3930:
                    End If
3940:
                Next
3950:               For i1 = IGridPVN1I.Rows.Count - 1 To 0 Step -1
3960:                   If Math.Abs(CDec(IGridPVN1I.Cells(i1, "Summa").Value)) < SummaMin Then
3961:                       If rindkontiR.Contains(CStr(IGridPVN1I.Cells(i1, "DarVeids").Value)) Then
3962:
                        Else
3970:                           IGridPVN1I.Rows.RemoveAt(i1)
3980:
                        End If
3981:
                    End If
3990:
                Next
4000:               If SummaVisa <> 0 Or PVNVisa <> 0 Then
4010:                   IGridPVN1I.Rows.Add()
4020:
4030:                   IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = SummaVisa
4040:                   IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = PVNVisa
4041:                   IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "T"
4050:
                End If
4060:
            End If
4070:
        End If

4080:       IGridPVN1I.Cols("1").AutoWidth()
4090:       IGridPVN1I.Cols("2").AutoWidth()
4110:       IGridPVN1I.Cols("Summa").AutoWidth()
4120:       IGridPVN1I.Cols("PVN").AutoWidth()
4130:       IGridPVN1I.Cols("7").AutoWidth()
4140:       IGridPVN1I.Cols("8").AutoWidth()

4150:       IGridPVN1I.Rows.AutoHeight()
4160:

4170:       Cursor = Cursors.Default

9560:       Exit Sub
' Errors anywhere above land here. Erl() reports the last numeric line label passed, so an error
' on an unlabelled statement is reported under the label before it. Rows added before the error
' stay in the grid. A NULL in any column read with CStr raises a conversion error and also ends
' up here.
Error_Handler:
9580:       Cursor = Cursors.Default
9590:       ErrorSystem.Kluda("frmpvn09", "AprekinatPVN1I", Erl(), Err.Number, Err.Source, Err.Description)
            ' Either reader may still be open if the error came inside a group's loops. The
            ' Nothing check covers an error raised before any reader was opened.
            If rsr1 IsNot Nothing AndAlso Not rsr1.IsClosed Then rsr1.Close()
            ' rsr is closed after rsr1, the reverse of the order in which the two are opened.
            If rsr IsNot Nothing AndAlso Not rsr.IsClosed Then rsr.Close()
    End Sub

End Class
