' Builds a monthly journal of receipts and payments in an editable grid, with the year-to-date
' figures carried into a first summary row. The Load handler creates 22 keyed columns and their
' number formats, and the click handler depends on them. The click handler asks Aprekinatsub1 for
' one SUM expression per report group of accounts and runs one grouped query over the selected
' year up to the selected month. It lists that month's documents and folds earlier months into the
' carry-forward row, then adds opening cash balances, a monthly turnover row and a closing balance
' row. Edits to amount cells are normalised before commit, and the toolbar button opens two report
' previews.
Imports Zalktis
''' <summary>
''' Columns are added with keys "1" to "22" at indices 0 to 21, so numeric index t and string key
''' t+1 name the same column; for example index 6 is key "7", the first amount column. The code
''' below uses both forms, so keep that offset when adding or moving columns.
''' </summary>
Friend Class frmMUzurnals
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the whole grid on each click. Row 0 is the carry-forward row, then comes one row
    ''' per qualifying document of the selected month, then a turnover row and a closing balance
    ''' row, both coloured lime. The last two rows read the rows above them, so the order matters,
    ''' and Count-1 always points at the row just added. The columns must already exist from the
    ''' Load handler.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Counts every document with a non-zero mapped amount from the start of the year,
        ' including earlier months, and supplies the Kārtas Nr. value. If January and February
        ' hold 40 such documents, the first listed March row gets 41. The variable is later reused
        ' as a row index in the turnover loop.
        Dim v As Integer
        ' Column index for the loops. Indices 6 to 21 are the amount keys "7" to "22". In the
        ' closing row the loop from 12 to 21 covers keys "13" to "22" and sets each to
        ' carry-forward plus turnover.
        Dim t As Integer
        ' Accumulates one turnover column over rows 1 to Count-2, which skips row 0 and the
        ' turnover row itself. The closing row then uses these totals: for keys "7", "9" and "11"
        ' the balance is the opening value plus receipts minus payments, so an opening 100.00 with
        ' 50.00 received and 30.00 issued gives 120.00.
        Dim x As Decimal
        ' Holds SQL text. The main query joins Hrono, Hronokont and Personal and keeps rows with
        ' Kontets = 1 whose year equals the picker's year and whose two-digit month string is not
        ' later than the picker's. It groups per HronoID and orders by date, then by ID. Only
        ' aliases R7 to R14, R16 and R18 to R21 come from the database; keys "15", "17" and "22"
        ' are sums computed in the grid.
        Dim izvele As String
        ' Reused for four readers on the same command, and each is closed before the next
        ' ExecuteReader. After the main query, the picker is moved to day 1 of its month. Three
        ' readers over report groups 1, 2 and 3 then add Saldoapr "DTS" minus "KTS" at that date,
        ' for each listed account, into row 0 keys "7", "9" and "11". Keys "8", "10" and "12" of
        ' row 0 are then forced to zero.
        Dim Rezultats As OleDb.OleDbDataReader


10:     On Error GoTo Kluda

40:     Me.Cursor = Cursors.WaitCursor

50:     IGrid1.Rows.Clear()
60:     IGrid1.Rows.Add()
70:     IGrid1.Rows(0).CellStyle.BackColor = Color.Lime
80:     IGrid1.Cells(0, 4).Value = "PĀRNESUMS, " & Sistēmdati.BilancesValutaKods

100:    Using komanda As New OleDb.OleDbCommand("", DBcnn)
110:        For v = 6 To 21
120:            IGrid1.Cells(0, v).Value = 0D
130:        Next

140:        v = 0

250:        izvele = "SELECT Hrono.HronoID AS HronoID, Datums, Name, Vards, PvnNr, Pamatojums, Hrono.Rezerve1 AS Serija, Docnr, DocName, "
251:        izvele = izvele & Aprekinatsub1(1, "DKonts", "R7") & ", "
252:        izvele = izvele & Aprekinatsub1(1, "KKonts", "R8") & ", "
253:        izvele = izvele & Aprekinatsub1(2, "DKonts", "R9") & ", "
254:        izvele = izvele & Aprekinatsub1(2, "KKonts", "R10") & ", "
255:        izvele = izvele & Aprekinatsub1(3, "DKonts", "R11") & ", "
256:        izvele = izvele & Aprekinatsub1(3, "KKonts", "R12") & ", "
257:        izvele = izvele & Aprekinatsub1(4, "KKonts", "R13") & ", "
258:        izvele = izvele & Aprekinatsub1(5, "KKonts", "R14") & ", "
259:        izvele = izvele & Aprekinatsub1(6, "KKonts", "R16") & ", "
260:        izvele = izvele & Aprekinatsub1(7, "DKonts", "R18") & ", "
262:        izvele = izvele & Aprekinatsub1(8, "DKonts", "R19") & ", "
263:        izvele = izvele & Aprekinatsub1(9, "DKonts", "R20") & ", "
267:        izvele = izvele & Aprekinatsub1(10, "DKonts", "R21")
300:        izvele = izvele & " FROM Hrono, Hronokont, Personal WHERE Hrono.HronoID = Hronokont.HronoID AND FORMAT(Datums,'YYYY') = '" & DateTimePicker1.Value.ToString("yyyy") & "' AND FORMAT(Datums,'MM') <= '" & DateTimePicker1.Value.ToString("MM") & "' AND Kontets = 1 AND Hrono.PersonalID = Personal.PersonalID GROUP BY Hrono.HronoID, Datums, Name, Vards, PvnNr, Pamatojums, Hrono.Rezerve1, Docnr, DocName ORDER BY Datums, Hrono.HronoID"

301:        IGrid1.BeginUpdate()

303:        komanda.CommandText = izvele
304:        Rezultats = komanda.ExecuteReader()

310:        Do While Rezultats.Read()
311:            If Math.Abs(CDec(Rezultats("R7"))) + Math.Abs(CDec(Rezultats("R8"))) + Math.Abs(CDec(Rezultats("R9"))) + Math.Abs(CDec(Rezultats("R10"))) + Math.Abs(CDec(Rezultats("R11"))) + Math.Abs(CDec(Rezultats("R12"))) + _
                        Math.Abs(CDec(Rezultats("R13"))) + Math.Abs(CDec(Rezultats("R14"))) + Math.Abs(CDec(Rezultats("R16"))) + Math.Abs(CDec(Rezultats("R18"))) + Math.Abs(CDec(Rezultats("R19"))) + Math.Abs(CDec(Rezultats("R20"))) + Math.Abs(CDec(Rezultats("R21"))) > 0 Then
312:                v = v + 1
320:                If CDate(Rezultats("Datums")).ToString("yyyyMM") = DateTimePicker1.Value.ToString("yyyyMM") Then
321:                    IGrid1.Rows.Add()
                        ' Zeroes amount keys "7" to "22" of the new row before filling them. A
                        ' document reaches this point only if the absolute values of all thirteen
                        ' aliases sum above zero, so all-zero documents neither get a row nor use
                        ' up a number. Rows from earlier months skip this branch and are added
                        ' into row 0 for keys "13" to "22" only, with "15", "17" and "22"
                        ' recomputed from the running totals. The cash keys "7" to "12" of row 0
                        ' come from balances instead.
                        For t = 6 To 21
322:                        IGrid1.Cells(IGrid1.Rows.Count - 1, t).Value = 0D
323:                    Next

329:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = CDec(v)
330:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = CDate(Rezultats("Datums"))
340:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = CStr(Rezultats("DocName")) & " " & CStr(Rezultats("Serija")) & " " & CStr(Rezultats("DocNr"))
350:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = CStr(Rezultats("Name")) & " " & CStr(Rezultats("Vards"))
360:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = Rezultats("Pamatojums").ToString
370:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "6").Value = CStr(Rezultats("HronoID"))
380:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "7").Value = CDec(Rezultats("R7"))
390:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "8").Value = CDec(Rezultats("R8"))
510:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "9").Value = CDec(Rezultats("R9"))
520:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "10").Value = CDec(Rezultats("R10"))
560:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "11").Value = CDec(Rezultats("R11"))
570:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "12").Value = CDec(Rezultats("R12"))
610:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "13").Value = CDec(Rezultats("R13"))
660:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "14").Value = CDec(Rezultats("R14"))
670:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "15").Value = CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "13").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "14").Value)
710:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "16").Value = CDec(Rezultats("R16"))
811:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "17").Value = CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "15").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "16").Value)
820:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "18").Value = CDec(Rezultats("R18"))
860:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "19").Value = CDec(Rezultats("R19"))
870:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "20").Value = CDec(Rezultats("R20"))
910:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "21").Value = CDec(Rezultats("R21"))
930:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "22").Value = CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "18").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "19").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "20").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "21").Value)
940:                Else
950:                    IGrid1.Cells(0, "13").Value = CDec(Rezultats("R13")) + CDec(IGrid1.Cells(0, "13").Value)
960:                    IGrid1.Cells(0, "14").Value = CDec(Rezultats("R14")) + CDec(IGrid1.Cells(0, "14").Value)
970:                    IGrid1.Cells(0, "15").Value = CDec(IGrid1.Cells(0, "13").Value) + CDec(IGrid1.Cells(0, "14").Value)
980:                    IGrid1.Cells(0, "16").Value = CDec(Rezultats("R16")) + CDec(IGrid1.Cells(0, "16").Value)
991:                    IGrid1.Cells(0, "17").Value = CDec(IGrid1.Cells(0, "15").Value) + CDec(IGrid1.Cells(0, "16").Value)
992:                    IGrid1.Cells(0, "18").Value = CDec(Rezultats("R18")) + CDec(IGrid1.Cells(0, "18").Value)
993:                    IGrid1.Cells(0, "19").Value = CDec(Rezultats("R19")) + CDec(IGrid1.Cells(0, "19").Value)
994:                    IGrid1.Cells(0, "20").Value = CDec(Rezultats("R20")) + CDec(IGrid1.Cells(0, "20").Value)
995:                    IGrid1.Cells(0, "21").Value = CDec(Rezultats("R21")) + CDec(IGrid1.Cells(0, "21").Value)

997:                    IGrid1.Cells(0, "22").Value = CDec(IGrid1.Cells(0, "18").Value) + CDec(IGrid1.Cells(0, "19").Value) + CDec(IGrid1.Cells(0, "20").Value) + CDec(IGrid1.Cells(0, "21").Value)
998:                End If
999:            End If

1110:       Loop
1130:       IGrid1.EndUpdate()
1131:       Rezultats.Close()

1134:       DateTimePicker1.Value = New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, 1)

1135:       izvele = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = 1 AND Parskatkods = 205"
1136:       komanda.CommandText = izvele
1137:       Rezultats = komanda.ExecuteReader()

1138:       Do While Rezultats.Read()
1139:           IGrid1.Cells(0, "7").Value = CDec(IGrid1.Cells(0, "7").Value) + Zalktis_DB.DatuIegūšana.Saldoapr("DTS", CStr(Rezultats("Parskkonts")), DateTimePicker1.Value, DateTimePicker1.Value, "Ls", -1) - Zalktis_DB.DatuIegūšana.Saldoapr("KTS", CStr(Rezultats("Parskkonts")), DateTimePicker1.Value, DateTimePicker1.Value, "Ls", -1)

1141:       Loop

1142:       Rezultats.Close()

1143:       izvele = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = 2 AND Parskatkods = 205"
1144:       komanda.CommandText = izvele
1145:       Rezultats = komanda.ExecuteReader()

1146:       Do While Rezultats.Read()
1147:           IGrid1.Cells(0, "9").Value = CDec(IGrid1.Cells(0, "9").Value) + Zalktis_DB.DatuIegūšana.Saldoapr("DTS", CStr(Rezultats("Parskkonts")), DateTimePicker1.Value, DateTimePicker1.Value, "Ls", -1) - Zalktis_DB.DatuIegūšana.Saldoapr("KTS", CStr(Rezultats("Parskkonts")), DateTimePicker1.Value, DateTimePicker1.Value, "Ls", -1)

1148:       Loop

1149:       Rezultats.Close()

1150:       izvele = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = 3 AND Parskatkods = 205"
1151:       komanda.CommandText = izvele
1152:       Rezultats = komanda.ExecuteReader()

1153:       Do While Rezultats.Read()
1154:           IGrid1.Cells(0, "11").Value = CDec(IGrid1.Cells(0, "11").Value) + Zalktis_DB.DatuIegūšana.Saldoapr("DTS", CStr(Rezultats("Parskkonts")), DateTimePicker1.Value, DateTimePicker1.Value, "Ls", -1) - Zalktis_DB.DatuIegūšana.Saldoapr("KTS", CStr(Rezultats("Parskkonts")), DateTimePicker1.Value, DateTimePicker1.Value, "Ls", -1)

1155:       Loop

1160:       Rezultats.Close()
1170:   End Using
1200:   IGrid1.Cells(0, "8").Value = 0D
1210:   IGrid1.Cells(0, "10").Value = 0D
1220:   IGrid1.Cells(0, "12").Value = 0D

1230:   IGrid1.Rows.Add()
1240:   IGrid1.Rows(IGrid1.Rows.Count - 1).CellStyle.BackColor = Color.Lime
1250:   IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = "APGROZĪJUMS MĒNESĪ, " & Sistēmdati.BilancesValutaKods
1260:   For t = 6 To 21
1270:       x = 0
1280:       For v = 1 To IGrid1.Rows.Count - 2
1290:           x = x + CDec(IGrid1.Cells(v, t).Value)
1300:       Next

1310:       IGrid1.Cells(IGrid1.Rows.Count - 1, t).Value = x
1320:   Next

1350:   IGrid1.Rows.Add()
1351:   IGrid1.Rows(IGrid1.Rows.Count - 1).CellStyle.BackColor = Color.Lime
1360:   IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = "ATLIKUMS, " & Sistēmdati.BilancesValutaKods

1370:   IGrid1.Cells(IGrid1.Rows.Count - 1, "7").Value = CDec(IGrid1.Cells(0, "7").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "7").Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "8").Value)
1380:   IGrid1.Cells(IGrid1.Rows.Count - 1, "9").Value = CDec(IGrid1.Cells(0, "9").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "9").Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "10").Value)
1390:   IGrid1.Cells(IGrid1.Rows.Count - 1, "11").Value = CDec(IGrid1.Cells(0, "11").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "11").Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "12").Value)
1400:   For t = 12 To 21
1410:       IGrid1.Cells(IGrid1.Rows.Count - 1, t).Value = CDec(IGrid1.Cells(0, t).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, t).Value)
1420:   Next

3070:   IGrid1.Cols(0).AutoWidth()
3080:   IGrid1.Cols(1).AutoWidth()
3090:   IGrid1.Rows.AutoHeight()
8000:   Me.Cursor = Cursors.Default

9000:   Exit Sub
' On any failure the cursor is restored, and the error, with the label number from Erl, goes to
' ErrorSystem.Kluda. The grid keeps whatever rows were built before the failing step.
Kluda:
9020:   Me.Cursor = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub Command1_Click", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Returns one select-list expression, aliased as rinda, that sums SummaLVL over Hronokont rows
    ''' whose konts column holds an account listed for report group Parskveids under Parskatkods
    ''' 205. The click handler calls it thirteen times while building its query, so these readers
    ''' open and close before the main reader starts.
    ''' </summary>
    Function Aprekinatsub1(ByRef Parskveids As Integer, ByRef konts As String, ByRef rinda As String) As String

    'Funkcija atlasa pārskata kontus, ņem tiem uzsummētos datus
        Dim izvele As String
        ' Built as a quoted, comma-separated list for the IN clause. With accounts A and B it
        ' becomes 'A', 'B', and a call with DKonts and R7 yields SUM(IIF(Hronokont.DKonts IN ('A',
        ' 'B'),SummaLVL,0)) AS R7.
        Dim PagKonts As String
        ' When the group has no accounts, the answer is a constant ccur(0) under the same alias.
        ' The main query still yields that column, and the click handler reads it as zero.
        Dim atbilde As String
        Dim Rezultats As OleDb.OleDbDataReader
        ' Created for each call and disposed after its reader is closed.
        Dim komanda As OleDb.OleDbCommand

10:     On Error GoTo Kluda

30:     komanda = New OleDb.OleDbCommand("", DBcnn)

200:    izvele = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = " & CStr(Parskveids) & " AND Parskatkods = 205"
210:    komanda.CommandText = izvele
220:    Rezultats = komanda.ExecuteReader()
262:    If Rezultats.HasRows = False Then
263:        atbilde = " ccur(0) AS " & rinda & " "
264:    Else
265:        PagKonts = ""

266:        Do While Rezultats.Read()
267:            PagKonts = PagKonts & IIf(PagKonts = "", "", ", ") & "'" & CStr(Rezultats("Parskkonts")) & "'"
269:        Loop
270:        atbilde = " SUM(IIF(Hronokont." & konts & " IN (" & PagKonts & "),SummaLVL,0)) AS " & rinda & " "
280:    End If

290:    Rezultats.Close()
300:    komanda.Dispose()
310:    Aprekinatsub1 = atbilde
8000:   Me.Cursor = Cursors.Default

9000:   Exit Function
' Errors are raised again with the same number, source and description, so the caller's handler
' reports them and the function returns no expression.
Kluda:
9020:   Me.Cursor = Cursors.Default
9030:   Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Sets a fixed size only when the window is in its normal state, recreates the 22 columns,
    ''' right-aligns and formats the amount columns, and sets the picker to today. The click handler
    ''' reports on that month unless the user changes it.
    ''' </summary>
    Private Sub frmMUzurnals_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Loop index over amount columns 6 to 21. Their format "{0:0.00;-0.00; }" has a zero
        ' section of one space, so 0 shows blank, 12.5 shows 12.50 and -3 shows -3.00.
        Dim X As Integer

