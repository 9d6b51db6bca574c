Imports Zalktis.Globals
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Izvade
Imports Zalktis.ProgrammConstants
Imports MimeKit

Partial Friend Class frmpvn08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This fills IGridPVN1I with one row per posted document for each VAT account group
    ''' (Parskatkods 101) in the chosen period. The groups run in a fixed order, A, R1 to R9, I,
    ''' then K, and rows within each group are in date order. Afterwards it can merge a partner's
    ''' small deals into "V" rows and collapse the remaining small rows into one "T" row.
    ''' </summary>
    Private Sub AprekinatPVN1I()
10:     On Error GoTo ErrorHandler
20:
21:
        ' This holds the text of the account-list query. It is run once to fill PartI and then
        ' placed as-is inside IN (...) of the document query, so both use the same account set.
        Dim sMS As String
        ' This is the date-range filter. It starts with " AND " and must end with a space, because
        ' it is joined between "WHERE Kontets = 1 " and "AND DKonts".
        Dim Konts As String = ""
22:
23:
24:
25:
        ' This is the VAT total that goes with sum, for both the V and the T rows.
        Dim pvnsumma As Decimal
        ' This is the PersonalID of the partner whose rows are being merged.
        Dim n As Integer
        ' This is the threshold from Text1. At this point Text1 is numeric, so it equals
        ' CDec(Text1.Text) used by the merge.
        Dim summa As Decimal
        ' This is set to False when a group has no accounts configured, so that group's document
        ' query is skipped. It must be set back to True after each group, or every later group
        ' would be skipped too.
        Dim visi As Boolean = True
26:
        ' p1 to p8 carry one document's values from its lines to its grid row. The name, VAT
        ' number and PersonalID come from the one Personal row joined through Hrono, so every line
        ' gives the same values.
        Dim p1 As String = ""
        ' p2 holds the VAT number from PvnNr, with a null field stored as an empty string instead
        ' of raising an error. It is used again after all groups are read. The merge loads column
        ' "2" of the row that starts a merge into it and copies it to the new V row, so its value
        ' at the end of the K group is never used.
        Dim p2 As String = ""
        ' p3 collects the Summa column of one document and starts each document at 0. It is
        ' Decimal, so amounts such as 0.10 add exactly. A negative line amount is added with its
        ' sign and lowers the total.
        Dim p3 As Decimal = 0
        ' p4 collects the PVN column. Each line goes into either p3 or p4, never both. So p3 + p4
        ' equals the sum of SummaLVL over every line that the line query returns for the document.
        Dim p4 As Decimal = 0
        ' p7 becomes Hrono's Rezerve1 and Docnr joined by one space, and it goes to column "7".
        ' Each line of the document overwrites it. A null Rezerve1 or Docnr makes CStr raise an
        ' error, and the run ends in the handler.
        Dim p7 As String = ""
        ' p8 goes to column "8" as the document date and is read from Datums on each line. Its
        ' starting value Date.Now reaches the grid only if the first document of the whole run has
        ' no joined lines. After each row it is reset to Nothing.
        Dim p8 As DateTime = Date.Now
        ' PersonalID is read as "Hrono.PersonalID" because SELECT * over the join returns that
        ' column from both Hrono and Personal. A negative value is treated by the merge as "do not
        ' merge".
        Dim pid As Integer = -1
27:
        ' p6 is the value for column "6" in A rows. Each line sets it to 1, and to 2 when the
        ' lower-cased DocName contains "čeks" or "kvīts". It is not reset between documents. The
        ' other groups write a literal 1 or 3 into column "6" and never read p6.
        Dim p6 As Integer
28:
        ' Each account code is stored as both key and value, so ContainsValue gives the same
        ' answer as ContainsKey. The table is cleared after every group, so each group sees only
        ' its own accounts; an account listed twice in a group is taken once.
        Dim PartI As New Hashtable
        ' This holds column "1" of the row that starts a merge and is copied to the new V row.
        Dim sPvn As String
        ' ReadSQL2 is declared outside the Using blocks and starts as Nothing. The error handler
        ' runs after those blocks, so it can still test and close this reader, even when the
        ' failure came before the reader was ever opened.
        Dim ReadSQL2 As OleDb.OleDbDataReader = Nothing
        ' This reader is reused for the account list and then for the document list. It
        ' must be closed before ComSQL is executed again.
        Dim ReadSQL As OleDb.OleDbDataReader = Nothing
55:
        ' These are the tags the partner merge never touches. That leaves A rows as the only ones
        ' merged. "V" is listed so that rows created by the merge itself are never merged again.
        Dim GrupasI As New ArrayList()
56:     GrupasI.Add("I")
57:     GrupasI.Add("K")
58:     GrupasI.Add("V")
59:     GrupasI.Add("R1")
60:     GrupasI.Add("R2")
61:     GrupasI.Add("R3")
62:     GrupasI.Add("R4")
63:     GrupasI.Add("R5")
64:     GrupasI.Add("R6")
65:     GrupasI.Add("R7")
66:     GrupasI.Add("R8")
67:     GrupasI.Add("R9")
68:
        ' These are the tags the "T" collapse leaves alone. It is the merge list without "V". V
        ' rows are only created with a total at or above the same threshold, so in practice only A
        ' rows end up in T.
        Dim GrupasIsk As New ArrayList()
69:     GrupasIsk.Add("I")
70:     GrupasIsk.Add("K")
71:     GrupasIsk.Add("R1")
72:     GrupasIsk.Add("R2")
73:     GrupasIsk.Add("R3")
74:     GrupasIsk.Add("R4")
75:     GrupasIsk.Add("R5")
76:     GrupasIsk.Add("R6")
77:     GrupasIsk.Add("R7")
78:     GrupasIsk.Add("R8")
79:     GrupasIsk.Add("R9")
30:
        ' ComSQL runs both the account-list query and the document-list query of every group, on
        ' DBcnn. That connection must already be open, or ExecuteReader throws. End Using disposes
        ' the command after the K group. The merge and the collapse that follow work only on the
        ' grid and need no command.
        Using ComSQL As New OleDb.OleDbCommand("", DBcnn)
