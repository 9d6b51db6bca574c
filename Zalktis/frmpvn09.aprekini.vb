' Fills IGridPVN1III with VAT report rows for the period chosen by ComboBox1 (year) and ComboBox2
' (month, quarter or half-year). Accounts from Parskats/Parskchild with Parskveids 100 are loaded
' first, and any posting that touches them is left out of every total. For each of six account
' groups (Parskveids 1, 4, 5, 6, 7 and 3, all with Parskatkods 105), the code finds the Hrono
' documents in the period that post to those accounts and writes one row per document, with its
' code in column "3". After that, the grid itself is reworked in a fixed order: CheckBox4 merges
' one person's small rows into a "V" row, CheckBox3 folds the remaining small rows into one "T"
' row, and CheckBox5 folds rows of 150 or more that have no registration number into one "X" row.
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi

Partial Class frmpvn09
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Needs DBcnn usable by new commands, a year in ComboBox1.Text and a ComboBox2 index from 0 to
    ''' 17. The grid is cleared at the start, so repeated runs replace the rows rather than stacking
    ''' them. On Error sends any failure to Error_Handler, which logs it and returns. Any rows added
    ''' before the failure stay in the grid.
    ''' </summary>
    Private Sub AprekinatPVN1III()

10:     On Error GoTo Error_Handler


        ' sSQL holds two query shapes in turn. The first is a section's grouped document list,
        ' with one row per HronoID and date. The second is the per-document query that returns
        ' every posting of one document joined with its Personal record.
        Dim sSQL As String
        ' KontuSaraksts is run on its own to fill Konti or KontiAtstaj. The same text is then
        ' pasted unchanged as the subquery in "KKonts IN (...)". This keeps the documents a
        ' section selects and the accounts it tests postings against always the same set.
        Dim KontuSaraksts As String
21:     Dim DatuNosac As String = ""
        Dim i As Integer
        ' Summa and Pvn are running totals shared by the three grid passes after the queries. Each
        ' pass sets them to zero before it uses them.
        Dim Summa As Decimal
        ' LimitsPVN1III is read from NumBoxPVN1III only after all document rows exist. It is the
        ' threshold for CheckBox4 and CheckBox3. Summa1 and Pvn1 are not assigned in this method.
        Dim Pvn, Summa1, Pvn1, LimitsPVN1III As Decimal

25:     Dim PVN1III As Boolean = True
26:     Dim Nosaukums As String = ""
        ' Name, Vards, Rezerve1, Docnr and DocName go through CStr, which throws on DBNull. Datums
        ' and PersonalID are assigned the same way. A null in any of them ends the run through
        ' Error_Handler. A null PvnNr gives "".
        Dim Reg_Nr As String = ""
        ' In sections 41, 42, 44 and 42.1, a posting's SummaLVL goes into SummaNod when its KKonts
        ' is not a section account and its Hronokont.Tips is not 4. It goes into PvnNod when its
        ' KKonts is a section account. Example: a document with postings of 100 to an unlisted
        ' credit account and 21 to a listed one gives Summa 100 and PVN 21.
        Dim SummaNod As Decimal = 0
        Dim PvnNod As Decimal = 0
        ' Dokuments is built from Hrono.Rezerve1, a space and Docnr, and goes to column "7".
        Dim Dokuments As String = ""
        ' Before the first row, Datums holds Date.Now; after each row it is set to Nothing, that
        ' is Date.MinValue. A document whose posting query returns no rows keeps whichever of
        ' these values it holds at that point.
        Dim Datums As Date = Date.Now

        ' -1 means no posting row was read for the document, so the row's PersonalID stays
        ' negative. All later passes that test PersonalID skip negative values. CheckBox4 also
        ' uses -2 to mark rows it has merged.
        Dim Personals As Integer = -1
        ' Rinda1 goes to column "6" only in the first (41) section; the other sections write the
        ' string "1". The grid passes later put "V", "T" or "X" into the same column to mark the
        ' summary rows they add.
        Dim Rinda1 As Integer
        Dim Maksatajs As Integer

27:     Dim Konti As New Hashtable
28:     Dim KontiAtstaj As New Hashtable
        ' Both readers are declared outside the Using blocks so that Error_Handler can still reach
        ' and close them. DBread reads on DBkom, and DBread1 reads on DBkom1 while DBread stays
        ' open on the document list.
        Dim DBread As OleDb.OleDbDataReader = Nothing
        Dim DBread1 As OleDb.OleDbDataReader = Nothing

        ' Personala1, Vards and Uzvards copy row i's PersonalID, column "1" (the name) and column
        ' "2" into the "V" row that CheckBox4 adds. Uzvards therefore carries the PvnNr value, not
        ' a surname.
        Dim Personala1 As Integer
        Dim Vards As String
        Dim Uzvards As String

30:     Using DBkom = New OleDb.OleDbCommand("", DBcnn)
31:         Using DBkom1 = New OleDb.OleDbCommand("", DBcnn)
50:             Cursor = Cursors.WaitCursor
51:             IGridPVN1III.Rows.Clear()
52:             Label3.Text = ""

                'Konstruējam SQL kādi kontu tipi nodokļus neatzīst, piem 105 01
