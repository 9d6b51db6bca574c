' Builds the rows of a VAT report part from bookkeeping entries, using account lists stored under
' report code 105. The Parskveids 100 list names accounts whose lines are ignored. Each other list
' picks the entries of one group and decides which of their lines count as amount and which as
' tax. The period comes from ComboBox2 (a month, a quarter or a half-year) and the year from
' ComboBox1, and TextBox4 gives the threshold used by the merge steps. The five groups run one
' after another and share the same two commands, readers, account Hashtable and per-entry
' variables, so each group closes its reader and resets KontsList and exist before the next group
' starts. After all groups, the check boxes choose which merge steps run, in the fixed order
' CheckBox4, CheckBox3, CheckBox5, and each step leaves the combined rows of the earlier steps
' alone.
Imports System.Data.OleDb
Partial Friend Class VatReportForm
    Inherits Form

    ''' <summary>
    ''' Fills PersonalIncomeGrid with one row per booked entry for each account group of report 105.
    ''' Parskveids 1, 4, 5, 6 and 3 give column "3" codes 41, 42, 44, 48.2 and 41.1, and every such
    ''' row gets "6" = "1". The optional steps then add combined rows marked "V" (per partner), "T"
    ''' (below threshold) and "X" (above 1430 with no PvnNr). Any runtime error jumps to
    ''' ErrorHandler and leaves the grid with whatever rows were already added. A Parskkonts
    ''' listed twice within one group is taken once.
    ''' </summary>
    Private Sub AprekinatPVN1III()
10:     On Error GoTo ErrorHandler
20:
21:     Dim m As String
        ' Holds the entry query for the current group. It selects distinct Hrono entries (grouped
        ' by HronoID and Datums, ordered by Datums) with Kontets = 1, within period n, that have
        ' at least one line whose KKonts is returned by the group's account query m, which is
        ' embedded as a subquery. Because of that subquery, the IN test matches the same accounts
        ' that were read into KontsList. The variable is then overwritten with the detail query
        ' for each entry.
        Dim f As String
        ' Period clause built once from ComboBox2 and ComboBox1 and shared by all five groups. It
        ' begins with " AND " so it can follow "WHERE Kontets = 1" directly. It stays empty only
        ' on the Case Else path, which exits before any query uses it.
        Dim n As String = ""
22:
23:
24:
25:     Dim sumpvn As Decimal
        ' Row indexes for the merge steps. A VB For loop fixes its upper bound when it starts, so
        ' rows appended inside the qw loop of the CheckBox4 step lie beyond that loop's range.
        ' Each inner i loop reads Rows.Count afresh, so it does see those rows, but it skips them
        ' by their V mark.
        Dim qw As Integer, i As Integer
        ' sumsumma and sumpvn total the Summa and PVN cells of the rows being merged, and ff is
        ' the threshold from TextBox4. Example: TextBox4 "150x" is not numeric, so the earlier Val
        ' step rewrites it as "150", and ff becomes 150.
        Dim sumsumma As Decimal, ff As Decimal
        ' Set to False when a group's account query returns no rows, which skips that group's
        ' entry query and adds no rows for it. It is set back to True after each group so the next
        ' group starts out enabled.
        Dim exist As Boolean = True
26:     Dim debet As String = ""
        ' Gets the partner's Name and Vards joined by a space. A null in either of them, or in
        ' Rezerve1 or Docnr, fails the string conversion and ends the run in ErrorHandler. A null
        ' PvnNr gives "".
        Dim konts As String = ""
        ' Amount total of one entry. It adds SummaLVL from each line whose KKonts is not in the
        ' group's list and whose Hronokont.Tips is not 4, and a line with DKonts or KKonts in the
        ' exception list adds nothing at all. Example: lines of 100 (other account, Tips 1), 21
        ' (group account) and 5 (exception account) give dsumma 100 and pvn 21.
        Dim dsumma As Decimal = 0
        ' Tax total of one entry. Lines whose KKonts is in the group's list add their SummaLVL
        ' here instead of to dsumma, so each line counts toward at most one of the two totals.
        Dim pvn As Decimal = 0
        ' Rezerve1 and Docnr joined by a space. Like docdat and pid, it is overwritten by every
        ' detail line, so the grid row shows the values of the last line read for the entry.
        Dim papild As String = ""
        ' Starts at the current time, but after each row it is reset to Nothing, which for a
        ' DateTime is DateTime.MinValue. A row whose detail query returns no lines therefore gets
        ' one of these two values in column "8".
        Dim docdat As DateTime = DateTime.Now
        ' Starts at -1 and, unlike the other per-entry values, is never cleared between entries.
        ' An entry whose detail query returns no lines is therefore written with the previous
        ' entry's PersonalID. The CheckBox4 merge skips rows with a negative ID.
        Dim pid As Integer = -1