40:
            ' This second command exists because the document list from ComSQL stays open while
            ' each document's lines are read.
            Using ComSQL2 As New OleDb.OleDbCommand("", DBcnn)
41:
                ' strSQL holds the document-list query first and then, for each document in turn,
                ' that document's line query. The HronoID passes through CInt, so it is written
                ' into the text as a plain integer literal.
                Dim strSQL As String
42:


50:             Cursor = Cursors.WaitCursor
51:             IGridPVN1I.Rows.Clear()
52:             Label3.Text = ""
53:             If Not IsNumeric(Text1.Text) Then Text1.Text = Val(Text1.Text).ToString("0.##")

80:             Select Case ComboBox2.SelectedIndex
                    ' In every case the year comes from CInt(Val(ComboBox1.Text)). Val reads the
                    ' leading number and stops at the first character it cannot use, so "2024"
                    ' gives 2024 and text with no leading digits gives 0. Example for index 1 and
                    ' year 2024: the filter runs from #02/01/2024 00:00:00 AM# to #02/29/2024
                    ' 23:59:59 PM#, because DateSerial(2024, 3, 0) is 29 February.
                    Case 0 To 11
                        ' Months are indexes 0 to 11. The literal is written month first. The end
                        ' day comes from DateSerial with day 0 of the following month, which is
                        ' the last day of the chosen month. Example: for index 1, month 3 day 0
                        ' gives 28 or 29.
                        Konts = " AND Datums >= #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/01/"
81:                     Konts = Konts & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
82:                     Konts = Konts & " AND Datums < #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/" & DateSerial(Val(ComboBox1.Text), ComboBox2.SelectedIndex + 1 + 1, 0).Day.ToString("00") & "/"
83:                     Konts = Konts & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
84:
                    ' Indexes 12 to 15 are quarters and 16 to 17 are half-years. Their end days
                    ' are fixed because none of them ends in February.
                    Case 12
85:                     Konts = " AND Datums >= #01/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
86:                     Konts = Konts & " AND Datums < #03/31/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
87:
                    ' Index 13 covers the second quarter, from 1 April to 30 June of the year in
                    ' ComboBox1.
                    Case 13
88:                     Konts = " AND Datums >= #04/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
89:                     Konts = Konts & " AND Datums < #06/30/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
90:
                    ' Index 14 covers the third quarter, from 1 July to 30 September.
                    Case 14
91:                     Konts = " AND Datums >= #07/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
92:                     Konts = Konts & " AND Datums < #09/30/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
93:
                    ' Index 15 covers the fourth quarter, from 1 October to 31 December. Both ends
                    ' of the filter read the same year from ComboBox1, so no range here crosses
                    ' into another year.
                    Case 15
94:                     Konts = " AND Datums >= #10/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
95:                     Konts = Konts & " AND Datums < #12/31/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
96:
                    ' Index 16 covers the first half-year. Its start matches Case 12 and its end
                    ' matches Case 13.
                    Case 16
97:                     Konts = " AND Datums >= #01/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
98:                     Konts = Konts & " AND Datums < #06/30/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
99:
                    ' Index 17 covers the second half-year, the span of Case 14 and Case 15
                    ' together.
                    Case 17
100:                    Konts = " AND Datums >= #07/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
101:                    Konts = Konts & " AND Datums < #12/31/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
102:
                    ' Case Else is taken when nothing is selected (SelectedIndex -1) or when the
                    ' list holds more entries than these cases. The grid was already cleared and
                    ' Label3 emptied above, so the user sees an empty grid next to the message,
                    ' which shows the index.
                    Case Else
103:                    MessageBox.Show("Kļūda case izvēlē, selectindex vērtība: " & ComboBox2.SelectedIndex)
                        ' The cursor must be restored here, because this exit skips both the reset
                        ' at the end of the method and the one in the error handler.
                        Cursor = Cursors.Default
                        ' Leaving from inside both Using blocks disposes the two commands on the
                        ' way out. No reader has been opened at this point, so nothing else needs
                        ' closing.
                        Exit Sub
104:
                End Select
105:

106:            sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                      "WHERE Parskveids = 1 AND Parskatkods = 101"
107:            ComSQL.CommandText = sMS
108:            ReadSQL = ComSQL.ExecuteReader
109:            If Not ReadSQL.HasRows Then
110:                visi = False
111:
                Else
112:                While ReadSQL.Read
113:                    If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
114:
                    End While
115:
                End If
116:            ReadSQL.Close()
117:            If visi Then
118:                strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                             "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                             " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                             "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
120:                ComSQL.CommandText = strSQL
130:                ReadSQL = ComSQL.ExecuteReader
140:                While ReadSQL.Read
150:                    strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                                 " WHERE Hrono.HronoID = Hronokont.HronoID" &
                                 " AND Hrono.PersonalID = Personal.PersonalID" &
                                 " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
160:                    ComSQL2.CommandText = strSQL
170:                    ReadSQL2 = ComSQL2.ExecuteReader
180:                    While ReadSQL2.Read
190:                        p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
191:                        p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
192:                        If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                                ' This block handles Parskveids 1 and tags its rows "A". Each line
                                ' of the document goes into exactly one of p3 and p4. A line whose
                                ' DKonts is not one of this group's accounts adds to the amount
                                ' (p3). A line on a group account adds to the VAT (p4). Example:
                                ' lines of 100 and 21, with only the 21 on a group account, give
                                ' Summa 100 and PVN 21.
                                p3 += CDec(ReadSQL2("SummaLVL"))
                            End If