55:             KontuSaraksts = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 100 And Parskatkods = 105"
56:             DBkom.CommandText = KontuSaraksts
                ' An account repeated within one list query is taken once into KontiAtstaj or
                ' Konti. Konti is cleared between sections so that each section sees only its own
                ' accounts.
57:             DBread = DBkom.ExecuteReader

61:             While DBread.Read
62:                 If Not KontiAtstaj.ContainsKey(CStr(DBread("Parskkonts"))) Then KontiAtstaj.Add(CStr(DBread("Parskkonts")), CStr(DBread("Parskkonts")))
                End While
65:             DBread.Close()

                ' Fix(Val(...)) keeps the integer part of the year text: "2024" gives "2024", and
                ' text without a leading number gives "0". Gads is pasted into every date literal
                ' below.
                Dim Gads As String = Fix(Val(ComboBox1.Text)).ToString()

70:             Select Case ComboBox2.SelectedIndex
                    ' Indexes 0 to 11 are single months. DateSerial with day 0 of the following
                    ' month gives the last day of this month. Example: index 1 and year 2024 give
                    ' DateSerial(2024, 3, 0), which is Feb 29, so the condition becomes Datums >=
                    ' #02/01/2024 00:00:00 AM# and Datums < #02/29/2024 23:59:59 PM#. The #
                    ' literals are written month first.
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
72:                     DatuNosac = " And Datums >= #" + (ComboBox2.SelectedIndex + 1).ToString("00") + "/01/"
73:                     DatuNosac = DatuNosac + Gads + " 00:00:00 AM# "
74:                     DatuNosac = DatuNosac + " And Datums < #" + (ComboBox2.SelectedIndex + 1).ToString("00") + "/" + DateSerial(Val(ComboBox1.Text), ComboBox2.SelectedIndex + 1 + 1, 0).Day.ToString("00") + "/"
75:                     DatuNosac = DatuNosac + Gads + " 23:59:59 PM# "
                    ' Indexes 12 to 15 are quarters. Their end days are fixed (31, 30, 30, 31), so
                    ' no DateSerial call is needed.
                    Case 12
77:                     DatuNosac = " And Datums >= #01/01/" + Gads + " 00:00:00 AM# "
78:                     DatuNosac = DatuNosac + " And Datums < #03/31/" + Gads + " 23:59:59 PM# "
                    Case 13
80:                     DatuNosac = " And Datums >= #04/01/" + Gads + " 00:00:00 AM# "
81:                     DatuNosac = DatuNosac + " And Datums < #06/30/" + Gads + " 23:59:59 PM# "
                    Case 14
83:                     DatuNosac = " And Datums >= #07/01/" + Gads + " 00:00:00 AM# "
84:                     DatuNosac = DatuNosac + " And Datums < #09/30/" + Gads + " 23:59:59 PM# "
                    Case 15
86:                     DatuNosac = " And Datums >= #10/01/" + Gads + " 00:00:00 AM# "
87:                     DatuNosac = DatuNosac + " And Datums < #12/31/" + Gads + " 23:59:59 PM# "
                    ' Indexes 16 and 17 are the first and second half of the year, built from the
                    ' same fixed start and end days as the quarters.
                    Case 16
89:                     DatuNosac = " And Datums >= #01/01/" + Gads + " 00:00:00 AM# "
90:                     DatuNosac = DatuNosac + " And Datums < #06/30/" + Gads + " 23:59:59 PM# "
                    Case 17
92:                     DatuNosac = " And Datums >= #07/01/" + Gads + " 00:00:00 AM# "
93:                     DatuNosac = DatuNosac + " And Datums < #12/31/" + Gads + " 23:59:59 PM# "
                    ' Any other index, including -1 when nothing is selected, shows the index and
                    ' returns before any section query runs. The grid has already been cleared by
                    ' then.
                    Case Else
95:                     MessageBox.Show("Kļūda case izvēlē, selectindex vērtība: " & ComboBox2.SelectedIndex)
                        ' The cursor must be reset here because Exit Sub skips the reset at the
                        ' normal end of the method.
                        Cursor = Cursors.Default
                        Exit Sub
                End Select

                'Konstruējam SQL kādi kontu tipi ir deklarācijas 1.daļa (ienākumi, no kuriem ievākts nodoklis).
100:            KontuSaraksts = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 1 And Parskatkods = 105"
101:            DBkom.CommandText = KontuSaraksts
102:            DBread = DBkom.ExecuteReader

103:            If Not DBread.HasRows Then
105:                PVN1III = False
                Else
107:                While DBread.Read
108:                    If Not Konti.ContainsKey(CStr(DBread("Parskkonts"))) Then Konti.Add(CStr(DBread("Parskkonts")), CStr(DBread("Parskkonts")))
                    End While
                End If
111:            DBread.Close()


                'Apstrādājam 1. daļa datus
112:            If PVN1III Then

113:                sSQL = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON" _
                    + " Hrono.HronoID = Hronokont.HronoID" _
                    + " WHERE Kontets = 1 " + DatuNosac _
                    + "And KKonts IN (" + KontuSaraksts + ") " _
                    + "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"

120:                DBkom.CommandText = sSQL
130:                DBread = DBkom.ExecuteReader

140:                While DBread.Read


150:                    sSQL = "SELECT * FROM Hrono, Hronokont, Personal " _
                        + " WHERE Hrono.HronoID = Hronokont.HronoID " _
                        + " And Hrono.PersonalID = Personal.PersonalID " _
                        + " And Hrono.HronoID = " & CInt(DBread("HronoID"))

