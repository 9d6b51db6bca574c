' Fills the IGridPVN2 grid with one row for each client and K letter, totalling signed amounts
' read through OleDb on the DBcnn connection. AprekinatPVN2 drives the work. It clears the grid,
' asks AprekinatSqlPVN2 for a query built from the year in ComboBox1 and the period in ComboBox2,
' then copies each result row into the grid. An empty query text means the builder failed or no
' period matched, and the fill stops with the grid left empty. On closing, the form stores three
' text boxes through DatuIevade.SetAtslega, and each method sends its errors to ErrorSystem.Kluda
' with the failing line number.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Partial Friend Class VatReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleared at the start of each fill, and nothing in this class sets it again.
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its trimmed text is saved under the key "frmpvn031-konts" when the form closes.
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its trimmed text is saved under the key "PVN-prieksn-norma" when the form closes.
    ''' </summary>
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Receives the query result; cells are addressed by the column keys Klients, ValstsKods,
    ''' PVNNr, Summa and K, so those columns must exist in the grid.
    ''' </summary>
    Friend WithEvents IGridPVN2 As TenTec.Windows.iGridLib.iGrid
    ''' <summary>
    ''' Its trimmed text is saved under the key "PVN-prieksn-norma1" when the form closes.
    ''' </summary>
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Runs the period query and rebuilds the grid from it, resetting the wait cursor on every exit
    ''' path: normal, early or error. Each reader row is written into the grid's last row,
    ''' Rows.Count - 1, so PVN2_rindinas_pievienosana must have appended a row first. PVNNr is split
    ''' so the first two characters go to ValstsKods and the rest to PVNNr: "AB123" gives "AB" and
    ''' "123", a two-character value fills only ValstsKods, and a shorter one fills neither.
    ''' </summary>
    Private Sub AprekinatPVN2()

10:         On Error GoTo ErrorHandler

20:         Dim MaxPar As String = ""
21:         Dim ParkonstSQL As String = ""
22:         Dim Teksts As String = ""

25:
30:         Dim SQLcomm As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)
40:
50:         Me.Cursor = Cursors.WaitCursor

60:         IGridPVN2.Rows.Clear()
61:         Label3.Text = ""

620:        SQLcomm.CommandText = AprekinatSqlPVN2()
            ' AprekinatSqlPVN2 returns Nothing when the period index is unknown or building fails,
            ' and in VB a Nothing string compares equal to "", so both cases end here after the
            ' grid has already been cleared.
            If SQLcomm.CommandText = "" Then
                SQLcomm.Dispose()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

630:        Dim SQLReader As OleDb.OleDbDataReader = SQLcomm.ExecuteReader()

640:        Do While SQLReader.Read

730:            PVN2_rindinas_pievienosana()

740:            IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "Klients").Value = CStr(SQLReader.Item("Name")) & " " & CStr(SQLReader.Item("Vards"))
749:            If CStr(SQLReader.Item("PVNNr")).Length >= 2 Then
750:                IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "ValstsKods").Value = CStr(SQLReader.Item("PVNNr")).Substring(0, 2)
751:
            End If

752:            If CStr(SQLReader.Item("PVNNr")).Length > 2 Then
760:                IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "PVNNr").Value = CStr(SQLReader.Item("PVNNr")).Substring(2)
762:
            End If

770:
780:
790:
800:
810:
870:            IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "Summa").Value = CDec(SQLReader.Item("Sumina"))
890:            IGridPVN2.Cells(IGridPVN2.Rows.Count - 1, "K").Value = CStr(SQLReader.Item("K"))

923:
        Loop

940:        SQLReader.Close()
2760:       SQLcomm.Dispose()

4090:       IGridPVN2.Cols.AutoWidth()
4150:       IGridPVN2.Rows.AutoHeight()

4170:       Me.Cursor = Cursors.Default

9560:       Exit Sub
' SQLReader is still Nothing if the error came before ExecuteReader, hence the check. The reader
' is closed before the command is disposed, and Erl() records which numbered line failed.
ErrorHandler:

9580:       Me.Cursor = Cursors.Default
9582:       If SQLReader IsNot Nothing AndAlso Not SQLReader.IsClosed Then SQLReader.Close()
9584:       If SQLcomm IsNot Nothing Then SQLcomm.Dispose()
9590:       ErrorSystem.Kluda("frmpvn07", "AprekinatPVN2", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Builds the query text without running it. Eight SELECTs joined by UNION ALL take lines for
    ''' Parskveids 1 to 4, tagged 'S', 'P', 'G' and 'C' in K, each kind twice. One SELECT matches
    ''' DKonts to Parskkonts when Skaitisana holds 'D', the other matches KKonts when it holds 'K'.
    ''' Outer layers sum SummaLVL per HronoID and Skaitisana, then sign it per HronoID, then total
    ''' per PVNNr, Name, Vards and K into Sumina. Example: 100 under a Skaitisana matching '%+%' and
    ''' 30 under one that does not give 100 - 30 = 70.
    ''' </summary>
    Public Function AprekinatSqlPVN2() As String

10:         On Error GoTo ErrorHandler

50:         Dim ParSQL As String = ""
60:         Dim ParSQLBlock As String = ""
70:         Dim PeriodaNosSQL As String = ""
80:         Dim PeriodaBeigas As String = ""
        ' Val keeps only the leading number of the year text, so non-numeric text yields "0"; the
        ' same Val result also feeds DateSerial below.
        Dim Gads As String = Val(ComboBox1.Text).ToString()


170:        Select Case ComboBox2.SelectedIndex

            ' Indexes 0 to 11 are single months, with month = index + 1 written as two digits in
            ' month/day/year order inside # literals. The upper day is DateSerial(year, month + 1,
            ' 0).Day, the day before the first of the next month. For index 1 in a leap year that
            ' is DateSerial(year, 3, 0), giving "29".
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
200:                ParSQL = " AND Datums >= #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/01/"
210:                ParSQL = ParSQL & Gads & " 00:00:00 AM# "
220:                ParSQL = ParSQL & " AND Datums < #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/" & DateSerial(Val(ComboBox1.Text), ComboBox2.SelectedIndex + 1 + 1, 0).Day.ToString("00") & "/"
230:                ParSQL = ParSQL & Gads & " 23:59:59 PM# "
240:
            ' Indexes 12 to 15 are the four quarters, each with fixed month/day bounds.
            Case 12
250:                ParSQL = " AND Datums >= #01/01/" & Gads & " 00:00:00 AM# "
260:                ParSQL = ParSQL & " AND Datums < #03/31/" & Gads & " 23:59:59 PM# "
270:
            Case 13
280:                ParSQL = " AND Datums >= #04/01/" & Gads & " 00:00:00 AM# "
290:                ParSQL = ParSQL & " AND Datums < #06/30/" & Gads & " 23:59:59 PM# "
300:
            Case 14
310:                ParSQL = " AND Datums >= #07/01/" & Gads & " 00:00:00 AM# "
320:                ParSQL = ParSQL & " AND Datums < #09/30/" & Gads & " 23:59:59 PM# "
330:
            Case 15
340:                ParSQL = " AND Datums >= #10/01/" & Gads & " 00:00:00 AM# "
350:                ParSQL = ParSQL & " AND Datums < #12/31/" & Gads & " 23:59:59 PM# "
360:
            ' Indexes 16 and 17 are the two half-years.
            Case 16
370:                ParSQL = " AND Datums >= #01/01/" & Gads & " 00:00:00 AM# "
380:                ParSQL = ParSQL & " AND Datums < #06/30/" & Gads & " 23:59:59 PM# "
390:
            Case 17
400:                ParSQL = " AND Datums >= #07/01/" & Gads & " 00:00:00 AM# "
410:                ParSQL = ParSQL & " AND Datums < #12/31/" & Gads & " 23:59:59 PM# "
420:
            ' With no period chosen the function returns Nothing, and AprekinatPVN2 stops.
            Case Else
430:                MessageBox.Show("Kļūda case izvēlē, selectindex vērtība: " & ComboBox2.SelectedIndex)
                Exit Function
440:
        End Select

450:

500:        ParSQLBlock = "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'S' AS K, Skaitisana, SummaLVL " _
                    & "FROM Hrono, Hronokont, Personal, Parskats, Parskchild "
        ' ParSQL is spliced into every branch, so each SELECT applies the same date window. UNION
        ' ALL keeps duplicates, so a line that meets both the 'D' and the 'K' condition is counted
        ' once in each branch.
        ParSQLBlock = ParSQLBlock _
                    & "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " _
                    & "AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 1 AND Parskatkods = 106 AND Kontets = 1 " _
                    & ParSQL _
                    & "AND DKonts = Parskkonts AND INSTR(Skaitisana,'D')>0 "

510:        ParSQLBlock = ParSQLBlock _
                    & " UNION ALL " _
                    & "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'S' AS K, Skaitisana, SummaLVL " _
                    & "FROM Hrono, Hronokont, Personal, Parskats, Parskchild " _
                    & "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " _
                    & "AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 1 AND Parskatkods = 106 AND Kontets = 1 " _
                    & ParSQL _
                    & "AND KKonts = Parskkonts AND INSTR(Skaitisana,'K')>0 "

520:
530:        ParSQLBlock = ParSQLBlock _
                    & " UNION ALL "

540:        ParSQLBlock = ParSQLBlock _
                    & "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'P' AS K, Skaitisana, SummaLVL " _
                    & "FROM Hrono, Hronokont, Personal, Parskats, Parskchild "
        ' The 'P' pair repeats the 'S' pair with Parskveids = 2, and the 'G' and 'C' pairs below
        ' do the same for 3 and 4. A change to the joins or the period filter therefore has to be
        ' made in all eight SELECTs.
        ParSQLBlock = ParSQLBlock _
                    & "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " _
                    & "AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 2 AND Parskatkods = 106 AND Kontets = 1 " _
                    & ParSQL _
                    & " AND DKonts = Parskkonts AND INSTR(Skaitisana,'D')>0 "

550:        ParSQLBlock = ParSQLBlock _
                    & " UNION ALL " _
                    & "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'P' AS K, Skaitisana, SummaLVL " _
                    & "FROM Hrono, Hronokont, Personal, Parskats, Parskchild " _
                    & "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " _
                    & "AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 2 AND Parskatkods = 106 AND Kontets = 1 " _
                    & ParSQL _
                    & "AND KKonts = Parskkonts AND INSTR(Skaitisana,'K')>0 "

560:        ParSQLBlock = ParSQLBlock _
                    & " UNION ALL "

570:        ParSQLBlock = ParSQLBlock _
                    & "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'G' AS K, Skaitisana, SummaLVL " _
                    & "FROM Hrono, Hronokont, Personal, Parskats, Parskchild " _
                    & "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " _
                    & "AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 3 AND Parskatkods = 106 AND Kontets = 1 " _
                    & ParSQL _
                    & " AND DKonts = Parskkonts AND INSTR(Skaitisana,'D')>0 "

580:        ParSQLBlock = ParSQLBlock _
                    & " UNION ALL " _
                    & "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'G' AS K, Skaitisana, SummaLVL " _
                    & "FROM Hrono, Hronokont, Personal, Parskats, Parskchild " _
                    & "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " _
                    & "AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 3 AND Parskatkods = 106 AND Kontets = 1 " _
                    & ParSQL _
                    & " AND KKonts = Parskkonts AND INSTR(Skaitisana,'K')>0 "

590:        ParSQLBlock = ParSQLBlock _
                    & " UNION ALL "

600:        ParSQLBlock = ParSQLBlock _
                    & "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'C' AS K, Skaitisana, SummaLVL " _
                    & "FROM Hrono, Hronokont, Personal, Parskats, Parskchild " _
                    & "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " _
                    & "AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 4 AND Parskatkods = 106 AND Kontets = 1 " _
                    & ParSQL _
                    & " AND DKonts = Parskkonts AND INSTR(Skaitisana,'D')>0 "

610:        ParSQLBlock = ParSQLBlock _
                    & " UNION ALL " _
                    & "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'C' AS K, Skaitisana, SummaLVL " _
                    & "FROM Hrono, Hronokont, Personal, Parskats, Parskchild " _
                    & "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " _
                    & "AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 4 AND Parskatkods = 106 AND Kontets = 1 " _
                    & ParSQL _
                    & " AND KKonts = Parskkonts AND INSTR(Skaitisana,'K')>0 "

630:        PeriodaNosSQL = "Select * From (" & ParSQLBlock & ") ORDER BY Name, Vards, PvnNr"
620:        PeriodaBeigas = "Select HronoID, PVNNr, Name, Vards, K, Skaitisana, SUM(SummaLVL) AS SummaLVL From (" & PeriodaNosSQL & ") GROUP BY HronoID, PVNNr, Name, Vards, K, Skaitisana "
650:        PeriodaBeigas = " SELECT HronoID, PVNNr, Name, Vards, K," _
                    & "SUM(IIF(Skaitisana LIKE '%+%',SummaLVL,0-SummaLVL)) AS Sumina " _
                    & "From (" & PeriodaBeigas & ") GROUP BY HronoID, PVNNr, Name, Vards, K"

660:        AprekinatSqlPVN2 = " SELECT PVNNr, Name, Vards, K, SUM(Sumina) as Sumina From (" & PeriodaBeigas & ") GROUP BY  PVNNr, Name, Vards, K"

9000:       Exit Function

' After logging, Err.Clear lets the function end normally, returning Nothing, which AprekinatPVN2
' treats as an empty query.
ErrorHandler:
9010:       ErrorSystem.Kluda("frmpvn07", "AprekinatSqlPVN2", Erl(), Err.Number, Err.Source, Err.Description)

9020:       Err.Clear()
    End Function

    ''' <summary>
    ''' Saves the three text boxes, trimmed, under fixed keys each time the form closes. e.Cancel is
    ''' never set, so an error here is logged and the close still goes ahead.
    ''' </summary>
    Private Sub VatReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

10:         On Error GoTo ErrorHandler

100:        DatuIevade.SetAtslega("frmpvn031-konts", TextBox2.Text.Trim)
120:        DatuIevade.SetAtslega("PVN-prieksn-norma", Text1.Text.Trim)
130:        DatuIevade.SetAtslega("PVN-prieksn-norma1", TextBox4.Text.Trim)

9560:       Exit Sub
' The name logged is "frmpvn07_FormClosing", not this handler's own name, so search the error log
' by that string.
ErrorHandler:
9580:       Me.Cursor = Cursors.Default
9590:       ErrorSystem.Kluda("frmpvn07", "frmpvn07_FormClosing", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

End Class