27:     Dim KontsList As New Hashtable
28:     Dim ExceptKontsList As New Hashtable
30:     Dim MyCommandSelect As New OleDbCommand("", DBcnn)
40:     Dim MyReaderSelect As OleDbDataReader
41:     Dim MyCommandSelect2 As New OleDbCommand("", DBcnn)
        ' Set to Nothing so the IsNot Nothing check in ErrorHandler works when the failure happens
        ' before the first detail query has opened this reader.
        Dim MyReaderSelect2 As OleDbDataReader = Nothing
42:
50:     Cursor = Cursors.WaitCursor
51:     PersonalIncomeGrid.Rows.Clear()
52:     Label3.Text = ""
53:     If IsNumeric(TextBox4.Text) = False Then TextBox4.Text = Val(TextBox4.Text).ToString("0.##")
55:     m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 100 AND Parskatkods = 105"
56:     MyCommandSelect.CommandText = m
57:     MyReaderSelect = MyCommandSelect.ExecuteReader
61:     Do While MyReaderSelect.Read
62:         If Not ExceptKontsList.ContainsKey(CStr(MyReaderSelect.Item("Parskkonts"))) Then ExceptKontsList.Add(CStr(MyReaderSelect.Item("Parskkonts")), CStr(MyReaderSelect.Item("Parskkonts")))
63:     Loop
65:     MyReaderSelect.Close()
70:     Select Case ComboBox2.SelectedIndex
            ' Indexes 0 to 11 are the months of the year in ComboBox1. The upper day comes from
            ' DateSerial(year, month + 1, 0): day 0 rolls back to the last day of the month
            ' before. For index 1 (February) that gives 29 in a leap year and 28 otherwise. The
            ' month comes first in each # date literal.
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                'mēneši
72:             n = " AND Datums >= #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/01/"
73:             n = n & Val(ComboBox1.Text) & " 00:00:00 AM# "
74:             n = n & " AND Datums < #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/" & DateSerial(Val(ComboBox1.Text), ComboBox2.SelectedIndex + 1 + 1, 0).Day.ToString("00") & "/"
75:             n = n & Val(ComboBox1.Text) & " 23:59:59 PM# "
76:         Case 12
                '1.cet
77:             n = " AND Datums >= #01/01/" & Val(ComboBox1.Text) & " 00:00:00 AM# "
78:             n = n & " AND Datums < #03/31/" & Val(ComboBox1.Text) & " 23:59:59 PM# "
79:         Case 13
                '2.cet
80:             n = " AND Datums >= #04/01/" & Val(ComboBox1.Text) & " 00:00:00 AM# "
81:             n = n & " AND Datums < #06/30/" & Val(ComboBox1.Text) & " 23:59:59 PM# "
82:         Case 14
                '3.cet
83:             n = " AND Datums >= #07/01/" & Val(ComboBox1.Text) & " 00:00:00 AM# "
84:             n = n & " AND Datums < #09/30/" & Val(ComboBox1.Text) & " 23:59:59 PM# "
85:         Case 15
                '4.cet
86:             n = " AND Datums >= #10/01/" & Val(ComboBox1.Text) & " 00:00:00 AM# "
87:             n = n & " AND Datums < #12/31/" & Val(ComboBox1.Text) & " 23:59:59 PM# "
88:         Case 16
                'p.gads
89:             n = " AND Datums >= #01/01/" & Val(ComboBox1.Text) & " 00:00:00 AM# "
90:             n = n & " AND Datums < #06/30/" & Val(ComboBox1.Text) & " 23:59:59 PM# "
91:         Case 17
                'otrais gads
92:             n = " AND Datums >= #07/01/" & Val(ComboBox1.Text) & " 00:00:00 AM# "
93:             n = n & " AND Datums < #12/31/" & Val(ComboBox1.Text) & " 23:59:59 PM# "
94:         Case Else
95:             MessageBox.Show("Kļūda case izvēlē, selectindex vērtība: " & ComboBox2.SelectedIndex)
                ' Any other index, such as -1 when nothing is selected, ends the run here after
                ' the message, and the grid, already cleared, stays empty. The commands are
                ' disposed and the cursor restored here because the disposals and the cursor reset
                ' near the end are never reached on this path.
                MyCommandSelect.Dispose()
                MyCommandSelect2.Dispose()
                Cursor = Cursors.Default
                ' Exit Sub bypasses ErrorHandler, so a bad selection is never passed to
                ' ErrorSystem.Kluda.
                Exit Sub
96:     End Select
        'atskaitāmie darījumi
100:    m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 1 AND Parskatkods = 105"
101:    MyCommandSelect.CommandText = m
102:    MyReaderSelect = MyCommandSelect.ExecuteReader
103:    If MyReaderSelect.HasRows = False Then
            'nav parskatā nevienu konta numuru
105:        exist = False
106:    Else
107:        Do While MyReaderSelect.Read
                'iekļauj konta numuru sarakstā