160:                    DBkom1.CommandText = sSQL
170:                    DBread1 = DBkom1.ExecuteReader

180:                    While DBread1.Read

181:                        Nosaukums = CStr(DBread1("Name")) + " " + CStr(DBread1("Vards"))

182:                        Reg_Nr = If(IsDBNull(DBread1("PvnNr")), "", CStr(DBread1("PvnNr")))

185:                        If KontiAtstaj.ContainsValue(CStr(DBread1("DKonts"))) Or
                                     KontiAtstaj.ContainsValue(CStr(DBread1("KKonts"))) Then

                            Else
186:                            If Not Konti.ContainsValue(CStr(DBread1("KKonts"))) And
                                        CInt(DBread1("Hronokont.Tips")) <> 4 Then
187:                                SummaNod = SummaNod + CDec(DBread1("SummaLVL"))
                                End If

190:                            If Konti.ContainsValue(CStr(DBread1("KKonts"))) Then

191:                                PvnNod = PvnNod + CDec(DBread1("SummaLVL"))
                                End If
                            End If

194:                        Dokuments = CStr(DBread1("Hrono.Rezerve1")) + " " + CStr(DBread1("Docnr"))
195:                        Datums = DBread1("Datums")
196:                        Personals = DBread1("Hrono.PersonalID")
197:                        If CStr(DBread1("DocName")).ToLower.Contains("čeks") Or CStr(DBread1("DocName")).ToLower.Contains("kvīts") Then
200:                            Rinda1 = 2
                            Else
                                ' This test runs only when DocName contains neither "čeks" nor
                                ' "kvīts", so such a document gets 2 even if its Hrono.Tips is 1,
                                ' 2 or 3. Every posting of one document repeats the same Hrono
                                ' fields, so setting Rinda1 on each posting gives the same final
                                ' value.
                                If CInt(DBread1("Hrono.Tips")) = 1 Or CInt(DBread1("Hrono.Tips")) = 2 Or CInt(DBread1("Hrono.Tips")) = 3 Then
203:                                Rinda1 = 3
                                Else
205:                                Rinda1 = 1
                                End If


                            End If

                        End While
212:                    DBread1.Close()

230:                    IGridPVN1III.Rows.Add()
231:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = Personals

240:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = Nosaukums

250:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = Reg_Nr

260:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = SummaNod

270:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = PvnNod

290:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = Dokuments

310:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = Datums

320:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "41"

321:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = Rinda1

323:                    Nosaukums = ""
                        ' These resets keep documents apart: SummaNod and PvnNod add up every
                        ' posting of a document, so without zeroing them the next row would
                        ' include this one's totals. Personals and Rinda1 are reset as well.
                        Personals = -1
                        Rinda1 = 0
                        Reg_Nr = ""
                        SummaNod = 0
                        PvnNod = 0
                        Dokuments = ""
                        Datums = Nothing
                    End While
340:                DBread.Close()
                End If

360:            PVN1III = True

370:            Konti.Clear()

                'Konstruējam SQL 1.1  pievienotās vērtības nodokli neatskaitītais
400:            KontuSaraksts = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 4 And Parskatkods = 105"
401:            DBkom.CommandText = KontuSaraksts
402:            DBread = DBkom.ExecuteReader

403:            If Not DBread.HasRows Then
405:                PVN1III = False
                Else
407:                While DBread.Read
408:                    If Not Konti.ContainsKey(CStr(DBread("Parskkonts"))) Then Konti.Add(CStr(DBread("Parskkonts")), CStr(DBread("Parskkonts")))
                    End While
                End If
411:            DBread.Close()

                'Apstrādājam 1.1 darbību datus
412:            If PVN1III Then

413:                sSQL = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON" _
                    + " Hrono.HronoID = Hronokont.HronoID" _
                    + " WHERE Kontets = 1 " + DatuNosac _
                    + "And KKonts IN (" + KontuSaraksts + ") " _
                    + "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"

420:                DBkom.CommandText = sSQL
430:                DBread = DBkom.ExecuteReader

440:                While DBread.Read

450:                    sSQL = "SELECT * FROM Hrono, Hronokont, Personal " _
                            + " WHERE Hrono.HronoID = Hronokont.HronoID " _
                            + " And Hrono.PersonalID = Personal.PersonalID " _
                            + " And Hrono.HronoID = " & CInt(DBread("HronoID"))

460:                    DBkom1.CommandText = sSQL
470:                    DBread1 = DBkom1.ExecuteReader

480:                    While DBread1.Read

481:                        Nosaukums = CStr(DBread1("Name")) + " " + CStr(DBread1("Vards"))
482:                        Reg_Nr = If(IsDBNull(DBread1("PvnNr")), "", CStr(DBread1("PvnNr")))
483:                        If KontiAtstaj.ContainsValue(CStr(DBread1("DKonts"))) Or
                                KontiAtstaj.ContainsValue(CStr(DBread1("KKonts"))) Then

                            Else
484:                            If Not Konti.ContainsValue(CStr(DBread1("KKonts"))) And
                                    CInt(DBread1("Hronokont.Tips")) <> 4 Then
485:                                SummaNod = SummaNod + CDec(DBread1("SummaLVL"))
                                End If