193:                        If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                                ' This test is the exact opposite of the one above, so no line is
                                ' counted twice or left out.
                                p4 += CDec(ReadSQL2("SummaLVL"))
                            End If
194:                        p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
195:                        p8 = ReadSQL2("Datums")
196:                        pid = ReadSQL2("Hrono.PersonalID")
197:                        p6 = 1
198:                        If CStr(ReadSQL2("DocName")).ToLower.Contains("čeks") Or CStr(ReadSQL2("DocName")).ToLower.Contains("kvīts") Then
199:                            p6 = 2
200:
                        End If
205:
                    End While
206:                    ReadSQL2.Close()
230:                    IGridPVN1I.Rows.Add()
231:                    IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
240:                    IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
250:                    IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
260:                    IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
270:                    IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
290:                    IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
310:                    IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
320:                    IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "A"
321:                    IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = p6
322:                    p1 = ""
                        ' pid goes back to -1 for the case where the next document's line query
                        ' returns nothing, for example when no Personal row matches
                        ' Hrono.PersonalID. That document's row then gets a PersonalID the merge
                        ' skips, instead of the previous partner's.
                        pid = -1
                        ' p3 and p4 are running totals. Without this reset the next document's row
                        ' would include this document's amounts.
                        p2 = ""
                        p3 = 0
                        p4 = 0
                        ' p7 is cleared for the same reason. A document with no joined lines would
                        ' otherwise show the previous document's reference in column "7".
                        p7 = ""
                        ' Nothing assigned to a DateTime gives its default value, midnight on 1
                        ' January of year 1, and not an empty cell. Every line sets p8 again, so
                        ' only a row for a document with no joined lines would show that default.
                        p8 = Nothing
323:
                End While
340:            ReadSQL.Close()
350:
            End If
360:        visi = True
370:        PartI.Clear()

400:        sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 2 AND Parskatkods = 101"
401:        ComSQL.CommandText = sMS
402:        ReadSQL = ComSQL.ExecuteReader
403:        If Not ReadSQL.HasRows Then
405:            visi = False
406:
            Else
407:            While ReadSQL.Read
408:                If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
409:
                End While
410:
            End If
411:        ReadSQL.Close()
412:        If visi Then
413:            strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
420:            ComSQL.CommandText = strSQL
430:            ReadSQL = ComSQL.ExecuteReader
440:            While ReadSQL.Read
450:                strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                             " WHERE Hrono.HronoID = Hronokont.HronoID" &
                             " AND Hrono.PersonalID = Personal.PersonalID" &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
460:                ComSQL2.CommandText = strSQL
470:                ReadSQL2 = ComSQL2.ExecuteReader
480:                While ReadSQL2.Read
490:                    p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
491:                    p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
492:                    If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 2 and tags its rows R1. Column "6" is
                            ' always 1 here.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
493:                    If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' Example for an R1 document: a line of 500 on an account outside the
                            ' Parskveids 2 list and a line of 105 on an account in it give Summa
                            ' 500 and PVN 105. The split is decided line by line, so the order in
                            ' which the lines arrive does not change the totals.
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
494:                    p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
495:                    p8 = ReadSQL2("Datums")
496:                    pid = ReadSQL2("Hrono.PersonalID")
497:
                End While
498:                ReadSQL2.Close()
530:                IGridPVN1I.Rows.Add()
531:                IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
540:                IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
550:                IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
560:                IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
570:                IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
590:                IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
610:                IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
620:                IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R1"
621:                IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1
622:                p1 = ""
                    ' These resets also carry across groups. The next group's first document
                    ' starts from exactly these values, because nothing else clears p1 to p8
                    ' between groups.
                    pid = -1
                    p2 = ""
                    ' A document whose lines post to accounts of two groups is listed in both,
                    ' since each group's document query selects it by that group's own account
                    ' list. Each listing recomputes p3 and p4 from zero against that group's
                    ' accounts. So a line counted as PVN in one group's row may land in Summa in
                    ' the other's.
                    p3 = 0
                    p4 = 0
                    p7 = ""
                    ' From here on p8 restarts at the DateTime default, not Date.Now. Only the
                    ' first document written by the run can receive Date.Now, and only if it has
                    ' no joined lines.
                    p8 = Nothing
623:
            End While
640:            ReadSQL.Close()
650:
        End If
660:        visi = True
670:        PartI.Clear()

1400:       sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 3 AND Parskatkods = 101"
1401:       ComSQL.CommandText = sMS
1402:       ReadSQL = ComSQL.ExecuteReader
1403:       If Not ReadSQL.HasRows Then
1405:           visi = False
1406:
            Else
1407:           While ReadSQL.Read
1408:               If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
1409:
                End While
1410:
            End If
1411:       ReadSQL.Close()
1412:       If visi Then
1413:           strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1420:           ComSQL.CommandText = strSQL
1430:           ReadSQL = ComSQL.ExecuteReader
1440:           While ReadSQL.Read
1450:               strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                             " WHERE Hrono.HronoID = Hronokont.HronoID" &
                             " AND Hrono.PersonalID = Personal.PersonalID" &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
1460:               ComSQL2.CommandText = strSQL
1470:               ReadSQL2 = ComSQL2.ExecuteReader
1480:               While ReadSQL2.Read
1490:                   p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
1491:                   p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
1492:                   If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 3 and tags its rows R2.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
1493:                   If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' DKonts is compared as text, the line's CStr value against the CStr
                            ' values stored in PartI. A line counts as PVN only if both tables
                            ' render the account code the same way. The IN test in the document
                            ' query compares the database values directly.
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
1494:                   p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
1495:                   p8 = ReadSQL2("Datums")
1496:                   pid = ReadSQL2("Hrono.PersonalID")
1497:
                End While