108:            If Not KontsList.ContainsKey(CStr(MyReaderSelect.Item("Parskkonts"))) Then KontsList.Add(CStr(MyReaderSelect.Item("Parskkonts")), CStr(MyReaderSelect.Item("Parskkonts")))
109:        Loop
110:    End If
111:    MyReaderSelect.Close()
112:    If exist Then
113:        f = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & "WHERE Kontets = 1 " & n & "AND KKonts IN (" & m & ") " & "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
120:        MyCommandSelect.CommandText = f
130:        MyReaderSelect = MyCommandSelect.ExecuteReader
140:        Do While MyReaderSelect.Read
150:            f = "SELECT * FROM Hrono, Hronokont, Personal " & " WHERE Hrono.HronoID = Hronokont.HronoID " & " AND Hrono.PersonalID = Personal.PersonalID " & " AND Hrono.HronoID = " & CInt(MyReaderSelect.Item("HronoID"))
160:            MyCommandSelect2.CommandText = f
170:            MyReaderSelect2 = MyCommandSelect2.ExecuteReader
180:            Do While MyReaderSelect2.Read
181:                konts = CStr(MyReaderSelect2.Item("Name")) & " " & CStr(MyReaderSelect2.Item("Vards"))
182:                debet = If(IsDBNull(MyReaderSelect2.Item("PvnNr")), "", CStr(MyReaderSelect2.Item("PvnNr")))
                    'summas, kuras jāsummē pirms ailē iekļaušanas
185:                If Not (ExceptKontsList.ContainsValue(CStr(MyReaderSelect2.Item("DKonts"))) Or ExceptKontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts")))) Then
186:                    If Not KontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts"))) And Not CInt(MyReaderSelect2.Item("Hronokont.Tips")) = 4 Then
187:                        dsumma += CDec(MyReaderSelect2.Item("SummaLVL"))
188:                    End If
190:                    If KontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts"))) Then 'Nosaka PVN summu Laukam 12, 13 un 14 kolonnā
191:                        pvn += CDec(MyReaderSelect2.Item("SummaLVL"))
192:                    End If
193:                End If
194:                papild = CStr(MyReaderSelect2.Item("Hrono.Rezerve1")) & " " & CStr(MyReaderSelect2.Item("Docnr"))
195:                docdat = MyReaderSelect2.Item("Datums")
196:                pid = CInt(MyReaderSelect2.Item("Hrono.PersonalID"))
197:            Loop
198:            MyReaderSelect2.Close()
230:            PersonalIncomeGrid.Rows.Add() ' add one row
231:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PersonalID").Value = pid
240:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "1").Value = konts
250:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "2").Value = debet
260:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "Summa").Value = dsumma
270:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PVN").Value = pvn
290:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "7").Value = papild
310:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "8").Value = docdat
320:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "3").Value = "41"
321:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "6").Value = "1"
323:            konts = ""
                ' Clears the per-entry values before the next Hrono entry so that the += totals
                ' start again from zero; pid is left as it is.
                debet = ""
                dsumma = 0
                pvn = 0
                papild = ""
                docdat = Nothing
324:        Loop
340:        MyReaderSelect.Close()
350:    End If
360:    exist = True
370:    KontsList.Clear()
400:    m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 4 AND Parskatkods = 105"
401:    MyCommandSelect.CommandText = m
402:    MyReaderSelect = MyCommandSelect.ExecuteReader
403:    If MyReaderSelect.HasRows = False Then
405:        exist = False
406:    Else
407:        Do While MyReaderSelect.Read
408:            If Not KontsList.ContainsKey(CStr(MyReaderSelect.Item("Parskkonts"))) Then KontsList.Add(CStr(MyReaderSelect.Item("Parskkonts")), CStr(MyReaderSelect.Item("Parskkonts")))
409:        Loop
410:    End If
411:    MyReaderSelect.Close()
412:    If exist Then
413:        f = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & "WHERE Kontets = 1 " & n & "AND KKonts IN (" & m & ") " & "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
420:        MyCommandSelect.CommandText = f
430:        MyReaderSelect = MyCommandSelect.ExecuteReader
440:        Do While MyReaderSelect.Read
450:            f = "SELECT * FROM Hrono, Hronokont, Personal " & " WHERE Hrono.HronoID = Hronokont.HronoID " & " AND Hrono.PersonalID = Personal.PersonalID " & " AND Hrono.HronoID = " & CInt(MyReaderSelect.Item("HronoID"))
460:            MyCommandSelect2.CommandText = f
470:            MyReaderSelect2 = MyCommandSelect2.ExecuteReader
480:            Do While MyReaderSelect2.Read
481:                konts = CStr(MyReaderSelect2.Item("Name")) & " " & CStr(MyReaderSelect2.Item("Vards"))
482:                debet = If(IsDBNull(MyReaderSelect2.Item("PvnNr")), "", CStr(MyReaderSelect2.Item("PvnNr")))
483:                If Not (ExceptKontsList.ContainsValue(CStr(MyReaderSelect2.Item("DKonts"))) Or ExceptKontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts")))) Then
484:                    If Not KontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts"))) And Not CInt(MyReaderSelect2.Item("Hronokont.Tips")) = 4 Then
485:                        dsumma += CDec(MyReaderSelect2.Item("SummaLVL"))
486:                    End If
487:                    If KontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts"))) Then 'Nosaka PVN summu Laukam 12, 13 un 14 kolonnā
488:                        pvn += CDec(MyReaderSelect2.Item("SummaLVL"))
489:                    End If
490:                End If
494:                papild = CStr(MyReaderSelect2.Item("Hrono.Rezerve1")) & " " & CStr(MyReaderSelect2.Item("Docnr"))
495:                docdat = MyReaderSelect2.Item("Datums")
496:                pid = CInt(MyReaderSelect2.Item("Hrono.PersonalID"))
497:            Loop
498:            MyReaderSelect2.Close()
530:            PersonalIncomeGrid.Rows.Add() ' add one row
531:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PersonalID").Value = pid
540:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "1").Value = konts
550:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "2").Value = debet
560:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "Summa").Value = dsumma
570:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PVN").Value = pvn
590:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "7").Value = papild
610:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "8").Value = docdat
620:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "3").Value = "42"
621:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "6").Value = "1"
623:            konts = ""
                ' The group 42 entries need the same clearing; without it each row would carry the
                ' totals of every earlier entry in the group.
                debet = ""
                dsumma = 0
                pvn = 0
                papild = ""
                docdat = Nothing