487:                            If Konti.ContainsValue(CStr(DBread1("KKonts"))) Then

488:                                PvnNod = PvnNod + CDec(DBread1("SummaLVL"))
                                End If

                            End If


494:                        Dokuments = CStr(DBread1("Hrono.Rezerve1")) + " " + CStr(DBread1("Docnr"))
495:                        Datums = DBread1("Datums")
496:                        Personals = DBread1("Hrono.PersonalID")

                        End While
498:                    DBread1.Close()

530:                    IGridPVN1III.Rows.Add()
531:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = Personals

540:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = Nosaukums

550:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = Reg_Nr

560:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = SummaNod

570:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = PvnNod

590:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = Dokuments

610:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = Datums

620:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "42"

621:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "1"

623:                    Nosaukums = ""
                        ' The 42 section resets the same fields, except Rinda1: it writes the
                        ' literal "1" into column "6" instead.
                        Personals = -1
                        Reg_Nr = ""
                        SummaNod = 0
                        PvnNod = 0
                        Dokuments = ""
                        Datums = Nothing
                    End While
640:                DBread.Close()
                End If


660:            PVN1III = True

661:            Konti.Clear()

                'Konstruējam SQL 1.2. preču atlikums garantijas laikā
700:            KontuSaraksts = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 5 And Parskatkods = 105"
701:            DBkom.CommandText = KontuSaraksts
702:            DBread = DBkom.ExecuteReader

703:            If Not DBread.HasRows Then
705:                PVN1III = False
                Else
707:                While DBread.Read
708:                    If Not Konti.ContainsKey(CStr(DBread("Parskkonts"))) Then Konti.Add(CStr(DBread("Parskkonts")), CStr(DBread("Parskkonts")))
                    End While
                End If
711:            DBread.Close()

                'Apstrādājam 1.2 darbību datus
712:            If PVN1III Then

713:                sSQL = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON" _
                    + " Hrono.HronoID = Hronokont.HronoID" _
                    + " WHERE Kontets = 1 " + DatuNosac _
                    + "And KKonts IN (" + KontuSaraksts + ") " _
                    + "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"

720:                DBkom.CommandText = sSQL
730:                DBread = DBkom.ExecuteReader

740:                While DBread.Read

750:                    sSQL = "SELECT * FROM Hrono, Hronokont, Personal " _
                            + " WHERE Hrono.HronoID = Hronokont.HronoID " _
                            + " And Hrono.PersonalID = Personal.PersonalID " _
                            + " And Hrono.HronoID = " & CInt(DBread("HronoID"))

760:                    DBkom1.CommandText = sSQL
770:                    DBread1 = DBkom1.ExecuteReader

780:                    While DBread1.Read

781:                        Nosaukums = CStr(DBread1("Name")) + " " + CStr(DBread1("Vards"))
782:                        Reg_Nr = If(IsDBNull(DBread1("PvnNr")), "", CStr(DBread1("PvnNr")))
783:                        If KontiAtstaj.ContainsValue(CStr(DBread1("DKonts"))) Or
                                KontiAtstaj.ContainsValue(CStr(DBread1("KKonts"))) Then

                            Else
784:                            If Not Konti.ContainsValue(CStr(DBread1("KKonts"))) And
                                        CInt(DBread1("Hronokont.Tips")) <> 4 Then
785:                                SummaNod = SummaNod + CDec(DBread1("SummaLVL"))
                                End If

787:                            If Konti.ContainsValue(CStr(DBread1("KKonts"))) Then

788:                                PvnNod = PvnNod + CDec(DBread1("SummaLVL"))
                                End If
                            End If

794:                        Dokuments = CStr(DBread1("Hrono.Rezerve1")) + " " + CStr(DBread1("Docnr"))
795:                        Datums = DBread1("Datums")
796:                        Personals = DBread1("Hrono.PersonalID")

                        End While
798:                    DBread1.Close()

830:                    IGridPVN1III.Rows.Add()
831:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = Personals

840:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = Nosaukums

850:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = Reg_Nr

860:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = SummaNod

870:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = PvnNod

890:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = Dokuments

910:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = Datums

920:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "44"

921:                    IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "1"

923:                    Nosaukums = ""
                        ' The 44 section resets per document in the same way as the 42 section.
                        Personals = -1
                        Reg_Nr = ""
                        SummaNod = 0
                        PvnNod = 0
                        Dokuments = ""
                        Datums = Nothing
                    End While
940:                DBread.Close()
                End If


960:            PVN1III = True

970:            Konti.Clear()

                'Konstruējam SQL 1.3. no ES iebraukušas preces.

1000:           KontuSaraksts = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 6 And Parskatkods = 105"
1001:           DBkom.CommandText = KontuSaraksts
1002:           DBread = DBkom.ExecuteReader

1003:           If Not DBread.HasRows Then
1005:               PVN1III = False
                Else
1007:               While DBread.Read
1008:                   If Not Konti.ContainsKey(CStr(DBread("Parskkonts"))) Then Konti.Add(CStr(DBread("Parskkonts")), CStr(DBread("Parskkonts")))
                    End While
                End If
1011:           DBread.Close()

1012:           If PVN1III Then