10:     On Error GoTo Kluda

20:     If Me.WindowState = FormWindowState.Normal Then
            Me.SetBounds(0, 0, 750, 455)
21:     End If
30:     IGrid1.Rows.Clear()
31:     IGrid1.Cols.Clear()

40:     IGrid1.Cols.Add("1", "Kārtas Nr.")
50:     IGrid1.Cols.Add("2", "Datums")
60:     IGrid1.Cols.Add("3", "Dokumenta  nosaukums, numurs un datums")
70:     IGrid1.Cols.Add("4", "Dokumenta autors, darījuma partneris")
80:     IGrid1.Cols.Add("5", "Saimnieciskā darījuma apraksts")
90:     IGrid1.Cols.Add("6", "Anal. uzsk. reģ. Nr.")
100:    IGrid1.Cols.Add("7", "Kase saņemts")
110:    IGrid1.Cols.Add("8", "Kase izsniegts")
120:    IGrid1.Cols.Add("9", "Kredītiest. konti saņemts")
130:    IGrid1.Cols.Add("10", "Kredītiest. konti izsniegts")
140:    IGrid1.Cols.Add("11", "Citi maks. līdz. saņemts")
150:    IGrid1.Cols.Add("12", "Citi maks. līdz. izsniegts")
160:    IGrid1.Cols.Add("13", "Ieņēmumi no lauks. ražošanas")
170:    IGrid1.Cols.Add("14", "Pārējie saimn.darb.ieņēmumi")
190:    IGrid1.Cols.Add("15", "Apgrozījums(13.-14.)")
200:    IGrid1.Cols.Add("16", "Ieņēmumi, kas nav att. uz apgrozījumu")
210:    IGrid1.Cols.Add("17", "KOPĀ (15.-16.)")
220:    IGrid1.Cols.Add("18", "Darba alga un tai pielīdz.izdevumi")
230:    IGrid1.Cols.Add("19", "Samaksātais mikrouzņ.nodoklis")
240:    IGrid1.Cols.Add("20", "Citi izdevumi, kas saistīti ar saimn.darbību")
250:    IGrid1.Cols.Add("21", "Ar ieņēmumu gūšanu nesaistītie izdevumi")
270:    IGrid1.Cols.Add("22", "KOPĀ")

        'Piešķir pēc noklusēšanas nulles naudas formātā