624:        Loop
640:        MyReaderSelect.Close()
650:    End If
660:    exist = True
661:    KontsList.Clear()
700:    m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 5 AND Parskatkods = 105"
701:    MyCommandSelect.CommandText = m
702:    MyReaderSelect = MyCommandSelect.ExecuteReader
703:    If MyReaderSelect.HasRows = False Then
705:        exist = False
706:    Else
707:        Do While MyReaderSelect.Read
708:            If Not KontsList.ContainsKey(CStr(MyReaderSelect.Item("Parskkonts"))) Then KontsList.Add(CStr(MyReaderSelect.Item("Parskkonts")), CStr(MyReaderSelect.Item("Parskkonts")))
709:        Loop
710:    End If
711:    MyReaderSelect.Close()
712:    If exist Then
713:        f = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & "WHERE Kontets = 1 " & n & "AND KKonts IN (" & m & ") " & "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
720:        MyCommandSelect.CommandText = f
730:        MyReaderSelect = MyCommandSelect.ExecuteReader
740:        Do While MyReaderSelect.Read
750:            f = "SELECT * FROM Hrono, Hronokont, Personal " & " WHERE Hrono.HronoID = Hronokont.HronoID " & " AND Hrono.PersonalID = Personal.PersonalID " & " AND Hrono.HronoID = " & CInt(MyReaderSelect.Item("HronoID"))
760:            MyCommandSelect2.CommandText = f
770:            MyReaderSelect2 = MyCommandSelect2.ExecuteReader
780:            Do While MyReaderSelect2.Read
781:                konts = CStr(MyReaderSelect2.Item("Name")) & " " & CStr(MyReaderSelect2.Item("Vards"))
782:                debet = If(IsDBNull(MyReaderSelect2.Item("PvnNr")), "", CStr(MyReaderSelect2.Item("PvnNr")))
783:                If Not (ExceptKontsList.ContainsValue(CStr(MyReaderSelect2.Item("DKonts"))) Or ExceptKontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts")))) Then
784:                    If Not KontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts"))) And Not CInt(MyReaderSelect2.Item("Hronokont.Tips")) = 4 Then
785:                        dsumma += CDec(MyReaderSelect2.Item("SummaLVL"))
786:                    End If
787:                    If KontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts"))) Then 'Nosaka PVN summu Laukam 12, 13 un 14 kolonnā
788:                        pvn += CDec(MyReaderSelect2.Item("SummaLVL"))
789:                    End If
790:                End If
794:                papild = CStr(MyReaderSelect2.Item("Hrono.Rezerve1")) & " " & CStr(MyReaderSelect2.Item("Docnr"))
795:                docdat = MyReaderSelect2.Item("Datums")
796:                pid = CInt(MyReaderSelect2.Item("Hrono.PersonalID"))
797:            Loop
798:            MyReaderSelect2.Close()
830:            PersonalIncomeGrid.Rows.Add() ' add one row
831:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PersonalID").Value = pid
840:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "1").Value = konts
850:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "2").Value = debet
860:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "Summa").Value = dsumma
870:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PVN").Value = pvn
890:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "7").Value = papild
910:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "8").Value = docdat
920:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "3").Value = "44"
921:            PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "6").Value = "1"
923:            konts = ""
                ' Because all groups share these variables, clearing here also keeps the group 44
                ' values from leaking into the first row of group 48.2.
                debet = ""
                dsumma = 0
                pvn = 0
                papild = ""
                docdat = Nothing