1013:               sSQL = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON" _
                           + " Hrono.HronoID = Hronokont.HronoID" _
                           + " WHERE Kontets = 1 " + DatuNosac _
                           + "And KKonts IN (" + KontuSaraksts + ") " _
                           + "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"

1020:               DBkom.CommandText = sSQL
1030:               DBread = DBkom.ExecuteReader

1040:               While DBread.Read

1050:                   sSQL = "SELECT * FROM Hrono, Hronokont, Personal" _
                            + " WHERE Hrono.HronoID = Hronokont.HronoID" _
                            + " And Hrono.PersonalID = Personal.PersonalID" _
                            + " And Hrono.HronoID = " & CInt(DBread("HronoID"))

1060:                   DBkom1.CommandText = sSQL
1070:                   DBread1 = DBkom1.ExecuteReader

1080:                   While DBread1.Read

1081:                       Nosaukums = CStr(DBread1("Name")) + " " + CStr(DBread1("Vards"))
1082:                       Reg_Nr = If(IsDBNull(DBread1("PvnNr")), "", CStr(DBread1("PvnNr")))
1083:                       If KontiAtstaj.ContainsValue(CStr(DBread1("DKonts"))) Or
                                KontiAtstaj.ContainsValue(CStr(DBread1("KKonts"))) Then

                            Else
1084:                           If Konti.ContainsValue(CStr(DBread1("KKonts"))) And
                                      CInt(DBread1("Hronokont.Tips")) <> 4 Then
1085:                               SummaNod = SummaNod + CDec(DBread1("SummaLVL"))
                                End If

1087:                           If Not Konti.ContainsValue(CStr(DBread1("KKonts"))) Then

1088:                               PvnNod = 0
                                End If
                            End If


1094:                       Dokuments = CStr(DBread1("Hrono.Rezerve1")) + " " + CStr(DBread1("Docnr"))
1095:                       Datums = DBread1("Datums")
1096:                       Personals = DBread1("Hrono.PersonalID")

                        End While
1098:                   DBread1.Close()


1130:                   IGridPVN1III.Rows.Add()
1131:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = Personals

1140:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = Nosaukums

1150:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = Reg_Nr

1160:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = SummaNod

1170:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = PvnNod

1190:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = Dokuments

1210:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = Datums

1220:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "48.2"

1221:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "1"

1223:                   Nosaukums = ""
                        ' The 48.2 section reverses the account test. Only postings credited to a
                        ' section account and not of Hronokont.Tips 4 add to SummaNod. PvnNod is
                        ' only ever set to 0 there, so these rows always show PVN 0.
                        Personals = -1
                        Reg_Nr = ""
                        SummaNod = 0
                        PvnNod = 0
                        Dokuments = ""
                        Datums = Nothing
                    End While
1240:               DBread.Close()
                End If

1260:           PVN1III = True

1270:           Konti.Clear()

                'Konstruējam SQL 2.1 Saņemtie pakalpojumi
1300:           KontuSaraksts = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 7 And Parskatkods = 105"
1301:           DBkom.CommandText = KontuSaraksts
1302:           DBread = DBkom.ExecuteReader

1303:           If Not DBread.HasRows Then
1305:               PVN1III = False
                Else
1307:               While DBread.Read
1308:                   If Not Konti.ContainsKey(CStr(DBread("Parskkonts"))) Then Konti.Add(CStr(DBread("Parskkonts")), CStr(DBread("Parskkonts")))
                    End While
                End If
1311:           DBread.Close()

1312:           If PVN1III Then

1313:               sSQL = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON" _
                           + " Hrono.HronoID = Hronokont.HronoID" _
                           + " WHERE Kontets = 1 " + DatuNosac _
                           + "And KKonts IN (" + KontuSaraksts + ") " _
                           + "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"

1320:               DBkom.CommandText = sSQL
1330:               DBread = DBkom.ExecuteReader

1340:               While DBread.Read

1350:                   sSQL = "SELECT * FROM Hrono, Hronokont, Personal" _
                            + " WHERE Hrono.HronoID = Hronokont.HronoID" _
                            + " And Hrono.PersonalID = Personal.PersonalID" _
                            + " And Hrono.HronoID = " & CInt(DBread("HronoID"))

1360:                   DBkom1.CommandText = sSQL
1370:                   DBread1 = DBkom1.ExecuteReader

1380:                   While DBread1.Read

1381:                       Nosaukums = CStr(DBread1("Name")) + " " + CStr(DBread1("Vards"))
1382:                       Reg_Nr = If(IsDBNull(DBread1("PvnNr")), "", CStr(DBread1("PvnNr")))

1383:                       If KontiAtstaj.ContainsValue(CStr(DBread1("DKonts"))) Or
                                    KontiAtstaj.ContainsValue(CStr(DBread1("KKonts"))) Then

                            Else
1384:                           If Not Konti.ContainsValue(CStr(DBread1("KKonts"))) And
                                        CInt(DBread1("Hronokont.Tips")) <> 4 Then
1385:                               SummaNod = SummaNod + CDec(DBread1("SummaLVL"))
                                End If

1387:                           If Konti.ContainsValue(CStr(DBread1("KKonts"))) Then

1388:                               PvnNod = PvnNod + CDec(DBread1("SummaLVL"))
                                End If
                            End If

1394:                       Dokuments = CStr(DBread1("Hrono.Rezerve1")) + " " + CStr(DBread1("Docnr"))
1395:                       Datums = DBread1("Datums")
1396:                       Personals = DBread1("Hrono.PersonalID")

                        End While
