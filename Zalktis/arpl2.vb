' Builds the rows of a landscape ActiveReports section report from an OLE DB query over list
' entries, their groups, their dated records and the linked Personal row, and keeps per-entry
' running totals. Uzstadijumi stores the caller's name, which DataInitialize turns into an extra
' WHERE fragment. DataInitialize counts the matching rows, sizes a set of parallel arrays to that
' count and fills slots 1..N in query order. FetchData then hands the report one slot per call
' until it passes the last slot. Errors in each handler are logged through
' Zalktis_Citi.ErrorSystem.Kluda.
Imports System.Data.OleDb

Public Class arpl2


    ''' <summary>
    ''' Parallel arrays indexed by report row; slot 0 is never written, so row k of the query lands
    ''' at index k.
    ''' </summary>
    Dim PLsarakstsID() As Integer
    Dim PLgrupakods() As String
    Dim PLgrupanosaukums() As String
    Dim PLinvnr() As String
    Dim PLkartnr() As String
    Dim PLnosaukums() As String
    Dim PLsakdatums() As Date
    Dim PLsakdokuments() As String
    Dim PLfinnoliet() As Decimal
    Dim PLnodnoliet() As Decimal
    Dim Pldatidatums() As Date
    Dim PLpiezime() As String
    Dim PLludzuvert() As Decimal
    Dim PLstrukturvieniba() As String
    Dim PLfinnolietgadi() As Decimal
    Dim PLfinnolietmenesi() As Decimal

    ''' <summary>
    ''' Amount columns: PLsum1 takes codes 1 and 3, PLsum2 code 2, PLsum3 and PLsum4 the
    ''' non-negative and negative code 4 amounts, PLsum6 code 10, PLsum8 code 11, and PLsum5, PLsum7
    ''' and PLsum9 the running totals after each row.
    ''' </summary>
    Dim PLsum1() As Decimal
    Dim PLsum2() As Decimal
    Dim PLsum3() As Decimal
    Dim PLsum4() As Decimal
    Dim PLsum5() As Decimal
    Dim PLsum6() As Decimal
    Dim PLsum7() As Decimal
    Dim PLsum8() As Decimal
    Dim PLsum9() As Decimal
    Dim PLsum10() As Decimal
    Dim PLsum11() As Decimal

    ''' <summary>
    ''' Set by Uzstadijumi; DataInitialize compares it to "frmplatskaites" and "frmpl" to choose the
    ''' row filter.
    ''' </summary>
    Dim Avots As String = ""
    ''' <summary>
    ''' SQL fragment appended to both queries, so it must begin with AND; it stays "" for any other
    ''' Avots value, and then every joined row is reported.
    ''' </summary>
    Dim AvotsAtlase As String = ""

    ''' <summary>
    ''' Must be called before the report runs, because DataInitialize reads Avots only once.
    ''' </summary>
    Public Sub Uzstadijumi(ByVal Avotins As String)
        Avots = Avotins
    End Sub

    ''' <summary>
    ''' Sets page and header labels, registers the report fields, then loads all data into the
    ''' arrays before any FetchData call.
    ''' </summary>
    Private Sub arpl2_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize

10:     On Error GoTo ErrorHandler
20:
22:     Dim cmd As New OleDbCommand("", Globals.DBcnn)
23:

        ' The data query adds PLfinnolietgadi as 100 / PLfinnoliet and PLfinnolietmenesi as that
        ' times 12, both 0 when PLfinnoliet is 0; for PLfinnoliet 20 they are 5 and 60.
        Dim sSQL As String

        ' First holds the count from the count query, then the next slot to write, starting at 1.
        ' The count and data queries share the same joins and AvotsAtlase, so the arrays fit the
        ' rows read.
        Dim i As Integer
        ' Previous PLsarakstsID; it starts at -1 so the first row always resets the totals.
        Dim j As Integer

        ' Running totals for one PLsarakstsID, reset whenever it changes. Codes 1–4 add PLsumplus
        ' to all three; code 10 subtracts PLsumminus from Summa2 and code 11 from Summa3. Rows of
        ' code 1 with 1000, code 10 with 200 and code 11 with 150 end with 1000, 800 and 850.
        Dim Summa1 As Decimal
        Dim Summa2 As Decimal
        Dim Summa3 As Decimal

        ' Stays Nothing if an error happens before ExecuteReader; the error handler checks for
        ' that.
        Dim reader As OleDbDataReader

