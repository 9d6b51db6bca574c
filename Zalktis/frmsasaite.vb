' Lets the user pair debit and credit documents for one chosen account and person, and stores each
' pairing with its amount in the Sasaite table. Choosing an account in IGrid3 rebuilds the person
' combo in IGrid4. A change of account, person, date or either check box reruns Aprekinat, which
' requeries both lists from Hrono, Hronokont and Sasaite. The three buttons insert or delete
' Sasaite rows for the selected grid rows and then call Aprekinat, so the linked totals refresh.
' For printing, each menu item sets Me.Tag to pick a side, and Izdrukassql builds the matching
' report query from the same account, person and date.
Option Strict Off
Option Explicit On

Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' The form keeps its working state in controls rather than fields. IGrid3 cell (0,0) holds the
''' account code and IGrid4 cell (0,0) holds the PersonalID, or -1 when none is chosen.
''' DateTimePicker1 holds the lower date bound, and column "1" of IGrid1 and IGrid2 holds each
''' listed document's HronoID. The queries, the insert and the deletes all read these cells
''' directly, so changing a column key or moving a value out of cell (0,0) affects every one of
''' them.
''' </summary>
Friend Class frmsasaite
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()

        ' The form becomes an MDI child of frmMain right after the designer has built its
        ' controls.
        Me.MdiParent = frmMain
        ' frmMain is shown so the child window has a visible container when this form appears.
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Check1 admits rows whose document sum still exceeds the linked sum, that is partly linked or
    ''' unlinked documents. Toggling it requeries both lists, because the filter is applied while
    ''' the reader is consumed, not on rows already in the grid.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
        Aprekinat()
    End Sub

    ''' <summary>
    ''' Check2 admits rows whose linked sum equals the document sum exactly. With both boxes
    ''' cleared, Aprekinat still runs its queries but adds no rows. A document linked beyond its own
    ''' sum never passes either box.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        Aprekinat()
    End Sub

    ''' <summary>
    ''' Refills IGrid1 with documents whose debit account (DKonts) is the chosen account, linked
    ''' through Sasaite.HronoIDD, and IGrid2 with documents on the credit side (KKonts, HronoIDK).
    ''' Each side runs one UNION ALL: documents already in Sasaite joined to their summed
    ''' SasummaLVL, plus the rest with CCUR(0), so unlinked documents still show with a linked sum
    ''' of 0. Only Kontets = 1 rows of the chosen person pass. The grids are cleared first, and an
    ''' empty person grid or PersonalID -1 returns early. Since And binds tighter than Or, the
    ''' filter reads (sum &gt; linked And Check1) Or (sum = linked And Check2).
    ''' </summary>
    Private Sub Aprekinat()
10:     On Error GoTo Kluda
20:     Dim DB2 As New OleDb.OleDbCommand("", DBcnn)
21:     Dim Repo As OleDb.OleDbDataReader
30:     Dim SQLSasaite As String
40:     Dim SQL2 As String
50:     Dim SQL1 As String
60:
100:    IGrid1.Rows.Clear()
110:
120:    IGrid2.Rows.Clear()
130:
131:    If IGrid4.Rows.Count = 0 Then
132:        Exit Sub
        End If
140:    If CInt(IGrid4.Cells(0, 0).Value) = -1 Then
141:        Exit Sub
        End If
143:    Me.Cursor = Cursors.WaitCursor

150:    SQL2 = " SELECT HronoIDD AS HronoID, SUM(SasummaLVL) AS SasummaLVL " & _
               " FROM Sasaite " & _
               " WHERE HronoIDD IN " & _
               " (SELECT Hrono.HronoID AS HronoIDD FROM Hrono, Hronokont " & _
               " WHERE Kontets = 1 " & _
               " AND Hrono.HronoID = Hronokont.HronoID " & _
               " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
               " AND PersonalID = " & CType(Me.IGrid4.Cells(0, 0).Value, String) & _
               " AND DKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
               " GROUP BY Hrono.HronoID " & _
               " ) " & _
               " GROUP BY HronoIDD "

151:    SQL1 = " SELECT Hrono.HronoID AS HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Pamatojums, SUM(SummaLVL) AS SummaLVL " & _
               " FROM Hrono, Hronokont " & _
               " WHERE Hrono.HronoID = Hronokont.HronoID " & _
               " AND Kontets = 1 " & _
               " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
               " AND PersonalID = " & CType(Me.IGrid4.Cells(0, 0).Value, String) & _
               "  AND DKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
               " GROUP BY Hrono.HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Pamatojums"

152:    SQLSasaite = " SELECT a.HronoID, b.GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Pamatojums, SummaLVL, SasummaLVL " & _
                     " FROM (" & SQL2 & ") AS a, (" & SQL1 & ") AS b " & _
                     " WHERE a.HronoID = b.HronoID " & _
                     " UNION ALL " & _
                     " SELECT Hrono.HronoID AS HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Pamatojums, SUM(SummaLVL) AS SummaLVL, CCUR(0) AS SasummaLVL " & _
                     " FROM Hrono, Hronokont " & _
                     " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                     " AND Kontets = 1 " & _
                     " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
                     " AND PersonalID = " & CType(Me.IGrid4.Cells(0, 0).Value, String) & _
                     "  AND DKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
                     " AND Hrono.HronoID NOT IN ("

153:    SQLSasaite = SQLSasaite & _
                     " SELECT HronoIDD AS HronoID " & _
                     " FROM Sasaite " & _
                     " WHERE HronoIDD IN " & _
                     " (SELECT Hrono.HronoID AS HronoIDD FROM Hrono, Hronokont " & _
                     " WHERE Kontets = 1 " & _
                     " AND Hrono.HronoID = Hronokont.HronoID " & _
                     " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
                     " AND PersonalID = " & CType(Me.IGrid4.Cells(0, 0).Value, String) & _
                     " AND DKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
                     " )" & _
                     " GROUP BY HronoIDD " & _
                     " )" & _
                     " GROUP BY Hrono.HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Pamatojums" & _
                     " ORDER BY Datums, DocNr "

160:    DB2.CommandText = SQLSasaite
161:    Repo = DB2.ExecuteReader

170:    While Repo.Read
171:        If CType(Repo("SummaLVL"), Decimal) > CType(Repo("SasummaLVL"), Decimal) And Check1.CheckState = CheckState.Checked Or CType(Repo("SummaLVL"), Decimal) = CType(Repo("SasummaLVL"), Decimal) And Check2.CheckState = CheckState.Checked Then
180:            IGrid1.Rows.Add()
                'Apmaksas dokumenta ID
190:            IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = CType(Repo("HronoID"), Decimal)
191:            IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = CType(Repo("GadaID"), Decimal)
                'Maksājuma datums
200:            IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = CType(Repo("Datums"), Date)
210:            IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = CType(Repo("DocName"), String)
220:            IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = CType(Repo("Rezerve1"), String) & " " & CType(Repo("DocNr"), String)
                'Maksājuma pamatojums
230:            IGrid1.Cells(IGrid1.Rows.Count - 1, "Pamatojums").Value = CType(Repo("Pamatojums"), String)
                'Maksājuma summa LVL
240:            IGrid1.Cells(IGrid1.Rows.Count - 1, "6").Value = CType(Repo("SummaLVL"), Decimal)
                'Sasaistītā summa LVL
250:            IGrid1.Cells(IGrid1.Rows.Count - 1, "7").Value = CType(Repo("SasummaLVL"), Decimal)

260:            If CType(Repo("SummaLVL"), Decimal) <= CType(Repo("SasummaLVL"), Decimal) Then
261:                IGrid1.Cells(IGrid1.Rows.Count - 1, "6").BackColor = System.Drawing.Color.Lime
262:                IGrid1.Cells(IGrid1.Rows.Count - 1, "7").BackColor = System.Drawing.Color.Lime
269:            End If
270:        End If
320:    End While

330:    Call Repo.Close()

450:    SQL2 = " SELECT HronoIDK AS HronoID, SUM(SasummaLVL) AS SasummaLVL " & _
               " FROM Sasaite " & _
               " WHERE HronoIDK IN " & _
               " (SELECT Hrono.HronoID AS HronoIDK FROM Hrono, Hronokont " & _
               " WHERE Kontets = 1 " & _
               " AND Hrono.HronoID = Hronokont.HronoID " & _
               " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
               " AND PersonalID = " & CType(Me.IGrid4.Cells(0, 0).Value, String) & _
               " AND KKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
               " GROUP BY Hrono.HronoID " & _
               " ) " & _
               " GROUP BY HronoIDK "

451:    SQL1 = " SELECT Hrono.HronoID AS HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Pamatojums, SUM(SummaLVL) AS SummaLVL " & _
               " FROM Hrono, Hronokont " & _
               " WHERE Hrono.HronoID = Hronokont.HronoID " & _
               " AND Kontets = 1 " & _
               " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
               " AND PersonalID = " & CType(Me.IGrid4.Cells(0, 0).Value, String) & _
               "  AND KKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
               " GROUP BY Hrono.HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Pamatojums"

452:    SQLSasaite = " SELECT a.HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Pamatojums, SummaLVL, SasummaLVL " & _
                     " FROM (" & SQL2 & ") AS a, (" & SQL1 & ") AS b " & _
                     " WHERE a.HronoID = b.HronoID " & _
                     " UNION ALL " & _
                     " SELECT Hrono.HronoID AS HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Pamatojums, SUM(SummaLVL) AS SummaLVL, CCUR(0) AS SasummaLVL " & _
                     " FROM Hrono, Hronokont " & _
                     " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                     " AND Kontets = 1 " & _
                     " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
                     " AND PersonalID = " & CType(Me.IGrid4.Cells(0, 0).Value, String) & _
                     "  AND KKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
                     " AND Hrono.HronoID NOT IN ("

453:    SQLSasaite = SQLSasaite & _
                     " SELECT HronoIDK AS HronoID " & _
                     " FROM Sasaite " & _
                     " WHERE HronoIDK IN " & _
                     " (SELECT Hrono.HronoID AS HronoIDK FROM Hrono, Hronokont " & _
                     " WHERE Kontets = 1 " & _
                     " AND Hrono.HronoID = Hronokont.HronoID " & _
                     " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
                     " AND PersonalID = " & CType(Me.IGrid4.Cells(0, 0).Value, String) & _
                     " AND KKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
                     " )" & _
                     " GROUP BY HronoIDK " & _
                     " )" & _
                     " GROUP BY Hrono.HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Pamatojums" & _
                     " ORDER BY Datums, DocNr "

460:    DB2.CommandText = SQLSasaite
461:    Repo = DB2.ExecuteReader

470:    While Repo.Read
471:        If CType(Repo("SummaLVL"), Decimal) > CType(Repo("SasummaLVL"), Decimal) And Check1.CheckState = CheckState.Checked Or CType(Repo("SummaLVL"), Decimal) = CType(Repo("SasummaLVL"), Decimal) And Check2.CheckState = CheckState.Checked Then
480:            Me.IGrid2.Rows.Add()
                'Apmaksas dokumenta ID
490:            Me.IGrid2.Cells(IGrid2.Rows.Count - 1, "1").Value = CType(Repo("HronoID"), Decimal)
491:            Me.IGrid2.Cells(IGrid2.Rows.Count - 1, "2").Value = CType(Repo("GadaID"), Decimal)
                'Maksājuma datums
500:            Me.IGrid2.Cells(IGrid2.Rows.Count - 1, "3").Value = CType(Repo("Datums"), Date)
510:            Me.IGrid2.Cells(IGrid2.Rows.Count - 1, "4").Value = CType(Repo("DocName"), String)
520:            Me.IGrid2.Cells(IGrid2.Rows.Count - 1, "5").Value = CType(Repo("Rezerve1"), String) & " " & CType(Repo("DocNr"), String)
                'Maksājuma pamatojums
530:            Me.IGrid2.Cells(IGrid2.Rows.Count - 1, "Pamatojums").Value = CType(Repo("Pamatojums"), String)
                'Maksājuma summa LVL
540:            Me.IGrid2.Cells(IGrid2.Rows.Count - 1, "6").Value = CType(Repo("SummaLVL"), Decimal)
                'Sasaistītā summa LVL
550:            Me.IGrid2.Cells(IGrid2.Rows.Count - 1, "7").Value = CType(Repo("SasummaLVL"), Decimal)

551:            If CType(Repo("SummaLVL"), Decimal) <= CType(Repo("SasummaLVL"), Decimal) Then
552:                Me.IGrid2.Cells(IGrid2.Rows.Count - 1, "6").BackColor = System.Drawing.Color.Lime
553:                Me.IGrid2.Cells(IGrid2.Rows.Count - 1, "7").BackColor = System.Drawing.Color.Lime
554:            End If
555:        End If
570:    End While

580:    Call Repo.Close()
590:    DB2.Dispose()

640:    IGrid1.Cols("1").AutoWidth()
641:    IGrid1.Cols("2").AutoWidth()
650:    IGrid1.Cols("3").AutoWidth()
660:    IGrid1.Cols("4").AutoWidth()
670:    IGrid1.Cols("5").AutoWidth()
680:    IGrid1.Cols("6").AutoWidth()
690:    IGrid1.Cols("7").AutoWidth()

700:    IGrid2.Cols("1").AutoWidth()
701:    IGrid2.Cols("2").AutoWidth()
710:    IGrid2.Cols("3").AutoWidth()
720:    IGrid2.Cols("4").AutoWidth()
730:    IGrid2.Cols("5").AutoWidth()
740:    IGrid2.Cols("6").AutoWidth()
750:    IGrid2.Cols("7").AutoWidth()

760:    IGrid1.Rows.AutoHeight()
762:    IGrid2.Rows.AutoHeight()
800:    Me.Cursor = Cursors.Default

9999:   Exit Sub
' Any failure in Aprekinat jumps here. Erl() passes the numeric label of the failing statement to
' Kluda, which is why the body keeps its numbered labels. The cursor is reset because the wait
' cursor may already be set when the queries fail. Worked case for the rows that were read: a
' document of 100.00 with links of 40.00 and 60.00 has SasummaLVL 100.00. It is shown only when
' Check2 is ticked, and its cells 6 and 7 turn lime.
Kluda:
10010:  Me.Cursor = Cursors.Default
10020:  Call Kluda(Me.Name, "Sub Aprekinat", Erl(), Err.Number, Err.Source, Err.Description)
        ' Repo is still Nothing if the error came before ExecuteReader, hence the check. If the
        ' error came mid-read it may still be open, and it is closed so a later query on the
        ' shared DBcnn does not meet a reader left open.
        If Repo IsNot Nothing AndAlso Not Repo.IsClosed Then Repo.Close()
        ' DB2 is disposed here as well because an error raised before the normal Dispose skips
        ' that call.
        DB2.Dispose()
    End Sub

    ''' <summary>
    ''' Links the selected debit row to the selected credit row under the current account. The
    ''' amount is the smaller of the two unlinked remainders, each taken as grid column 6 minus
    ''' column 7 rather than from a fresh query. Example: a debit of 100.00 with 30.00 linked leaves
    ''' 70.00, and a credit of 50.00 with nothing linked leaves 50.00. So 50.00 is inserted, after
    ''' which the credit shows fully linked and the debit shows 80.00 of 100.00. If either remainder
    ''' is zero or below, a message is shown and nothing is written. Aprekinat then reloads both
    ''' grids with the new totals.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10:     On Error GoTo Kluda
20:     Dim CMD As New OleDb.OleDbCommand("", DBcnn)
30:
40:
50:     Dim TelpasSumma As Decimal = 0

100:    If IsNothing(IGrid1.CurRow) Then
110:        MessageBox.Show("Nav izvēlēts debeta dokuments, kuru sasaistīt pie kredīta dokumenta!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
120:        Exit Sub
        End If
140:    If IsNothing(IGrid2.CurRow) Then
150:        MessageBox.Show("Nav izvēlēts kredīta dokuments, kuru sasaistīt pie debeta dokumenta!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
160:        Exit Sub
        End If

200:    Dim k As Decimal = CType(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "6").Value, Decimal) - CType(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "7").Value, Decimal)
210:    If k > 0 Then
220:        TelpasSumma = k
221:    Else
222:        MessageBox.Show("Debeta dokumentam nav sasaitei nepieciešamās summas !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
223:        Exit Sub
        End If

240:    k = CType(IGrid2.Cells(IGrid2.CurRow.Index, "6").Value, Decimal) - CType(IGrid2.Cells(IGrid2.CurRow.Index, "7").Value, Decimal)
250:    If k > 0 Then
260:        If TelpasSumma > k Then TelpasSumma = k
270:    Else
280:        MessageBox.Show("Kredīta dokumentam nav sasaitei nepieciešamās summas !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
290:        Exit Sub
        End If

410:    CMD.CommandText = "INSERT INTO Sasaite (HronoIDD, HronoIDK, Konts, SasummaLVL) " & _
                          " VALUES ('" & CType(IGrid1.Cells(IGrid1.CurRow.Index, "1").Value, String) & "', '" & _
                          CType(IGrid2.Cells(IGrid2.CurRow.Index, "1").Value, String) & "', '" & SQLTeksts(IGrid3.Cells(0, 0).Value) & "', " & _
                          xmlCiparuParbaude(TelpasSumma) & ")"

420:    CMD.ExecuteNonQuery()
430:    CMD.Dispose()

500:    Call Aprekinat()

9200:   Exit Sub
' An error before the refresh, for example a failed INSERT, leaves both grids showing the totals
' they had before the click. The reported label tells which step failed.
Kluda:
9220:   Me.Cursor = Cursors.Default
9230:   Call Kluda(Me.Name, "Command1_Click", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' After a Yes answer, removes every Sasaite row of the current account whose debit side is the
    ''' selected IGrid1 document, which drops all of its pairings with credit documents at once. The
    ''' HronoID from column "1" is placed in the DELETE unquoted, as a number, and the statement is
    ''' handed to SQLizpilde. Aprekinat runs whether or not the user confirmed, so the grids are
    ''' reloaded either way.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
10:     On Error GoTo Kluda

100:    If IsNothing(IGrid1.CurRow) Then
110:        MessageBox.Show("Nav izvēlēts debeta dokuments, kuram dzēst sasaisti ar visiem sasaistītiem kredīta dokumentiem!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
120:        Exit Sub
        End If
190:
200:    If System.Windows.Forms.DialogResult.Yes = MessageBox.Show("Vai tomēr izdzēst izvēlētam debeta dokumentam esošo(-ās) sasaites ar kredīta dokumentiem?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
220:        SQLizpilde("DELETE FROM Sasaite WHERE Konts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "' AND HronoIDD = " & CType(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "1").Value, String), Me.Name)
230:    End If

500:    Call Aprekinat()

9200:   Exit Sub
' The cursor reset matters when the failure came from Aprekinat, which switches to the wait cursor
' before querying.
Kluda:
9220:   Me.Cursor = Cursors.Default
9230:   Call Kluda(Me.Name, "Command2_Click", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Mirror of the debit-side delete. After a Yes answer, removes every Sasaite row of the
    ''' current account whose credit side (HronoIDK) is the selected IGrid2 document, then reloads
    ''' both grids even when the user answered No. Pairings stored under a different account code
    ''' are not touched, because Konts is part of the filter.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