1398:                   DBread1.Close()


1430:                   IGridPVN1III.Rows.Add()
1431:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = Personals

1440:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = Nosaukums

1450:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = Reg_Nr

1460:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = SummaNod

1470:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = PvnNod

1490:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = Dokuments

1510:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = Datums

1520:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "42.1"

1521:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "1"

1530:                   Nosaukums = ""
                        ' The 42.1 section uses the same Summa/PVN split as sections 41, 42 and
                        ' 44, and the same resets.
                        Personals = -1
                        Reg_Nr = ""
                        SummaNod = 0
                        PvnNod = 0
                        Dokuments = ""
                        Datums = Nothing
                    End While
1540:               DBread.Close()
                End If

1560:           PVN1III = True

1570:           Konti.Clear()

                'Konstruējam SQL 1.1.1v
1700:           KontuSaraksts = "SELECT Parskkonts FROM Parskats INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID WHERE Parskveids = 3 And Parskatkods = 105"
1701:           DBkom.CommandText = KontuSaraksts
1702:           DBread = DBkom.ExecuteReader

1703:           If Not DBread.HasRows Then
1705:               PVN1III = False
                Else
1707:               While DBread.Read
1708:                   If Not Konti.ContainsKey(CStr(DBread("Parskkonts"))) Then Konti.Add(CStr(DBread("Parskkonts")), CStr(DBread("Parskkonts")))
                    End While
                End If
1711:           DBread.Close()

1712:           If PVN1III Then

1713:               sSQL = "SELECT Hrono.HronoID, Datums FROM Hrono INNER JOIN Hronokont ON" _
                           + " Hrono.HronoID = Hronokont.HronoID" _
                           + " WHERE Kontets = 1 " + DatuNosac _
                           + "And KKonts IN (" + KontuSaraksts + ") " _
                           + "GROUP BY Hrono.HronoID, Datums ORDER BY Datums"

1720:               DBkom.CommandText = sSQL
1730:               DBread = DBkom.ExecuteReader

1740:               While DBread.Read

1750:                   sSQL = "SELECT * FROM Hrono, Hronokont, Personal" _
                           + " WHERE Hrono.HronoID = Hronokont.HronoID" _
                           + " And Hrono.PersonalID = Personal.PersonalID" _
                           + " And Hrono.HronoID = " & CInt(DBread("HronoID"))

1760:                   DBkom1.CommandText = sSQL
1770:                   DBread1 = DBkom1.ExecuteReader

1780:                   While DBread1.Read

1781:                       Nosaukums = CStr(DBread1("Name")) + " " + CStr(DBread1("Vards"))
1782:                       Reg_Nr = If(IsDBNull(DBread1("PvnNr")), "", CStr(DBread1("PvnNr")))

1783:                       If KontiAtstaj.ContainsValue(CStr(DBread1("DKonts"))) Or
                                   KontiAtstaj.ContainsValue(CStr(DBread1("KKonts"))) Then

                            Else
1784:                           If Konti.ContainsValue(CStr(DBread1("KKonts"))) And
                                        CInt(DBread1("Hronokont.Tips")) <> 4 Then
1785:                               SummaNod = SummaNod + CDec(DBread1("SummaLVL"))
                                End If

1787:                           If Not Konti.ContainsValue(CStr(DBread1("KKonts"))) Then

1788:                               PvnNod = 0
                                End If
                            End If

1794:                       Dokuments = CStr(DBread1("Hrono.Rezerve1")) + " " + CStr(DBread1("Docnr"))
1795:                       Datums = DBread1("Datums")
1796:                       Personals = DBread1("Hrono.PersonalID")

                        End While
1798:                   DBread1.Close()

1830:                   IGridPVN1III.Rows.Add()
1831:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = Personals

1840:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = Nosaukums

1850:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = Reg_Nr

1860:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = SummaNod

1870:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = PvnNod

1890:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "7").Value = Dokuments

1910:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "8").Value = Datums

1920:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "3").Value = "41.1"

1921:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "1"

1923:                   Nosaukums = ""
                        ' The 41.1 section uses the reversed test of the 48.2 section. All three
                        ' grid passes skip code "41.1" rows, so they are never merged, summed or
                        ' removed.
                        Reg_Nr = ""
                        SummaNod = 0
                        PvnNod = 0
                        Dokuments = ""
                        Datums = Nothing
                    End While
1940:               DBread.Close()
                End If

1960:           PVN1III = True

1970:           Konti.Clear()

            End Using
        End Using


2400:   LimitsPVN1III = NumBoxPVN1III.Value

        'Visu PVN maksātāju summeshanas smuks variats

2460:   If CheckBox4.CheckState = CheckState.Checked Then

2480:       If IGridPVN1III.Rows.Count > 0 Then

2490:           For i = 0 To IGridPVN1III.Rows.Count - 1

2500:               If CStr(IGridPVN1III.Cells(i, "3").Value) = "41.1" Then
2501:                   Continue For
                    End If

                    ' "V" rows are the per-person summaries this pass adds. The outer bound was
                    ' fixed when the loop started, so row i never reaches them, but the inner
                    ' loops do.
                    If CStr(IGridPVN1III.Cells(i, "6").Value) = "V" Then