1498:               ReadSQL2.Close()
1530:               IGridPVN1I.Rows.Add()
1531:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
1540:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
1550:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
1560:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
1570:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
1590:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
1610:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
1620:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R2"
1621:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1
1622:               p1 = ""
                    ' The merge leaves out any negative PersonalID and removes only rows at -2. A
                    ' row left at -1 is therefore neither merged nor dropped by the merge. An A
                    ' row at -1 can still be collapsed into T, while an R2 row like this one stays
                    ' as it is.
                    pid = -1
                    p2 = ""
                    p3 = 0
                    ' A document is listed only when at least one of its lines posts to this
                    ' group's accounts. So the next document's p4 picks up at least that line,
                    ' unless the Personal join drops every line of the document.
                    p4 = 0
                    p7 = ""
                    p8 = Nothing
1623:
            End While
1640:           ReadSQL.Close()
1650:
        End If
1660:       visi = True
1670:       PartI.Clear()

1700:       sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 4 AND Parskatkods = 101"
1701:       ComSQL.CommandText = sMS
1702:       ReadSQL = ComSQL.ExecuteReader
1703:       If Not ReadSQL.HasRows Then
1705:           visi = False
1706:
            Else
1707:           While ReadSQL.Read
1708:               If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
1709:
                End While
1710:
            End If
1711:       ReadSQL.Close()
1712:       If visi Then
1713:           strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1720:           ComSQL.CommandText = strSQL
1730:           ReadSQL = ComSQL.ExecuteReader
1740:           While ReadSQL.Read
1750:               strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                             " WHERE Hrono.HronoID = Hronokont.HronoID" &
                             " AND Hrono.PersonalID = Personal.PersonalID" &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
1760:               ComSQL2.CommandText = strSQL
1770:               ReadSQL2 = ComSQL2.ExecuteReader
1780:               While ReadSQL2.Read
1790:                   p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
1791:                   p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
1792:                   If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 4 and tags its rows R3.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
1793:                   If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' Amounts are added with their sign, so a negative SummaLVL lowers the
                            ' total. Example: lines of 300 and -50 outside the group accounts and
                            ' 52.50 on one of them give Summa 250 and PVN 52.50.
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
1794:                   p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
1795:                   p8 = ReadSQL2("Datums")
1796:                   pid = ReadSQL2("Hrono.PersonalID")
1797:
                End While
1798:               ReadSQL2.Close()
1830:               IGridPVN1I.Rows.Add()
1931:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
1840:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
1850:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
1860:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
1870:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
1890:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
1910:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
1920:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R3"
1921:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1
1922:               p1 = ""
                    ' Each row is appended as soon as its document is read. The grid therefore
                    ' holds the groups one after another in the order the blocks run, each group
                    ' in date order. Nothing in this method re-sorts them, and V and T rows are
                    ' appended after all of them.
                    pid = -1
                    p2 = ""
                    p3 = 0
                    p4 = 0
                    ' p7 is rebuilt from Rezerve1 and Docnr on every line, so the value written to
                    ' the row is the one from the last line the line query returned.
                    p7 = ""
                    p8 = Nothing
1923:
            End While
1940:           ReadSQL.Close()
1950:
        End If
1960:       visi = True
1970:       PartI.Clear()

1980:       sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 6 AND Parskatkods = 101"
1981:       ComSQL.CommandText = sMS
1982:       ReadSQL = ComSQL.ExecuteReader
1983:       If Not ReadSQL.HasRows Then
1985:           visi = False
1986:
            Else
1987:           While ReadSQL.Read
1988:               If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
1989:
                End While
1990:
            End If
1991:       ReadSQL.Close()
1992:       If visi Then
1993:           strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1995:           ComSQL.CommandText = strSQL
1996:           ReadSQL = ComSQL.ExecuteReader
1997:           While ReadSQL.Read
1998:               strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                             " WHERE Hrono.HronoID = Hronokont.HronoID" &
                             " AND Hrono.PersonalID = Personal.PersonalID" &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
2000:               ComSQL2.CommandText = strSQL
2001:               ReadSQL2 = ComSQL2.ExecuteReader
2002:               While ReadSQL2.Read
2003:                   p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
2004:                   p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
2005:                   If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 6 and tags its rows R4. Parskveids 5
                            ' is read last, as K.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
2006:                   If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' The line query has no Kontets condition and no date filter of its
                            ' own. Every Hronokont line joined to this HronoID is split into p3 or
                            ' p4.
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
2007:                   p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
2008:                   p8 = ReadSQL2("Datums")
2009:                   pid = ReadSQL2("Hrono.PersonalID")
2010:
                End While
2011:               ReadSQL2.Close()
2012:               IGridPVN1I.Rows.Add()
2013:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
2014:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
2015:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
2016:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
2017:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
2018:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
2019:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
2020:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R4"
2021:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1
2022:               p1 = ""
                    ' p6 is not among the values reset. Only the A block writes p6 to the grid,
                    ' and there each line sets it again, so this group and the others that follow
                    ' are not affected by whatever value it holds.
                    pid = -1
                    p2 = ""
                    ' If every line of a document posts to this group's accounts, p3 stays at 0.
                    ' The row then shows Summa 0 with the whole total in PVN.
                    p3 = 0
                    p4 = 0
                    p7 = ""
                    p8 = Nothing
2023:
            End While
2024:           ReadSQL.Close()
2025:
        End If
2026:       visi = True
2027:       PartI.Clear()

2028:       sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 7 AND Parskatkods = 101"
2029:       ComSQL.CommandText = sMS
2030:       ReadSQL = ComSQL.ExecuteReader
2031:       If Not ReadSQL.HasRows Then
2032:           visi = False
2033:
            Else
2034:           While ReadSQL.Read
2035:               If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
2036:
                End While
2037:
            End If