924:        Loop
940:        MyReaderSelect.Close()
950:    End If
960:    exist = True
970:    KontsList.Clear()
1000:   m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 6 AND Parskatkods = 105"
1001:   MyCommandSelect.CommandText = m
1002:   MyReaderSelect = MyCommandSelect.ExecuteReader
1003:   If MyReaderSelect.HasRows = False Then
1005:       exist = False
1006:   Else
1007:       Do While MyReaderSelect.Read
1008:           If Not KontsList.ContainsKey(CStr(MyReaderSelect.Item("Parskkonts"))) Then KontsList.Add(CStr(MyReaderSelect.Item("Parskkonts")), CStr(MyReaderSelect.Item("Parskkonts")))
1009:       Loop
1010:   End If
1011:   MyReaderSelect.Close()
1012:   If exist Then
1013:       f = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & "WHERE Kontets = 1 " & n & "AND KKonts IN (" & m & ") " & "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1020:       MyCommandSelect.CommandText = f
1030:       MyReaderSelect = MyCommandSelect.ExecuteReader
1040:       Do While MyReaderSelect.Read
1050:           f = "SELECT * FROM Hrono, Hronokont, Personal " & "WHERE Hrono.HronoID = Hronokont.HronoID " & "AND Hrono.PersonalID = Personal.PersonalID " & "AND Hrono.HronoID = " & CInt(MyReaderSelect.Item("HronoID"))
1060:           MyCommandSelect2.CommandText = f
1070:           MyReaderSelect2 = MyCommandSelect2.ExecuteReader
1080:           Do While MyReaderSelect2.Read
1081:               konts = CStr(MyReaderSelect2.Item("Name")) & " " & CStr(MyReaderSelect2.Item("Vards"))
1082:               debet = If(IsDBNull(MyReaderSelect2.Item("PvnNr")), "", CStr(MyReaderSelect2.Item("PvnNr")))
                    'summas, kuras jāsummē pirms ailē iekļaušanas
1083:               If Not (ExceptKontsList.ContainsValue(CStr(MyReaderSelect2.Item("DKonts"))) Or ExceptKontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts")))) Then
1084:                   If Not KontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts"))) And Not CInt(MyReaderSelect2.Item("Hronokont.Tips")) = 4 Then
1085:                       dsumma += CDec(MyReaderSelect2.Item("SummaLVL"))
1086:                   End If
1087:                   If KontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts"))) Then 'Nosaka PVN summu Laukam 12, 13 un 14 kolonnā
1088:                       pvn += CDec(MyReaderSelect2.Item("SummaLVL"))
1089:                   End If
1090:               End If
1094:               papild = CStr(MyReaderSelect2.Item("Hrono.Rezerve1")) & " " & CStr(MyReaderSelect2.Item("Docnr"))
1095:               docdat = MyReaderSelect2.Item("Datums")
1096:               pid = CInt(MyReaderSelect2.Item("Hrono.PersonalID"))
1097:           Loop
1098:           MyReaderSelect2.Close()
1130:           PersonalIncomeGrid.Rows.Add() ' add one row
1131:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PersonalID").Value = pid
1140:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "1").Value = konts
1150:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "2").Value = debet
1160:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "Summa").Value = dsumma
1170:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PVN").Value = pvn
1190:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "7").Value = papild
1210:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "8").Value = docdat
1220:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "3").Value = "48.2"
1221:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "6").Value = "1"
1223:           konts = ""
                ' After the last group 48.2 row, these cleared values are what the 41.1 group
                ' starts from.
                debet = ""
                dsumma = 0
                pvn = 0
                papild = ""
                docdat = Nothing
1224:       Loop
1240:       MyReaderSelect.Close()
1250:   End If
1260:   exist = True
1270:   KontsList.Clear()
1700:   m = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 3 AND Parskatkods = 105"
1701:   MyCommandSelect.CommandText = m
1702:   MyReaderSelect = MyCommandSelect.ExecuteReader
1703:   If MyReaderSelect.HasRows = False Then
1705:       exist = False
1706:   Else
1707:       Do While MyReaderSelect.Read
1708:           If Not KontsList.ContainsKey(CStr(MyReaderSelect.Item("Parskkonts"))) Then KontsList.Add(CStr(MyReaderSelect.Item("Parskkonts")), CStr(MyReaderSelect.Item("Parskkonts")))
1709:       Loop
1710:   End If
1711:   MyReaderSelect.Close()
1712:   If exist Then
1713:       f = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & "WHERE Kontets = 1 " & n & "AND KKonts IN (" & m & ") " & "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1720:       MyCommandSelect.CommandText = f
1730:       MyReaderSelect = MyCommandSelect.ExecuteReader
1740:       Do While MyReaderSelect.Read
1750:           f = "SELECT * FROM Hrono, Hronokont, Personal " & "WHERE Hrono.HronoID = Hronokont.HronoID " & "AND Hrono.PersonalID = Personal.PersonalID " & "AND Hrono.HronoID = " & CInt(MyReaderSelect.Item("HronoID"))
1760:           MyCommandSelect2.CommandText = f
1770:           MyReaderSelect2 = MyCommandSelect2.ExecuteReader
1780:           Do While MyReaderSelect2.Read
1781:               konts = CStr(MyReaderSelect2.Item("Name")) & " " & CStr(MyReaderSelect2.Item("Vards"))
1782:               debet = If(IsDBNull(MyReaderSelect2.Item("PvnNr")), "", CStr(MyReaderSelect2.Item("PvnNr")))
                    'summas, kuras jāsummē pirms ailē iekļaušanas
