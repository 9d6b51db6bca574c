' Builds a monthly journal for a chosen year and month in IGrid1. Each posted entry of that month
' gets its own row, with amounts split into Kase, credit-institution, other-payment, income and
' expense columns by account lists stored under report code 204. The form's Load handler lays out
' the 24 columns, and Command1_Click depends on that layout because it writes cells by column
' index. Aprekinatsub1 builds one summing column for each report kind in the main query. Entries
' from earlier months of the same year are added into a carry-forward row instead of being listed,
' and the remaining buttons close the form or run printable reports in preview windows.
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' IGrid1 is the state the handlers share: Load defines its columns, Command1_Click refills its
''' rows, and the edit handler adjusts typed amounts. After a refresh the rows are, in order,
''' carry-forward row 0, one row per entry of the month, the monthly turnover row and the balance
''' row.
''' </summary>
Friend Class frmSaimnZurnals
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the journal for the month chosen in CBgads and CBmenesis. One grouped query returns
    ''' each posted entry of the year up to that month, with a total per amount column. Entries of
    ''' the chosen month become rows and earlier ones are added into row 0. Saldoapr then seeds the
    ''' cash columns of row 0, and the turnover and balance rows are appended. Grid column n holds
    ''' query alias R(n+1); there is no R18 because grid columns 17 and 23 are totals computed in
    ''' the grid.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        '------------------------------Dažādi mainīgie--------------------------------------------------
10:     On Error GoTo ErrorHandler
30:     Dim i As Integer, ip As Integer
31:     Dim sqldatums2 As Date
32:     Dim sSQL1, sSQL2 As String
33:     Dim Summa As Decimal
        ' Starts as Nothing so the error handler can tell whether a reader was ever opened before
        ' trying to close it.
        Dim reader As OleDbDataReader = Nothing
        ' True only between BeginUpdate and EndUpdate, so the error handler ends a pending grid
        ' update exactly once.
        Dim Atjauno As Boolean = False
        ' First day of the chosen month. Its Year and Month drive the query filter, and its yyyyMM
        ' form decides which entries get their own row. Year text that does not convert to a
        ' number makes this line fail and jumps to the error handler.
        sqldatums2 = New Date(CBgads.Text, ComboIeraksts.IegūtComboIerakstsID(CBmenesis), 1)
        '---------------------------------------------------- -------------------------------------
40:     Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
50:     IGrid1.Rows.Clear()
60:     IGrid1.Rows.Add()
70:     IGrid1.Rows(0).CellStyle.BackColor = System.Drawing.Color.Lime
80:     IGrid1.Cells(0, 4).Value = "PĀRNESUMS, " & Sistēmdati.BilancesValutaKods
        '------------------------------------------------------------------------------------------------------------
100:    Dim SqlCmd = New OleDbCommand("", DBcnn)
101:    '------------------------------------------------------------------------------------------------------------
110:    For i = 6 To 23
120:        IGrid1.Cells(0, i).Value = 0D
130:    Next i
        '------------------------------------------------------------------------------------------------------------
140:    i = 0
        '----------------------------------------Sql datu iegūšana------------------------------------------------------------
250:    sSQL1 = "SELECT Hrono.HronoID AS HronoID, Datums, Name, Vards, PvnNr, Pamatojums, Hrono.Rezerve1 AS Serija, Docnr, DocName, "
251:    sSQL1 = sSQL1 + Aprekinatsub1(1, "DKonts", "R7") + ", "
252:    sSQL1 = sSQL1 + Aprekinatsub1(1, "KKonts", "R8") + ", "
253:    sSQL1 = sSQL1 + Aprekinatsub1(2, "DKonts", "R9") + ", "
254:    sSQL1 = sSQL1 + Aprekinatsub1(2, "KKonts", "R10") + ", "
255:    sSQL1 = sSQL1 + Aprekinatsub1(3, "DKonts", "R11") + ", "
256:    sSQL1 = sSQL1 + Aprekinatsub1(3, "KKonts", "R12") + ", "
257:    sSQL1 = sSQL1 + Aprekinatsub1(4, "KKonts", "R13") + ", "
258:    sSQL1 = sSQL1 + Aprekinatsub1(5, "KKonts", "R14") + ", "
259:    sSQL1 = sSQL1 + Aprekinatsub1(6, "KKonts", "R15") + ", "
260:    sSQL1 = sSQL1 + Aprekinatsub1(7, "KKonts", "R16") + ", "
262:    sSQL1 = sSQL1 + Aprekinatsub1(8, "KKonts", "R17") + ", "
263:    sSQL1 = sSQL1 + Aprekinatsub1(9, "DKonts", "R19") + ", "
264:    sSQL1 = sSQL1 + Aprekinatsub1(10, "DKonts", "R20") + ", "
265:    sSQL1 = sSQL1 + Aprekinatsub1(11, "DKonts", "R21") + ", "
266:    sSQL1 = sSQL1 + Aprekinatsub1(12, "DKonts", "R22") + ", "
267:    sSQL1 = sSQL1 + Aprekinatsub1(13, "DKonts", "R23")
        ' The FROM clause appended next joins each Hrono entry to its Hronokont lines and its
        ' Personal partner. It keeps posted entries (Kontets = 1) from the first month through the
        ' chosen month of the chosen year, and groups per entry so that each R alias is that
        ' entry's total. The month is compared as two-digit text, so month 3 becomes '03' and
        ' compares correctly against '10'. Ordering by Datums and then HronoID keeps the numbering
        ' chronological.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

300:    sSQL1 = sSQL1 & " FROM Hrono, Hronokont, Personal WHERE Hrono.HronoID = Hronokont.HronoID AND FORMAT(Datums,'YYYY') = '" & sqldatums2.Year & "' AND FORMAT(Datums,'MM') <= '" & sqldatums2.Month.ToString("00") & "' AND Kontets = 1 AND Hrono.PersonalID = Personal.PersonalID GROUP BY Hrono.HronoID, Datums, Name, Vards, PvnNr, Pamatojums, Hrono.Rezerve1, Docnr, DocName, Kontets ORDER BY Datums, Hrono.HronoID"

        '-------------------------------------------------------------------------------------------------------------------------
301:    IGrid1.BeginUpdate()
        ' Set immediately after BeginUpdate so that a failure while reading rows still lets the
        ' handler call EndUpdate.
        Atjauno = True
        '-------------------------------------------------------------------------------------------------------------------------
        '(1) Sagatavo un izpilda SQL komandu
303:    SqlCmd.CommandText = sSQL1
304:    reader = SqlCmd.ExecuteReader()
310:    Do While reader.Read
            'Parādam tikai tos žurnāla ierakstus kuri ir ar skaitliskām summām
311:        If System.Math.Abs(CDec(reader.Item("R7"))) + System.Math.Abs(CDec(reader.Item("R8"))) + System.Math.Abs(CDec(reader.Item("R9"))) + System.Math.Abs(CDec(reader.Item("R10"))) + System.Math.Abs(CDec(reader.Item("R11"))) + System.Math.Abs(CDec(reader.Item("R12"))) + _
                  System.Math.Abs(CDec(reader.Item("R13"))) + System.Math.Abs(CDec(reader.Item("R14"))) + System.Math.Abs(CDec(reader.Item("R15"))) + System.Math.Abs(CDec(reader.Item("R16"))) + System.Math.Abs(CDec(reader.Item("R17"))) + System.Math.Abs(CDec(reader.Item("R19"))) + _
                  System.Math.Abs(CDec(reader.Item("R20"))) + System.Math.Abs(CDec(reader.Item("R21"))) + System.Math.Abs(CDec(reader.Item("R22"))) + System.Math.Abs(CDec(reader.Item("R23"))) > 0 Then
312:            i = i + 1

320:            If CDate(reader.Item("Datums")).ToString("yyyyMM") = sqldatums2.ToString("yyyyMM") Then
321:                IGrid1.Rows.Add()
                    ' Amount cells of the new row start as Decimal zero before being filled.
                    ' Column 0 then receives counter i, which also counted the non-zero entries of
                    ' earlier months that went into row 0. Numbering therefore continues across
                    ' the year: five non-zero entries in earlier months make the first row of the
                    ' chosen month number 6.
                    For ip = 6 To 23
322:                    IGrid1.Cells(IGrid1.Rows.Count - 1, ip).Value = 0D
323:                Next ip

329:                IGrid1.Cells(IGrid1.Rows.Count - 1, 0).Value = CDec(i)
330:                IGrid1.Cells(IGrid1.Rows.Count - 1, 1).Value = CDate(reader.Item("Datums"))
340:                IGrid1.Cells(IGrid1.Rows.Count - 1, 2).Value = CStr(reader.Item("DocName")) & " " & reader.Item("Serija").ToString & " " & reader.Item("DocNr").ToString
350:                IGrid1.Cells(IGrid1.Rows.Count - 1, 3).Value = CStr(reader.Item("Name")) & " " & reader.Item("Vards").ToString
360:                IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = reader.Item("Pamatojums").ToString
370:                IGrid1.Cells(IGrid1.Rows.Count - 1, 5).Value = CStr(reader.Item("HronoID"))
380:                IGrid1.Cells(IGrid1.Rows.Count - 1, 6).Value = CDec(reader.Item("R7"))
390:                IGrid1.Cells(IGrid1.Rows.Count - 1, 7).Value = CDec(reader.Item("R8"))
510:                IGrid1.Cells(IGrid1.Rows.Count - 1, 8).Value = CDec(reader.Item("R9"))
520:                IGrid1.Cells(IGrid1.Rows.Count - 1, 9).Value = CDec(reader.Item("R10"))
560:                IGrid1.Cells(IGrid1.Rows.Count - 1, 10).Value = CDec(reader.Item("R11"))
570:                IGrid1.Cells(IGrid1.Rows.Count - 1, 11).Value = CDec(reader.Item("R12"))
610:                IGrid1.Cells(IGrid1.Rows.Count - 1, 12).Value = CDec(reader.Item("R13"))
660:                IGrid1.Cells(IGrid1.Rows.Count - 1, 13).Value = CDec(reader.Item("R14"))
710:                IGrid1.Cells(IGrid1.Rows.Count - 1, 14).Value = CDec(reader.Item("R15"))
760:                IGrid1.Cells(IGrid1.Rows.Count - 1, 15).Value = CDec(reader.Item("R16"))
810:                IGrid1.Cells(IGrid1.Rows.Count - 1, 16).Value = CDec(reader.Item("R17"))
811:                IGrid1.Cells(IGrid1.Rows.Count - 1, 17).Value = CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 12).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 13).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 14).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 15).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 16).Value) 'Kopā ieņēmumiem


820:                IGrid1.Cells(IGrid1.Rows.Count - 1, 18).Value = CDec(reader.Item("R19"))
860:                IGrid1.Cells(IGrid1.Rows.Count - 1, 19).Value = CDec(reader.Item("R20"))
870:                IGrid1.Cells(IGrid1.Rows.Count - 1, 20).Value = CDec(reader.Item("R21"))
910:                IGrid1.Cells(IGrid1.Rows.Count - 1, 21).Value = CDec(reader.Item("R22"))
920:                IGrid1.Cells(IGrid1.Rows.Count - 1, 22).Value = CDec(reader.Item("R23"))
930:                IGrid1.Cells(IGrid1.Rows.Count - 1, 23).Value = CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 18).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 19).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 20).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 21).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 22).Value)

940:            Else
950:                IGrid1.Cells(0, 12).Value = CDec(reader.Item("R13")) + CDec(IGrid1.Cells(0, 12).Value)
960:                IGrid1.Cells(0, 13).Value = CDec(reader.Item("R14")) + CDec(IGrid1.Cells(0, 13).Value)
970:                IGrid1.Cells(0, 14).Value = CDec(reader.Item("R15")) + CDec(IGrid1.Cells(0, 14).Value)
980:                IGrid1.Cells(0, 15).Value = CDec(reader.Item("R16")) + CDec(IGrid1.Cells(0, 15).Value)
990:                IGrid1.Cells(0, 16).Value = CDec(reader.Item("R17")) + CDec(IGrid1.Cells(0, 16).Value)

991:                IGrid1.Cells(0, 17).Value = CDec(IGrid1.Cells(0, 12).Value) + CDec(IGrid1.Cells(0, 13).Value) + CDec(IGrid1.Cells(0, 14).Value) + CDec(IGrid1.Cells(0, 15).Value) + CDec(IGrid1.Cells(0, 16).Value)

992:                IGrid1.Cells(0, 18).Value = CDec(reader.Item("R19")) + CDec(IGrid1.Cells(0, 18).Value)
993:                IGrid1.Cells(0, 19).Value = CDec(reader.Item("R20")) + CDec(IGrid1.Cells(0, 19).Value)
994:                IGrid1.Cells(0, 20).Value = CDec(reader.Item("R21")) + CDec(IGrid1.Cells(0, 20).Value)
995:                IGrid1.Cells(0, 21).Value = CDec(reader.Item("R22")) + CDec(IGrid1.Cells(0, 21).Value)
996:                IGrid1.Cells(0, 22).Value = CDec(reader.Item("R23")) + CDec(IGrid1.Cells(0, 22).Value)

997:                IGrid1.Cells(0, 23).Value = CDec(IGrid1.Cells(0, 18).Value) + CDec(IGrid1.Cells(0, 19).Value) + CDec(IGrid1.Cells(0, 20).Value) + CDec(IGrid1.Cells(0, 21).Value) + CDec(IGrid1.Cells(0, 22).Value)

998:            End If

999:        End If
1110:   Loop

1130:   IGrid1.EndUpdate()
        ' Cleared right after EndUpdate so the handler does not end the update a second time.
        ' Next, row 0's received columns 6, 8 and 10 get, for each account of report kinds 1 to 3,
        ' the "DTS" minus the "KTS" result of Saldoapr, and its issued columns 7, 9 and 11 are set
        ' to zero. The turnover row sums rows 1 to Count-2 of each column, skipping row 0 and
        ' itself. The balance row gives carry plus received minus issued for cash (100 + 50 - 30 =
        ' 120), and carry plus turnover for columns 12 to 23.
        Atjauno = False
1131:   reader.Close()

        '------------------------------------------------------------------------------------------------------------
1135:   sSQL2 = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = 1 AND Parskatkods = 204"
1136:   SqlCmd.CommandText = sSQL2
1137:   reader = SqlCmd.ExecuteReader()
1138:   Do While reader.Read
1139:       IGrid1.Cells(0, 6).Value = CDec(IGrid1.Cells(0, 6).Value) + DatuIegūšana.Saldoapr("DTS", reader.Item("Parskkonts"), sqldatums2, sqldatums2, "Ls", -1) - DatuIegūšana.Saldoapr("KTS", reader.Item("Parskkonts"), sqldatums2, sqldatums2, "Ls", -1)
1141:   Loop
1142:   reader.Close()

        '------------------------------------------------------------------------------------------------------------
1143:   sSQL2 = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = 2 AND Parskatkods = 204"
1144:   SqlCmd.CommandText = sSQL2
1145:   reader = SqlCmd.ExecuteReader()
1146:   Do While reader.Read
1147:       IGrid1.Cells(0, 8).Value = CDec(IGrid1.Cells(0, 8).Value) + DatuIegūšana.Saldoapr("DTS", reader.Item("Parskkonts"), sqldatums2, sqldatums2, "Ls", -1) - DatuIegūšana.Saldoapr("KTS", reader.Item("Parskkonts"), sqldatums2, sqldatums2, "Ls", -1)
1148:   Loop
1149:   reader.Close()

        '------------------------------------------------------------------------------------------------------------
1150:   sSQL2 = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = 3 AND Parskatkods = 204"
1151:   SqlCmd.CommandText = sSQL2
1152:   reader = SqlCmd.ExecuteReader()
1153:   Do While reader.Read
1154:       IGrid1.Cells(0, 10).Value = CDec(IGrid1.Cells(0, 10).Value) + DatuIegūšana.Saldoapr("DTS", reader.Item("Parskkonts"), sqldatums2, sqldatums2, "Ls", -1) - DatuIegūšana.Saldoapr("KTS", reader.Item("Parskkonts"), sqldatums2, sqldatums2, "Ls", -1)
1155:   Loop
1160:   reader.Close()

1170:   SqlCmd.Dispose() 'OleDb komandas atblīvēšana
        '------------------------------------------------------------------------------------------------------------------------
1200:   IGrid1.Cells(0, 7).Value = 0D
1210:   IGrid1.Cells(0, 9).Value = 0D
1220:   IGrid1.Cells(0, 11).Value = 0D

        '------------------------------------------------------------------------------------------------------------------------
1230:   IGrid1.Rows.Add()
1240:   IGrid1.Rows(IGrid1.Rows.Count - 1).CellStyle.BackColor = System.Drawing.Color.Lime
1250:   IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = "APGROZĪJUMS MĒNESĪ, " & Sistēmdati.BilancesValutaKods
        '------------------------------------------------------------------------------------------------------------------------

1260:   For i = 6 To 23
1270:       Summa = 0
1280:       For ip = 1 To IGrid1.Rows.Count - 2
1290:           Summa = Summa + CDec(IGrid1.Cells(ip, i).Value)
1300:       Next ip
1310:       IGrid1.Cells(IGrid1.Rows.Count - 1, i).Value = Summa

1320:   Next i

1350:   IGrid1.Rows.Add()
1351:   IGrid1.Rows(IGrid1.Rows.Count - 1).CellStyle.BackColor = System.Drawing.Color.Lime
1360:   IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = "ATLIKUMS, " & Sistēmdati.BilancesValutaKods
1370:   IGrid1.Cells(IGrid1.Rows.Count - 1, 6).Value = CDec(IGrid1.Cells(0, 6).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, 6).Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, 7).Value)
1380:   IGrid1.Cells(IGrid1.Rows.Count - 1, 8).Value = CDec(IGrid1.Cells(0, 8).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, 8).Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, 9).Value)
1390:   IGrid1.Cells(IGrid1.Rows.Count - 1, 10).Value = CDec(IGrid1.Cells(0, 10).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, 10).Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, 11).Value)
1400:   For i = 12 To 23
1410:       IGrid1.Cells(IGrid1.Rows.Count - 1, i).Value = CDec(IGrid1.Cells(0, i).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, i).Value)
1420:   Next i
        '----------------------------------------------------------------------------------------------------
3070:   IGrid1.Cols(0).AutoWidth()
3080:   IGrid1.Cols(1).AutoWidth()
3090:   IGrid1.Rows.AutoHeight()
        '----------------------------------------------------------------------------------------------------
8000:   Me.Cursor = System.Windows.Forms.Cursors.Default
        '---------------------------------------------------- -------------------------------------
9000:   Exit Sub
' Cleanup undoes what the normal path would have finished: it restores the cursor, closes a reader
' left open and ends a pending grid update. The failure is then reported with its Erl line label
' and cleared, so the grid may stay partly filled.
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
        If Atjauno Then IGrid1.EndUpdate()
        '----------------------------------------------------------------------------------------------------
9030:   ErrorSystem.Kluda(Me.Name, "Sub Command1_Click", Erl(), Err.Number, Err.Source, Err.Description)
        '----------------------------------------------------------------------------------------------------'
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Returns one SELECT column expression for the journal query. It sums SummaLVL over those
    ''' Hronokont lines whose account, in the column named by konts, is in the account list of
    ''' report kind Parskveids under report code 204. For accounts A and B this gives "
    ''' SUM(IIF(Hronokont.DKonts IN ('A', 'B'),SummaLVL,0)) AS R7 ". With no accounts it returns a
    ''' constant zero under the same alias, so the caller can always read that alias. konts and
    ''' rinda go into the SQL unquoted and must be column and alias names. An error is passed on
    ''' to the caller.
    ''' </summary>
    Function Aprekinatsub1(ByRef Parskveids As Integer, ByRef konts As String, ByRef rinda As String) As String
        'Izveidos SQL komandas stabu
        '------------------------------------------------------------------------------------------------------------
