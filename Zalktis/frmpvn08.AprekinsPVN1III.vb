' Builds part III of a VAT report in the grid IGridPVN1III from ledger documents of a chosen
' month, quarter or half-year. AprekinatPVN1III first reads an account list whose postings are
' left out of every sum, then turns the two combo boxes into a date condition. It then runs six
' sections in turn, each with its own account list and a section code written to column "3", and
' adds one grid row per matching document with partner, VAT number, base sum and VAT sum. Three
' optional passes, switched by CheckBox4, CheckBox3 and CheckBox5, then merge or collapse rows
' against the threshold in TextBox4 or a fixed 150 limit. An outer reader over the documents stays
' open on one command while a second command reads each document's postings.
Imports System.Data.OleDb

Partial Class frmpvn08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any runtime error jumps to ERR_, which logs Erl(), the last numeric line label passed, so
    ''' those labels are what place a failure; a new statement without a label is reported under the
    ''' label before it. The grid is cleared first, so each call rebuilds it from scratch.
    ''' </summary>
    Private Sub AprekinatPVN1III()
10:         On Error GoTo ERR_

20:
        ' _refresh holds the current section's account-list query. It is run once to fill a
        ' Hashtable and then pasted unchanged as the subquery of "KKonts IN (...)", so the
        ' document filter and the in-memory account checks always use the same list. _strsql holds
        ' the document and posting queries built from it.
        Dim _strsql As String, _refresh As String
        ' _DrSql reads account lists and the outer list of documents on _kont. _Datuk reads the
        ' postings of one document on _datu while _DrSql is still positioned on that document.
        ' Both are closed at the end of their loops and again in the error handler.
        Dim _DrSql As OleDbDataReader, _Datuk As OleDbDataReader
        ' Year text for the date literals, taken through Val and CInt, so leading digits are kept
        ' and text with no digits gives "0".
        Dim _Gads As String
21:
        ' Date condition shared by all six document queries. It starts with " And" and ends with a
        ' space, so it fits between "Kontets = 1" and "And KKonts".
        Dim _SQL As String = ""
22:
23:
24:
25:
        ' Running VAT total, taken from column "PVN", in the three closing passes; it is paired
        ' with _dksum for column "Summa".
        Dim _OB As Decimal
        ' _Personid and _i are grid row indexes; the partner identifier is read from column
        ' "PersonalID" of the row they point to. The forward For loops evaluate Rows.Count - 1
        ' once, so rows appended during a pass are not visited by it. Removal loops run backwards,
        ' so RemoveAt does not shift rows still to be checked.
        Dim _Personid, _i As Integer
        ' _dksum sums column "Summa" in the closing passes. _Pvn0Akt is the threshold from
        ' TextBox4: it is the number itself when IsNumeric accepts the text and the Val result
        ' otherwise. CheckBox3 compares with _Pvn0Akt, while CheckBox4 converts TextBox4.Text
        ' again at each comparison.
        Dim _dksum, _Pvn0Akt As Decimal
        ' True while the current section's account list has rows. A section whose list is empty
        ' sets it to False and adds no grid rows. It is set back to True after every section, so
        ' the next section is judged on its own list.
        Dim Kluda As Boolean = True
26:
        ' Partner name as "Name Vards" from the joined Personal row. Like the other per-document
        ' values below, each posting read overwrites it, so the grid shows the values of the
        ' document's last posting.
        Dim _Nosauk As String = ""
        ' Partner VAT number, with a database null turned into an empty string so that CheckBox5
        ' can test it with Trim.
        Dim _Pvnn As String = ""
        ' Base sum of the current document, written to column "Summa"; which postings it adds
        ' depends on the section.
        Dim _SummaOB As Decimal = 0
        ' VAT sum of the current document, written to column "PVN".
        Dim _SummaPVN As Decimal = 0
        ' Document label built from Hrono.Rezerve1, a space and Docnr.
        Dim _Dokum As String = ""
        ' Start value only. After every grid row it is set to Nothing, so a document whose posting
        ' query returns no rows writes Nothing to column "8".
        Dim _Datums As Date = DateTime.Now
        ' Overwritten by every posting read, and set back to -1 after each row the partner merge
        ' may take, so a document with no posting read stays out of the merge.
        Dim _persid As Integer = -1
27:
        ' Accounts of the current report row. It is cleared after every section, so each
        ' section sees only its own accounts; an account a list returns twice is taken once.
        Dim _atlikumi As New Hashtable
28:
        ' Accounts read once and checked in every section.
        Dim _kaskontl As New Hashtable
30:
        ' Partner of the row that a CheckBox4 merge starts from; each later row is compared with
        ' it by PersonalID.
        Dim _KopPersid As Integer
        ' Name and VAT number are copied from the starting row into the merged "V" row, because
        ' the rows they came from are removed.
        Dim _KopNosauk, _reg_nr As String
        ' Runs the account-list queries and the outer document query of every section. Its reader
        ' is closed before CommandText is changed for the next query.
        Using _kont As New OleDbCommand("", DBcnn)
31:
            ' Runs the per-document posting query. It is kept apart from _kont because the reader
            ' of _kont is still open on the document list while this command runs.
            Using _datu As New OleDbCommand("", DBcnn)
40:
42:
                ' Document type for column "6", set only in section 41 from the last posting read.
                ' It is 2 when DocName contains "čeks" or "kvīts" in lower case, otherwise 3 when
                ' Hrono.Tips is 1, 2 or 3, otherwise 1. The other sections write "1".
                Dim _Tips As Integer
50:                 Cursor = Cursors.WaitCursor
51:                 IGridPVN1III.Rows.Clear()
52:                 Label3.Text = ""
53:                 If IsNumeric(TextBox4.Text) = False Then TextBox4.Text = Val(TextBox4.Text).ToString("0.##")

55:                 _refresh = "SELECT Parskkonts FROM Parskats INNER JOIN "
                ' This list (Parskveids 100) fills _kaskontl once. In every section, a posting
                ' whose DKonts or KKonts is in this list adds to neither sum. It still sets the
                ' name, document, date and partner.
                _refresh = _refresh & "Parskchild ON Parskats.ParskID = ParskChild.ParskID "
                ' Every list in this method is read with Parskatkods 105; the Parskveids value
                ' picks which list.
                _refresh = _refresh & "WHERE Parskveids = 100 And Parskatkods = 105"
56:                 _kont.CommandText = _refresh
57:                 _DrSql = _kont.ExecuteReader  'datus konkrētiem kontiem
61:                 While _DrSql.Read = True
62:                     If Not _kaskontl.ContainsKey(CStr(_DrSql.Item("Parskkonts"))) Then _kaskontl.Add(CStr(_DrSql.Item("Parskkonts")), CStr(_DrSql.Item("Parskkonts")))
63:                 End While
65:                 _DrSql.Close()

                ' Same year as the DateSerial call below, which converts ComboBox1.Text again on
                ' its own.
                _Gads = CInt(Val(ComboBox1.Text)).ToString
70:                 Select Case (ComboBox2.SelectedIndex)
                    ' Month, where index 0 is January. DateSerial with day 0 of the following
                    ' month gives the last day of the chosen month. For index 1 in a leap year,
                    ' DateSerial(year, 3, 0) returns day 29, so the condition runs from "#02/01/"
                    ' to "#02/29/". The literals are month first, which is how Jet SQL reads #...#
                    ' dates.
                    Case 0 To 11
72:                         _SQL = " And Datums >= #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/01/"
73:                         _SQL = _SQL & _Gads & " 00:00:00 AM# "
74:                         _SQL = _SQL & " And Datums < #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/" & DateSerial(CInt(Val(ComboBox1.Text)), ComboBox2.SelectedIndex + 1 + 1, 0).Day.ToString("00") & "/"
75:                         _SQL = _SQL & _Gads & " 23:59:59 PM# "
76:
                    ' Indexes 12 to 15 are quarters, and 16 and 17 are half-years. Each is written
                    ' with fixed first and last days rather than computed ones.
                    Case 12
77:                         _SQL = " And Datums >= #01/01/" & _Gads & " 00:00:00 AM# "
78:                         _SQL = _SQL & " And Datums < #03/31/" & _Gads & " 23:59:59 PM# "
79:
                    Case 13
80:                         _SQL = " And Datums >= #04/01/" & _Gads & " 00:00:00 AM# "
81:                         _SQL = _SQL & " And Datums < #06/30/" & _Gads & " 23:59:59 PM# "
82:
                    Case 14
83:                         _SQL = " And Datums >= #07/01/" & _Gads & " 00:00:00 AM# "
84:                         _SQL = _SQL & " And Datums < #09/30/" & _Gads & " 23:59:59 PM# "
85:
                    Case 15
86:                         _SQL = " And Datums >= #10/01/" & _Gads & " 00:00:00 AM# "
87:                         _SQL = _SQL & " And Datums < #12/31/" & _Gads & " 23:59:59 PM# "
88:
                    ' Index 16 covers the first six months of the year.
                    Case 16
89:                         _SQL = " And Datums >= #01/01/" & _Gads & " 00:00:00 AM# "
90:                         _SQL = _SQL & " And Datums < #06/30/" & _Gads & " 23:59:59 PM# "
91:
                    ' Index 17 covers the last six months of the year.
                    Case 17
92:                         _SQL = " And Datums >= #07/01/" & _Gads & " 00:00:00 AM# "
93:                         _SQL = _SQL & " And Datums < #12/31/" & _Gads & " 23:59:59 PM# "
94:
                    ' After the message the method ends, so no document query runs without a
                    ' date condition.
                    Case Else
95:                         MessageBox.Show("Kļūda case izvēlē, selectindex vērtība: " & ComboBox2.SelectedIndex)
                        ' The cursor is restored here because Exit Sub skips the reset at the end.
                        ' The grid was already cleared, so it stays empty.
                        Cursor = Cursors.Default
                        ' Exit Sub also leaves both Using blocks, which disposes _kont and _datu.
                        Exit Sub
96:                 End Select

100:                _refresh = "SELECT Parskkonts FROM Parskats INNER JOIN "
                ' Section 41 (Parskveids 1). A document is taken when any of its postings credits
                ' a listed account, and then all of its postings are read. Postings credited to a
                ' listed account add to the VAT sum; the others add to the base sum unless
                ' Hronokont.Tips is 4. Example: postings of 500 to another account and 105 to a
                ' listed account give Summa 500 and PVN 105. A further posting of 20 with Tips 4
                ' changes neither sum.
                _refresh = _refresh & "Parskchild ON Parskats.ParskID = ParskChild.ParskID "
                ' GROUP BY on HronoID and Datums keeps one row per document even when several of
                ' its postings match. ORDER BY Datums lists each section's rows by date.
                _refresh = _refresh & "WHERE Parskveids = 1 And Parskatkods = 105"
101:                _kont.CommandText = _refresh
102:                _DrSql = _kont.ExecuteReader  'datus konkrētiem kontiem
103:                If _DrSql.HasRows = False Then
105:                    Kluda = False
106:                Else
107:                    While _DrSql.Read = True
108:                        If Not _atlikumi.ContainsKey(CStr(_DrSql.Item("Parskkonts"))) Then _atlikumi.Add(CStr(_DrSql.Item("Parskkonts")), CStr(_DrSql.Item("Parskkonts")))
109:                    End While
110:                End If
111:                _DrSql.Close()

112:                If Kluda = True Then
                    'Ieņem Hrono ID, Hrono datuma mainīgos
113:                    _strsql = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & _
                        "WHERE Kontets = 1 " & _SQL & "And KKonts IN (" & _refresh & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
120:                    _kont.CommandText = _strsql
130:                    _DrSql = _kont.ExecuteReader
140:                    While _DrSql.Read = True
150:                        _strsql = "SELECT * FROM Hrono, Hronokont, Personal " & _
                            " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                            " And Hrono.PersonalID = Personal.PersonalID " & _
                            " And Hrono.HronoID = " & CInt(_DrSql.Item("HronoID"))
160:                        _datu.CommandText = _strsql
170:                        _Datuk = _datu.ExecuteReader
180:                        While _Datuk.Read = True
181:                            _Nosauk = CStr(_Datuk.Item("Name")) & " " & CStr(_Datuk.Item("Vards"))
182:                            _Pvnn = If(IsDBNull(_Datuk.Item("PvnNr")), "", CStr(_Datuk.Item("PvnNr")))
185:                            If _kaskontl.ContainsValue(CStr(_Datuk.Item("DKonts"))) Or _kaskontl.ContainsValue(CStr(_Datuk.Item("KKonts"))) Then
                            Else
186:                                If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) = False And CInt(_Datuk.Item("Hronokont.Tips")) <> 4 Then
187:                                    _SummaOB = _SummaOB + CDec(_Datuk.Item("SummaLVL"))
188:                                End If
190:                                If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) Then
191:                                    _SummaPVN = _SummaPVN + CDec(_Datuk.Item("SummaLVL"))
192:                                End If
193:                            End If
194:                            _Dokum = CStr(_Datuk.Item("Hrono.Rezerve1")) & " " & CStr(_Datuk.Item("Docnr"))
195:                            _Datums = _Datuk.Item("Datums")
196:                            _persid = _Datuk.Item("Hrono.PersonalID")
197:                            If CStr(_Datuk.Item("DocName")).ToLower.Contains("čeks") Or CStr(_Datuk.Item("DocName")).ToLower.Contains("kvīts") Then
200:                                _Tips = 2
202:                            ElseIf CInt(_Datuk.Item("Hrono.Tips")) = 1 Or CInt(_Datuk.Item("Hrono.Tips")) = 2 Or CInt(_Datuk.Item("Hrono.Tips")) = 3 Then
203:                                _Tips = 3
204:                            Else
205:                                _Tips = 1
206:                            End If
211:                        End While
212:                        _Datuk.Close()
230:                        IGridPVN1III.Rows.Add()
231:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = _persid
240:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = _Nosauk
250:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = _Pvnn
260:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = _SummaOB
270:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = _SummaPVN
290:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = _Dokum
310:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = _Datums
320:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "41"
321:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = _Tips
323:                        _Nosauk = ""       'nodzēšam, jo citādi stāsies vērtibas kuras var nepietikties
                        ' A document whose posting query returns no rows, for example because its
                        ' PersonalID has no Personal row, still gets a grid row, holding these
                        ' cleared values.
                        _persid = -1
                        ' _Tips is cleared only here, because section 41 is the only one that sets
                        ' it; a document with no postings read gets type 0.
                        _Tips = 0
                        _Pvnn = ""
                        _SummaOB = 0
                        _SummaPVN = 0
                        _Dokum = ""
                        _Datums = Nothing
324:                    End While
340:                    _DrSql.Close()
350:                End If
360:                Kluda = True
370:                _atlikumi.Clear()

400:                _refresh = "SELECT Parskkonts FROM Parskats INNER JOIN "
                ' Section 42 (Parskveids 4) sums the same way as section 41, but column "6" is
                ' always "1".
                _refresh = _refresh & "Parskchild ON Parskats.ParskID = ParskChild.ParskID "
                _refresh = _refresh & "WHERE Parskveids = 4 And Parskatkods = 105"
401:                _kont.CommandText = _refresh
402:                _DrSql = _kont.ExecuteReader  'datus konkrētiem kontiem
403:                If _DrSql.HasRows = False Then
405:                    Kluda = False
406:                Else
407:                    While _DrSql.Read = True
408:                        If Not _atlikumi.ContainsKey(CStr(_DrSql.Item("Parskkonts"))) Then _atlikumi.Add(CStr(_DrSql.Item("Parskkonts")), CStr(_DrSql.Item("Parskkonts")))
409:                    End While
410:                End If
411:                _DrSql.Close()
412:                If Kluda = True Then
                    'Ieņem Hrono ID, Hrono datuma mainīgos
413:                    _strsql = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & _
                        "WHERE Kontets = 1 " & _SQL & "And KKonts IN (" & _refresh & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
420:                    _kont.CommandText = _strsql
430:                    _DrSql = _kont.ExecuteReader
440:                    While _DrSql.Read = True
450:                        _strsql = "SELECT * FROM Hrono, Hronokont, Personal " & _
                            " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                            " And Hrono.PersonalID = Personal.PersonalID " & _
                            " And Hrono.HronoID = " & CInt(_DrSql.Item("HronoID"))
460:                        _datu.CommandText = _strsql
470:                        _Datuk = _datu.ExecuteReader
480:                        While _Datuk.Read = True
481:                            _Nosauk = CStr(_Datuk.Item("Name")) & " " & CStr(_Datuk.Item("Vards"))
482:                            _Pvnn = If(IsDBNull(_Datuk.Item("PvnNr")), "", CStr(_Datuk.Item("PvnNr")))
483:                            If _kaskontl.ContainsValue(CStr(_Datuk.Item("DKonts"))) Or _kaskontl.ContainsValue(CStr(_Datuk.Item("KKonts"))) Then
                            Else
484:                                If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) = False And CInt(_Datuk.Item("Hronokont.Tips")) <> 4 Then
485:                                    _SummaOB = _SummaOB + CDec(_Datuk.Item("SummaLVL"))
486:                                End If
487:                                If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) Then
488:                                    _SummaPVN = _SummaPVN + CDec(_Datuk.Item("SummaLVL"))
489:                                End If
490:                            End If
494:                            _Dokum = CStr(_Datuk.Item("Hrono.Rezerve1")) & " " & CStr(_Datuk.Item("Docnr"))
495:                            _Datums = _Datuk.Item("Datums")
496:                            _persid = _Datuk.Item("Hrono.PersonalID")
497:                        End While
498:                        _Datuk.Close()
530:                        IGridPVN1III.Rows.Add()
531:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = _persid
540:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = _Nosauk
550:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = _Pvnn
560:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = _SummaOB
570:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = _SummaPVN
590:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = _Dokum
610:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = _Datums
620:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "42"
621:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "1"
623:                        _Nosauk = ""       'nodzēšam, jo citādi stāsies vērtibas kuras var nepietikties
                        _persid = -1
                        _Pvnn = ""
                        _SummaOB = 0
                        _SummaPVN = 0
                        _Dokum = ""
                        _Datums = Nothing
624:                    End While
640:                    _DrSql.Close()
650:                End If
660:                Kluda = True
661:                _atlikumi.Clear()

700:                _refresh = "SELECT Parskkonts FROM Parskats INNER JOIN "
                ' Section 44 (Parskveids 5), summed as in sections 41 and 42.
                _refresh = _refresh & "Parskchild ON Parskats.ParskID = ParskChild.ParskID "
                _refresh = _refresh & "WHERE Parskveids = 5 And Parskatkods = 105"
701:                _kont.CommandText = _refresh
702:                _DrSql = _kont.ExecuteReader  'datus konkrētiem kontiem
703:                If _DrSql.HasRows = False Then
705:                    Kluda = False
706:                Else
707:                    While _DrSql.Read = True
708:                        If Not _atlikumi.ContainsKey(CStr(_DrSql.Item("Parskkonts"))) Then _atlikumi.Add(CStr(_DrSql.Item("Parskkonts")), CStr(_DrSql.Item("Parskkonts")))
709:                    End While
710:                End If
711:                _DrSql.Close()
712:                If Kluda = True Then
                    'Ieņem Hrono ID, Hrono datuma mainīgos
713:                    _strsql = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & _
                        "WHERE Kontets = 1 " & _SQL & "And KKonts IN (" & _refresh & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
720:                    _kont.CommandText = _strsql
730:                    _DrSql = _kont.ExecuteReader
740:                    While _DrSql.Read = True
750:                        _strsql = "SELECT * FROM Hrono, Hronokont, Personal " & _
                            " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                            " And Hrono.PersonalID = Personal.PersonalID " & _
                            " And Hrono.HronoID = " & CInt(_DrSql.Item("HronoID"))
760:                        _datu.CommandText = _strsql
770:                        _Datuk = _datu.ExecuteReader
780:                        While _Datuk.Read = True
781:                            _Nosauk = CStr(_Datuk.Item("Name")) & " " & CStr(_Datuk.Item("Vards"))
782:                            _Pvnn = If(IsDBNull(_Datuk.Item("PvnNr")), "", CStr(_Datuk.Item("PvnNr")))
783:                            If _kaskontl.ContainsValue(CStr(_Datuk.Item("DKonts"))) Or _kaskontl.ContainsValue(CStr(_Datuk.Item("KKonts"))) Then
                            Else
784:                                If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) = False And CInt(_Datuk.Item("Hronokont.Tips")) <> 4 Then
785:                                    _SummaOB = _SummaOB + CDec(_Datuk.Item("SummaLVL"))
786:                                End If
787:                                If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) Then
788:                                    _SummaPVN = _SummaPVN + CDec(_Datuk.Item("SummaLVL"))
789:                                End If
790:                            End If
794:                            _Dokum = CStr(_Datuk.Item("Hrono.Rezerve1")) & " " & CStr(_Datuk.Item("Docnr"))
795:                            _Datums = _Datuk.Item("Datums")
796:                            _persid = _Datuk.Item("Hrono.PersonalID")
797:                        End While
798:                        _Datuk.Close()
830:                        IGridPVN1III.Rows.Add()
831:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = _persid
840:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = _Nosauk
850:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = _Pvnn
860:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = _SummaOB
870:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = _SummaPVN
890:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = _Dokum
910:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = _Datums
920:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "44"
921:                        IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "1"
923:                        _Nosauk = ""       'nodzēšam, jo citādi stāsies vērtibas kuras var nepietikties
                        _persid = -1
                        _Pvnn = ""
                        _SummaOB = 0
                        _SummaPVN = 0
                        _Dokum = ""
                        _Datums = Nothing
924:                    End While
940:                    _DrSql.Close()
950:                End If
960:                Kluda = True
970:                _atlikumi.Clear()

1000:               _refresh = "SELECT Parskkonts FROM Parskats INNER JOIN "
                ' Section 48.2 (Parskveids 6) reverses the base sum: only postings credited to a
                ' listed account, with Hronokont.Tips other than 4, add to Summa. The VAT sum is
                ' only ever set to 0 here, so every row of this section shows PVN 0. Example:
                ' postings of 300 to a listed account and 60 elsewhere give Summa 300 and PVN 0.
                _refresh = _refresh & "Parskchild ON Parskats.ParskID = ParskChild.ParskID "
                _refresh = _refresh & "WHERE Parskveids = 6 And Parskatkods = 105"
1001:               _kont.CommandText = _refresh
1002:               _DrSql = _kont.ExecuteReader  'datus konkrētiem kontiem
1003:               If _DrSql.HasRows = False Then
1005:                   Kluda = False
1006:               Else
1007:                   While _DrSql.Read = True
1008:                       If Not _atlikumi.ContainsKey(CStr(_DrSql.Item("Parskkonts"))) Then _atlikumi.Add(CStr(_DrSql.Item("Parskkonts")), CStr(_DrSql.Item("Parskkonts")))
1009:                   End While
1010:               End If
1011:               _DrSql.Close()
1012:               If Kluda = True Then
                    'Ieņem Hrono ID, Hrono datuma mainīgos
1013:                   _strsql = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & _
                        "WHERE Kontets = 1 " & _SQL & "And KKonts IN (" & _refresh & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1020:                   _kont.CommandText = _strsql
1030:                   _DrSql = _kont.ExecuteReader
1040:                   While _DrSql.Read = True
1050:                       _strsql = "SELECT * FROM Hrono, Hronokont, Personal" & _
                            " WHERE Hrono.HronoID = Hronokont.HronoID" & _
                            " And Hrono.PersonalID = Personal.PersonalID" & _
                            " And Hrono.HronoID = " & CInt(_DrSql.Item("HronoID"))
1060:                       _datu.CommandText = _strsql
1070:                       _Datuk = _datu.ExecuteReader
1080:                       While _Datuk.Read = True
1081:                           _Nosauk = CStr(_Datuk.Item("Name")) & " " & CStr(_Datuk.Item("Vards"))
1082:                           _Pvnn = If(IsDBNull(_Datuk.Item("PvnNr")), "", CStr(_Datuk.Item("PvnNr")))
1083:                           If _kaskontl.ContainsValue(CStr(_Datuk.Item("DKonts"))) Or _kaskontl.ContainsValue(CStr(_Datuk.Item("KKonts"))) Then
                            Else
1084:                               If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) And CInt(_Datuk.Item("Hronokont.Tips")) <> 4 Then
1085:                                   _SummaOB = _SummaOB + CDec(_Datuk.Item("SummaLVL"))
1086:                               End If
1087:                               If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) = False Then
1088:                                   _SummaPVN = 0
1089:                               End If
1090:                           End If
1094:                           _Dokum = CStr(_Datuk.Item("Hrono.Rezerve1")) & " " & CStr(_Datuk.Item("Docnr"))
1095:                           _Datums = _Datuk.Item("Datums")
1096:                           _persid = _Datuk.Item("Hrono.PersonalID")
1097:                       End While
1098:                       _Datuk.Close()
1130:                       IGridPVN1III.Rows.Add()
1131:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = _persid
1140:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = _Nosauk
1150:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = _Pvnn
1160:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = _SummaOB
1170:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = _SummaPVN
1190:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = _Dokum
1210:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = _Datums
1220:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "48.2"
1221:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "1"
1223:                       _Nosauk = ""       'nodzēšam, jo citādi stāsies vērtibas kuras var nepietikties
                        _persid = -1
                        _Pvnn = ""
                        _SummaOB = 0
                        _SummaPVN = 0
                        _Dokum = ""
                        _Datums = Nothing
1224:                   End While
1240:                   _DrSql.Close()
1250:               End If
1260:               Kluda = True
1270:               _atlikumi.Clear()

1300:               _refresh = "SELECT Parskkonts FROM Parskats INNER JOIN "
                ' Section 42.1 (Parskveids 7), summed as in section 41.
                _refresh = _refresh & "Parskchild ON Parskats.ParskID = ParskChild.ParskID "
                _refresh = _refresh & "WHERE Parskveids = 7 And Parskatkods = 105"
1301:               _kont.CommandText = _refresh
1302:               _DrSql = _kont.ExecuteReader  'datus konkrētiem kontiem
1303:               If _DrSql.HasRows = False Then
1305:                   Kluda = False
1306:               Else
1307:                   While _DrSql.Read = True
1308:                       If Not _atlikumi.ContainsKey(CStr(_DrSql.Item("Parskkonts"))) Then _atlikumi.Add(CStr(_DrSql.Item("Parskkonts")), CStr(_DrSql.Item("Parskkonts")))
1309:                   End While
1310:               End If
1311:               _DrSql.Close()
1312:               If Kluda = True Then
                    'Ieņem Hrono ID, Hrono datuma mainīgos
1313:                   _strsql = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & _
                        "WHERE Kontets = 1 " & _SQL & "And KKonts IN (" & _refresh & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1320:                   _kont.CommandText = _strsql
1330:                   _DrSql = _kont.ExecuteReader
1340:                   While _DrSql.Read = True
1350:                       _strsql = "SELECT * FROM Hrono, Hronokont, Personal" & _
                            " WHERE Hrono.HronoID = Hronokont.HronoID" & _
                            " And Hrono.PersonalID = Personal.PersonalID" & _
                            " And Hrono.HronoID = " & CInt(_DrSql.Item("HronoID"))
1360:                       _datu.CommandText = _strsql
1370:                       _Datuk = _datu.ExecuteReader
1380:                       While _Datuk.Read = True
1381:                           _Nosauk = CStr(_Datuk.Item("Name")) & " " & CStr(_Datuk.Item("Vards"))
1382:                           _Pvnn = If(IsDBNull(_Datuk.Item("PvnNr")), "", CStr(_Datuk.Item("PvnNr")))
1383:                           If _kaskontl.ContainsValue(CStr(_Datuk.Item("DKonts"))) Or _kaskontl.ContainsValue(CStr(_Datuk.Item("KKonts"))) Then
                            Else
1384:                               If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) = False And CInt(_Datuk.Item("Hronokont.Tips")) <> 4 Then
1385:                                   _SummaOB = _SummaOB + CDec(_Datuk.Item("SummaLVL"))
1386:                               End If
1387:                               If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) Then
1388:                                   _SummaPVN = _SummaPVN + CDec(_Datuk.Item("SummaLVL"))
1389:                               End If
1390:                           End If
1394:                           _Dokum = CStr(_Datuk.Item("Hrono.Rezerve1")) & " " & CStr(_Datuk.Item("Docnr"))
1395:                           _Datums = _Datuk.Item("Datums")
1396:                           _persid = _Datuk.Item("Hrono.PersonalID")
1397:                       End While
1398:                       _Datuk.Close()
1430:                       IGridPVN1III.Rows.Add()
1431:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = _persid
1440:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = _Nosauk
1450:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = _Pvnn
1460:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = _SummaOB
1470:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = _SummaPVN
1490:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = _Dokum
1510:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = _Datums
1520:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "42.1"
1521:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "1"
1530:                       _Nosauk = ""       'nodzēšam, jo citādi stāsies vērtibas kuras var nepietikties
                        _persid = -1
                        _Pvnn = ""
                        _SummaOB = 0
                        _SummaPVN = 0
                        _Dokum = ""
                        _Datums = Nothing
1524:                   End While
1540:                   _DrSql.Close()
1550:               End If
1560:               Kluda = True
1570:               _atlikumi.Clear()

1700:               _refresh = "SELECT Parskkonts FROM Parskats INNER JOIN "
                ' Section 41.1 (Parskveids 3) sums like section 48.2, so its PVN column is 0. Rows
                ' with code "41.1" are skipped by all three closing passes, so they stay one row
                ' per document.
                _refresh = _refresh & "Parskchild ON Parskats.ParskID = ParskChild.ParskID "
                _refresh = _refresh & "WHERE Parskveids = 3 And Parskatkods = 105"
1701:               _kont.CommandText = _refresh
1702:               _DrSql = _kont.ExecuteReader  'datus konkrētiem kontiem
1703:               If _DrSql.HasRows = False Then
1705:                   Kluda = False
1706:               Else
1707:                   While _DrSql.Read = True
1708:                       If Not _atlikumi.ContainsKey(CStr(_DrSql.Item("Parskkonts"))) Then _atlikumi.Add(CStr(_DrSql.Item("Parskkonts")), CStr(_DrSql.Item("Parskkonts")))
1709:                   End While
1710:               End If
1711:               _DrSql.Close()
1712:               If Kluda = True Then
                    'Ieņem Hrono ID, Hrono datuma mainīgos
1713:                   _strsql = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID " & _
                        "WHERE Kontets = 1 " & _SQL & "And KKonts IN (" & _refresh & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"
1720:                   _kont.CommandText = _strsql
1730:                   _DrSql = _kont.ExecuteReader
1740:                   While _DrSql.Read = True
1750:                       _strsql = "SELECT * FROM Hrono, Hronokont, Personal" & _
                            " WHERE Hrono.HronoID = Hronokont.HronoID" & _
                            " And Hrono.PersonalID = Personal.PersonalID" & _
                            " And Hrono.HronoID = " & CInt(_DrSql.Item("HronoID"))
1760:                       _datu.CommandText = _strsql
1770:                       _Datuk = _datu.ExecuteReader
1780:                       While _Datuk.Read = True
1781:                           _Nosauk = CStr(_Datuk.Item("Name")) & " " & CStr(_Datuk.Item("Vards"))
1782:                           _Pvnn = If(IsDBNull(_Datuk.Item("PvnNr")), "", CStr(_Datuk.Item("PvnNr")))
1783:                           If _kaskontl.ContainsValue(CStr(_Datuk.Item("DKonts"))) Or _kaskontl.ContainsValue(CStr(_Datuk.Item("KKonts"))) Then
                            Else
1784:                               If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) And CInt(_Datuk.Item("Hronokont.Tips")) <> 4 Then
1785:                                   _SummaOB = _SummaOB + CDec(_Datuk.Item("SummaLVL"))
1786:                               End If
1787:                               If _atlikumi.ContainsValue(CStr(_Datuk.Item("KKonts"))) = False Then
1788:                                   _SummaPVN = 0
1789:                               End If
1790:                           End If
1794:                           _Dokum = CStr(_Datuk.Item("Hrono.Rezerve1")) & " " & CStr(_Datuk.Item("Docnr"))
1795:                           _Datums = _Datuk.Item("Datums")
1796:                           _persid = _Datuk.Item("Hrono.PersonalID")
1797:                       End While
1798:                       _Datuk.Close()
1830:                       IGridPVN1III.Rows.Add()
1831:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = _persid
1840:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = _Nosauk
1850:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = _Pvnn
1860:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = _SummaOB
1870:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = _SummaPVN
1890:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = _Dokum
1910:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = _Datums
1920:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "41.1"
1921:                       IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "1"
1923:                       _Nosauk = ""       'nodzēšam, jo citādi stāsies vērtibas kuras var nepietikties
                        ' _persid is not set back to -1 in this section. The leftover value
                        ' reaches no merge, because this is the last section and every pass skips
                        ' rows with code "41.1".
                        _Pvnn = ""
                        _SummaOB = 0
                        _SummaPVN = 0
                        _Dokum = ""
                        _Datums = Nothing
1924:                   End While
1940:                   _DrSql.Close()
1950:               End If
1960:               Kluda = True
1970:               _atlikumi.Clear()
1980:           End Using
1981:       End Using

2400:       If IsNumeric(TextBox4.Text) = True Then
2410:           _Pvn0Akt = TextBox4.Text
2420:       Else
2430:           _Pvn0Akt = Val(TextBox4.Text)
2440:           Text1.Text = Val(TextBox4.Text)
2450:       End If
2455:
2460:       If CheckBox4.CheckState = CheckState.Checked Then
2480:           If IGridPVN1III.Rows.Count > 0 Then
2490:               For _Personid = 0 To IGridPVN1III.Rows.Count - 1
2500:                   If CStr(IGridPVN1III.Cells(_Personid, "3").Value) = "41.1" Then
2501:                   ElseIf CStr(IGridPVN1III.Cells(_Personid, "6").Value) = "V" Then
2502:                   ElseIf CInt(IGridPVN1III.Cells(_Personid, "PersonalID").Value) < 0 Then
2503:                   Else
2510:                       _dksum = 0
                        ' CheckBox4 merge from this row. Every row from here to the end with the
                        ' same PersonalID is added up if it is not code 41.1, not "V", and has
                        ' Summa below the threshold; the starting row counts only if it is below
                        ' too. When the total reaches the threshold, those rows get PersonalID -2,
                        ' so later iterations skip them, and one "V" row with both totals is
                        ' appended. Example with threshold 1000: a partner's rows of 400, 700 and
                        ' 1200 give a "V" row of 1100, and the 1200 row stays.
                        _OB = 0
2520:                       _KopPersid = CInt(IGridPVN1III.Cells(_Personid, "PersonalID").Value)
2540:                       _KopNosauk = CStr(IGridPVN1III.Cells(_Personid, "1").Value)
2550:                       _reg_nr = CStr(IGridPVN1III.Cells(_Personid, "2").Value)

2560:                       For _i = _Personid To IGridPVN1III.Rows.Count - 1
2570:                           If CStr(IGridPVN1III.Cells(_i, "3").Value) = "41.1" Then
2571:                           ElseIf CStr(IGridPVN1III.Cells(_i, "6").Value) = "V" Then
2572:                           ElseIf CDec(IGridPVN1III.Cells(_i, "Summa").Value) >= CDec(TextBox4.Text) Then
2573:                           ElseIf CInt(IGridPVN1III.Cells(_i, "PersonalID").Value) < 0 Then
2574:                           Else
2580:                               If _KopPersid = CInt(IGridPVN1III.Cells(_i, "PersonalID").Value) Then
2590:                                   _dksum = _dksum + CDec(IGridPVN1III.Cells(_i, "Summa").Value)
2591:                                   _OB = _OB + CDec(IGridPVN1III.Cells(_i, "PVN").Value)
2600:                               End If
2610:                           End If
2620:                       Next

2630:                       If _dksum >= CDec(TextBox4.Text) Then
2631:                           For _i = _Personid To IGridPVN1III.Rows.Count - 1
2632:                               If CStr(IGridPVN1III.Cells(_i, "3").Value) = "41.1" Then
2633:                               ElseIf CStr(IGridPVN1III.Cells(_i, "6").Value) = "V" Then
2634:                               ElseIf CDec(IGridPVN1III.Cells(_i, "Summa").Value) >= CDec(TextBox4.Text) Then
2635:                               ElseIf CInt(IGridPVN1III.Cells(_i, "PersonalID").Value) < 0 Then
2636:                               Else
2637:                                   If _KopPersid = CInt(IGridPVN1III.Cells(_i, "PersonalID").Value) Then
2638:                                       IGridPVN1III.Cells(_i, "PersonalID").Value = -2
2639:                                   End If
2640:                               End If
2641:                           Next

2642:                           IGridPVN1III.Rows.Add()
2643:                           IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = _KopPersid
2644:                           IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = _KopNosauk
2650:                           IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = _reg_nr
2660:                           IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = _dksum
2670:                           IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = _OB
2681:                           IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "V"
3000:                       End If
3010:                   End If
3020:               Next

3050:               For _i = IGridPVN1III.Rows.Count - 1 To 0 Step -1
3060:                   If CInt(IGridPVN1III.Cells(_i, "PersonalID").Value) = -2 Then
3070:                       IGridPVN1III.Rows.RemoveAt(_i)
3080:                   End If
3090:               Next
3400:           End If
        End If
3410:       If CheckBox3.Checked Then
3420:           If IGridPVN1III.Rows.Count > 0 Then
                ' CheckBox3 builds one total for the whole grid, not one per partner. Every row
                ' with Summa below _Pvn0Akt, other than code 41.1 and "V" rows, is added and then
                ' removed. A single "T" row without a partner is appended when either total is
                ' nonzero. Example with threshold 1000: rows of 200 and 300 with PVN 42 and 63
                ' become one "T" row of 500 and 105.
                _dksum = 0
                _OB = 0
3490:               For _Personid = 0 To IGridPVN1III.Rows.Count - 1
3500:                   If CDec(IGridPVN1III.Cells(_Personid, "Summa").Value) < _Pvn0Akt Then
3501:                       If CStr(IGridPVN1III.Cells(_Personid, "3").Value) = "41.1" Then
3502:                       ElseIf CStr(IGridPVN1III.Cells(_Personid, "6").Value) = "V" Then
3503:                       Else
3510:                           _dksum = _dksum + CDec(IGridPVN1III.Cells(_Personid, "Summa").Value)
3520:                           _OB = _OB + CDec(IGridPVN1III.Cells(_Personid, "PVN").Value)
3530:                       End If
3531:                   End If
3540:               Next

3550:               For _Personid = IGridPVN1III.Rows.Count - 1 To 0 Step -1
3560:                   If CDec(IGridPVN1III.Cells(_Personid, "Summa").Value) < _Pvn0Akt Then
3561:                       If CStr(IGridPVN1III.Cells(_Personid, "3").Value) = "41.1" Then
3562:                       ElseIf CStr(IGridPVN1III.Cells(_Personid, "6").Value) = "V" Then
3563:                       Else
3570:                           IGridPVN1III.Rows.RemoveAt(_Personid)
3571:                       End If
3580:                   End If
3590:               Next

3600:               If _dksum <> 0 Or _OB <> 0 Then
3610:                   IGridPVN1III.Rows.Add()
3630:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = _dksum
3640:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = _OB
3641:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "T"
3650:               End If
3660:           End If
3670:       End If
3710:       If CheckBox5.Checked Then
3720:           If IGridPVN1III.Rows.Count > 0 Then
3780:               _dksum = 0
                ' CheckBox5 takes rows with Summa above the fixed 150 and a VAT number column that
                ' is blank after Trim, other than code 41.1, "V" and "T" rows. These are summed,
                ' removed and replaced by one "X" row. A row of exactly 150 stays. Example: a 400
                ' row with no VAT number moves into "X", while the same row with a VAT number
                ' stays.
                _OB = 0

3790:               For _Personid = 0 To IGridPVN1III.Rows.Count - 1
3800:                   If CDec(IGridPVN1III.Cells(_Personid, "Summa").Value) > 150 Then
3801:                       If CStr(IGridPVN1III.Cells(_Personid, "3").Value) = "41.1" Then
3802:                       ElseIf CStr(IGridPVN1III.Cells(_Personid, "6").Value) = "V" Then
3803:                       ElseIf CStr(IGridPVN1III.Cells(_Personid, "6").Value) = "T" Then
3804:                       ElseIf CStr(IGridPVN1III.Cells(_Personid, "2").Value).Trim <> "" Then
3805:                       Else
3810:                           _dksum = _dksum + CDec(IGridPVN1III.Cells(_Personid, "Summa").Value)
3820:                           _OB = _OB + CDec(IGridPVN1III.Cells(_Personid, "PVN").Value)
3830:                       End If
3831:                   End If
3840:               Next

3850:               For _Personid = IGridPVN1III.Rows.Count - 1 To 0 Step -1
3860:                   If CDec(IGridPVN1III.Cells(_Personid, "Summa").Value) > 150 Then
3861:                       If CStr(IGridPVN1III.Cells(_Personid, "3").Value) = "41.1" Then
3862:                       ElseIf CStr(IGridPVN1III.Cells(_Personid, "6").Value) = "V" Then
3863:                       ElseIf CStr(IGridPVN1III.Cells(_Personid, "6").Value) = "T" Then
3864:                       ElseIf CStr(IGridPVN1III.Cells(_Personid, "2").Value).Trim <> "" Then
3865:                       Else
3870:                           IGridPVN1III.Rows.RemoveAt(_Personid)
3871:                       End If
3880:                   End If
3890:               Next

3900:               If _dksum <> 0 Or _OB <> 0 Then
3910:                   IGridPVN1III.Rows.Add()
3930:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = _dksum
3940:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = _OB
3941:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "X"
3950:               End If
3960:           End If
3970:       End If
4080:       IGridPVN1III.Cols("1").AutoWidth()
4090:       IGridPVN1III.Cols("2").AutoWidth()
4110:       IGridPVN1III.Cols("Summa").AutoWidth()
4120:       IGridPVN1III.Cols("PVN").AutoWidth()
4130:       IGridPVN1III.Cols("7").AutoWidth()
4140:       IGridPVN1III.Cols("8").AutoWidth()
4150:       IGridPVN1III.Rows.AutoHeight()

4170:       Cursor = Cursors.Default

9560:       Exit Sub
' Reached only through On Error. The normal path leaves by the Exit Sub above, so the logging call
' never runs on success.
ERR_:
9580:       Cursor = Cursors.Default
            ' The inner reader is closed before the outer one. The IsNot Nothing test covers an
            ' error raised before any reader existed, and IsClosed covers a reader already closed
            ' at the end of its loop, so a failure leaves neither reader open on DBcnn.
            If _Datuk IsNot Nothing AndAlso Not _Datuk.IsClosed Then _Datuk.Close()
            If _DrSql IsNot Nothing AndAlso Not _DrSql.IsClosed Then _DrSql.Close()
9590:       Zalktis_Citi.ErrorSystem.Kluda("frmpvn08", "AprekinatPVN1III", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

End Class