2038:       ReadSQL.Close()
2039:       If visi Then
2040:           strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2041:           ComSQL.CommandText = strSQL
2042:           ReadSQL = ComSQL.ExecuteReader
2043:           While ReadSQL.Read
2044:               strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                             " WHERE Hrono.HronoID = Hronokont.HronoID" &
                             " AND Hrono.PersonalID = Personal.PersonalID" &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
2045:               ComSQL2.CommandText = strSQL
2046:               ReadSQL2 = ComSQL2.ExecuteReader
2047:               While ReadSQL2.Read
2048:                   p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
2049:                   p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
2050:                   If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 7 and tags its rows R5.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
2051:                   If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' Example for an R5 document with lines of 1000 and 210, where only
                            ' the 210 is on an account of the Parskveids 7 list: the row gets
                            ' Summa 1000 and PVN 210. If both lines were on listed accounts, the
                            ' row would get Summa 0 and PVN 1210.
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
2052:                   p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
2053:                   p8 = ReadSQL2("Datums")
2054:                   pid = ReadSQL2("Hrono.PersonalID")
2055:
                End While
2056:               ReadSQL2.Close()
2057:               IGridPVN1I.Rows.Add()
2058:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
2059:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
2060:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
2061:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
2062:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
2063:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
2064:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
2065:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R5"
2066:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1
2067:               p1 = ""
                    ' R5 is in both exclusion lists, so its rows are never merged or collapsed.
                    ' For them pid only fills the PersonalID column.
                    pid = -1
                    p2 = ""
                    p3 = 0
                    p4 = 0
                    p7 = ""
                    p8 = Nothing
2068:
            End While
2069:           ReadSQL.Close()
2070:
        End If
2071:       visi = True
2072:       PartI.Clear()

2075:       sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 8 AND Parskatkods = 101"
2076:       ComSQL.CommandText = sMS
2077:       ReadSQL = ComSQL.ExecuteReader
2078:       If Not ReadSQL.HasRows Then
2079:           visi = False
2080:
            Else
2081:           While ReadSQL.Read
2082:               If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
2083:
                End While
2084:
            End If
2085:       ReadSQL.Close()
2086:       If visi Then
2087:           strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2088:           ComSQL.CommandText = strSQL
2089:           ReadSQL = ComSQL.ExecuteReader
2090:           While ReadSQL.Read
2091:               strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                             " WHERE Hrono.HronoID = Hronokont.HronoID" &
                             " AND Hrono.PersonalID = Personal.PersonalID" &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
2092:               ComSQL2.CommandText = strSQL
2093:               ReadSQL2 = ComSQL2.ExecuteReader
2094:               While ReadSQL2.Read
2095:                   p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
2096:                   p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
2097:                   If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 8 and tags its rows R6.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
2098:                   If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' CDec converts the field as stored. A null SummaLVL cannot be
                            ' converted, so the error ends the whole run through the handler, and
                            ' the groups after this one are never read.
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
2099:                   p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
2100:                   p8 = ReadSQL2("Datums")
2101:                   pid = ReadSQL2("Hrono.PersonalID")
2102:
                End While
2103:               ReadSQL2.Close()
2104:               IGridPVN1I.Rows.Add()
2105:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
2106:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
2107:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
2108:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
2109:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
2110:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
2111:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
2112:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R6"
2113:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1
2114:               p1 = ""
                    pid = -1
                    p2 = ""
                    p3 = 0
                    p4 = 0
                    p7 = ""
                    p8 = Nothing
2115:
            End While
2116:           ReadSQL.Close()
2117:
        End If
2118:       visi = True
2119:       PartI.Clear()

2120:       sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 9 AND Parskatkods = 101"
2121:       ComSQL.CommandText = sMS
2122:       ReadSQL = ComSQL.ExecuteReader
2123:       If Not ReadSQL.HasRows Then
2124:           visi = False
2125:
            Else
2126:           While ReadSQL.Read
2127:               If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
2128:
                End While
2129:
            End If
2130:       ReadSQL.Close()
2131:       If visi Then
2132:           strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2133:           ComSQL.CommandText = strSQL
2134:           ReadSQL = ComSQL.ExecuteReader
2135:           While ReadSQL.Read
2136:               strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                             " WHERE Hrono.HronoID = Hronokont.HronoID" &
                             " AND Hrono.PersonalID = Personal.PersonalID" &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
2137:               ComSQL2.CommandText = strSQL
2138:               ReadSQL2 = ComSQL2.ExecuteReader
2139:               While ReadSQL2.Read
2140:                   p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
2141:                   p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
2142:                   If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 9 and tags its rows R7.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
2143:                   If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' PartI decides only which column a line adds to, not whether the line
                            ' counts. A document with two lines on the same account adds both
                            ' lines.
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
2144:                   p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
2145:                   p8 = ReadSQL2("Datums")
2146:                   pid = ReadSQL2("Hrono.PersonalID")
2147:
                End While
2148:               ReadSQL2.Close()
2149:               IGridPVN1I.Rows.Add()
2150:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
2151:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
2152:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
2153:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
2154:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
2155:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
2156:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
2157:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R7"
2158:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1
2159:               p1 = ""
                    ' A row left at -1 still appears as a normal R7 row, with an empty name and
                    ' VAT number and zero amounts. No step checks for documents that have no
                    ' joined lines.
                    pid = -1
                    p2 = ""
                    p3 = 0
                    p4 = 0
                    p7 = ""
                    p8 = Nothing
2160:
            End While
2161:           ReadSQL.Close()
2162:
        End If
2163:       visi = True
2164:       PartI.Clear()

2165:       sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 10 AND Parskatkods = 101"
2166:       ComSQL.CommandText = sMS
2167:       ReadSQL = ComSQL.ExecuteReader
2168:       If Not ReadSQL.HasRows Then
2169:           visi = False
2170:
            Else
2171:           While ReadSQL.Read
2172:               If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
2173:
                End While
