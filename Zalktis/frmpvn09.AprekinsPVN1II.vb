' F Fakturas

Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi

Partial Class frmpvn09
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled only by AprekinatPVN1II, which addresses cells by the column keys "1", "2" and "4"
    ''' through "9"; it writes nothing to a column keyed "3".
    ''' </summary>
    Friend WithEvents IGridPVN1II As TenTec.Windows.iGridLib.iGrid

    ''' <summary>
    ''' Adds one grid row per Hrono record in the chosen year and period that has a Hronokont line
    ''' whose DKonts is one of the accounts from the Parskats report with Parskveids 1 and
    ''' Parskatkods 104. The record's lines are split into amounts on other accounts and amounts on
    ''' those report accounts. Errors go through On Error to the ProcedurasKluda handler, and Erl
    ''' reports the numeric label of the failing statement.
    ''' </summary>
    Private Sub AprekinatPVN1II()
10:     On Error GoTo ProcedurasKluda

20:     Dim zinojums As String
21:     Dim rs As OleDbDataReader
        ' Starts as Nothing so the error handler can tell whether the nested reader was ever
        ' opened.
        Dim rs1 As OleDbDataReader = Nothing
22:     Dim mekletajs As String = ""
25:     Dim Noraide As Boolean = True
26:     Dim Konti As New Hashtable
        ' The same SQL text is run once to fill Konti and is then embedded as the IN subquery, so
        ' the SQL filter and the in-memory account test use the same account list.
        Dim MeklKonts As String
27:     Dim nosaukums As String = ""
        Dim pvnnr As String = ""
        ' summaLVL, PVNLVL and summa add up across every Hronokont line of one Hrono record and
        ' are reset after that record's grid row is written.
        Dim summaLVL As Decimal = 0
        Dim PVNLVL As Decimal = 0
        Dim summa As Decimal = 0
28:     Dim valuta As String = ""
        Dim numurs As String = ""
        Dim datums As Date = Date.Now
        Dim personaID As Integer = -1

30:     Using sqlcmd As New OleDbCommand("", DBcnn)
            ' A second command is needed because sqlcmd stays busy with the outer reader rs for
            ' the whole loop, while sqlrad1 runs one detail query per record.
            Using sqlrad1 As New OleDbCommand("", DBcnn)

40:             Me.Cursor = Cursors.WaitCursor

                'Rindu dzēšana

50:             IGridPVN1II.Rows.Clear()

                ' Val reads only the leading number, so "2009" gives "2009" and text with no
                ' leading digits gives "0", which then simply matches no dates.
                Dim gads As String = CInt(Val(ComboBox1.Text)).ToString()

70:             Select Case ComboBox2.SelectedIndex
                    ' Mēneši.
                    Case 0 To 11  ' // 1 To 12

                        ' The bounds are Access date literals in #MM/DD/YYYY# order. DateSerial
                        ' with day 0 of the following month gives the last day of the selected
                        ' month. For February 2009 (index 1), DateSerial(2009, 3, 0).Day is 28, so
                        ' the filter is Datums >= #02/01/2009 00:00:00 AM# and Datums <
                        ' #02/28/2009 23:59:59 PM#.
                        mekletajs = " AND Datums >= #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/01/"
                        mekletajs = mekletajs & gads & " 00:00:00 AM# "
                        mekletajs = mekletajs & " AND Datums < #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/" & DateSerial(Val(ComboBox1.Text), ComboBox2.SelectedIndex + 1 + 1, 0).Day.ToString("00") & "/"
                        mekletajs = mekletajs & gads & " 23:59:59 PM# "

                    ' Indexes 12 to 15 are quarters and 16 to 17 are half-years, each with fixed
                    ' month and day bounds in the chosen year.
                    Case 12 ' (1k)

                        mekletajs = " AND Datums >= #" & "01/01/" & gads & " 00:00:00 AM# "
                        mekletajs = mekletajs & " AND Datums < #" & "03/31/" & gads & " 23:59:59 PM# "

                    Case 13 ' (2k)

                        mekletajs = " AND Datums >= #" & "04/01/" & gads & " 00:00:00 AM# "
                        mekletajs = mekletajs & " AND Datums < #" & "06/30/" & gads & " 23:59:59 PM# "

                    Case 14 ' (3k)

                        mekletajs = " AND Datums >= #" & "07/01/" & gads & " 00:00:00 AM# "
                        mekletajs = mekletajs & " AND Datums < #" & "09/30/" & gads & " 23:59:59 PM# "

                    Case 15 ' (4k)

                        mekletajs = " AND Datums >= #" & "10/01/" & gads & " 00:00:00 AM# "
                        mekletajs = mekletajs & " AND Datums < #" & "12/31/" & gads & " 23:59:59 PM# "

                    Case 16 ' (1-2k)

                        mekletajs = " AND Datums >= #" & "01/01/" & gads & " 00:00:00 AM# "
                        mekletajs = mekletajs & " AND Datums < #" & "06/30/" & gads & " 23:59:59 PM# "

                    Case 17 ' (3-4k)

                        mekletajs = " AND Datums >= #" & "07/01/" & gads & " 00:00:00 AM# "
                        mekletajs = mekletajs & " AND Datums < #" & "12/31/" & gads & " 23:59:59 PM# "

                    ' An empty selection (index -1) also ends up here, and then no query is run.
                    Case Else

                        ' Shows the unexpected index and restores the cursor itself, because Exit
                        ' Sub skips the normal cursor reset at the end.
                        MessageBox.Show("Kļūda case izvēlē, selectindex vērtība: " & ComboBox2.SelectedIndex)
                        Me.Cursor = Cursors.Default
                        Exit Sub

                End Select

                ' Noskaidrot PVN nodokļu likmes.

106:            MeklKonts = "SELECT Parskkonts FROM Parskats  INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID  WHERE  Parskveids = 1 AND Parskatkods = 104"

107:            sqlcmd.CommandText = MeklKonts

108:            rs = sqlcmd.ExecuteReader

109:            If Not rs.HasRows Then

110:                Noraide = False

111:            Else

112:                While rs.Read

113:                    If Not Konti.ContainsKey(CStr(rs.Item("Parskkonts"))) Then Konti.Add(CStr(rs.Item("Parskkonts")), CStr(rs.Item("Parskkonts")))

114:                End While

115:            End If
116:            rs.Close()

117:            If Noraide Then

118:                zinojums = "SELECT Hrono.HronoID, Datums FROM Hrono  INNER JOIN Hronokont  ON Hrono.HronoID = Hronokont.HronoID  WHERE Kontets = 1 " & mekletajs & "AND DKonts IN (" & MeklKonts & ") GROUP BY Hrono.HronoID, Datums ORDER BY Datums"

120:                sqlcmd.CommandText = zinojums

130:                rs = sqlcmd.ExecuteReader

140:                While rs.Read

150:                    zinojums = "SELECT * FROM (Hrono  INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID) " & _
                                   " INNER JOIN Personal ON Hrono.PersonalID = Personal.PersonalID" & _
                                            " WHERE Hrono.HronoID = " & CInt(rs.Item("HronoID"))

160:                    sqlrad1.CommandText = zinojums
170:                    rs1 = sqlrad1.ExecuteReader

180:                    While rs1.Read

190:                        nosaukums = CStr(rs1.Item("Name")) & " " & CStr(rs1.Item("Vards"))
191:                        pvnnr = If(IsDBNull(rs1.Item("PvnNr")), "", CStr(rs1.Item("PvnNr")))

192:                        If Not Konti.ContainsValue(CStr(rs1.Item("DKonts"))) Then

                                ' Lines whose debit account is not one of the report accounts add
                                ' to both amount totals.
                                summaLVL += CDec(rs1.Item("SummaLVL"))
                                summa += CDec(rs1.Item("Summa"))

                            End If

193:                        If Konti.ContainsValue(CStr(rs1.Item("DKonts"))) Then

                                ' Lines whose debit account is one of the report accounts add only
                                ' to PVNLVL. Because this test is the exact opposite of the one
                                ' above, each line lands in one total and never in both.
                                PVNLVL += CDec(rs1.Item("SummaLVL"))

                            End If

194:                        valuta = rs1.Item("ValutasKods")
195:                        numurs = CStr(rs1.Item("Hrono.Rezerve1")) & " " & CStr(rs1.Item("Docnr"))
196:                        datums = rs1.Item("Datums")
197:                        personaID = rs1.Item("Hrono.PersonalID")

198:                    End While
220:                    rs1.Close()

230:                    IGridPVN1II.Rows.Add()
240:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "1").Value = nosaukums
250:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "2").Value = pvnnr
260:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "4").Value = summaLVL
270:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "5").Value = PVNLVL
280:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "6").Value = summa
290:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "7").Value = valuta
300:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "8").Value = numurs
310:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "9").Value = datums

320:                    nosaukums = ""
                        ' Clears every field so the next record cannot inherit a name, number or
                        ' total from this one. Setting datums to Nothing gives Date.MinValue.
                        pvnnr = ""
                        summaLVL = 0
                        PVNLVL = 0
                        summa = 0
321:                    valuta = ""
                        numurs = ""
                        datums = Nothing
                        personaID = -1

330:                End While
340:                rs.Close()

341:            End If

342:            Konti.Clear()

350:        End Using
360:    End Using

680:    IGridPVN1II.Cols.AutoWidth()

751:    IGridPVN1II.Rows.AutoHeight()

800:    Me.Cursor = Cursors.Default

9560:   Exit Sub


' Any runtime error in the procedure jumps here. For example, a failure in the detail query at
' label 170 is reported with Erl equal to 170.
ProcedurasKluda:

9580:   Me.Cursor = Cursors.Default
        ' Closes the nested reader before the outer one. Each check skips a reader that was never
        ' opened or is already closed.
        If rs1 IsNot Nothing AndAlso Not rs1.IsClosed Then rs1.Close()
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
9590:   ErrorSystem.Kluda("frmpvn07", "AprekinatPVN1II", Erl, Err.Number, Err.Source, Err.Description)

    End Sub

End Class
