' Fills the IGridPVN2 grid with per-counterparty totals for a period picked in ComboBox2 of the
' year typed in ComboBox1. AprekinatPVN2 asks AprekinatSqlPVN2 for a nested OleDb query over
' DBcnn, copies each result row into the grid and then sizes the columns and rows. The query
' builder reads both combo boxes, so they must be set before the calculation runs. An empty query
' stops the fill after the grid and Label3 have already been cleared. Both methods report failures
' through Zalktis_Citi.ErrorSystem.Kluda, passing the numeric line label from Erl.
Partial Friend Class frmpvn08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label3 is blanked at the start of every recalculation.
    ''' </summary>
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Result grid whose columns Klients, ValstsKods, PVNNr, Summa and K are filled one row per
    ''' query row.
    ''' </summary>
    Friend WithEvents IGridPVN2 As TenTec.Windows.iGridLib.iGrid

    ''' <summary>
    ''' Rebuilds the grid from scratch: it clears the old rows, runs the query and writes each
    ''' reader row into the last grid row. Every cell write targets Rows.Count - 1, so
    ''' PVN2_rindinas_pievienosana must leave a fresh row at the end before the writes. A DBNull in
    ''' Name, Vards, PVNNr or K makes CStr throw, which jumps to ErrorHandler and keeps the rows
    ''' added so far.
    ''' </summary>
    Private Sub AprekinatPVN2()
10:     On Error GoTo ErrorHandler
20:     Dim ValstsKods As String = ""
21:     Dim pvnnr As String = ""
22:     Dim Name As String = ""
23:     Dim SQLReader As OleDb.OleDbDataReader = Nothing
25:
30:     Using SQLCmd As New OleDb.OleDbCommand("", DBcnn)
40:
50:         Cursor = Cursors.WaitCursor
60:         IGridPVN2.Rows.Clear()
61:         Label3.Text = ""
620:        SQLCmd.CommandText = AprekinatSqlPVN2()
            ' The cursor was set to WaitCursor above, so it is restored here before leaving early.
            If SQLCmd.CommandText = "" Then
                ' The PVNNr split below keeps the first two characters as ValstsKods when the
                ' value has at least two characters. Anything after them goes to PVNNr; for
                ' "AB123" that gives "AB" and "123", while "AB" alone fills only ValstsKods.
                Cursor = Cursors.Default
                Exit Sub
            End If
630:        SQLReader = SQLCmd.ExecuteReader
640:        While SQLReader.Read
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
        End While
940:        SQLReader.Close()
2760:
    End Using