2174:
            End If
2175:       ReadSQL.Close()
2176:       If visi Then
2177:           strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2178:           ComSQL.CommandText = strSQL
2179:           ReadSQL = ComSQL.ExecuteReader
2180:           While ReadSQL.Read
2181:               strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                             " WHERE Hrono.HronoID = Hronokont.HronoID" &
                             " AND Hrono.PersonalID = Personal.PersonalID" &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
2182:               ComSQL2.CommandText = strSQL
2183:               ReadSQL2 = ComSQL2.ExecuteReader
2184:               While ReadSQL2.Read
2185:                   p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
2186:                   p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
2187:                   If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 10 and tags its rows R8.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
2188:                   If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' Membership is decided by account alone. An account listed under two
                            ' Parskveids values makes its lines PVN in the rows of both groups.
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
2189:                   p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
2190:                   p8 = ReadSQL2("Datums")
2191:                   pid = ReadSQL2("Hrono.PersonalID")
2192:
                End While
2193:               ReadSQL2.Close()
2194:               IGridPVN1I.Rows.Add()
2195:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
2196:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
2197:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
2198:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
2199:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
2200:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
2201:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
2202:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R8"
2203:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1
2204:               p1 = ""
                    pid = -1
                    p2 = ""
                    p3 = 0
                    p4 = 0
                    p7 = ""
                    p8 = Nothing
2205:
            End While
2206:           ReadSQL.Close()
2207:
        End If
2208:       visi = True
2209:       PartI.Clear()

2210:       sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 11 AND Parskatkods = 101"
2211:       ComSQL.CommandText = sMS
2212:       ReadSQL = ComSQL.ExecuteReader
2213:       If Not ReadSQL.HasRows Then
2214:           visi = False
2215:
            Else
2216:           While ReadSQL.Read
2217:               If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
2218:
                End While
2219:
            End If
2220:       ReadSQL.Close()
2221:       If visi Then
2222:           strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2223:           ComSQL.CommandText = strSQL
2224:           ReadSQL = ComSQL.ExecuteReader
2225:           While ReadSQL.Read
2226:               strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                             " WHERE Hrono.HronoID = Hronokont.HronoID" &
                             " AND Hrono.PersonalID = Personal.PersonalID" &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
2227:               ComSQL2.CommandText = strSQL
2228:               ReadSQL2 = ComSQL2.ExecuteReader
2229:               While ReadSQL2.Read
2230:                   p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
2231:                   p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
2232:                   If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 11 and tags its rows R9.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
2233:                   If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' R9 is the last R group. The two groups still to come use Parskveids
                            ' 30 and 5, so the order of the blocks, not the Parskveids number,
                            ' sets where each group sits in the grid.
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
2234:                   p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
2235:                   p8 = ReadSQL2("Datums")
2236:                   pid = ReadSQL2("Hrono.PersonalID")
2237:
                End While
2238:               ReadSQL2.Close()
2239:               IGridPVN1I.Rows.Add()
2240:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
2241:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
2242:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
2243:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
2244:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
2245:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
2246:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
2247:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "R9"
2248:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 1
2249:               p1 = ""
                    pid = -1
                    ' R9 rows keep their PersonalID through the merge. R9 is in GrupasI, so the
                    ' merge neither sums nor marks these rows.
                    p2 = ""
                    p3 = 0
                    p4 = 0
                    p7 = ""
                    p8 = Nothing
2250:
            End While
2251:           ReadSQL.Close()
2252:
        End If
2253:       visi = True
2254:       PartI.Clear()

2273:       sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 30 AND Parskatkods = 101"
2274:       ComSQL.CommandText = sMS
2275:       ReadSQL = ComSQL.ExecuteReader
2276:       If Not ReadSQL.HasRows Then
2277:           visi = False
2278:
            Else
2279:           While ReadSQL.Read
2280:               If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
2281:
                End While
2282:
            End If
2283:       ReadSQL.Close()
2284:       If visi Then
2285:           strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2286:           ComSQL.CommandText = strSQL
2287:           ReadSQL = ComSQL.ExecuteReader
2288:           While ReadSQL.Read
2289:               strSQL = "SELECT * FROM Hrono, Hronokont, Personal" &
                             " WHERE Hrono.HronoID = Hronokont.HronoID" &
                             " AND Hrono.PersonalID = Personal.PersonalID" &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
2290:               ComSQL2.CommandText = strSQL
2291:               ReadSQL2 = ComSQL2.ExecuteReader
2292:               While ReadSQL2.Read
2293:                   p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
2294:                   p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
2295:                   If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 30 and tags its rows I. Column "6" is
                            ' 3 here.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
2296:                   If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
2297:                   p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
2298:                   p8 = ReadSQL2("Datums")
2299:                   pid = ReadSQL2("Hrono.PersonalID")
2300:
                End While
2301:               ReadSQL2.Close()
2302:               IGridPVN1I.Rows.Add()
2303:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
2304:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
2305:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
2306:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
2307:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
2308:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
2309:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
2310:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "I"
2311:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 3
2312:               p1 = ""
                    pid = -1
                    p2 = ""
                    p3 = 0
                    p4 = 0
                    p7 = ""
                    p8 = Nothing
2313:
            End While
2314:           ReadSQL.Close()
2315:
        End If
2316:       visi = True
2317:       PartI.Clear()

2380:       sMS = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " &
                  "WHERE Parskveids = 5 AND Parskatkods = 101"
2381:       ComSQL.CommandText = sMS
2382:       ReadSQL = ComSQL.ExecuteReader
2383:       If Not ReadSQL.HasRows Then
2384:           visi = False
2385:
            Else
2386:           While ReadSQL.Read
2387:               If Not PartI.ContainsKey(CStr(ReadSQL("Parskkonts"))) Then PartI.Add(CStr(ReadSQL("Parskkonts")), CStr(ReadSQL("Parskkonts")))
2388:
                End While
