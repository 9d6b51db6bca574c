' Fills PaymentsGrid with per-document purchase totals and VAT for a month, quarter or half-year
' of the year typed in ComboBox1. The period from ComboBox2 becomes a date filter, and a check
' confirms that the report definition with Parskveids 1 and Parskatkods 104 lists at least one
' account. Nested Access SQL then picks documents with a Kontets = 1 posting to a listed account
' in the period. For each document it sums postings to other accounts as the amount and postings
' to listed accounts as VAT. An outer GROUP BY merges both parts into one date-ordered row per
' document, and any runtime error goes to Label0.
Imports Zalktis
Imports System.Data.OleDb
Partial Friend Class VatReportForm
    Inherits System.Windows.Forms.Form


    'Pievienotas vērtības nodokļa 1.EI datu apkopojums - 1.kolonna
    Private Sub AprekinatPVN1II()
10:     On Error GoTo Label0

20:     Dim Nosaci As String
21:     Dim Meklesana, Komanda As String
22:     Nosaci = ""
        ' Val then CInt turns text such as "2024" into "2024"; empty or non-numeric text yields
        ' "0" rather than an error.
        Dim Gads As String = CInt(Val(ComboBox1.Text)).ToString()
30:     Dim cmd5 As OleDbCommand = New OleDbCommand("", Globals.DBcnn)
31:     Dim dr1 As OleDbDataReader

40:     Cursor = Cursors.WaitCursor
50:     PaymentsGrid.Rows.Clear()

70:     Select Case ComboBox2.SelectedIndex
            ' Indices 0 to 11 are single months; Access date literals are #MM/DD/YYYY#, so the
            ' month is padded to two digits, e.g. index 2 gives #03/01/...#.
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                Nosaci = Nosaci & " AND Datums >= #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/01/"
                Nosaci = Nosaci & Gads & " 00:00:00 AM# "
                Nosaci = Nosaci & " AND Datums < #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/"
                ' Day 0 of the following month is the last day of the chosen month: for index 1
                ' and year 2024, DateSerial(2024, 3, 0) is 29 February, giving "29".
                Nosaci = Nosaci & DateSerial(Val(ComboBox1.Text), ComboBox2.SelectedIndex + 1 + 1, 0).Day.ToString("00") & "/"
                Nosaci = Nosaci & Gads & " 23:59:59 PM# "
            ' Indices 12 to 15 are the four quarters, each with fixed start and end days.
            Case 12
                Nosaci = Nosaci & " AND Datums >= #01/01/" & Gads & " 00:00:00 AM# "
                Nosaci = Nosaci & " AND Datums < #03/31/" & Gads & " 23:59:59 PM# "
            Case 13
                Nosaci = Nosaci & " AND Datums >= #04/01/" & Gads & " 00:00:00 AM# "
                Nosaci = Nosaci & " AND Datums < #06/30/" & Gads & " 23:59:59 PM# "
            Case 14
                Nosaci = Nosaci & " AND Datums >= #07/01/" & Gads & " 00:00:00 AM# "
                Nosaci = Nosaci & " AND Datums < #09/30/" & Gads & " 23:59:59 PM# "
            Case 15
                Nosaci = Nosaci & " AND Datums >= #10/01/" & Gads & " 00:00:00 AM# "
                Nosaci = Nosaci & " AND Datums < #12/31/" & Gads & " 23:59:59 PM# "
            ' Indices 16 and 17 are the first and second half-year.
            Case 16
                Nosaci = Nosaci & " AND Datums >= #01/01/" & Gads & " 00:00:00 AM# "
                Nosaci = Nosaci & " AND Datums < #06/30/" & Gads & " 23:59:59 PM# "
            Case 17
                Nosaci = Nosaci & " AND Datums >= #07/01/" & Gads & " 00:00:00 AM# "
                Nosaci = Nosaci & " AND Datums < #12/31/" & Gads & " 23:59:59 PM# "
            ' Reached for -1 (no selection) or any index above 17; cleanup is done here because
            ' this path does not go through Label0.
            Case Else
                MessageBox.Show("Kļūda case izvēlē, selectindex vērtība: " & ComboBox2.SelectedIndex)
                cmd5.Dispose()
                Cursor = Cursors.Default
                Exit Sub
        End Select

        'Meklējam visus parskaidrojumus 
100:    Meklesana = "SELECT Parskkonts AS DKonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = 1 AND Parskatkods = 104"

        ' This query runs only to see whether any accounts are defined; the same text is later
        ' embedded as a subquery in both parts of the main query.
        cmd5.CommandText = Meklesana
        dr1 = cmd5.ExecuteReader

        ' With no defined accounts the method stops here, after the grid has already been cleared,
        ' so the grid stays empty.
        If dr1.HasRows = False Then
            dr1.Close()
            cmd5.Dispose()
            Exit Sub
        End If

        ' The reader must be closed before cmd5 runs again, because an open OleDbDataReader blocks
        ' other commands on the same connection.
        dr1.Close()

