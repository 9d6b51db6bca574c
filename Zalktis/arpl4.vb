' Produces a landscape fixed-asset report whose rows come from one Access SQL query (IIF, #date#
' literals) run over OleDb. DataInitialize fills the heading labels from stored company settings
' and from the selection form frmplatskaites, registers fields "1" to "14", builds the SQL from
' the form's two dates and its Atlasebezdatuma filter, and opens a reader. FetchData then copies
' one reader row into those fields per call until the rows run out, and then closes the reader and
' disposes the command. The command and reader are class fields shared by both handlers, so
' DataInitialize has to succeed before FetchData can return any row.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' Each handler uses On Error GoTo and numbered lines, so Erl hands Kluda the number of the last
''' line reached before the failure.
''' </summary>
Public Class arpl4
    ''' <summary>
    ''' Bound to DBcnn when the report object is created; DataInitialize sets its text and executes
    ''' it, and FetchData disposes it at end of data or on error.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Read forward one row per FetchData call; it stays Nothing if DataInitialize fails before
    ''' ExecuteReader.
    ''' </summary>
    Dim dread As OleDb.OleDbDataReader

    ''' <summary>
    ''' Dates are formatted with an escaped slash so it stays literal whatever the culture's date
    ''' separator, since Access #date# literals read month first. str_saraksti1 collects assets with
    ''' a code-3 PLdati record dated before the period start, and str_saraksti2 those with a code-3
    ''' record inside the period. The outer Str5 query drops every str_saraksti1 asset, adds the
    ''' branch sums per inventory number, card number, name and group, and sorts by group code, then
    ''' inventory number.
    ''' </summary>
    Private Sub arpl4_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
20:
30:
40:
50:
60:     Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape

61:     Label13.Text = DatuIegūšana.GetAtslega("Company")
62:     Label12.Text = "Reģistrācijas numurs: " & DatuIegūšana.GetAtslega("NMR")
63:     Label14.Text = "Adrese:" & DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")

64:     Label8.Text = "Atlases nosacījumi: periods no " & frmplatskaites.DateTimePicker1.Value.ToString("dd.MM.yyyy") & " līdz " & frmplatskaites.DateTimePicker2.Value.ToString("dd.MM.yyyy") & "; PL grupa: " & frmplatskaites.Combo1.Text & "; atrašanās vieta: " & frmplatskaites.Combo2.Text & "; atbildīgais darbinieks: " & frmplatskaites.Combo3.Text & "; pamatlīdzeklis: " & frmplatskaites.Combo4.Text
65:     Label4.Text = Zalktis_Citi.Dažādi.ZalktisVersija
66:     Label34.Text = "Kopā, " & Sistēmdati.BilancesValuta & ":"

100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")
180:    Me.Fields.Add("9")
190:    Me.Fields.Add("10")
200:    Me.Fields.Add("11")
210:    Me.Fields.Add("12")
220:    Me.Fields.Add("13")
230:    Me.Fields.Add("14")

231:    Dim Atlasebezdatuma As String = frmplatskaites.Atlasebezdatuma

232:    Dim str_saraksti1 As String = "SELECT PLsaraksts.PLsarakstsID AS ID FROM PLsaraksts, PLdati "        'No datuma iegūst sarakstu sarakstu ID
233:    str_saraksti1 &= " WHERE PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
240:    str_saraksti1 &= " AND PLdatikods = 3 "
250:    str_saraksti1 &= " AND PLdatidatums < #" & frmplatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "

260:    Dim str_saraksti2 As String = "SELECT PLsaraksts.PLsarakstsID AS ID FROM PLsaraksts, PLdati "        'No datuma iegūst sarakstu sarakstu ID
270:    str_saraksti2 &= " WHERE PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
280:    str_saraksti2 &= " AND PLdatikods = 3 "
290:    str_saraksti2 &= " AND PLdatidatums >= #" & frmplatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "
300:    str_saraksti2 &= " AND PLdatidatums <= #" & frmplatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "

        ' UNION ALL needs matching columns, so each branch fills only its own sums and returns
        ' zero for the rest. Branch one sums code 0–4 plus and code-10 minus before the period
        ' (PLsum1/2). Branch two sums in-period code 1, 2 and 4 plus and code-10 minus (PLsum4/5).
        ' Branches three and four sum everything up to the end date. Their IN/NOT IN on
        ' str_saraksti2 places each asset in exactly one of them: PLsum6/7 or PLsum8/9.
        ' Atlasebezdatuma follows each date condition, so it must continue the WHERE clause.
        Dim Str1 As String
1000:   Str1 = "SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1001:   Str1 &= " SUM(IIF(PLdatikods >=0 AND PLdatikods <=4,PLsumplus,0)) AS PLsum1, "      'Pamatsumma perioda sākumā
1002:   Str1 &= " SUM(IIF(PLdatikods = 10,PLsumminus,0)) AS PLsum2, "
1005:   Str1 &= " 0 AS PLsum4, 0 AS PLsum5, 0 AS PLsum6, 0 AS PLsum7, "                     'Pamatsummas izmaiņas + un - pirmā perioda darījumiem
1006:   Str1 &= " 0 AS PLsum8, 0 AS PLsum9 "                                                'PLsaraksta kārtas darījumu tīrais atlikums
1030:   Str1 &= " FROM PLgrupa, PLsaraksts, PLdati "
1040:   Str1 &= " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1050:   Str1 &= " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1060:   Str1 &= " AND PLdatidatums < #" & frmplatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "
1065:   Str1 &= Atlasebezdatuma
1070:   Str1 &= " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"

1210:   Str1 &= " UNION ALL "

1220:   Str1 &= " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1221:   Str1 &= " 0 AS PLsum1, 0 AS PLsum2, "
1230:   Str1 &= " SUM(IIF(PLdatikods=1 OR PLdatikods=2 OR PLdatikods=4,PLsumplus,0)) AS PLsum4, "
1240:   Str1 &= " SUM(IIF(PLdatikods = 10,PLsumminus,0)) AS PLsum5, "
1241:   Str1 &= " 0 AS PLsum6, "
1242:   Str1 &= " 0 AS PLsum7, "
1250:   Str1 &= " 0 AS PLsum8, 0 AS PLsum9 "
1260:   Str1 &= " FROM PLgrupa, PLsaraksts, PLdati "
1270:   Str1 &= " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1280:   Str1 &= " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1291:   Str1 &= " AND PLdatidatums >= #" & frmplatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "
1292:   Str1 &= " AND PLdatidatums <= #" & frmplatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1293:   Str1 &= Atlasebezdatuma
1300:   Str1 &= " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"

1310:   Str1 &= " UNION ALL "

1320:   Str1 &= " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1321:   Str1 &= " 0 AS PLsum1, 0 AS PLsum2, "
1322:   Str1 &= " 0 AS PLsum4, "
1323:   Str1 &= " 0 AS PLsum5, "
1324:   Str1 &= " SUM(IIF(PLdatikods =1 OR PLdatikods = 2 OR PLdatikods = 4,PLsumplus,0)) AS PLsum6, "
1325:   Str1 &= " SUM(IIF(PLdatikods = 10,PLsumminus,0)) AS PLsum7, "
1326:   Str1 &= " 0 AS PLsum8, 0 AS PLsum9 "
1327:   Str1 &= " FROM PLgrupa, PLsaraksts, PLdati "
1328:   Str1 &= " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1329:   Str1 &= " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1331:   Str1 &= " AND PLdatidatums <= #" & frmplatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1332:   Str1 &= " AND PLsaraksts.PLsarakstsID IN (" & str_saraksti2 & ")"
1333:   Str1 &= Atlasebezdatuma
1334:   Str1 &= " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"

1335:   Str1 &= " UNION ALL "

1350:   Str1 &= " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1351:   Str1 &= " 0 AS PLsum1, 0 AS PLsum2, "
1352:   Str1 &= " 0 as PLsum4, 0 as PLsum5, "
1353:   Str1 &= " 0 AS PLsum6, "
1354:   Str1 &= " 0 AS PLsum7, "
1360:   Str1 &= " SUM(IIF(PLdatikods >=0 AND PLdatikods <=4,PLsumplus,0)) AS PLsum8, "
1361:   Str1 &= " SUM(IIF(PLdatikods = 10,PLsumminus,0)) AS PLsum9 "
1362:   Str1 &= " FROM PLgrupa, PLsaraksts, PLdati "
1363:   Str1 &= " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1364:   Str1 &= " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1365:   Str1 &= " AND PLdatidatums <= #" & frmplatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1366:   Str1 &= " AND PLsaraksts.PLsarakstsID NOT IN (" & str_saraksti2 & ")"
1367:   Str1 &= Atlasebezdatuma
1368:   Str1 &= " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"

1500:   Dim Str5 As String = "SELECT PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, SUM(PLsum1) AS PLsum1, SUM(PLsum2) AS PLsum2, SUM(PLsum1-PLsum2) AS PLsum3, SUM(PLsum4) AS PLsum4, SUM(PLsum5) AS PLsum5, SUM(PLsum6) AS PLsum6, SUM(PLsum7) AS PLsum7, SUM(PLsum8) AS PLsum8, SUM(PLsum9) AS PLsum9, SUM(PLsum8-PLsum9) AS PLsum10 " &
                            "FROM (" & Str1 & ") WHERE ID NOT IN (" & str_saraksti1 & ") " & "GROUP BY PLinvnr, PLkartnr, PLnosaukums, PLgrupakods ORDER BY PLgrupakods, PLinvnr"

1610:   cmd.CommandText = Str5
1620:   dread = cmd.ExecuteReader
9000:   Exit Sub

' After Kluda reports, the sub ends with dread still Nothing, so the first FetchData call fails
' into its own handler and ends the data.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Fields 1–4 take text through CStr, which throws on a DBNull column and so sends that row to
    ''' the handler. Fields 5–14 take decimals. Field 7 is PLsum3 = PLsum1 − PLsum2: 1000 plus and
    ''' 200 minus before the period give 800. Likewise field 14 is PLsum8 − PLsum9. EOF False asks
    ''' the report for another call.
    ''' </summary>
    Private Sub arpl4_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler

90:     If dread.Read Then
100:        Me.Fields("1").Value = CStr(dread("PLgrupakods"))
110:        Me.Fields("2").Value = CStr(dread("PLinvnr"))
120:        Me.Fields("3").Value = CStr(dread("PLkartnr"))
130:        Me.Fields("4").Value = CStr(dread("PLnosaukums"))
140:        Me.Fields("5").Value = CDec(dread("PLsum1"))
150:        Me.Fields("6").Value = CDec(dread("PLsum2"))
160:        Me.Fields("7").Value = CDec(dread("PLsum3"))
170:        Me.Fields("8").Value = CDec(dread("PLsum4"))
180:        Me.Fields("9").Value = CDec(dread("PLsum5"))
190:        Me.Fields("10").Value = CDec(dread("PLsum6"))
200:        Me.Fields("11").Value = CDec(dread("PLsum7"))
210:        Me.Fields("12").Value = CDec(dread("PLsum8"))
220:        Me.Fields("13").Value = CDec(dread("PLsum9"))
230:        Me.Fields("14").Value = CDec(dread("PLsum10"))
240:        eArgs.EOF = False
250:    Else
260:        dread.Close()
270:        cmd.Dispose()
280:        eArgs.EOF = True
290:    End If
9000:   Exit Sub

' Closes the reader only if DataInitialize opened it, disposes the command and sets EOF True, so a
' failing row ends the report's data instead of being retried.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   If dread IsNot Nothing Then dread.Close()
9050:   cmd.Dispose()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' arSetAinava is applied to the report object before data is fetched; DataInitialize also sets
    ''' landscape orientation itself.
    ''' </summary>
    Private Sub arpl4_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arSetAinava(Me)

9000:   Exit Sub

' Unlike the other two handlers, this one clears Err after Kluda has reported it.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