60:     Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape

61:     Label13.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
62:     Label12.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
63:     Label14.Text = "Adrese:" & Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
64:
65:     Label4.Text = Zalktis_Citi.Dažādi.ZalktisVersija()



80:     If Avots = "frmplatskaites" Then
81:         AvotsAtlase = frmplatskaites.Atlasebezdatuma()
82:     ElseIf Avots = "frmpl" Then
83:         AvotsAtlase = "AND PLsaraksts.PLsarakstsID = " & frmpl.PLsarakstsID & " "
84:     End If


100:    Me.Fields.Add("PLsum1")
110:    Me.Fields.Add("PLsum2")
120:    Me.Fields.Add("PLsum3")
130:    Me.Fields.Add("PLsum4")
140:    Me.Fields.Add("PLsum5")
150:    Me.Fields.Add("PLsum6")
160:    Me.Fields.Add("PLsum7")
170:    Me.Fields.Add("PLsum8")
180:    Me.Fields.Add("PLsum9")

190:    Me.Fields.Add("PLsarakstsID")
200:    Me.Fields.Add("PLdatidatums")
210:    Me.Fields.Add("PLpiezime")

220:    Me.Fields.Add("PLgrupakods")
230:    Me.Fields.Add("PLinvnr")
240:    Me.Fields.Add("PLkartnr")
250:    Me.Fields.Add("PLnosaukums")
260:    Me.Fields.Add("PLstrukturvieniba")
270:    Me.Fields.Add("PLsakdatums")
280:    Me.Fields.Add("PLfinnolietgadi")
290:    Me.Fields.Add("PLfinnolietmenesi")
300:    Me.Fields.Add("PLfinnoliet")
310:    Me.Fields.Add("PLnodnoliet")
320:    Me.Fields.Add("PLpiezime")
330:    Me.Fields.Add("PLludzuvert")


400:    '+++ izveido sarakstu
410:

500:    sSQL = "SELECT count(*) "
509:    sSQL = sSQL & " FROM Personal, PLsaraksts, PLgrupa, PLdati "
510:    sSQL = sSQL & " WHERE PLsaraksts.PLstrukturvienibaID = PersonalID "
511:    sSQL = sSQL & " AND PLdati.PLsarakstsID = PLsaraksts.PLsarakstsID "
520:    sSQL = sSQL & " AND PLsaraksts.PLgrupaID = PLgrupa.PLgrupaID "
530:    sSQL = sSQL & AvotsAtlase
540:

550:    cmd.CommandText = sSQL

560:    i = cmd.ExecuteScalar()
562:    ReDim PLsarakstsID(i)
563:    ReDim PLgrupakods(i)
564:    ReDim PLgrupanosaukums(i)
565:    ReDim PLinvnr(i)
566:    ReDim PLkartnr(i)
567:    ReDim PLnosaukums(i)
568:    ReDim PLsakdatums(i)
569:    ReDim PLsakdokuments(i)
570:    ReDim PLfinnoliet(i)
571:    ReDim PLnodnoliet(i)
572:    ReDim Pldatidatums(i)

580:    ReDim PLstrukturvieniba(i)
581:    ReDim PLfinnolietgadi(i)
583:    ReDim PLfinnolietmenesi(i)

137:    ReDim Pldatidatums(i)
138:    ReDim PLpiezime(i)
139:    ReDim PLludzuvert(i)

590:    ReDim PLsum1(i)
600:    ReDim PLsum2(i)
610:    ReDim PLsum3(i)
620:    ReDim PLsum4(i)
630:    ReDim PLsum5(i)
640:    ReDim PLsum6(i)
650:    ReDim PLsum7(i)
660:    ReDim PLsum8(i)
670:    ReDim PLsum9(i)


        '++++ Izlasam datus!