2389:
            End If
2390:       ReadSQL.Close()
2391:       If visi Then
2392:           strSQL = "SELECT Hrono.HronoID, Datums FROM Hrono " &
                         "INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID" &
                         " WHERE Kontets = 1 " & Konts & "AND DKonts IN (" & sMS & ") " &
                         "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
2393:           ComSQL.CommandText = strSQL
2394:           ReadSQL = ComSQL.ExecuteReader
2395:           While ReadSQL.Read
2396:               strSQL = "SELECT * FROM Hrono, Hronokont, Personal " &
                             " WHERE Hrono.HronoID = Hronokont.HronoID " &
                             " AND Hrono.PersonalID = Personal.PersonalID " &
                             " AND Hrono.HronoID = " & CInt(ReadSQL("HronoID"))
2397:               ComSQL2.CommandText = strSQL
2398:               ReadSQL2 = ComSQL2.ExecuteReader
2399:               While ReadSQL2.Read
2400:                   p1 = CStr(ReadSQL2("Name")) & " " & CStr(ReadSQL2("Vards"))
2401:                   p2 = If(IsDBNull(ReadSQL2("PvnNr")), "", CStr(ReadSQL2("PvnNr")))
2402:                   If Not PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            ' This block handles Parskveids 5 and tags its rows K. Column "6" is 3
                            ' here. These rows come after all others in the grid.
                            p3 += CDec(ReadSQL2("SummaLVL"))
                        End If
2403:                   If PartI.ContainsValue(CStr(ReadSQL2("DKonts"))) Then
                            p4 += CDec(ReadSQL2("SummaLVL"))
                        End If
2404:                   p7 = CStr(ReadSQL2("Hrono.Rezerve1")) & " " & CStr(ReadSQL2("Docnr"))
2405:                   p8 = ReadSQL2("Datums")
2406:                   pid = ReadSQL2("Hrono.PersonalID")
2407:
                End While
2408:               ReadSQL2.Close()
2410:               IGridPVN1I.Rows.Add()
2420:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = pid
2430:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = p1
2440:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
2450:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = p3
2460:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = p4
2470:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "7").Value = p7
2480:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "8").Value = p8
2490:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "K"
2491:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "6").Value = 3
2492:               p1 = ""
                    ' From here on the grid is the only input. The merge takes the partner, the
                    ' name and the totals from cells and reuses p2 only to carry column "2" of a
                    ' starting row. A V row fills PersonalID, "1", "2", Summa, PVN and DarVeids
                    ' and leaves the "6", "7" and "8" cells unset.
                    pid = -1
                    p2 = ""
                    p3 = 0
                    p4 = 0
                    p7 = ""
                    p8 = Nothing
2493:
            End While
2494:           ReadSQL.Close()
2495:
        End If
2496:       visi = True
2497:       PartI.Clear()
2498:
            End Using
2505:
        End Using

        ' This is the running total for the merge and the collapse below. Its value is replaced
        ' for each partner merge and once more before the collapse.
        Dim sum As Decimal

2800:   If IsNumeric(Text1.Text) Then
2810:       summa = Text1.Text
2820:
        Else
2830:       summa = Val(Text1.Text)
2840:       Text1.Text = Val(Text1.Text)
2850:
        End If
2851:

2860:   If CheckBox1.CheckState = CheckState.Checked Then
2880:       If IGridPVN1I.Rows.Count > 0 Then
2890:           For i As Integer = 0 To IGridPVN1I.Rows.Count - 1
2900:               If GrupasI.Contains(CStr(IGridPVN1I.Cells(i, "DarVeids").Value)) Then
2907:
                    Else
                        ' A negative PersonalID marks a row that an earlier merge has already
                        ' consumed (-2). Such a row never starts a new merge.
                        If CInt(IGridPVN1I.Cells(i, "PersonalID").Value) < 0 Then
2908:
                        Else
2910:                       sum = 0
                            ' The merge starts again for each row, so only rows at this index or
                            ' later count for this partner. The upper bound of the For loops is
                            ' read once, so V rows appended during the loop are never visited.
                            ' Example: with a threshold of 150, rows of 60 and 100 for one partner
                            ' are marked -2 and replaced by one V row of 160. Rows of 60 and 70
                            ' add up to 130 and stay unchanged.
                            pvnsumma = 0
2920:                       n = IGridPVN1I.Cells(i, "PersonalID").Value
2940:                       sPvn = IGridPVN1I.Cells(i, "1").Value
2950:                       p2 = IGridPVN1I.Cells(i, "2").Value
2960:                       For y As Integer = i To IGridPVN1I.Rows.Count - 1
2970:                           If GrupasI.Contains(CStr(IGridPVN1I.Cells(y, "DarVeids").Value)) Then
2977:
                                Else
                                    ' A row at or above the threshold is reported on its own and
                                    ' never goes into a V row, even if it belongs to a partner
                                    ' being merged.
                                    If CDec(IGridPVN1I.Cells(y, "Summa").Value) >= CDec(Text1.Text) Then
2978:
                                    Else
                                        ' n is never negative, because a starting row with a
                                        ' negative PersonalID is skipped before n is read. A row
                                        ' at -1 or -2 therefore could not match n anyway, and this
                                        ' test keeps such rows out of the sum explicitly.
                                        If CInt(IGridPVN1I.Cells(y, "PersonalID").Value) < 0 Then
2979:
                                        Else
2980:                                       If n = CInt(IGridPVN1I.Cells(y, "PersonalID").Value) Then
2990:                                           sum = sum + CDec(IGridPVN1I.Cells(y, "Summa").Value)
                                                ' Only rows below the threshold add to the partner's
                                                ' total. Row i itself adds only if it is below the
                                                ' threshold too.
                                                pvnsumma = pvnsumma + CDec(IGridPVN1I.Cells(y, "PVN").Value)