2502:                   Continue For
                    End If

                    ' Rows with a blank column "2" are not grouped by person. They stay for
                    ' CheckBox3, or for CheckBox5 when their Summa is 150 or more.
                    If CStr(IGridPVN1III.Cells(i, "2").Value).Trim = "" Then
2503:                   Continue For
                    End If

                    ' A row is skipped here if it has no person (-1) or if its person has already
                    ' been merged (-2). This is what keeps one person from getting a second "V"
                    ' row from their remaining rows.
                    If CInt(IGridPVN1III.Cells(i, "PersonalID").Value) < 0 Then
2504:                   Continue For
                    End If

2510:               Summa = 0
                    ' Both totals start from zero for each row i, because each row i can start a
                    ' new per-person sum.
                    Pvn = 0

2520:               Personala1 = IGridPVN1III.Cells(i, "PersonalID").Value

2540:               Vards = IGridPVN1III.Cells(i, "1").Value

2550:               Uzvards = IGridPVN1III.Cells(i, "2").Value

2560:               For x = i To IGridPVN1III.Rows.Count - 1

2570:                   If CStr(IGridPVN1III.Cells(x, "3").Value) = "41.1" Then
2571:                       Continue For
                        End If

                        ' The scan starts at i, so rows above i are never counted. Those rows were
                        ' either merged already or left because their own sum stayed under the
                        ' limit.
                        If CStr(IGridPVN1III.Cells(x, "6").Value) = "V" Then
2572:                       Continue For
                        End If

                        ' Only rows under the limit are gathered, and a row at or above it stays
                        ' on its own. Example with limit 1000: a person with rows 400, 700 and
                        ' 1200 gives 400 + 700 = 1100. That reaches the limit, so those two rows
                        ' become one "V" row of 1100 and the 1200 row stays. Rows of 400 and 500
                        ' give 900, and nothing changes.
                        If CDec(IGridPVN1III.Cells(x, "Summa").Value) >= LimitsPVN1III Then
2573:                       Continue For
                        End If

                        ' This skips -1 rows and rows already marked -2, so they don't add to
                        ' another sum.
                        If CInt(IGridPVN1III.Cells(x, "PersonalID").Value) < 0 Then

2574:                       Continue For

                        End If

2580:                   If Personala1 = CInt(IGridPVN1III.Cells(x, "PersonalID").Value) Then

2590:                       Summa = Summa + CDec(IGridPVN1III.Cells(x, "Summa").Value)
2591:                       Pvn = Pvn + CDec(IGridPVN1III.Cells(x, "PVN").Value)

                        End If

                    Next

2630:               If Summa >= LimitsPVN1III Then

2631:                   For x = i To IGridPVN1III.Rows.Count - 1
2632:                       If CStr(IGridPVN1III.Cells(x, "3").Value) = "41.1" Then
2633:                           Continue For
                            End If

                            ' The marking loop repeats the summing loop's filters exactly, so only
                            ' the rows that made up Summa get -2. Rows of the same person at or
                            ' above the limit keep their PersonalID.
                            If CStr(IGridPVN1III.Cells(x, "6").Value) = "V" Then
2634:                           Continue For
                            End If

                            If CDec(IGridPVN1III.Cells(x, "Summa").Value) >= LimitsPVN1III Then
2635:                           Continue For
                            End If

                            If CInt(IGridPVN1III.Cells(x, "PersonalID").Value) < 0 Then

2636:                           Continue For

                            End If
2637:                       If Personala1 = CInt(IGridPVN1III.Cells(x, "PersonalID").Value) Then

2638:                           IGridPVN1III.Cells(x, "PersonalID").Value = -2

                            End If

                        Next

2642:                   IGridPVN1III.Rows.Add()

2643:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PersonalID").Value = Personala1
2644:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "1").Value = Vards
2650:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "2").Value = Uzvards

2660:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = Summa

2670:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = Pvn

2681:                   IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "V"

                    End If
                Next

3050:           For x = IGridPVN1III.Rows.Count - 1 To 0 Step -1

3060:               If CInt(IGridPVN1III.Cells(x, "PersonalID").Value) = -2 Then

3070:                   IGridPVN1III.Rows.RemoveAt(x)

                    End If
                Next

            End If

        End If


3410:   If CheckBox3.Checked = True Then

3420:       If IGridPVN1III.Rows.Count > 0 Then

                ' CheckBox3 runs after CheckBox4, so the -2 rows are already gone and the "V" rows
                ' are skipped. One pair of totals covers all qualifying rows of every person,
                ' including rows with a blank registration number and rows with PersonalID -1.
                Summa = 0
                Pvn = 0

3490:           For i = 0 To IGridPVN1III.Rows.Count - 1

3500:               If CDec(IGridPVN1III.Cells(i, "Summa").Value) < LimitsPVN1III Then
3501:                   If CStr(IGridPVN1III.Cells(i, "3").Value) = "41.1" Then
3502:                       Continue For
                        End If

                        ' "V" rows can be under the limit when CheckBox4 is off or when their
                        ' total is small, but they are kept out of the "T" row.
                        If CStr(IGridPVN1III.Cells(i, "6").Value) = "V" Then
3503:                       Continue For
                        End If


3510:                   Summa = Summa + CDec(IGridPVN1III.Cells(i, "Summa").Value)

