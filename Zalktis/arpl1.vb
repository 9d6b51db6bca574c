Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' The fixed-asset list as it stands at the end of frmplatskaites' period, under the title typed
''' in its Text1: each asset of the chosen group, department, employee or asset with its group
''' code, numbers, name, the date it came into use and its value (codes 1 to 4 up to the period
''' end), with the count and total in the footer. Check1 leaves out assets that were written off.
''' The selection is the one frmplatskaites exports to Excel as the asset list.
''' </summary>
Public Class arpl1
    ''' <summary>
    ''' Runs on the shared DBcnn, which must be open when DataInitialize runs.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand("", DBcnn)
    Dim dread As OleDb.OleDbDataReader

    Private Sub arpl1_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

61:     Label13.Text = DatuIegūšana.GetAtslega("Company")
62:     Label12.Text = "Reģistrācijas numurs: " & DatuIegūšana.GetAtslega("NMR")
63:     Label14.Text = "Adrese:" & DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
64:     Label7.Text = frmplatskaites.Text1.Text
65:     Label8.Text = "Atlases nosacījumi: stāvoklis uz " & frmplatskaites.DateTimePicker2.Value.ToString("dd.MM.yyyy") & "; PL grupa: " & frmplatskaites.Combo1.Text & "; atrašanās vieta: " & frmplatskaites.Combo2.Text & "; atbildīgais darbinieks: " & frmplatskaites.Combo3.Text & "; pamatlīdzeklis: " & frmplatskaites.Combo4.Text
66:     Label4.Text = Zalktis_Citi.Dažādi.ZalktisVersija
67:     Label34.Text = "Kopā, " & Sistēmdati.BilancesValuta & ":"

100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")

        Dim SQL As String
1300:   SQL = "SELECT PLsaraksts.PLsarakstsID, PLgrupakods, PLinvnr, PLkartnr, PLnosaukums, PLsakdatums, SUM(PLsumplus) AS PLsumma "
1310:   SQL &= " FROM PLgrupa, PLsaraksts, PLdati "
1320:   SQL &= " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1330:   SQL &= " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1331:   If frmplatskaites.Check1.Checked = True Then
1332:       SQL &= " AND PLsaraksts.PLsarakstsID NOT IN (SELECT PLsarakstsID FROM PLdati WHERE PLdatikods = 3) "
        End If
1340:   SQL &= " AND PLdatikods >= 1 AND PLdatikods <= 4 "
1350:   SQL &= frmplatskaites.Atlasebezdatuma()
1355:   SQL &= " AND PLdatidatums <= #" & frmplatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1360:   SQL &= " GROUP BY PLsaraksts.PLsarakstsID, PLgrupakods, PLinvnr, PLkartnr, PLnosaukums, PLsakdatums "
1370:   SQL &= " ORDER BY PLinvnr"

1610:   cmd.CommandText = SQL
1620:   dread = cmd.ExecuteReader
9000:   Exit Sub

' If ExecuteReader fails, dread stays Nothing and FetchData's handler ends the report.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' One asset a call; at the end the reader is closed and the command disposed.
    ''' </summary>
    Private Sub arpl1_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler

90:     If dread.Read Then
100:        Me.Fields("1").Value = CStr(dread("PLgrupakods"))
110:        Me.Fields("2").Value = CStr(dread("PLinvnr"))
120:        Me.Fields("3").Value = CStr(dread("PLkartnr"))
130:        Me.Fields("4").Value = CStr(dread("PLnosaukums"))
140:        Me.Fields("5").Value = CDate(dread("PLsakdatums"))
150:        Me.Fields("6").Value = CDec(dread("PLsumma"))
240:        eArgs.EOF = False
250:    Else
260:        dread.Close()
270:        cmd.Dispose()
280:        eArgs.EOF = True
290:    End If
9000:   Exit Sub

ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9060:   eArgs.EOF = True
    End Sub

    Private Sub arpl1_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arSetPortrets(Me)

9000:   Exit Sub

ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