280:    For X = 6 To 21
290:        IGrid1.Cols(X).Tag = 0D
300:    Next

415:    IGrid1.Header.AllowPress = False


440:    IGrid1.Header.AutoHeight()
470:    For X = 6 To 21
480:        IGrid1.Cols(X).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
490:        IGrid1.Cols(X).CellStyle.FormatString = "{0:0.00;-0.00; }"
520:        If X = 16 Then
                ' Index 16 is key "17", the KOPĀ column that adds keys "15" and "16".
                IGrid1.Cols(X).CellStyle.BackColor = Color.Lime
            End If

540:        If X = 21 Then
                ' Index 21 is key "22", the final KOPĀ column that adds the four expense keys "18"
                ' to "21".
                IGrid1.Cols(X).CellStyle.BackColor = Color.Yellow
            End If
550:    Next
560:    IGrid1.Cols("2").CellStyle.FormatString = "{0:dd.MM.yyyy}"


600:    DateTimePicker1.Value = Date.Now

9000:   Exit Sub
Kluda:
9020:   Me.Cursor = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_Load", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Acts only on columns after index 5, that is keys "7" to "22"; text columns "1" to "6" commit
    ''' as typed.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
10:     On Error GoTo Kluda

20:     If e.ColIndex > 5 Then
30:         If Not IsNumeric(e.NewText) Then
                ' Non-numeric text, including an empty cell, commits as decimal zero instead of
                ' failing the edit.
                e.NewValue = 0D
            End If
40:         If IsNumeric(e.NewText) Then
                ' Numeric text is converted to Decimal and passed through
                ' Zalktis_Citi.Dažādi.Apalot before it is stored.
                e.NewValue = Zalktis_Citi.Dažādi.Apalot(CDec(e.NewText))
            End If
50:     End If
9000:   Exit Sub
' Reports the failure and clears it, so the error goes no further than this handler.
Kluda:
9020:   Me.Cursor = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "iGrid1_BeforeCommitEdit", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Creates two preview forms and two reports, runs each report, hands its document to the
    ''' matching form's Viewer1 and shows both forms through ParaditF. Both reports run before
    ''' either form is shown, and the wait cursor covers that work.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        Dim forma As frmpirmsdruka
        Dim forma2 As frmpirmsdruka
        Dim arPirmsDruka As arpar15_1
        Dim arPirmsDruka2 As arpar15_2

10:     On Error GoTo Kluda

20:     Cursor.Current = Cursors.WaitCursor


100:    forma = New frmpirmsdruka
101:    forma2 = New frmpirmsdruka


110:    arPirmsDruka = New arpar15_1
111:    arPirmsDruka2 = New arpar15_2


120:    arPirmsDruka.Run()
121:    arPirmsDruka2.Run()
140:    forma.Viewer1.Document = arPirmsDruka.Document
141:    forma2.Viewer1.Document = arPirmsDruka2.Document


160:    Cursor.Current = Cursors.Default

170:    Zalktis_Citi.Dažādi.ParaditF(forma)
171:    Zalktis_Citi.Dažādi.ParaditF(forma2)


9000:   Exit Sub

' Restores the cursor and reports the failure with the label number from Erl.
Kluda:
10000:  Cursor.Current = Cursors.Default
10030:  Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
    End Sub
End Class