1000:   sSQL = "SELECT *, "
1001:   sSQL = sSQL & " Vards + Name AS PLstrukturvieniba, "
1002:   sSQL = sSQL & " IIF( PLfinnoliet= 0, 0, 100 / PLfinnoliet) AS PLfinnolietgadi, "
1003:   sSQL = sSQL & " IIF( PLfinnoliet= 0, 0, 100 / PLfinnoliet * 12)  AS PLfinnolietmenesi, "
1004:   sSQL = sSQL & " IIF( PLdatikods = 1, PLsumplus, IIF(PLdatikods = 3, PLsumplus, 0)) AS PLsum1 "
1009:   sSQL = sSQL & " FROM Personal, PLsaraksts, PLgrupa, PLdati "
1010:   sSQL = sSQL & " WHERE PLstrukturvienibaID = PersonalID "
1011:   sSQL = sSQL & " AND PLdati.PLsarakstsID = PLsaraksts.PLsarakstsID "
1020:   sSQL = sSQL & " AND PLsaraksts.PLgrupaID = PLgrupa.PLgrupaID "
1030:   sSQL = sSQL & AvotsAtlase
1040:   sSQL = sSQL & " Order BY PLinvnr, PLsaraksts.PLsarakstsID, PLdatidatums"

1990:   i = 1

1999:   j = -1


2000:   cmd.CommandText = sSQL
2010:   reader = cmd.ExecuteReader()
2020:   Do While reader.Read()

2030:       If j <> CInt(reader.Item("PLsaraksts.PLsarakstsID")) Then
2040:           Summa1 = 0
2050:           Summa2 = 0
2060:           Summa3 = 0
2070:           j = reader.Item("PLsaraksts.PLsarakstsID")
2080:       End If

2090:       PLsarakstsID(i) = reader.Item("PLsaraksts.PLsarakstsID")
2100:       PLgrupakods(i) = reader.Item("PLgrupakods")
2110:       PLgrupanosaukums(i) = reader.Item("PLgrupanosaukums")
2120:       PLinvnr(i) = reader.Item("PLinvnr")
2130:       PLkartnr(i) = reader.Item("PLkartnr")
2140:       PLnosaukums(i) = reader.Item("PLnosaukums")

2150:       PLsakdatums(i) = reader.Item("PLsakdatums")
2160:       PLsakdokuments(i) = reader.Item("PLsakdokuments")

2180:       PLfinnoliet(i) = reader.Item("PLfinnoliet")
2190:       PLnodnoliet(i) = reader.Item("PLnodnoliet")

2200:       PLstrukturvieniba(i) = CStr(reader.Item("Vards")) & " " & CStr(reader.Item("Name"))
2201:       PLfinnolietgadi(i) = reader.Item("PLfinnolietgadi")
2203:       PLfinnolietmenesi(i) = reader.Item("PLfinnolietmenesi")

2204:       Pldatidatums(i) = reader.Item("PLdatidatums")
2205:       PLpiezime(i) = reader.Item("PLpiezime")

2322:       Select Case CInt(reader.Item("PLdatikods"))
                ' Code 0, like any code without a Case, stores no amount, but the row is still
                ' written and carries the current totals.
                Case 0
2330:           Case 1
2332:               PLsum1(i) = reader.Item("PLsumplus")
2333:               Summa1 = Summa1 + CDec(reader.Item("PLsumplus"))
2334:               Summa2 = Summa2 + CDec(reader.Item("PLsumplus"))
2335:               Summa3 = Summa3 + CDec(reader.Item("PLsumplus"))
2340:           Case 2
2341:               PLsum2(i) = reader.Item("PLsumplus")
2342:               Summa1 = Summa1 + CDec(reader.Item("PLsumplus"))
2343:               Summa2 = Summa2 + CDec(reader.Item("PLsumplus"))
2344:               Summa3 = Summa3 + CDec(reader.Item("PLsumplus"))
2350:           Case 3
2351:               PLsum1(i) = reader.Item("PLsumplus")
2352:               Summa1 = Summa1 + CDec(reader.Item("PLsumplus"))
2353:               Summa2 = Summa2 + CDec(reader.Item("PLsumplus"))
2354:               Summa3 = Summa3 + CDec(reader.Item("PLsumplus"))
2360:           Case 4
2361:               If CDec(reader.Item("PLsumplus")) >= 0 Then
2362:                   PLsum3(i) = reader.Item("PLsumplus")
2363:               Else
2364:                   PLsum4(i) = reader.Item("PLsumplus")
2365:               End If
2366:               Summa1 = Summa1 + CDec(reader.Item("PLsumplus"))
2367:               Summa2 = Summa2 + CDec(reader.Item("PLsumplus"))
2368:               Summa3 = Summa3 + CDec(reader.Item("PLsumplus"))
2369:           Case 5
2370:               PLpiezime(i) = "Likvidācijas vērtība: " & CDec(reader.Item("PLsumplus")).ToString("0.00")

