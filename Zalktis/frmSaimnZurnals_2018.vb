Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' Form that assembles a monthly journal in the iGrid and opens print previews of report documents.
''' Load defines the columns and selects the previous month. Button2_Click rebuilds the grid for the
''' chosen year and month, and calls Aprekinatsub1 once per amount column to turn each report
''' group's accounts into a SUM expression for its query. IGrid1_BeforeCommitEdit1 keeps hand-edited
''' amount cells Decimal, so the CDec sums in Button2_Click can read them. Button8_Click and
''' Button1_Click run report objects and pass their documents to preview forms.
''' </summary>
Friend Class frmSaimnZurnals_2018
    ''' <summary>
    ''' Rebuilds the grid for the year up to the chosen month. Row 0 is the carry-forward row. The
    ''' query returns one grouped row per Hrono document with Kontets = 1 from the chosen year, up
    ''' to and including that month. The month test compares text, which works because both sides
    ''' have two digits, so '02' &lt;= '03'. Documents whose amounts are all zero are skipped.
    ''' Documents of the chosen month get their own row. Earlier months are only added into row 0,
    ''' columns 12 to 23. The method then appends a turnover row that sums every document row but
    ''' not row 0, and finally a balance row.
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
10:     On Error GoTo ErrorHandler
20:
30:     Dim DT1 As Date = New Date(CInt(CBgads.Text), ComboIeraksts.IegūtComboIerakstsID(CBmenesis), 1)
        ' Starts as Nothing so ErrorHandler can tell whether any reader was opened. The same
        ' variable holds all four readers in turn, and each is closed before the next
        ' ExecuteReader runs on the shared DBcnn connection.
        Dim DR1 As OleDb.OleDbDataReader = Nothing
        ' True only between BeginUpdate and EndUpdate. ErrorHandler reads it so that a failure
        ' inside the read loop does not leave the grid with redrawing suspended.
        Dim Atjauno As Boolean = False
40:     Cursor = Cursors.WaitCursor
50:     IGrid1.Rows.Clear()
60:     IGrid1.Rows.Add()
70:     IGrid1.Rows(0).CellStyle.BackColor = Color.Lime
80:     IGrid1.Cells(0, "4").Value = "PĀRNESUMS, " & Sistēmdati.BilancesValutaKods
100:    Using DBc1 As New OleDb.OleDbCommand("", DBcnn)
110:        For S1 As Integer = 6 To 26
120:            IGrid1.Cells(0, S1).Value = 0D
130:        Next

140:        Dim K1 As Integer = 0
            '19.rinda

250:        Dim Command1 As String = "SELECT Hrono.HronoID AS HronoID, Datums, Name, Vards, PvnNr, Pamatojums, Hrono.Rezerve1 AS Serija, Docnr, DocName, "

251:        Command1 &= Aprekinatsub1(1, "DKonts", "R7") & ", "

252:        Command1 &= Aprekinatsub1(1, "KKonts", "R8") & ", "

253:        Command1 &= Aprekinatsub1(2, "DKonts", "R9") & ", "

254:        Command1 &= Aprekinatsub1(2, "KKonts", "R10") & ", "

255:        Command1 &= Aprekinatsub1(3, "DKonts", "R11") & ", "

256:        Command1 &= Aprekinatsub1(3, "KKonts", "R12") & ", "

257:        Command1 &= Aprekinatsub1(4, "KKonts", "R13") & ", "

258:        Command1 &= Aprekinatsub1(5, "KKonts", "R14") & ", "

259:        Command1 &= Aprekinatsub1(6, "KKonts", "R15") & ", "

260:        Command1 &= Aprekinatsub1(7, "KKonts", "R16") & ", "

262:        Command1 &= Aprekinatsub1(8, "KKonts", "R17") & ", "

263:        Command1 &= Aprekinatsub1(9, "DKonts", "R19") & ", "

264:        Command1 &= Aprekinatsub1(91, "DKonts", "R191") & ", "