4090:   IGridPVN2.Cols.AutoWidth()
4150:   IGridPVN2.Rows.AutoHeight()
4170:   Cursor = Cursors.Default
9560:   Exit Sub
' Restores the cursor and closes the reader if it was opened, then logs the error.
ErrorHandler:
9580:   Cursor = Cursors.Default
9585:   If SQLReader IsNot Nothing Then SQLReader.Close()
9590:   Zalktis_Citi.ErrorSystem.Kluda("frmpvn08", "AprekinatPVN2", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Builds the query in four layers. Eight UNION ALL branches fetch entries for Parskveids 1 to
    ''' 4, tagged S, P, G and C in K, matching either the debit account against Parskkonts with 'D'
    ''' in Skaitisana, or the credit account with 'K'. These are summed per HronoID and Skaitisana,
    ''' then signed, where Skaitisana containing '+' adds and otherwise subtracts. A final grouping
    ''' by PVNNr, Name, Vards and K gives one Sumina per counterparty and tag.
    ''' </summary>
    Function AprekinatSqlPVN2() As String
10:     On Error GoTo ErrorHandler
50:     Dim DatumParbaude As String = ""
        ' Val yields 0 for non-numeric text, so the date literals then carry year 0.
        Dim Gads As String = CInt(Val(ComboBox1.Text)).ToString()
60:     Dim Sql_Apakv As String = ""
70:     Dim Sql_Group As String = ""
80:     Dim Sql_Summa As String = ""
170:    Select Case ComboBox2.SelectedIndex
            ' Indexes 0 to 11 are single months. DateSerial with day 0 of the following month
            ' returns the last day of the chosen month. For index 1 that is DateSerial(year, 3,
            ' 0), so Day is 28 or 29.
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
200:            DatumParbaude = " And Datums >= #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/01/"
210:            DatumParbaude = DatumParbaude & Gads & " 00:00:00 AM# "
220:            DatumParbaude = DatumParbaude & " And Datums < #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/" & DateSerial(CInt(Val(ComboBox1.Text)), (ComboBox2.SelectedIndex + 1) + 1, 0).Day.ToString("00") & "/"
230:            DatumParbaude = DatumParbaude & Gads & " 23:59:59 PM# "
240:
            ' Indexes 12 to 15 are calendar quarters, with fixed first and last days.
            Case 12
250:            DatumParbaude = " And Datums >= #01/01/" & Gads & " 00:00:00 AM# "
260:            DatumParbaude = DatumParbaude & " And Datums < #03/31/" & Gads & " 23:59:59 PM# "
270:
            Case 13
280:            DatumParbaude = " And Datums >= #04/01/" & Gads & " 00:00:00 AM# "
290:            DatumParbaude = DatumParbaude & " And Datums < #06/30/" & Gads & " 23:59:59 PM# "
300:
            Case 14
310:            DatumParbaude = " And Datums >= #07/01/" & Gads & " 00:00:00 AM# "
320:            DatumParbaude = DatumParbaude & " And Datums < #09/30/" & Gads & " 23:59:59 PM# "
330:
            Case 15
340:            DatumParbaude = " And Datums >= #10/01/" & Gads & " 00:00:00 AM# "
350:            DatumParbaude = DatumParbaude & " And Datums < #12/31/" & Gads & " 23:59:59 PM# "
360:
            ' Indexes 16 and 17 are the first and second half of the year.
            Case 16
370:            DatumParbaude = " And Datums >= #01/01/" & Gads & " 00:00:00 AM# "
380:            DatumParbaude = DatumParbaude & " And Datums < #06/30/" & Gads & " 23:59:59 PM# "
390:
            Case 17
400:            DatumParbaude = " And Datums >= #07/01/" & Gads & " 00:00:00 AM# "
410:            DatumParbaude = DatumParbaude & " And Datums < #12/31/" & Gads & " 23:59:59 PM# "
420:
            ' With no period chosen the function returns Nothing, and AprekinatPVN2 stops.
            Case Else
430:            MessageBox.Show("Kļūda case izvēlē, selectindex vērtība: " & ComboBox2.SelectedIndex)
                ' The return value is still unassigned here, which is why the caller sees Nothing.
                Exit Function
440:
        End Select
450:
500:    Sql_Apakv = "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'S' AS K, Skaitisana, SummaLVL FROM Hrono, Hronokont, Personal, Parskats, Parskchild "
        ' DatumParbaude is inserted into every branch, so all eight branches share the same date
        ' window.
        Sql_Apakv &= "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 1 AND Parskatkods = 106 AND Kontets = 1 " & DatumParbaude & "AND DKonts = Parskkonts AND INSTR(Skaitisana,'D')>0 "
510:    Sql_Apakv &= " UNION ALL SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'S' AS K, Skaitisana, SummaLVL FROM Hrono, Hronokont, Personal, Parskats, Parskchild WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 1 AND Parskatkods = 106 AND Kontets = 1 " & DatumParbaude & "AND KKonts = Parskkonts AND INSTR(Skaitisana,'K')>0 "
520:
530:    Sql_Apakv &= " UNION ALL "
540:    Sql_Apakv &= "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'P' AS K, Skaitisana, SummaLVL FROM Hrono, Hronokont, Personal, Parskats, Parskchild "
        Sql_Apakv &= "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 2 AND Parskatkods = 106 AND Kontets = 1 " & DatumParbaude & " AND DKonts = Parskkonts AND INSTR(Skaitisana,'D')>0 "
550:    Sql_Apakv &= " UNION ALL SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'P' AS K, Skaitisana, SummaLVL FROM Hrono, Hronokont, Personal, Parskats, Parskchild WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 2 AND Parskatkods = 106 AND Kontets = 1 " & DatumParbaude & "AND KKonts = Parskkonts AND INSTR(Skaitisana,'K')>0 "
560:    Sql_Apakv &= " UNION ALL "
570:    Sql_Apakv &= "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'G' AS K, Skaitisana, SummaLVL FROM Hrono, Hronokont, Personal, Parskats, Parskchild WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 3 AND Parskatkods = 106 AND Kontets = 1 " & DatumParbaude & " AND DKonts = Parskkonts AND INSTR(Skaitisana,'D')>0 "
580:    Sql_Apakv &= " UNION ALL SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'G' AS K, Skaitisana, SummaLVL FROM Hrono, Hronokont, Personal, Parskats, Parskchild WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 3 AND Parskatkods = 106 AND Kontets = 1 " & DatumParbaude & " AND KKonts = Parskkonts AND INSTR(Skaitisana,'K')>0 "
590:    Sql_Apakv &= " UNION ALL "
600:    Sql_Apakv &= "SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'C' AS K, Skaitisana, SummaLVL FROM Hrono, Hronokont, Personal, Parskats, Parskchild WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 4 AND Parskatkods = 106 AND Kontets = 1 " & DatumParbaude & " AND DKonts = Parskkonts AND INSTR(Skaitisana,'D')>0 "
610:    Sql_Apakv &= " UNION ALL SELECT Hrono.HronoID, PvnNr, Name, Vards, Datums, DocName, Docnr, 'C' AS K, Skaitisana, SummaLVL FROM Hrono, Hronokont, Personal, Parskats, Parskchild WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Parskats.ParskID = Parskchild.ParskID AND Parskveids = 4 AND Parskatkods = 106 AND Kontets = 1 " & DatumParbaude & " AND KKonts = Parskkonts AND INSTR(Skaitisana,'K')>0 "
630:    Sql_Group = "Select * From (" & Sql_Apakv & ") ORDER BY Name, Vards, PvnNr"
620:    Sql_Summa = "Select HronoID, PVNNr, Name, Vards, K, Skaitisana, SUM(SummaLVL) AS SummaLVL From (" & Sql_Group & ") GROUP BY HronoID, PVNNr, Name, Vards, K, Skaitisana "
650:    Sql_Summa = " SELECT HronoID, PVNNr, Name, Vards, K,SUM(IIF(Skaitisana LIKE '%+%',SummaLVL,0-SummaLVL)) AS Sumina From (" & Sql_Summa & ") GROUP BY HronoID, PVNNr, Name, Vards, K"
660:    AprekinatSqlPVN2 = " SELECT PVNNr, Name, Vards, K, SUM(Sumina) as Sumina From (" & Sql_Summa & ") GROUP BY  PVNNr, Name, Vards, K"
9000:   Exit Function
' The result is assigned only at the final step. An error at any earlier point therefore returns
' Nothing after logging, and the caller then stops.
ErrorHandler:
9010:   Zalktis_Citi.ErrorSystem.Kluda("frmpvn08", "AprekinatSqlPVN2", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9020:   Err.Clear()
    End Function

End Class