1783:               If Not (ExceptKontsList.ContainsValue(CStr(MyReaderSelect2.Item("DKonts"))) Or ExceptKontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts")))) Then
1784:                   If KontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts"))) And Not CInt(MyReaderSelect2.Item("Hronokont.Tips")) = 4 Then
1785:                       dsumma += CDec(MyReaderSelect2.Item("SummaLVL"))
1786:                   End If
1787:                   If Not KontsList.ContainsValue(CStr(MyReaderSelect2.Item("KKonts"))) Then
1788:                       pvn = 0
1789:                   End If
1790:               End If
1794:               papild = CStr(MyReaderSelect2.Item("Hrono.Rezerve1")) & " " & CStr(MyReaderSelect2.Item("Docnr"))
1795:               docdat = MyReaderSelect2.Item("Datums")
1796:               pid = CInt(MyReaderSelect2.Item("Hrono.PersonalID"))
1797:           Loop
1798:           MyReaderSelect2.Close()
1830:           PersonalIncomeGrid.Rows.Add() ' add one row
1831:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PersonalID").Value = pid
1840:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "1").Value = konts
1850:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "2").Value = debet
1860:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "Summa").Value = dsumma
1870:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PVN").Value = pvn
1890:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "7").Value = papild
1910:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "8").Value = docdat
1920:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "3").Value = "41.1"
1921:           PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "6").Value = "1"
1923:           konts = ""
                ' Rows for 41.1 are computed the other way round. dsumma takes the lines whose
                ' KKonts is in the group's list (Tips other than 4), and pvn is only ever assigned
                ' 0, so every 41.1 row has 0 in the PVN column. All three merge steps skip rows
                ' with code 41.1.
                debet = ""
                dsumma = 0
                pvn = 0
                papild = ""
                docdat = Nothing
1924:       Loop
1940:       MyReaderSelect.Close()
1950:   End If
1960:   exist = True
1970:   KontsList.Clear()
1980:   MyCommandSelect.Dispose()
1981:   MyCommandSelect2.Dispose()
2400:   If IsNumeric(TextBox4.Text) Then
2410:       ff = TextBox4.Text
2420:   Else
2430:       ff = Val(TextBox4.Text)
2440:       Text1.Text = Val(TextBox4.Text)
2450:   End If
2455:
2460:   Dim person As Integer
        ' Partner name (column "1") of the row that starts a merge; it is copied to the V row.
        Dim papild1 As String
        ' PvnNr (column "2") of the starting row; it is copied to column "2" of the V row.
        Dim konts1 As String
        ' Per-partner merge. For each starting row (not 41.1, not V, PersonalID not negative), it
        ' totals Summa and PVN over the rows from there down that have the same PersonalID and a
        ' Summa below TextBox4. If the total reaches the threshold, those rows are marked -2 and
        ' one V row with the totals is appended. The -2 rows are removed at the end, from the
        ' bottom up, so that RemoveAt does not shift rows still to be checked. Example: with
        ' threshold 100, a partner's rows of 40, 70 and 150 give a V row of 110, and the 150 row
        ' stays.
        If CheckBox4.CheckState = CheckState.Checked Then 'Jāatskaita dažādi darījumu veidi
2480:       If PersonalIncomeGrid.Rows.Count > 0 Then 'Ir darījumi
2490:           For qw = 0 To PersonalIncomeGrid.Rows.Count - 1
2500:               If CStr(PersonalIncomeGrid.Cells(qw, "3").Value) = "41.1" Then GoTo 3010
2501:               If CStr(PersonalIncomeGrid.Cells(qw, "6").Value) = "V" Then GoTo 3010
2502:               If CInt(PersonalIncomeGrid.Cells(qw, "PersonalID").Value) < 0 Then GoTo 3010
2503:
2510:               sumsumma = 0
                    ' Totals restart for each starting row. A row already marked -2 fails the
                    ' PersonalID < 0 check and never starts a new merge. If a partner's total
                    ' stays under the threshold, the partner's later rows are tried again, each
                    ' over the rows from that point down.
                    sumpvn = 0