265:        Command1 &= Aprekinatsub1(10, "DKonts", "R20") & ", "

266:        Command1 &= Aprekinatsub1(101, "DKonts", "R201") & ", "

267:        Command1 &= Aprekinatsub1(11, "DKonts", "R21") & ", "

268:        Command1 &= Aprekinatsub1(111, "DKonts", "R211") & ", "

269:        Command1 &= Aprekinatsub1(12, "DKonts", "R22") & ", "

270:        Command1 &= Aprekinatsub1(13, "DKonts", "R23")
            ' Each Aprekinatsub1 call sets Cursor back to Default before it returns, so the wait
            ' cursor is set again after the last call. The aliases R7 to R23 built above are the
            ' names the read loop asks DR1 for. No R18 is built, and R191, R201 and R211 sit
            ' beside R19, R20 and R21, matching grid keys 181, 191 and 201.
            Cursor = Cursors.WaitCursor


300:        Command1 &= " FROM Hrono, Hronokont, Personal WHERE Hrono.HronoID = Hronokont.HronoID AND FORMAT(Datums,'YYYY') = '" & DT1.Year.ToString & "' AND FORMAT(Datums,'MM') <= '" & DT1.Month.ToString("00") & "' AND Kontets = 1 AND Hrono.PersonalID = Personal.PersonalID GROUP BY Hrono.HronoID, Datums, Name, Vards, PvnNr, Pamatojums, Hrono.Rezerve1, Docnr, DocName, Kontets ORDER BY Datums, Hrono.HronoID"

301:        IGrid1.BeginUpdate()
            ' BeginUpdate has just suspended redrawing, and this flag records it for ErrorHandler.
            ' K1 counts every nonzero document from January on, including those only added into
            ' row 0. Numbering in the chosen month therefore continues the year: with three such
            ' documents in January, the first February row is numbered 4.
            Atjauno = True

303:        DBc1.CommandText = Command1

304:        DR1 = DBc1.ExecuteReader
310:        Do While DR1.Read
311:            If Math.Abs(CDec(DR1.Item("R7"))) + Math.Abs(CDec(DR1.Item("R8"))) + Math.Abs(CDec(DR1.Item("R9"))) + Math.Abs(CDec(DR1.Item("R10"))) + Math.Abs(CDec(DR1.Item("R11"))) + Math.Abs(CDec(DR1.Item("R12"))) + Math.Abs(CDec(DR1.Item("R13"))) + Math.Abs(CDec(DR1.Item("R14"))) + Math.Abs(CDec(DR1.Item("R15"))) + Math.Abs(CDec(DR1.Item("R16"))) + Math.Abs(CDec(DR1.Item("R17"))) + Math.Abs(CDec(DR1.Item("R19"))) + Math.Abs(CDec(DR1.Item("R191"))) + Math.Abs(CDec(DR1.Item("R201"))) + Math.Abs(CDec(DR1.Item("R211"))) + Math.Abs(CDec(DR1.Item("R20"))) + Math.Abs(CDec(DR1.Item("R21"))) + Math.Abs(CDec(DR1.Item("R22"))) + Math.Abs(CDec(DR1.Item("R23"))) > 0 Then
                    '11=2011.
312:                K1 += 1
320:                If CDate(DR1.Item("Datums")).ToString("yyyyMM") = DT1.ToString("yyyyMM") Then
321:                    IGrid1.Rows.Add()
                        ' Integer indexes and column keys differ from index 19 on, because keys
                        ' 181, 191 and 201 are inserted between them. Indexes 6 to 26 cover every
                        ' amount column, and index 26 is key "23".
                        For S7 As Integer = 6 To 26
322:                        IGrid1.Cells(IGrid1.Rows.Count - 1, S7).Value = 0D
323:                    Next
329:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "0").Value = CDec(K1)

330:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = CDate(DR1.Item("Datums"))

340:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = CStr(DR1.Item("DocName")) & " " & DR1.Item("Serija").ToString & " " & DR1.Item("DocNr").ToString

350:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = CStr(DR1.Item("Name")) & " " & DR1.Item("Vards").ToString

360:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = DR1.Item("Pamatojums").ToString

370:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = CStr(DR1.Item("HronoID"))

380:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "6").Value = CDec(DR1.Item("R7"))

390:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "7").Value = CDec(DR1.Item("R8"))

510:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "8").Value = CDec(DR1.Item("R9"))

520:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "9").Value = CDec(DR1.Item("R10"))

560:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "10").Value = CDec(DR1.Item("R11"))

570:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "11").Value = CDec(DR1.Item("R12"))

610:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "12").Value = CDec(DR1.Item("R13"))

660:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "13").Value = CDec(DR1.Item("R14"))

710:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "14").Value = CDec(DR1.Item("R15"))

760:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "15").Value = CDec(DR1.Item("R16"))

810:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "16").Value = CDec(DR1.Item("R17"))
811:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "17").Value = CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "12").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "13").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "14").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "15").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "16").Value)

820:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "18").Value = CDec(DR1.Item("R19"))
821:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "181").Value = CDec(DR1.Item("R191"))
860:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "19").Value = CDec(DR1.Item("R20"))
861:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "191").Value = CDec(DR1.Item("R201"))
870:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "20").Value = CDec(DR1.Item("R21"))
871:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "201").Value = CDec(DR1.Item("R211"))
910:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "21").Value = CDec(DR1.Item("R22"))

920:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "22").Value = CDec(DR1.Item("R23"))
930:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "23").Value = CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "18").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "181").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "19").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "191").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "20").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "201").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "21").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "22").Value)
940:                Else
950:                    IGrid1.Cells(0, "12").Value = CDec(DR1.Item("R13")) + CDec(IGrid1.Cells(0, "12").Value)
960:                    IGrid1.Cells(0, "13").Value = CDec(DR1.Item("R14")) + CDec(IGrid1.Cells(0, "13").Value)
970:                    IGrid1.Cells(0, "14").Value = CDec(DR1.Item("R15")) + CDec(IGrid1.Cells(0, "14").Value)
980:                    IGrid1.Cells(0, "15").Value = CDec(DR1.Item("R16")) + CDec(IGrid1.Cells(0, "15").Value)
990:                    IGrid1.Cells(0, "16").Value = CDec(DR1.Item("R17")) + CDec(IGrid1.Cells(0, "16").Value)
991:                    IGrid1.Cells(0, "17").Value = CDec(IGrid1.Cells(0, "12").Value) + CDec(IGrid1.Cells(0, "13").Value) + CDec(IGrid1.Cells(0, "14").Value) + CDec(IGrid1.Cells(0, "15").Value) + CDec(IGrid1.Cells(0, "16").Value)
992:                    IGrid1.Cells(0, "18").Value = CDec(DR1.Item("R19")) + CDec(IGrid1.Cells(0, "18").Value)
993:                    IGrid1.Cells(0, "181").Value = CDec(DR1.Item("R191")) + CDec(IGrid1.Cells(0, "181").Value)
994:                    IGrid1.Cells(0, "19").Value = CDec(DR1.Item("R20")) + CDec(IGrid1.Cells(0, "19").Value)
995:                    IGrid1.Cells(0, "191").Value = CDec(DR1.Item("R201")) + CDec(IGrid1.Cells(0, "191").Value)
996:                    IGrid1.Cells(0, "20").Value = CDec(DR1.Item("R21")) + CDec(IGrid1.Cells(0, "20").Value)
997:                    IGrid1.Cells(0, "201").Value = CDec(DR1.Item("R211")) + CDec(IGrid1.Cells(0, "201").Value)
998:                    IGrid1.Cells(0, "21").Value = CDec(DR1.Item("R22")) + CDec(IGrid1.Cells(0, "21").Value)
999:                    IGrid1.Cells(0, "22").Value = CDec(DR1.Item("R23")) + CDec(IGrid1.Cells(0, "22").Value)
1000:                   IGrid1.Cells(0, "23").Value = CDec(IGrid1.Cells(0, "18").Value) + CDec(IGrid1.Cells(0, "181").Value) + CDec(IGrid1.Cells(0, "19").Value) + CDec(IGrid1.Cells(0, "191").Value) + CDec(IGrid1.Cells(0, "20").Value) + CDec(IGrid1.Cells(0, "201").Value) + CDec(IGrid1.Cells(0, "21").Value) + CDec(IGrid1.Cells(0, "22").Value)
1102:               End If
1103:           End If
1110:       Loop