110:    Komanda = "SELECT Hrono.HronoID FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Kontets = 1 " & Nosaci & "AND DKonts IN (" & Meklesana & ")"
130:    Komanda = "SELECT Hrono.HronoID AS HronoID, Datums, Name, Vards, PvnNr, SUM(Summa) AS SumaV, Valutaskods, Docnr, SUM(SummaLVL) AS Suma, 0 AS PVN " &
                  "FROM Hrono, Hronokont, Personal WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Hrono.HronoID IN (" & Komanda & ") " &
                  "AND DKonts NOT IN (" & Meklesana & ") " &
                  "GROUP BY Hrono.HronoID, Datums, Name, Vards, PvnNr, Valutaskods, Docnr, DocName " &
                  " UNION ALL " &
                  "SELECT Hrono.HronoID AS HronoID, Datums, Name, Vards, PvnNr,  0 AS SumaV, Valutaskods, Docnr, 0 AS Suma, SUM(SummaLVL) AS PVN " &
                  " FROM Hrono, Hronokont, Personal " &
                  " WHERE Hrono.HronoID = Hronokont.HronoID " &
                  " AND Hrono.PersonalID = Personal.PersonalID AND Hrono.HronoID IN (" & Komanda & ") " &
                  " AND DKonts IN (" & Meklesana & ") " &
                  " GROUP BY Hrono.HronoID, Datums, Name, Vards, PvnNr, Valutaskods, Docnr "

140:    Komanda = "SELECT HronoID, Datums, Name, Vards, PvnNr, Valutaskods, Docnr, SUM(SumaV) AS SumaV, SUM(Suma) AS Suma, SUM(PVN) AS PVN " &
                    " FROM (" & Komanda & " ) GROUP BY HronoID, Datums, Name, Vards, PvnNr, Valutaskods, Docnr ORDER BY Datums"

150:    cmd5.CommandText = Komanda
160:    dr1 = cmd5.ExecuteReader

        'Vispirms parasto citu "Iepirkumi" dokumentus, izņemot debeta kontus - parskaidrojums

220:    While dr1.Read
230:        PaymentsGrid.Rows.Add()

240:        PaymentsGrid.Cells(PaymentsGrid.Rows.Count - 1, "1").Value = CStr(dr1("Name")) & " " & CStr(dr1("Vards"))
250:        PaymentsGrid.Cells(PaymentsGrid.Rows.Count - 1, "2").Value = If(IsDBNull(dr1("PvnNr")), "", CStr(dr1("PvnNr")))
260:        PaymentsGrid.Cells(PaymentsGrid.Rows.Count - 1, "4").Value = CDec(dr1("Suma"))
270:        PaymentsGrid.Cells(PaymentsGrid.Rows.Count - 1, "5").Value = CDec(dr1("PVN"))
280:        PaymentsGrid.Cells(PaymentsGrid.Rows.Count - 1, "6").Value = CDec(dr1("SumaV"))
290:        PaymentsGrid.Cells(PaymentsGrid.Rows.Count - 1, "7").Value = CStr(dr1("Valutaskods"))
300:        PaymentsGrid.Cells(PaymentsGrid.Rows.Count - 1, "8").Value = CStr(dr1("Docnr"))
310:        PaymentsGrid.Cells(PaymentsGrid.Rows.Count - 1, "9").Value = CDate(dr1("Datums"))
330:    End While
340:    dr1.Close()

350:    cmd5.Dispose()

680:    PaymentsGrid.Cols("1").AutoWidth()
690:    PaymentsGrid.Cols("2").AutoWidth()
700:    PaymentsGrid.Cols("4").AutoWidth()
710:    PaymentsGrid.Cols("5").AutoWidth()
720:    PaymentsGrid.Cols("6").AutoWidth()
730:    PaymentsGrid.Cols("7").AutoWidth()
740:    PaymentsGrid.Cols("8").AutoWidth()
750:    PaymentsGrid.Cols("9").AutoWidth()
751:    PaymentsGrid.Rows.AutoHeight()
760:
800:    Cursor = Cursors.Default
9560:   Exit Sub
' On Error GoTo sends every runtime error here; Erl() returns the numeric label of the last line
' reached, which is why the statements carry line numbers.
Label0:
9580:   Cursor = Cursors.Default
        ' dr1 is still Nothing if the error happened before the first ExecuteReader, so it is
        ' checked before closing to avoid a second error inside the handler.
        If dr1 IsNot Nothing AndAlso Not dr1.IsClosed Then dr1.Close()
        cmd5.Dispose()
9590:   Zalktis_Citi.ErrorSystem.Kluda("frmpvn07", "AprekinatPVN1II", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

End Class