2520:               person = CInt(PersonalIncomeGrid.Cells(qw, "PersonalID").Value)
2540:               papild1 = CStr(PersonalIncomeGrid.Cells(qw, "1").Value)
2550:               konts1 = CStr(PersonalIncomeGrid.Cells(qw, "2").Value)
2560:               For i = qw To PersonalIncomeGrid.Rows.Count - 1 'Var atskaita summējamus
2570:                   If CStr(PersonalIncomeGrid.Cells(i, "3").Value) = "41.1" Then GoTo 2610
2571:                   If CStr(PersonalIncomeGrid.Cells(i, "6").Value) = "V" Then GoTo 2610
2572:                   If CDec(PersonalIncomeGrid.Cells(i, "Summa").Value) >= CDec(TextBox4.Text) Then GoTo 2610
2573:                   If CInt(PersonalIncomeGrid.Cells(i, "PersonalID").Value) < 0 Then GoTo 2610
2574:
2580:                   If person = CInt(PersonalIncomeGrid.Cells(i, "PersonalID").Value) Then
2590:                       sumsumma += CDec(PersonalIncomeGrid.Cells(i, "Summa").Value)
2591:                       sumpvn += CDec(PersonalIncomeGrid.Cells(i, "PVN").Value)
2600:                   End If
2610:
2620:               Next i
2630:               If sumsumma >= CDec(TextBox4.Text) Then 'Rakstam savu summējamo ailī
2631:                   For i = qw To PersonalIncomeGrid.Rows.Count - 1 'Izņem summējamos rakstus
2632:                       If CStr(PersonalIncomeGrid.Cells(i, "3").Value) = "41.1" Then GoTo 2640
2633:                       If CStr(PersonalIncomeGrid.Cells(i, "6").Value) = "V" Then GoTo 2640
2634:                       If CDec(PersonalIncomeGrid.Cells(i, "Summa").Value) >= CDec(TextBox4.Text) Then GoTo 2640
2635:                       If CInt(PersonalIncomeGrid.Cells(i, "PersonalID").Value) < 0 Then GoTo 2640
2636:
2637:                       If person = CInt(PersonalIncomeGrid.Cells(i, "PersonalID").Value) Then
2638:                           PersonalIncomeGrid.Cells(i, "PersonalID").Value = -2 ' ir summēts, atzīmējam kā izņemamo
2639:                       End If
2640:
2641:                   Next i
2642:                   PersonalIncomeGrid.Rows.Add() ' pievieno summējamo ailē
2643:                   PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PersonalID").Value = person
2644:                   PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "1").Value = papild1
2650:                   PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "2").Value = konts1
2660:                   PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "Summa").Value = sumsumma
2670:                   PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PVN").Value = sumpvn
2681:                   PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "6").Value = "V" 'vērtība summai < nekā par atskaitīt
3000:               End If
3010:
3020:           Next qw
3050:           For i = PersonalIncomeGrid.Rows.Count - 1 To 0 Step -1
3060:               If CInt(PersonalIncomeGrid.Cells(i, "PersonalID").Value) = -2 Then
3070:                   PersonalIncomeGrid.Rows.RemoveAt(i)
3080:               End If
3090:           Next i
3400:       End If
        End If
3410:   If CheckBox3.Checked Then 'Neatskaita nekādus darījumus
3420:       If PersonalIncomeGrid.Rows.Count > 0 Then
                ' Threshold merge across all partners. The totals are set once, not per row,
                ' because every row with Summa below ff, except 41.1 and V rows, goes into a
                ' single T row that has no PersonalID and no name. Example: with ff 100, rows of
                ' 30, 50 and 120 plus a V row of 80 give a T row of 80, and the 120 row and the V
                ' row are kept.
                sumsumma = 0
                ' The removal loop below tests the same conditions as the summing loop, so exactly
                ' the summed rows disappear. It runs from the last row up so that RemoveAt does
                ' not shift rows still to be checked. No T row is added when both totals are 0.
                sumpvn = 0
3490:           For qw = 0 To PersonalIncomeGrid.Rows.Count - 1
3500:               If CDec(PersonalIncomeGrid.Cells(qw, "Summa").Value) < ff Then
3501:                   If CStr(PersonalIncomeGrid.Cells(qw, "3").Value) = "41.1" Then GoTo 3530
3502:                   If CStr(PersonalIncomeGrid.Cells(qw, "6").Value) = "V" Then GoTo 3530
3503:
3510:                   sumsumma += CDec(PersonalIncomeGrid.Cells(qw, "Summa").Value)
3520:                   sumpvn += CDec(PersonalIncomeGrid.Cells(qw, "PVN").Value)
3530:
3531:               End If
3540:           Next qw
3550:           For qw = PersonalIncomeGrid.Rows.Count - 1 To 0 Step -1
3560:               If CDec(PersonalIncomeGrid.Cells(qw, "Summa").Value) < ff Then
3561:                   If CStr(PersonalIncomeGrid.Cells(qw, "3").Value) = "41.1" Then GoTo 3571
3562:                   If CStr(PersonalIncomeGrid.Cells(qw, "6").Value) = "V" Then GoTo 3571
3563:
3570:                   PersonalIncomeGrid.Rows.RemoveAt(qw)
3571:
3580:               End If
3590:           Next qw
3600:           If sumsumma <> 0 Or sumpvn <> 0 Then
3610:               PersonalIncomeGrid.Rows.Add() ' add one row
3630:               PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "Summa").Value = sumsumma
3640:               PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PVN").Value = sumpvn
3641:               PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "6").Value = "T"
3650:           End If
3660:       End If
3670:   End If
3710:   If CheckBox5.Checked Then
3720:       If PersonalIncomeGrid.Rows.Count > 0 Then
3780:           sumsumma = 0
                ' Large-amount merge. Rows with Summa strictly above 1430 and an empty PvnNr cell,
                ' other than 41.1, V and T rows, are totalled into one X row and then removed.
                ' Example: rows of 2000 with no PvnNr, 1500 with a PvnNr, and exactly 1430 give an
                ' X row of 2000 and keep the other two. Because V and T rows are skipped, this
                ' step only regroups rows that the two earlier steps left as they were.
                sumpvn = 0