1130:       IGrid1.EndUpdate()
            ' Redrawing is back on, so the flag is cleared and ErrorHandler will not call
            ' EndUpdate a second time. Row 0 cash columns 6, 8 and 10 are then filled from
            ' Saldoapr for the accounts of report groups 1, 2 and 3, and columns 7, 9 and 11 are
            ' set to zero. The balance row later adds row 0 to the turnover row. For cash, 100
            ' opening plus 50 received minus 30 paid out gives 120. Columns 12 to 23 simply add
            ' row 0 and turnover, giving year-to-date totals.
            Atjauno = False
1131:       DR1.Close()

1135:       Command1 = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = 1 AND Parskatkods = 204"

1136:       DBc1.CommandText = Command1

1137:       DR1 = DBc1.ExecuteReader
1138:       Do While DR1.Read
1139:           IGrid1.Cells(0, "6").Value = CDec(IGrid1.Cells(0, "6").Value) + Saldoapr("DTS", DR1.Item("Parskkonts"), DT1, DT1, "Ls", -1) - Saldoapr("KTS", DR1.Item("Parskkonts"), DT1, DT1, "Ls", -1)
1141:       Loop
1142:       DR1.Close()

1143:       Command1 = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = 2 AND Parskatkods = 204"

1144:       DBc1.CommandText = Command1

1145:       DR1 = DBc1.ExecuteReader
1146:       Do While DR1.Read
1147:           IGrid1.Cells(0, "8").Value = CDec(IGrid1.Cells(0, "8").Value) + Saldoapr("DTS", DR1.Item("Parskkonts"), DT1, DT1, "Ls", -1) - Saldoapr("KTS", DR1.Item("Parskkonts"), DT1, DT1, "Ls", -1)
1148:       Loop
1149:       DR1.Close()

1150:       Command1 = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = 3 AND Parskatkods = 204"

1151:       DBc1.CommandText = Command1

1152:       DR1 = DBc1.ExecuteReader
1153:       Do While DR1.Read
1154:           IGrid1.Cells(0, "10").Value = CDec(IGrid1.Cells(0, "10").Value) + Saldoapr("DTS", DR1.Item("Parskkonts"), DT1, DT1, "Ls", -1) - Saldoapr("KTS", DR1.Item("Parskkonts"), DT1, DT1, "Ls", -1)
1155:       Loop
1160:       DR1.Close()

1170:   End Using

1200:   IGrid1.Cells(0, "7").Value = 0D
1210:   IGrid1.Cells(0, "9").Value = 0D
1220:   IGrid1.Cells(0, "11").Value = 0D

        '20.rinda
1230:   IGrid1.Rows.Add()
1240:   IGrid1.Rows(IGrid1.Rows.Count - 1).CellStyle.BackColor = Color.Lime
1250:   IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = "APGROZĪJUMS MĒNESĪ, " & Sistēmdati.BilancesValutaKods

1260:   For S2 As Integer = 6 To 26
1270:       Dim Summa1 As Decimal = 0
1280:       For S1 As Integer = 1 To IGrid1.Rows.Count - 2
1290:           Summa1 += CDec(IGrid1.Cells(S1, S2).Value)
1300:       Next
1310:       IGrid1.Cells(IGrid1.Rows.Count - 1, S2).Value = Summa1
1320:   Next

        '3.rinda