10:     On Error GoTo ErrorHandler
20:     Dim List As String
        ' sSQL1 is the account lookup with Parskveids inserted as a number, and sSQL2 receives the
        ' column text returned. The lookup reader is closed before returning, so the sixteen calls
        ' made while building sSQL1 in Command1_Click have all finished before the main query
        ' reader opens.
        Dim sSQL1, sSQL2 As String
        '---------------------------------------------------- -------------------------------------
30:     Dim sqlComm1 As OleDbCommand = New OleDbCommand("", DBcnn)
31:     '-------------------------------------------------------------------------------
40:     '-------------------------------------------------------------------------------
200:    sSQL1 = "SELECT Parskkonts FROM Parskats, Parskchild WHERE Parskats.ParskID = ParskChild.ParskID AND Parskveids = " & Parskveids & " AND Parskatkods = 204"
210:    sqlComm1.CommandText = sSQL1
220:    Dim rsParskChild As OleDbDataReader = sqlComm1.ExecuteReader()
262:    If rsParskChild.HasRows = False Then
263:        sSQL2 = " ccur(0) AS " & rinda & " "
264:    Else
265:        List = ""
266:        Do While rsParskChild.Read
267:            List = List + CStr(IIf(List = "", "", ", ")) + "'" & Replace(CStr(rsParskChild.Item("Parskkonts")), "'", "''") & "'"
269:        Loop
270:        sSQL2 = " SUM(IIF(Hronokont." & konts & " IN (" & List & "),SummaLVL,0)) AS " & rinda & " "
280:    End If
290:    rsParskChild.Close()
        '-------------------------------------------------------------------------------