3790:           For qw = 0 To PersonalIncomeGrid.Rows.Count - 1
3800:               If CDec(PersonalIncomeGrid.Cells(qw, "Summa").Value) > 1430 Then
3801:                   If CStr(PersonalIncomeGrid.Cells(qw, "3").Value) = "41.1" Then GoTo 3830
3802:                   If CStr(PersonalIncomeGrid.Cells(qw, "6").Value) = "V" Then GoTo 3830
3803:                   If CStr(PersonalIncomeGrid.Cells(qw, "6").Value) = "T" Then GoTo 3830
3804:                   If CStr(PersonalIncomeGrid.Cells(qw, "2").Value) <> "" Then GoTo 3830
3805:
3810:                   sumsumma += CDec(PersonalIncomeGrid.Cells(qw, "Summa").Value)
3820:                   sumpvn += CDec(PersonalIncomeGrid.Cells(qw, "PVN").Value)
3830:
3831:               End If
3840:           Next qw
3850:           For qw = PersonalIncomeGrid.Rows.Count - 1 To 0 Step -1
3860:               If CDec(PersonalIncomeGrid.Cells(qw, "Summa").Value) > 1430 Then
3861:                   If CStr(PersonalIncomeGrid.Cells(qw, "3").Value) = "41.1" Then GoTo 3871
3862:                   If CStr(PersonalIncomeGrid.Cells(qw, "6").Value) = "V" Then GoTo 3871
3863:                   If CStr(PersonalIncomeGrid.Cells(qw, "6").Value) = "T" Then GoTo 3871
3864:                   If CStr(PersonalIncomeGrid.Cells(qw, "2").Value) <> "" Then GoTo 3871
3865:
3870:                   PersonalIncomeGrid.Rows.RemoveAt(qw)
3871:
3880:               End If
3890:           Next qw
3900:           If sumsumma <> 0 Or sumpvn <> 0 Then
3910:               PersonalIncomeGrid.Rows.Add() ' add one row
3930:               PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "Summa").Value = sumsumma
3940:               PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "PVN").Value = sumpvn
3941:               PersonalIncomeGrid.Cells(PersonalIncomeGrid.Rows.Count - 1, "6").Value = "X"
3950:           End If
3960:       End If
3970:   End If
4080:   PersonalIncomeGrid.Cols("1").AutoWidth()
4090:   PersonalIncomeGrid.Cols("2").AutoWidth()
4110:   PersonalIncomeGrid.Cols("Summa").AutoWidth()
4120:   PersonalIncomeGrid.Cols("PVN").AutoWidth()
4130:   PersonalIncomeGrid.Cols("7").AutoWidth()
4140:   PersonalIncomeGrid.Cols("8").AutoWidth()
4150:   PersonalIncomeGrid.Rows.AutoHeight()
4170:   Cursor = Cursors.Default
9560:   Exit Sub

' Reached through On Error GoTo from any failing statement. Erl() gives the numeric label of the
' last labelled statement executed, so ErrorSystem.Kluda receives the step that failed together
' with the Err number, source and description.
ErrorHandler:
9580:   Cursor = Cursors.Default
        ' Each reader is closed only if it was opened and is still open. The detail reader is
        ' closed before the entry reader whose loop it runs inside.
        If MyReaderSelect2 IsNot Nothing AndAlso Not MyReaderSelect2.IsClosed Then MyReaderSelect2.Close()
        If MyReaderSelect IsNot Nothing AndAlso Not MyReaderSelect.IsClosed Then MyReaderSelect.Close()
        ' The commands are disposed here because the failure jumps past the Dispose calls that
        ' follow the last group.
        MyCommandSelect.Dispose()
        MyCommandSelect2.Dispose()
9590:   Zalktis_Citi.ErrorSystem.Kluda("frmpvn07", "AprekinatPVN1III", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)

    End Sub
End Class