3000:
                                            End If
3010:
                                        End If
                                    End If
                                End If
3020:
                            Next
3030:                       If sum >= CDec(Text1.Text) Then
3031:                           For y As Integer = i To IGridPVN1I.Rows.Count - 1
3032:                               If GrupasI.Contains(CStr(IGridPVN1I.Cells(y, "DarVeids").Value)) Then
3039:
                                    Else
                                        ' This second pass must repeat exactly the tests of the
                                        ' summing pass. Otherwise the rows marked -2 and the total
                                        ' written to the V row would not match.
                                        If CDec(IGridPVN1I.Cells(y, "Summa").Value) >= CDec(Text1.Text) Then
3040:
                                        Else
                                            ' Rows already marked -2 are left as they are, the
                                            ' same as in the summing pass.
                                            If CInt(IGridPVN1I.Cells(y, "PersonalID").Value) < 0 Then
3041:
                                            Else
3042:                                           If n = CInt(IGridPVN1I.Cells(y, "PersonalID").Value) Then
3043:                                               IGridPVN1I.Cells(y, "PersonalID").Value = -2
3044:
                                                End If
3045:
                                            End If
                                        End If
                                    End If
3046:
                                Next
3047:                           IGridPVN1I.Rows.Add()
3048:                           IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PersonalID").Value = n
3049:                           IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "1").Value = sPvn
3050:                           IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "2").Value = p2
3060:                           IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = sum
3070:                           IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = pvnsumma
3081:                           IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "V"
3100:
                            End If
3110:
                        End If
                    End If
3120:
                Next
3130:           For i As Integer = IGridPVN1I.Rows.Count - 1 To 0 Step -1
3140:               If CInt(IGridPVN1I.Cells(i, "PersonalID").Value) = -2 Then
3150:                   IGridPVN1I.Rows.RemoveAt(i)
3160:
                    End If
3170:
                Next
3400:
            End If
        End If

3860:   If Check1.CheckState = CheckState.Checked Then
3870:       sum = 0
            ' The collapse starts its own totals from zero and compares against summa, which holds
            ' the same number as Text1 after the normalisation above. Its removal loop runs from
            ' the last row down, so RemoveAt never shifts a row still to be checked. Example with
            ' a threshold of 150: A rows of 40 (PVN 8.40), 90 (PVN 18.90) and 200 end as the 200
            ' row plus one T row of 130 and 27.30. If the small rows total 0 in both columns, they
            ' are removed and no T row is added.
            pvnsumma = 0
3880:       If IGridPVN1I.Rows.Count > 0 Then
3890:           For i As Integer = 0 To IGridPVN1I.Rows.Count - 1
3900:               If CDec(IGridPVN1I.Cells(i, "Summa").Value) < summa Then
3901:                   If GrupasIsk.Contains(CStr(IGridPVN1I.Cells(i, "DarVeids").Value)) Then
3902:
                        Else
3910:                       sum = sum + CDec(IGridPVN1I.Cells(i, "Summa").Value)
3920:                       pvnsumma = pvnsumma + CDec(IGridPVN1I.Cells(i, "PVN").Value)
3921:
                        End If
3930:
                    End If
3940:
                Next
3950:           For i As Integer = IGridPVN1I.Rows.Count - 1 To 0 Step -1
3960:               If CDec(IGridPVN1I.Cells(i, "Summa").Value) < summa Then
3961:                   If GrupasIsk.Contains(CStr(IGridPVN1I.Cells(i, "DarVeids").Value)) Then
3962:
                        Else
3970:                       IGridPVN1I.Rows.RemoveAt(i)
3980:
                        End If
3981:
                    End If
3990:
                Next
4000:           If sum <> 0 Or pvnsumma <> 0 Then
4010:               IGridPVN1I.Rows.Add()
4020:
4030:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "Summa").Value = sum
4040:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "PVN").Value = pvnsumma
4041:               IGridPVN1I.Cells(IGridPVN1I.Rows.Count - 1, "DarVeids").Value = "T"
4050:
                End If
4060:
            End If
4070:
        End If

4080:   IGridPVN1I.Cols("1").AutoWidth()
4090:   IGridPVN1I.Cols("2").AutoWidth()
4110:   IGridPVN1I.Cols("Summa").AutoWidth()
4120:   IGridPVN1I.Cols("PVN").AutoWidth()
4130:   IGridPVN1I.Cols("7").AutoWidth()
4140:   IGridPVN1I.Cols("8").AutoWidth()
4150:   IGridPVN1I.Rows.AutoHeight()
4160:
4170:   Cursor = Cursors.Default
9560:   Exit Sub

' Every runtime error in the method jumps here, including a null field met by CStr. Rows already added
' stay in the grid. Erl() reports the last numeric label passed, so new statements need labels of
' their own or error reports point at the wrong step.
ErrorHandler:
9580:   Cursor = Cursors.Default
9590:   Call ErrorSystem.Kluda("frmpvn08", "AprekinatPVN1I", CStr(Erl()), Err.Number, Err.Source, Err.Description)
        ' An error can leave either reader open, for example when a conversion fails while a
        ' document's lines are being read. The checks cover a reader that was never opened (still
        ' Nothing) and one the normal path already closed. The inner reader is closed before the
        ' outer one, the reverse of the order in which they were opened.
        If ReadSQL2 IsNot Nothing AndAlso Not ReadSQL2.IsClosed Then ReadSQL2.Close()
        ' At the moment of the error ReadSQL may hold either an account list or a document list,
        ' and either is closed the same way. After this the method returns normally to its caller
        ' with the cursor already restored.
        If ReadSQL IsNot Nothing AndAlso Not ReadSQL.IsClosed Then ReadSQL.Close()

    End Sub

End Class