3520:                   Pvn = Pvn + CDec(IGridPVN1III.Cells(i, "PVN").Value)

                    End If
                Next

3550:           For i = IGridPVN1III.Rows.Count - 1 To 0 Step -1
3560:               If CDec(IGridPVN1III.Cells(i, "Summa").Value) < LimitsPVN1III Then
3561:                   If CStr(IGridPVN1III.Cells(i, "3").Value) = "41.1" Then
3562:                       Continue For
                        End If

                        ' Rows are removed from the bottom up so that RemoveAt doesn't shift rows
                        ' not yet visited. The tests match the summing loop, so exactly the summed
                        ' rows disappear. A "T" row is added only if some total is not zero.
                        If CStr(IGridPVN1III.Cells(i, "6").Value) = "V" Then
3563:                       Continue For
                        End If

3570:                   IGridPVN1III.Rows.RemoveAt(i)

                    End If
                Next

3600:           If Summa <> 0 Or Pvn <> 0 Then

3610:               IGridPVN1III.Rows.Add()
3630:               IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = Summa

3640:               IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = Pvn

3641:               IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "T"

                End If

            End If

        End If

3710:   If CheckBox5.Checked = True Then

3720:       If IGridPVN1III.Rows.Count > 0 Then


3780:           Summa = 0
                ' CheckBox5 uses a fixed 150 instead of LimitsPVN1III. It runs after CheckBox3, so
                ' with limit 1000 a blank-registration row of 500 has already gone into "T" when
                ' CheckBox3 is on, and goes into "X" only when CheckBox3 is off.
                Pvn = 0

3790:           For i = 0 To IGridPVN1III.Rows.Count - 1

3800:               If CDec(IGridPVN1III.Cells(i, "Summa").Value) >= 150 Then
3801:                   If CStr(IGridPVN1III.Cells(i, "3").Value) = "41.1" Then
3802:                       Continue For
                        End If

                        If CStr(IGridPVN1III.Cells(i, "6").Value) = "V" Then
3803:                       Continue For
                        End If
                        ' The "T" row has no column "2" value, so CStr gives "" and it would pass
                        ' the blank-registration test below. This test keeps it out of the "X"
                        ' row.
                        If CStr(IGridPVN1III.Cells(i, "6").Value) = "T" Then
3804:                       Continue For
                        End If

                        ' Rows that carry a registration number stay as individual rows.
                        If CStr(IGridPVN1III.Cells(i, "2").Value).Trim <> "" Then
3805:                       Continue For
                        End If

3810:                   Summa = Summa + CDec(IGridPVN1III.Cells(i, "Summa").Value)

3820:                   Pvn = Pvn + CDec(IGridPVN1III.Cells(i, "PVN").Value)

                    End If
                Next

3850:           For i = IGridPVN1III.Rows.Count - 1 To 0 Step -1

3860:               If CDec(IGridPVN1III.Cells(i, "Summa").Value) >= 150 Then
3861:                   If CStr(IGridPVN1III.Cells(i, "3").Value) = "41.1" Then
3862:                       Continue For
                        End If

                        ' The removal loop runs bottom up and repeats the summing tests exactly,
                        ' so only rows that were added into the "X" totals are removed.
                        If CStr(IGridPVN1III.Cells(i, "6").Value) = "V" Then
3863:                       Continue For
                        End If
                        If CStr(IGridPVN1III.Cells(i, "6").Value) = "T" Then
3864:                       Continue For
                        End If

                        If CStr(IGridPVN1III.Cells(i, "2").Value).Trim <> "" Then
3865:                       Continue For
                        End If

3870:                   IGridPVN1III.Rows.RemoveAt(i)

                    End If
                Next

3900:           If Summa <> 0 Or Pvn <> 0 Then

3910:               IGridPVN1III.Rows.Add()
3930:               IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "Summa").Value = Summa

3940:               IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "PVN").Value = Pvn

3941:               IGridPVN1III.Cells(IGridPVN1III.Rows.Count - 1, "6").Value = "X"

                End If

            End If

        End If

4080:   IGridPVN1III.Cols("1").AutoWidth()
4090:   IGridPVN1III.Cols("2").AutoWidth()
4110:   IGridPVN1III.Cols("Summa").AutoWidth()
4120:   IGridPVN1III.Cols("PVN").AutoWidth()
4130:   IGridPVN1III.Cols("7").AutoWidth()
4140:   IGridPVN1III.Cols("8").AutoWidth()

4150:   IGridPVN1III.Rows.AutoHeight()
4170:   Cursor = Cursors.Default
9560:   Exit Sub

' Any runtime error jumps here. Erl() returns the last numeric label passed before the error, such
' as 170 when the inner posting query fails, and that label is passed to ErrorSystem.Kluda.
Error_Handler:
9580:   Cursor = Cursors.Default
9590:   ErrorSystem.Kluda("frmpvn09", "AprekinatPVN1III", Erl(), Err.Number, Err.Source, Err.Description)
        ' Either reader may still be open at the failing line. Each one is closed only if it was
        ' created and is still open.
        If DBread1 IsNot Nothing AndAlso Not DBread1.IsClosed Then DBread1.Close()
        If DBread IsNot Nothing AndAlso Not DBread.IsClosed Then DBread.Close()
        Exit Sub
    End Sub


End Class