1350:   IGrid1.Rows.Add()
1351:   IGrid1.Rows(IGrid1.Rows.Count - 1).CellStyle.BackColor = Color.Lime
1360:   IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = "ATLIKUMS, " & Sistēmdati.BilancesValutaKods
1370:   IGrid1.Cells(IGrid1.Rows.Count - 1, "6").Value = CDec(IGrid1.Cells(0, "6").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "6").Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "7").Value)
1380:   IGrid1.Cells(IGrid1.Rows.Count - 1, "8").Value = CDec(IGrid1.Cells(0, "8").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "8").Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "9").Value)
1390:   IGrid1.Cells(IGrid1.Rows.Count - 1, "10").Value = CDec(IGrid1.Cells(0, "10").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "10").Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "11").Value)

1400:   For S1 As Integer = 12 To 26
1410:       IGrid1.Cells(IGrid1.Rows.Count - 1, S1).Value = CDec(IGrid1.Cells(0, S1).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, S1).Value)
1420:   Next

3070:   IGrid1.Cols("0").AutoWidth()
3080:   IGrid1.Cols("1").AutoWidth()
3090:   IGrid1.Rows.AutoHeight()

8000:   Cursor = Cursors.Default
9000:   Exit Sub
' Erl reports the numeric label of the failing statement, so labels should stay distinct within
' this method.
ErrorHandler:
9020:   Cursor = Cursors.Default
        ' A failure can come while a reader is still open, for example a failed CDec inside the
        ' read loop. Closing it here keeps the next click or report from meeting an open reader on
        ' DBcnn.
        If DR1 IsNot Nothing AndAlso Not DR1.IsClosed Then DR1.Close()
        ' EndUpdate runs only when BeginUpdate took effect and its own EndUpdate did not, keeping
        ' the two calls paired. The grid then shows whatever rows were filled before the failure.
        If Atjauno Then IGrid1.EndUpdate()