300:    sqlComm1.Dispose() 'OleDb komandas atblīvēšana
        '-----------------------------------------------------------------------------------------------------------
310:    Aprekinatsub1 = sSQL2
        '----------------------------------------------------------------------------------------------------
8000:   Me.Cursor = System.Windows.Forms.Cursors.Default
        '---------------------------------------------------- -------------------------------------
9000:   Exit Function
' The error is passed on to the caller, which reports it in its own handler.
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
        '----------------------------------------------------------------------------------------------------
9030:   Err.Raise(Err.Number, Err.Source, Err.Description)
        '----------------------------------------------------------------------------------------------------'
    End Function

    ''' <summary>
    ''' Lays out the 24 journal columns by position, since other handlers address them by index: 0
    ''' to 5 hold text and date, 6 to 23 hold amounts. It then fills the year and month choosers and
    ''' preselects the previous month.
    ''' </summary>
    Private Sub frmSaimnZurnals_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Kad forma ielādējas
        '------------------------------------------------------------------------------------------------------------
10:     On Error GoTo ErrorHandler
21:     Dim Gads As Integer
        '-----------------------Tabulas iegūšana un ievades laukam beigu datuma noteikšana-------------------------------------------------------------------------------------------------------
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
170:    IGrid1.Cols.Add("14", "Ieņēmyumi no citiem saimn. d. veidiem")
180:    IGrid1.Cols.Add("15", "Subsīdijas")
190:    IGrid1.Cols.Add("16", "Neapliekamie ienākumi")
200:    IGrid1.Cols.Add("17", "Ieņēmumi, kas nav att. uz ien. nod. aprēķ.")
210:    IGrid1.Cols.Add("18", "KOPĀ")
220:    IGrid1.Cols.Add("19", "Izdevumi, kas saistīti ar lauksaimn. ražošanu")
230:    IGrid1.Cols.Add("20", "Izdevumi, kas saistīti ar citiem saimn. d. veidiem")
240:    IGrid1.Cols.Add("21", "Proporc. sadalāmie izdevumi")
250:    IGrid1.Cols.Add("22", "ar saimn. darbību nesaistītās izmaksas")
260:    IGrid1.Cols.Add("23", "Izdevumi, kas nav attiec. uz ienāk. nod. aprēķ.")
270:    IGrid1.Cols.Add("24", "KOPĀ")
        ' Columns 6 to 23 get a zero Tag, right alignment and a format whose third section is a
        ' space. A zero amount therefore shows blank, and -12.5 shows as -12.50. Column 1 is shown
        ' as day.month.year.
        Dim i As Integer
280:    For i = 6 To 23
290:        IGrid1.Cols(i).Tag = 0D
300:    Next i
        '-----------------------Kolonas tagi un virsraksta iestādījumi-------------------------------------------------------------------------------------------------------
415:    IGrid1.Header.AllowPress = False
        '-----------------------Kolonas tagi un virsraksta iestādījumi-------------------------------------------------------------------------------------------------------
440:    IGrid1.Header.AutoHeight()
        '-----------------------Kolonas tagi un virsraksta iestādījumi-------------------------------------------------------------------------------------------------------
470:    For i = 6 To 23
480:        IGrid1.Cols(i).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
490:        IGrid1.Cols(i).CellStyle.FormatString = "{0:0.00;-0.00; }"
520:        If i = 17 Then
                ' Column 17 is the income total (sum of columns 12 to 16) and column 23 the
                ' expense total (sum of 18 to 22), matching the two KOPĀ headers.
                IGrid1.Cols(i).CellStyle.BackColor = System.Drawing.Color.Lime
            End If
540:        If i = 23 Then
                IGrid1.Cols(i).CellStyle.BackColor = System.Drawing.Color.Yellow
            End If
550:    Next i
560:    IGrid1.Cols(1).CellStyle.FormatString = "{0:dd.MM.yyyy}"

        '------------------------------------Gads------------------------------------------------------------------------------------------
1010:   For Gads = 2010 To Now.Year + 1
1011:       CBgads.Items.Add(CStr(Gads))
1012:   Next Gads
        ' The default is the previous month: in January that is December of the previous year,
        ' otherwise the current year with the month minus one.
        If Now.Month = 1 Then
            CBgads.Text = CStr(DateAndTime.Now.Year - 1)
        Else
            CBgads.Text = CStr(DateAndTime.Now.Year)
        End If
        '------------------------------------Mēneši------------------------------------------------------------------------------------------
        For i = 1 To 12
            ' Each month entry carries its number 1 to 12 as its ID. Command1_Click reads that ID
            ' back with IegūtComboIerakstsID to build the month date.
            Me.CBmenesis.Items.Add(New ComboIeraksts(i, Dažādi.Menesis(i)))
        Next i
1033:   If Now.Month = 1 Then
            ComboIeraksts.SetComboIerakstsID(CBmenesis, 12)
        Else
            ComboIeraksts.SetComboIerakstsID(CBmenesis, DateAndTime.Now.Month - 1)
        End If

        '---------------------------------------------------------------------------------------------------------------------------------
9000:   Exit Sub
' Reports a layout failure and clears it. Command1_Click may then index columns that were never
' added.
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
        '----------------------------------------------------------------------------------------------------
9030:   ErrorSystem.Kluda(Me.Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)
        '----------------------------------------------------------------------------------------------------'
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Normalises text committed into amount columns (index above 5). Anything IsNumeric rejects,
    ''' including empty text, is stored as Decimal zero, and numeric text is stored as whatever
    ''' Dažādi.Apalot returns. Text columns 0 to 5 are committed unchanged. Totals are computed only
    ''' in Command1_Click, so an edited amount leaves the KOPĀ, turnover and balance cells as they
    ''' were.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit

10:     On Error GoTo ErrorHandler
20:     If e.ColIndex > 5 Then
30:         If Not IsNumeric(e.NewText) Then
                e.NewValue = 0D
            End If
40:         If IsNumeric(e.NewText) Then
                e.NewValue = Dažādi.Apalot(e.NewText)
            End If
50:     End If
9000:   Exit Sub

' Reports the failure through ErrorSystem.Kluda and clears it, so the edit event returns normally.
ErrorHandler:
9020:   Me.Cursor = System.Windows.Forms.Cursors.Default
        '----------------------------------------------------------------------------------------------------
9030:   ErrorSystem.Kluda(Me.Name, "iGrid1_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
        '----------------------------------------------------------------------------------------------------'
9040:   Err.Clear()

    End Sub


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the arpar14 report and shows it in a new frmpirmsdruka preview form. Run is called
    ''' before the report's Document is given to Viewer1, and the form is then handed to
    ''' Dažādi.ParaditF.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
10:     On Error GoTo ErrorHandler

100:    Dim ReportForm As New frmpirmsdruka
110:    Dim sSaimn14zurnals As New arpar14
120:    sSaimn14zurnals.Run()

130:    ReportForm.Viewer1.Document = sSaimn14zurnals.Document

150:    Dažādi.ParaditF(ReportForm)

200:
210:
220:    '---------------------------------------------------------------------------------------------------------------------------------
9000:   Exit Sub
' A failure while building or handing over the report is reported under the name Button8_Click and
' then cleared.
ErrorHandler:
        '----------------------------------------------------------------------------------------------------
9010:   ErrorSystem.Kluda(Me.Name, "Button8_Click", Erl(), Err.Number, Err.Source, Err.Description)
        '----------------------------------------------------------------------------------------------------'
9020:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Runs both arpar14_1 and arpar14_2 under a wait cursor, each into its own preview form.
    ''' Neither form is handed to Dažādi.ParaditF until both reports have run and the cursor is
    ''' reset.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
10:     On Error GoTo ErrorHandler

20:     Cursor.Current = Cursors.WaitCursor

100:    Dim ReportForm1 As New frmpirmsdruka
101:    Dim ReportForm2 As New frmpirmsdruka
110:    Dim sSaimn14zurnals1 As New arpar14_1
111:    Dim sSaimn14zurnals2 As New arpar14_2
120:    sSaimn14zurnals1.Run()
121:    sSaimn14zurnals2.Run()

140:    ReportForm1.Viewer1.Document = sSaimn14zurnals1.Document
141:    ReportForm2.Viewer1.Document = sSaimn14zurnals2.Document

160:    Cursor.Current = Cursors.Default

170:    Dažādi.ParaditF(ReportForm1)
171:    Dažādi.ParaditF(ReportForm2)

200:
201:
210:
211:
220:
221:    '---------------------------------------------------------------------------------------------------------------------------------
9000:   Exit Sub
' Restores the cursor before reporting, because a failure in either Run call would otherwise leave
' the wait cursor set.
ErrorHandler:
        '----------------------------------------------------------------------------------------------------
10000:  Cursor.Current = Cursors.Default
10030:  ErrorSystem.Kluda(Me.Name, "Button1_Click", Erl(), Err.Number, Err.Source, Err.Description)
        '----------------------------------------------------------------------------------------------------'

    End Sub
End Class