10:     On Error GoTo Kluda

100:    If IsNothing(IGrid2.CurRow) Then
110:        MessageBox.Show("Nav izvēlēts kredīta dokuments, kuram dzēst sasaisti ar visiem sasaistītiem debeta dokumentiem!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
120:        Exit Sub
        End If

200:    If System.Windows.Forms.DialogResult.Yes = MessageBox.Show("Vai tomēr izdzēst izvēlētam kredīta dokumentam esošo(-ās) sasaites ar debeta dokumentiem?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
220:        SQLizpilde("DELETE FROM Sasaite WHERE Konts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "' AND HronoIDK = " & CType(Me.IGrid2.Cells(Me.IGrid2.CurRow.Index, "1").Value, String), Me.Name)
230:    End If

500:    Call Aprekinat()

9200:   Exit Sub
' A failure in either the delete or the refresh ends here. The grids then keep whatever rows they
' held when the error occurred.
Kluda:
9220:   Me.Cursor = Cursors.Default
9230:   Call Kluda(Me.Name, "Command3_Click", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Sets the date bound to the first day of the current month. Assigning DateTimePicker1.Value
    ''' can raise ValueChanged and run Aprekinat before the grids below are configured. Both
    ''' document grids get identical column keys, because Aprekinat, the insert and the deletes
    ''' address cells by those keys. IGrid3 becomes a one-cell combo of Account rows with Sinan = 1
    ''' and Tips = 0, storing Konts as the value and showing "Konts - Nosaukums", and it starts at
    ''' "-1". The GetAtslega setting picks the visible identifier column: Val of 0 hides Gada nr.,
    ''' any other value hides Unik.nr. Both columns stay in the grid.
    ''' </summary>
    Private Sub frmsasaite_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo Kluda

110:    DateTimePicker1.Value = New Date(Now.Year, Date.Now.Month, 1)
200:
210:
220:
510:    IGrid1.Rows.Clear()
511:    IGrid1.Cols.Clear()
520:    IGrid1.ReadOnly = True
530:    IGrid1.RowMode = True
540:    IGrid1.AutoWidthColMode = TenTec.Windows.iGridLib.iGAutoWidthColMode.HeaderAndCells
560:    IGrid1.Cols.Add("1", "Unik.nr.")
561:    IGrid1.Cols.Add("2", "Gada nr.")
570:    IGrid1.Cols.Add("3", "Datums")
580:    IGrid1.Cols.Add("4", "Nosaukums")
590:    IGrid1.Cols.Add("5", "Sēr.,nr.")
591:    IGrid1.Cols.Add("Pamatojums", "Pamatojums", 30)
600:    IGrid1.Cols.Add("6", "Dok.summa")
640:    IGrid1.Cols.Add("7", "Sas.summa")
650:    IGrid1.Cols("3").CellStyle.FormatString = "{0:dd.MM.yyyy}"
        'decimālo skaitļu formāts
660:    IGrid1.Cols("6").CellStyle.FormatString = "{0:0.00}"
670:    IGrid1.Cols("6").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
680:    IGrid1.Cols("7").CellStyle.FormatString = "{0:0.00}"
690:    IGrid1.Cols("7").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight

700:    IGrid1.Cols.Item("6").CellStyle.BackColor = System.Drawing.Color.Yellow
701:    IGrid1.Cols.Item("7").CellStyle.BackColor = System.Drawing.Color.Yellow
702:    IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.Yellow

710:    IGrid2.Rows.Clear()
720:    IGrid2.ReadOnly = True
730:    IGrid2.RowMode = True
740:    IGrid2.AutoWidthColMode = TenTec.Windows.iGridLib.iGAutoWidthColMode.HeaderAndCells
760:    IGrid2.Cols.Add("1", "Unik.nr.")
761:    IGrid2.Cols.Add("2", "Gada nr.")
770:    IGrid2.Cols.Add("3", "Datums")
780:    IGrid2.Cols.Add("4", "Nosaukums")
790:    IGrid2.Cols.Add("5", "Sēr.,nr.")
791:    IGrid2.Cols.Add("Pamatojums", "Pamatojums", 30)
800:    IGrid2.Cols.Add("6", "Dok.summa")
840:    IGrid2.Cols.Add("7", "Sas.Summa")
850:    IGrid2.Cols("3").CellStyle.FormatString = "{0:dd.MM.yyyy}"
        'decimālo skaitļu formāts
860:    IGrid2.Cols("6").CellStyle.FormatString = "{0:0.00}"
870:    IGrid2.Cols("6").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
880:    IGrid2.Cols("7").CellStyle.FormatString = "{0:0.00}"
890:    IGrid2.Cols("7").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
900:    IGrid2.Cols.Item("6").CellStyle.BackColor = System.Drawing.Color.Yellow
901:    IGrid2.Cols.Item("7").CellStyle.BackColor = System.Drawing.Color.Yellow
902:    IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.Yellow

1000:   IGrid3.Cols.Add("0", "0")
1010:   IGrid3.Rows.Add()
1020:   IGrid3.Rows(0).Key = "0"
1030:   IGrid3.Header.Visible = False

1040:   Dim mlist As New TenTec.Windows.iGridLib.iGDropDownList

255:    Using DB As New OleDb.OleDbCommand("", DBcnn)
256:
260:        DB.CommandText = "SELECT Konts + ' - ' + Nosaukums AS Nos, Konts FROM Account WHERE Sinan = 1 AND Tips = 0 ORDER BY Konts"
261:        Dim myOleDbDataReader As OleDb.OleDbDataReader = DB.ExecuteReader

270:        While myOleDbDataReader.Read
280:            mlist.Items.Add((CType(myOleDbDataReader("Konts"), String)), (CType(myOleDbDataReader("Nos"), String)))
300:        End While
310:        myOleDbDataReader.Close()
320:    End Using

340:    mlist.AutoWidth = True
350:    mlist.MaxVisibleRowCount = 20
360:    mlist.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
370:    mlist.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
380:    IGrid3.Cols("0").CellStyle.DropDownControl = mlist
390:    IGrid3.SelCellsBackColorNoFocus = System.Drawing.Color.White

400:    IGrid3.Cols("0").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
401:    IGrid3.Cols("0").CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
410:    IGrid3.Cols("0").Width = IGrid3.Width - 1
420:    IGrid3.Rows("0").Height = IGrid3.Height - 1
430:    IGrid3.VScrollBar.Visibility = TenTec.Windows.iGridLib.iGScrollBarVisibility.Hide
440:    IGrid3.HScrollBar.Visibility = TenTec.Windows.iGridLib.iGScrollBarVisibility.Hide
441:    IGrid3.Cells(0, 0).Value = CStr(-1)

2000:   If Val(GetAtslega("frmgrama-karta-univaigada")) = 0 Then
2010:       IGrid1.Cols("2").Visible = False
2020:       IGrid2.Cols("2").Visible = False
2030:   Else
2040:       IGrid1.Cols("1").Visible = False
2050:       IGrid2.Cols("1").Visible = False
2060:   End If

9999:   Exit Sub
' The handler reports and exits without Resume, so an error part-way through leaves every later
' setup step undone. It is reported under the name Form_Load.
Kluda:
10010:  Me.Cursor = Cursors.Default
10020:  Call Kluda(Me.Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Builds the print query for the side chosen by Me.Tag: 0 for documents with the account on
    ''' the debit side, 1 for the credit side. The result is a union of two row sets with the same
    ''' twelve columns. The first set holds documents with no Sasaite row for this account, padded
    ''' with empty strings for the counterpart fields. The second is a cross join of linked
    ''' documents, their counterparts and Sasaite, giving one row per matching Sasaite record.
    ''' SummaLVL2 is the counterpart's linked amount summed over all of its Sasaite rows.
    ''' </summary>
    Public Function Izdrukassql() As String
10:     On Error GoTo Kluda

20:     Dim sqlDebet As String
30:     Dim sqlDebet2 As String
40:     Dim sqlKredit As String
50:     Dim SQLsasaiste As String
60:     Izdrukassql = ""
        ' CType turns the Tag into an Integer: the menu handlers store 0D or 1D, and a Tag of
        ' Nothing converts to 0. A non-numeric Tag raises an error and ends at Kluda, and any Tag
        ' other than 0 or 1 matches no Case, so "" is returned.
        Select Case CType(Me.Tag, Integer)
            ' Debit branch: documents are chosen by DKonts and matched to Sasaite through
            ' HronoIDD, with counterparts read from HronoIDK. Sasaite rows are filtered by Konts
            ' here, so a document linked only under another account code counts as unlinked.
            ' PersonalID goes through Val, so a non-numeric cell becomes 0.
            Case 0
100:            sqlDebet = " SELECT Hrono.HronoID AS HronoID, Datums, DocName, DocNr, DateTerm AS DD, SUM(SummaLVL) AS SummaLVL " & _
                           " FROM Hrono, Hronokont " & _
                           " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                           " AND Kontets = 1 " & _
                           " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
                           " AND PersonalID = " & CStr(Val(Me.IGrid4.Cells(0, 0).Value)) & _
                           " AND DKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
                           " AND Hrono.HronoID NOT IN " & _
                           " (SELECT HronoIDD AS HronoID FROM Sasaite WHERE Konts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "' GROUP BY HronoIDD)" & _
                           " GROUP BY Hrono.HronoID, Datums, DocName, DocNr, DateTerm "

101:            sqlDebet = " SELECT HronoID, Datums, DocName, Docnr, DD, SummaLVL, '' AS HronoID2, '' AS Datums2, '' AS DocName2, '' AS Docnr2, '' AS SummaLVL2, '' AS ApmDatums  " & _
                           " FROM (" & sqlDebet & ")"

110:            sqlDebet2 = " SELECT Hrono.HronoID AS HronoID, Datums, DocName, DocNr, DateTerm AS DD, SUM(SummaLVL) AS SummaLVL " & _
                            " FROM Hrono, Hronokont " & _
                            " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                            " AND Kontets = 1 " & _
                            " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
                            " AND PersonalID = " & CStr(Val(Me.IGrid4.Cells(0, 0).Value)) & _
                            " AND DKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
                            " AND Hrono.HronoID IN " & _
                            " (SELECT HronoIDD AS HronoID FROM Sasaite WHERE Konts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "' GROUP BY HronoIDD)" & _
                            " GROUP BY Hrono.HronoID, Datums, DocName, DocNr, DateTerm "

120:            sqlKredit = " SELECT HronoIDK, SUM(SasummaLVL) AS SummaLVL2 " & _
                            " FROM Sasaite " & _
                            " WHERE HronoIDK IN " & _
                            " ( SELECT HronoIDK " & _
                            " FROM Hrono, Hronokont, Sasaite " & _
                            " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                            " AND Hrono.HronoID = HronoIDD " & _
                            " AND Kontets = 1 " & _
                            " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
                            " AND PersonalID = " & CStr(Val(Me.IGrid4.Cells(0, 0).Value)) & _
                            " AND DKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "' " & _
                            " AND Konts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "' " & _
                            " ) GROUP BY HronoIDK"

121:            sqlKredit = " SELECT HronoIDK AS HronoID2, Datums AS Datums2, DocName AS DocName2, Docnr AS Docnr2, SummaLVL2, DateTerm AS ApmDatums " & _
                            " FROM Hrono, (" & sqlKredit & ") AS a " & _
                            " WHERE HronoID = HronoIDK"

123:            SQLsasaiste = " SELECT a.*, b.* FROM  (" & sqlDebet2 & ") AS a, (" & sqlKredit & ") As b, Sasaite " & _
                              " WHERE HronoID = HronoIDD " & _
                              " AND HronoID2 = HronoIDK " & _
                              " ORDER BY HronoID, Datums "

500:            Izdrukassql = " SELECT * FROM (" & sqlDebet & ") " & _
                              " UNION ALL " & _
                              " SELECT * FROM (" & SQLsasaiste & ") " & _
                              " ORDER BY Datums, HronoID"

            ' Credit branch with the same shape as the debit branch. Here sqlDebet and sqlDebet2
            ' hold the credit documents selected by KKonts and matched through HronoIDK, and
            ' sqlKredit holds their debit counterparts from HronoIDD. The column aliases are
            ' unchanged, so both branches produce the same twelve columns in the same order.
            Case 1
1100:           sqlDebet = " SELECT Hrono.HronoID AS HronoID, Datums, DocName, DocNr, dateTerm as DD, SUM(SummaLVL) AS SummaLVL " & _
                           " FROM Hrono, Hronokont " & _
                           " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                           " AND Kontets = 1 " & _
                           " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
                           " AND PersonalID = " & CStr(Val(Me.IGrid4.Cells(0, 0).Value)) & _
                           " AND KKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
                           " AND Hrono.HronoID NOT IN " & _
                           " (SELECT HronoIDK AS HronoID FROM Sasaite WHERE Konts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "' GROUP BY HronoIDK)" & _
                           " GROUP BY Hrono.HronoID, Datums, DocName, DocNr, DateTerm "

1101:           sqlDebet = " SELECT HronoID, Datums, DocName, Docnr, DD, SummaLVL, '' AS HronoID2, '' AS Datums2, '' AS DocName2, '' AS Docnr2, '' AS SummaLVL2, '' AS Apmdatums" & _
                           " FROM (" & sqlDebet & ")"

1110:           sqlDebet2 = " SELECT Hrono.HronoID AS HronoID, Datums, DocName, DocNr, DateTerm as DD, SUM(SummaLVL) AS SummaLVL " & _
                            " FROM Hrono, Hronokont " & _
                            " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                            " AND Kontets = 1 " & _
                            " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
                            " AND PersonalID = " & CStr(Val(Me.IGrid4.Cells(0, 0).Value)) & _
                            " AND KKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "'" & _
                            " AND Hrono.HronoID IN " & _
                            " (SELECT HronoIDK AS HronoID FROM Sasaite WHERE Konts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "' GROUP BY HronoIDK)" & _
                            " GROUP BY Hrono.HronoID, Datums, DocName, DocNr, DateTerm "

1120:           sqlKredit = " SELECT HronoIDD, SUM(SasummaLVL) AS SummaLVL2 " & _
                            " FROM Sasaite " & _
                            " WHERE HronoIDD IN " & _
                            " ( SELECT HronoIDD " & _
                            " FROM Hrono, Hronokont, Sasaite " & _
                            " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                            " AND Hrono.HronoID = HronoIDK " & _
                            " AND Kontets = 1 " & _
                            " AND Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & _
                            " AND PersonalID = " & CStr(Val(Me.IGrid4.Cells(0, 0).Value)) & _
                            " AND KKonts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "' " & _
                            " AND Konts = '" & SQLTeksts(Me.IGrid3.Cells(0, 0).Value) & "' " & _
                            " ) GROUP BY HronoIDD"

1121:           sqlKredit = " SELECT HronoIDD AS HronoID2, Datums AS Datums2, DocName AS DocName2, Docnr AS Docnr2, SummaLVL2, DateTerm AS Apmdatums " & _
                            " FROM Hrono, (" & sqlKredit & ") AS a " & _
                            " WHERE HronoID = HronoIDD"

1123:           SQLsasaiste = " SELECT a.*, b.* FROM  (" & sqlDebet2 & ") AS a, (" & sqlKredit & ") As b, Sasaite " & _
                              " WHERE HronoID = HronoIDK " & _
                              " AND HronoID2 = HronoIDD " & _
                              " ORDER BY HronoID, Datums "

1500:           Izdrukassql = " SELECT * FROM (" & sqlDebet & ") " & _
                              " UNION ALL " & _
                              " SELECT * FROM (" & SQLsasaiste & ") " & _
                              " ORDER BY Datums, HronoID"

1510:   End Select

9999:   Exit Function
' The function result keeps the empty string assigned at its start until the final assignment in
' each Case. A failure while building therefore returns "" rather than a partly built query.
Kluda:
10010:  Me.Cursor = Cursors.Default
10020:  Call Kluda(Me.Name, "Function Izdrukassql", Erl(), Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Committing a person choice requeries both lists for that PersonalID. While the cell still
    ''' holds -1, Aprekinat clears the grids and returns.
    ''' </summary>
    Private Sub IGrid4_AfterCommitEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid4.AfterCommitEdit
        Call Aprekinat()
    End Sub

    ''' <summary>
    ''' Rebuilds IGrid4 from scratch as a one-cell combo. It lists persons with Personal.Tips &lt; 5
    ''' who have Kontets = 1 documents carrying the chosen account on either the debit or the credit
    ''' side, storing PersonalID as the value and showing "Name Vards". The cell is then set to -1,
    ''' so the previous person is dropped. Aprekinat, called last, clears both grids and returns
    ''' until a person is picked.
    ''' </summary>
    Private Sub IGrid3_AfterCommitEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid3.AfterCommitEdit
10:     On Error GoTo Kluda

100:    Dim sqlcommand As New OleDb.OleDbCommand("", DBcnn)
101:
110:    Me.Cursor = Cursors.WaitCursor

360:    IGrid4.Rows.Clear()
361:    IGrid4.Cols.Clear()
1000:   IGrid4.Cols.Add("0", "0")
1010:   IGrid4.Rows.Add()
1020:   IGrid4.Rows(0).Key = "0"
1030:   IGrid4.Header.Visible = False

1040:   Dim mlist As OleDb.OleDbDataReader
        ' A new drop-down is created on each account change, so the person choices match the
        ' current account rather than adding to the previous list.
        Dim mlistdd As New TenTec.Windows.iGridLib.iGDropDownList
1050:   sqlcommand.CommandText = "SELECT Name, Vards, PersonalID  FROM Personal  WHERE Tips < 5  AND PersonalID IN (SELECT PersonalID FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Kontets = 1 AND (DKonts = '" & SQLTeksts(IGrid3.Cells(0, 0).Value) & "' OR KKonts = '" & SQLTeksts(IGrid3.Cells(0, 0).Value) & "') GROUP BY PersonalID)  ORDER BY Name, Vards"
1060:   mlist = sqlcommand.ExecuteReader

1070:   While mlist.Read
1080:       mlistdd.Items.Add(CType(mlist("PersonalID"), Integer), (CType(mlist("Name"), String) & " " & CType(mlist("Vards"), String)))
1100:   End While
1110:   mlist.Close()
1120:   sqlcommand.Dispose()
1130:   mlistdd.AutoWidth = True
1140:   mlistdd.MaxVisibleRowCount = 20
1150:   mlistdd.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
1160:   mlistdd.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
1170:   IGrid4.Cols("0").CellStyle.DropDownControl = mlistdd
1180:   IGrid4.SelCellsBackColorNoFocus = System.Drawing.Color.White

1190:   IGrid4.Cols("0").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1200:   IGrid4.Cols("0").CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
1210:   IGrid4.Cols("0").Width = IGrid4.Width - 1
1220:   IGrid4.Rows("0").Height = IGrid4.Height - 1
1230:   IGrid4.VScrollBar.Visibility = TenTec.Windows.iGridLib.iGScrollBarVisibility.Hide
1240:   IGrid4.HScrollBar.Visibility = TenTec.Windows.iGridLib.iGScrollBarVisibility.Hide
1250:   IGrid4.Cells(0, 0).Value = -1

1260:   Me.Cursor = Cursors.Default
1270:   Call Aprekinat()
9999:   Exit Sub
' The cursor reset undoes the wait cursor set at the start of this handler.
Kluda:
10010:  Me.Cursor = Cursors.Default
10020:  Call Kluda(Me.Name, "IGrid3_AfterCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
        ' mlist is Nothing when the failure came before ExecuteReader, and it may still be open
        ' when the failure came while it was being read.
        If mlist IsNot Nothing AndAlso Not mlist.IsClosed Then mlist.Close()
        ' The command is disposed here because an error raised before the normal Dispose skips
        ' that call.
        sqlcommand.Dispose()
    End Sub

    ''' <summary>
    ''' A date change requeries both lists with the new lower bound.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' The bound is compared as Datums greater than the chosen day at 14:00. For a bound of 1
        ' March, a document dated 1 March at 00:00 is excluded and one dated 2 March is included.
        ' Izdrukassql uses the same comparison.
        Call Aprekinat()
    End Sub

    ''' <summary>
    ''' Debit-side print: the Tag is set to 0, the debit branch that Izdrukassql builds. The
    ''' arsasaite report is then run, and its document is placed in a new frmpirmsdruka viewer,
    ''' which ParaditF receives.
    ''' </summary>
    Private Sub ParādītVisusDebetaDokumentusPēcUzdotāKritērijaPiesaistotVisusKredītaDokumentusJaIrToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParādītVisusDebetaDokumentusPēcUzdotāKritērijaPiesaistotVisusKredītaDokumentusJaIrToolStripMenuItem.Click
        ' Set before docMaster.Run, so anything reading the form's Tag during the run sees 0.
        Me.Tag = 0D
10:     On Error GoTo Kluda

100:    Dim frmDoc1 As New frmpirmsdruka
110:    Dim docMaster As New arsasaite

120:    docMaster.Run()
130:    frmDoc1.Viewer1.Document = docMaster.Document

150:    Call ParaditF(frmDoc1)
200:
210:
220:
9000:   Exit Sub
' Err.Clear resets the error state after Kluda has reported it, because the handler ends here
' without Resume.
Kluda:
9010:   Call Kluda(Me.Name, "ParādītVisusDebetaDokumentusPēcUzdotāKritērijaPiesaistotVisusKredītaDokumentusJaIrToolStripMenuItem_Click", Erl, Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Credit-side print: identical to the debit-side handler except that the Tag is 1, the branch
    ''' of Izdrukassql that starts from KKonts documents.
    ''' </summary>
    Private Sub ParādītVisusKredītaDokumentusPēcUzdotāKritērijaPiesaistotVisusDebetaDokumentusJaIrToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParādītVisusKredītaDokumentusPēcUzdotāKritērijaPiesaistotVisusDebetaDokumentusJaIrToolStripMenuItem.Click
        ' Set before docMaster.Run, so anything reading the form's Tag during the run sees 1.
        Me.Tag = 1D
10:     On Error GoTo Kluda

100:    Dim frmDoc1 As New frmpirmsdruka
110:    Dim docMaster As New arsasaite

120:    docMaster.Run()
130:    frmDoc1.Viewer1.Document = docMaster.Document

150:    Call ParaditF(frmDoc1)
200:
210:
220:
9000:   Exit Sub
' Reports a failure of the report run or preview, then clears the error state before the handler
' ends.
Kluda:
9010:   Call Kluda(Me.Name, "ParādītVisusKredītaDokumentusPēcUzdotāKritērijaPiesaistotVisusDebetaDokumentusJaIrToolStripMenuItem_Click", Erl, Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    'Teksta vērtība SQL virknei ar dubultotām apostrofēm
    Private Function SQLTeksts(ByVal Vertiba As Object) As String
        ' Leading and trailing spaces are also removed, and Replace doubles every apostrophe, not
        ' only the first. Example: " 23'1 " becomes 23''1. Every account-code condition in this
        ' form passes the IGrid3 value through here.
        Return Replace(Trim(CStr(Vertiba)), "'", "''")
    End Function
End Class