9030:   Kluda(Me.Name, "Sub Button2_Click", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns one SELECT column expression. It sums SummaLVL where Hronokont.konts is among the
    ''' accounts of report group Parskveids under report code 204, aliased as rinda. For accounts A
    ''' and B it gives " SUM(IIF(Hronokont.DKonts IN ('A', 'B'),SummaLVL,0)) AS R7 ". With no
    ''' accounts it still emits a zero column under the same alias, so the caller's DR1.Item(rinda)
    ''' lookup finds it. Apostrophes in account codes are doubled before they go inside the SQL
    ''' quotes.
    ''' </summary>
    Function Aprekinatsub1(ByRef Parskveids As Integer, ByRef konts As String, ByRef rinda As String) As String
10:     On Error GoTo ErrorHandler
20:
30:     Dim Komanda1 As String, DR2 As OleDb.OleDbDataReader, Rezultats As String
31:     Using DBc1 As New OleDb.OleDbCommand("", DBcnn)
40:
200:        Komanda1 = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = " & Parskveids & " AND Parskatkods = 204"
210:        DBc1.CommandText = Komanda1
220:        DR2 = DBc1.ExecuteReader

262:        If DR2.HasRows = False Then
263:            Rezultats = " ccur(0) AS " & rinda & " "
264:        Else
265:            Dim Konti As String = ""
266:            Do While DR2.Read
267:                Konti &= CStr(IIf(Konti = "", "", ", ")) & "'" & Replace(CStr(DR2.Item("Parskkonts")), "'", "''") & "'"
269:            Loop
270:            Rezultats = " SUM(IIF(Hronokont." & konts & " IN (" & Konti & "),SummaLVL,0)) AS " & rinda & " "
280:        End If
290:        DR2.Close()
300:    End Using
310:    Aprekinatsub1 = Rezultats

8000:   Cursor = Cursors.Default
9000:   Exit Function
' The error is passed on to the caller, which reports it in its own handler.
ErrorHandler:
9020:   Cursor = Cursors.Default
9030:   Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Columns are added in a fixed order, and other code addresses them both by key and by integer
    ''' index. Inserting or reordering a column shifts every index-based loop, including the
    ''' highlights at indexes 17 and 26, which are the two KOPĀ columns with keys "17" and "23".
    ''' </summary>
    Private Sub frmSaimnZurnals_2018_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler
21:
30:     IGrid1.Rows.Clear()
31:     IGrid1.Cols.Clear()
40:     IGrid1.Cols.Add("0", "Kārtas Nr.")
50:     IGrid1.Cols.Add("1", "Datums")
60:     IGrid1.Cols.Add("2", "Dokumenta  nosaukums, numurs un datums")
70:     IGrid1.Cols.Add("3", "Dokumenta autors, darījuma partneris")
80:     IGrid1.Cols.Add("4", "Saimnieciskā darījuma apraksts")
90:     IGrid1.Cols.Add("5", "Anal. uzsk. reģ. Nr.")

100:    IGrid1.Cols.Add("6", "Kase saņemts")
110:    IGrid1.Cols.Add("7", "Kase izsniegts")
120:    IGrid1.Cols.Add("8", "Kredītiest. konti saņemts")
130:    IGrid1.Cols.Add("9", "Kredītiest. konti izsniegts")
140:    IGrid1.Cols.Add("10", "Citi maks. līdz. saņemts")
150:    IGrid1.Cols.Add("11", "Citi maks. līdz. izsniegts")

160:    IGrid1.Cols.Add("12", "Ieņēmumi no lauks. ražošanas")
170:    IGrid1.Cols.Add("13", "Ieņēmumi no citiem saimn. d. veidiem")
180:    IGrid1.Cols.Add("14", "Subsīdijas")
190:    IGrid1.Cols.Add("15", "Neapliekamie ienākumi")
200:    IGrid1.Cols.Add("16", "Ieņēmumi, kas nav att. uz ien. nod. aprēķ.")
210:    IGrid1.Cols.Add("17", "KOPĀ")

220:    IGrid1.Cols.Add("18", "Izdevumi, kas saistīti ar lauksaimn. ražošanu")
221:    IGrid1.Cols.Add("181", "80% izdevumi, kas saistīti ar lauksaimn. ražošanu")
230:    IGrid1.Cols.Add("19", "Izdevumi, kas saistīti ar citiem saimn. d. veidiem")
231:    IGrid1.Cols.Add("191", "80% izdevumi, kas saistīti ar citiem saimn. d. veidiem")
240:    IGrid1.Cols.Add("20", "Proporc. sadalāmie izdevumi")
241:    IGrid1.Cols.Add("201", "80% proporc. sadalāmie izdevumi")
250:    IGrid1.Cols.Add("21", "ar saimn. darbību nesaistītās izmaksas")
260:    IGrid1.Cols.Add("22", "Izdevumi, kas nav attiec. uz ienāk. nod. aprēķ.")
270:    IGrid1.Cols.Add("23", "KOPĀ")

280:    For S1 As Integer = 6 To 26
290:        IGrid1.Cols(S1).Tag = 0D
300:    Next

415:    IGrid1.Header.AllowPress = False
440:    IGrid1.Header.AutoHeight()

470:    For S1 As Integer = 6 To 26
480:        IGrid1.Cols(S1).CellStyle.TextAlign = iGContentAlignment.MiddleRight
490:        IGrid1.Cols(S1).CellStyle.FormatString = "{0:0.00;-0.00; }"
520:        If S1 = 17 Then IGrid1.Cols(S1).CellStyle.BackColor = Color.Lime
540:        If S1 = 26 Then IGrid1.Cols(S1).CellStyle.BackColor = Color.Yellow
550:    Next

560:    IGrid1.Cols("1").CellStyle.FormatString = "{0:dd.MM.yyyy}"

1010:   For S1 As Integer = Date.Now.Year - 5 To Date.Now.Year + 1
1011:       CBgads.Items.Add(CStr(S1))
1012:   Next
        ' In January the default period is December of the previous year. Otherwise it is the
        ' previous month of this year, so the default is the last completed month.
        If Now.Month = 1 Then
            ' In January the year is set to last year so that it matches the December chosen
            ' below. That year is always in the list, because the list runs from five years back
            ' to one year ahead.
            CBgads.Text = Now.Year - 1
        Else
            ' Any other month keeps the current year, which pairs with the previous month selected
            ' below.
            CBgads.Text = Now.Year
        End If

        ' Each month item carries its number 1 to 12 as its ID. Button2_Click reads that ID as the
        ' month for DT1, so the IDs must stay month numbers.
        For S1 As Integer = 1 To 12
            ' Items are added in month order, so January is the first item and December the last.
            CBmenesis.Items.Add(New ComboIeraksts(S1, Menesis(S1)))
        Next
1033:   If Now.Month = 1 Then
            ' January selects 12, which together with last year's number set above gives December
            ' of the previous year.
            ComboIeraksts.SetComboIerakstsID(CBmenesis, 12)
        Else
            ' Any other month selects the one before it. Run in May, this selects 4, April, of the
            ' current year.
            ComboIeraksts.SetComboIerakstsID(CBmenesis, Now.Month - 1)
        End If

9000:   Exit Sub
' A failure during setup is reported through Kluda and cleared. The form still opens with whatever
' columns and lists were built before the failure.
ErrorHandler:
9020:   Cursor = Cursors.Default
9030:   Kluda(Me.Name, "Form_Load", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Only the amount columns, indexes above 5, are checked. Text that is not numeric is stored as
    ''' 0 and numeric text goes through Apalot, so the cells keep Decimal values that the CDec sums
    ''' can read.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
10:     On Error GoTo ErrorHandler
20:     If e.ColIndex > 5 Then
30:         If Not IsNumeric(e.NewText) Then e.NewValue = 0D
40:         If IsNumeric(e.NewText) Then e.NewValue = Apalot(CDec(e.NewText))
50:     End If

9000:   Exit Sub
' A conversion failure is reported and cleared, and the edit goes on with whatever NewValue held
' at that point.
ErrorHandler:
9020:   Cursor = Cursors.Default
9030:   Kluda(Me.Name, "iGrid1_BeforeCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' The report is run before its document is handed to the viewer, so the preview opens on a
    ''' generated document.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
10:     On Error GoTo ErrorHandler

100:    Dim F1 As New frmpirmsdruka
110:    Dim R1 As New arSaimnZurnals_2018
120:    R1.Run()
130:    F1.Viewer1.Document = R1.Document
150:    ParaditF(F1)

200:
210:
220:
9000:   Exit Sub
' This method never changes the cursor, so the handler only reports the error and clears it.
ErrorHandler:
9010:   Kluda(Me.Name, "Button8_Click", Erl, Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Both parts are generated before either preview is shown. The wait cursor is reset first, so
    ''' it does not stay on while the previews are open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
10:     On Error GoTo ErrorHandler
20:     Cursor.Current = Cursors.WaitCursor
100:    Dim F1 As New frmpirmsdruka
101:    Dim F2 As New frmpirmsdruka
110:    Dim R1 As New arSaimnZurnals1_2018
111:    Dim R2 As New arSaimnZurnals2_2018
120:    R1.Run()
121:    R2.Run()
140:    F1.Viewer1.Document = R1.Document
141:    F2.Viewer1.Document = R2.Document
160:    Cursor.Current = Cursors.Default
170:    ParaditF(F1)
171:    ParaditF(F2)
200:
201:
210:
211:
220:
221:
9000:   Exit Sub
' A failure while running either report skips the reset that comes before the previews, so the
' cursor set at the start is reset here.
ErrorHandler:
10000:  Cursor.Current = Cursors.Default
10030:  Kluda(Me.Name, "Button1_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Closes the form directly. This method does not save the grid's contents, including
    ''' hand-edited cells.
    ''' </summary>
    Private Sub Button7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button7.Click
        Close()

    End Sub

End Class