2371:           Case 10
2372:               PLsum6(i) = reader.Item("PLsumminus")
2373:               Summa2 = Summa2 - CDec(reader.Item("PLsumminus"))
2380:           Case 11
2381:               PLsum8(i) = reader.Item("PLsumminus")
2382:               Summa3 = Summa3 - CDec(reader.Item("PLsumminus"))
            End Select

2436:       PLsum5(i) = Summa1

2437:       PLsum7(i) = Summa2

2438:       PLsum9(i) = Summa3

            ' Every record read takes one slot, whatever its code.
            i = i + 1
4000:   Loop
8000:   reader.Close()
8020:   cmd.Dispose()

8100:   TextBox3.Text = Globals.Sistēmdati.BilancesValuta

9000:   Exit Sub

' Reached on any error in DataInitialize.
ErrorHandler:
        ' Shrinks the ID array so FetchData stops after the last complete slot: to bound 0 (no
        ' rows) if the error came before reading began, otherwise to i - 1. After three rows are
        ' stored and the fourth fails, i is 4, the bound becomes 3 and FetchData ends at mk 4.
        ReDim Preserve PLsarakstsID(If(Erl() < 1990, 0, i - 1))
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpl2", "DataInitialize: " & Avots, Erl(), Err.Number, Err.Source, Err.Description)
        ' Closes the reader only if it was opened and is still open.
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
        ' The command is disposed here because the normal exit path that disposes it was skipped.
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Called by the report once per row; setting EOF ends the data. The Static counter mk keeps
    ''' the current slot between calls.
    ''' </summary>
    Private Sub arpl2_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo ErrorHandler
20:     Static mk As Integer

30:     eArgs.EOF = False
        ' Slot 0 is unused, so the first call starts at 1.
        If mk = 0 Then mk = 1

50:     If mk = 1 + UBound(PLsarakstsID) Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

99:     Me.Fields("PLsarakstsID").Value = PLsarakstsID(mk)
100:    Me.Fields("PLgrupakods").Value = PLgrupakods(mk)
110:    Me.Fields("PLinvnr").Value = PLinvnr(mk)
120:    Me.Fields("PLkartnr").Value = PLkartnr(mk)
130:    Me.Fields("PLnosaukums").Value = PLnosaukums(mk)

131:    Me.Fields("PLstrukturvieniba").Value = PLstrukturvieniba(mk)

132:    Me.Fields("PLsakdatums").Value = PLsakdatums(mk)

133:    Me.Fields("PLfinnolietgadi").Value = PLfinnolietgadi(mk)
134:    Me.Fields("PLfinnolietmenesi").Value = PLfinnolietmenesi(mk)

135:    Me.Fields("PLfinnoliet").Value = PLfinnoliet(mk)
136:    Me.Fields("PLnodnoliet").Value = PLnodnoliet(mk)

137:    Me.Fields("PLdatidatums").Value = Pldatidatums(mk)
138:    Me.Fields("PLpiezime").Value = PLpiezime(mk)
139:    Me.Fields("PLludzuvert").Value = PLludzuvert(mk)

140:    Me.Fields("PLsum1").Value = PLsum1(mk)
150:    Me.Fields("PLsum1").Value = PLsum1(mk)
160:    Me.Fields("PLsum2").Value = PLsum2(mk)
170:    Me.Fields("PLsum3").Value = PLsum3(mk)
180:    Me.Fields("PLsum4").Value = PLsum4(mk)
190:    Me.Fields("PLsum5").Value = PLsum5(mk)
200:    Me.Fields("PLsum6").Value = PLsum6(mk)
210:    Me.Fields("PLsum7").Value = PLsum7(mk)
220:    Me.Fields("PLsum8").Value = PLsum8(mk)
230:    Me.Fields("PLsum9").Value = PLsum9(mk)

240:    mk = mk + 1

9000:   Exit Sub

' Any error is logged and EOF is set, so the report stops instead of asking for more rows.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpl2", "FetchData: " & Avots, Erl(), Err.Number, Err.Source, Err.Description)
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs before data loading; passes the report to arDruka.arSetAinava, and any error is logged
    ''' and cleared so the report continues.
    ''' </summary>
    Private Sub arpl2_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart

10:     On Error GoTo ErrorHandler

100:    Zalktis_Citi.arDruka.arSetAinava(Me)

9000:   Exit Sub

' Err.Clear resets the error state after logging.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpl2", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
