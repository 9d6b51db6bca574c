' Builds reports and Excel exports over the PLsaraksts, PLdati and PLgrupa tables, filtered by
' four combo boxes and two date pickers. frmplatskaites_Load fills the combos, with index 0 of
' each meaning "no filter". Atlasebezdatuma turns the combo choices into an AND-chained SQL
' fragment, which the query-building handlers append to their own WHERE clauses. Some handlers run
' prebuilt report classes into a preview form. Others assemble SQL and export it to xlsx, or feed
' it to a FastReport template. Load must have run before any handler, since the filter reads each
' combo's SelectedIndex item data.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_Ex


''' <summary>
''' The handlers keep no fields of their own. All shared state lives in Combo1–Combo4, Check1 and
''' DateTimePicker1/2, which each handler reads at the moment it is clicked, so a change in
''' selection affects only the next click.
''' </summary>
Friend Class frmplatskaites

    ''' <summary>
    ''' Runs arpl1 without checking the filter first, then puts the finished document in a new
    ''' frmpirmsdruka and shows it via Dažādi.ParaditF. The wait cursor covers rpt.Run(), which
    ''' blocks until the report is built, and is reset before the preview opens.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10:     On Error GoTo ErrorHandler

20:     Cursor.Current = Cursors.WaitCursor

100:    Dim frma As New frmpirmsdruka

110:    Dim rpt As New arpl1

120:    rpt.Run()

140:    frma.Viewer1.Document = rpt.Document

150:    Cursor.Current = Cursors.Default

170:    Dažādi.ParaditF(frma)
200:
210:
220:
9000:   Exit Sub
' The cursor is reset before logging, so a failed run does not leave the wait cursor on screen.
ErrorHandler:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Name, "ToolStripButton4_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Calls ParbauditIrPL before creating anything; when the current filter matches no rows it
    ''' shows the message and returns. Unlike Command1 it passes this form's Name to rpt.Uzstadijumi
    ''' before Run. ParbauditIrPL returns True if its own query fails, so a database error there
    ''' does not block the report.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
10:     On Error GoTo ErrorHandler

30:     If ParbauditIrPL() = False Then
70:         MsgBox("Ar šādiem atlases nosacījumiem nav neviena pamatlīdzekļa. Mainiet atlases nosacījumus.")
71:         Exit Sub
        End If

90:     Cursor.Current = Cursors.WaitCursor

100:    Dim frma As New frmpirmsdruka
110:    Dim rpt As New arpl2
111:    rpt.Uzstadijumi(Name)
120:    rpt.Run()

140:    frma.Viewer1.Document = rpt.Document

150:    Cursor.Current = Cursors.Default

170:    Dažādi.ParaditF(frma)
200:
210:
220:
9999:   Exit Sub
' Erl supplies the numeric label of the last labelled line reached, e.g. 120 if rpt.Run() raised
' the error, so the log shows which step failed.
ErrorHandler:

10020:  ErrorSystem.Kluda(Name, "Command2_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Same sequence as Command2: the ParbauditIrPL check, then arpl2 into the preview, but without
    ''' the Uzstadijumi call before Run.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
10:     On Error GoTo ErrorHandler

30:     If ParbauditIrPL() = False Then
70:         MsgBox("Ar šādiem atlases nosacījumiem nav neviena pamatlīdzekļa. Mainiet atlases nosacījumus.")
71:         Exit Sub
        End If

90:     Cursor.Current = Cursors.WaitCursor

100:    Dim frma As New frmpirmsdruka
110:    Dim rpt As New arpl2
120:    rpt.Run()

140:    frma.Viewer1.Document = rpt.Document

150:    Cursor.Current = Cursors.Default

170:    Dažādi.ParaditF(frma)
200:
210:
220:
9999:   Exit Sub
ErrorHandler:

10020:  ErrorSystem.Kluda(Name, "Command3_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Runs arpl4 into the preview without the ParbauditIrPL check that Command2 makes, so no "no
    ''' rows" message is ever shown here.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
10:     On Error GoTo ErrorHandler

20:     Cursor.Current = Cursors.WaitCursor

100:    Dim frma As New frmpirmsdruka
110:    Dim rpt As New arpl4
120:    rpt.Run()

140:    frma.Viewer1.Document = rpt.Document

150:    Cursor.Current = Cursors.Default

170:    Dažādi.ParaditF(frma)
200:
210:
220:
9999:   Exit Sub
ErrorHandler:

10020:  ErrorSystem.Kluda(Name, "Command4_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Same pattern as Command4 with arpl5: no filter check and no setup call before Run.
    ''' </summary>
    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
10:     On Error GoTo ErrorHandler

20:     Cursor.Current = Cursors.WaitCursor

100:    Dim frma As New frmpirmsdruka
110:    Dim rpt As New arpl5
120:    rpt.Run()

140:    frma.Viewer1.Document = rpt.Document

150:    Cursor.Current = Cursors.Default

170:    Dažādi.ParaditF(frma)
200:
210:
220:
9999:   Exit Sub
ErrorHandler:

10020:  ErrorSystem.Kluda(Name, "Command5_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' One OleDbCommand on the shared DBcnn serves four lookups in turn. Each reader is closed
    ''' before CommandText changes and ExecuteReader runs again, because an OleDb connection won't
    ''' run a new command while a reader on it is open. The pickers default to the first of the
    ''' current month through now; for example, on day 17 the range is day 1 to day 17. Each combo
    ''' gets its placeholder at index 0, with ItemData -1, and that item is selected before any data
    ''' rows are added.
    ''' </summary>
    Private Sub frmplatskaites_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler

31:     Using cmd As New OleDbCommand("", DBcnn)
32:

40:         DateTimePicker1.Value = DateSerial(Now.Year, DateTime.Now.Month, 1)
43:         DateTimePicker2.Value = DateTime.Now

            '****** PL grupa ****************************************************************************
100:        Combo1.Items.Clear()
101:        Combo1.Items.Add("<Visas grupas>")
102:        VB6.SetItemData(Combo1, Combo1.Items.Count - 1, -1)
103:        Combo1.SelectedIndex = 0

            ' dr is reused for all four queries. Combo2 lists Personal rows with Tips 10 whose
            ' Tips1 equals PasuPersonalID(), plus every Tips 2 row, sorted by Tips first so the
            ' two kinds stay together. Combo3 lists Tips 4 rows. The IDs stored as ItemData are
            ' what Atlasebezdatuma later compares with PLgrupaID, PLstrukturvienibaID,
            ' PLPersonalID and PLsarakstsID.
            Dim dr As OleDbDataReader


110:        cmd.CommandText = "SELECT * FROM PLgrupa ORDER BY PLgrupakods"
111:        dr = cmd.ExecuteReader
120:        If dr.HasRows Then
130:            Do While dr.Read()
140:                Combo1.Items.Add(dr.Item("PLgrupakods") & "  " & dr.Item("PLgrupanosaukums"))
150:                VB6.SetItemData(Combo1, Combo1.Items.Count - 1, dr.Item("PLgrupaID"))
170:
                Loop
180:
            End If
190:        dr.Close()


            '****** Struktūrvienības ****************************************************************************
200:        Combo2.Items.Clear()
210:        Combo2.Items.Add("<Visas struktūrvienības>")
220:        VB6.SetItemData(Combo2, Combo2.Items.Count - 1, -1)
230:        Combo2.SelectedIndex = 0

240:        cmd.CommandText = "SELECT PersonalID, Name, Vards" & " FROM Personal WHERE " &
            "((Tips = 10 AND Tips1 = " & DatuIegūšana.PasuPersonalID() & ") OR Tips = 2)" & " ORDER BY Tips, Name, Vards"
241:        dr = cmd.ExecuteReader
250:        If dr.HasRows Then
260:            Do While dr.Read()
270:                Combo2.Items.Add(dr.Item("Name") & " " & dr.Item("Vards"))
280:                VB6.SetItemData(Combo2, Combo2.Items.Count - 1, dr.Item("PersonalID"))
300:
                Loop
310:
            End If
320:        dr.Close()


            '****** Darbinieks ****************************************************************************
400:        Combo3.Items.Clear()
410:        Combo3.Items.Add("<Visi darbinieki>")
420:        VB6.SetItemData(Combo3, Combo3.Items.Count - 1, -1)
430:        Combo3.SelectedIndex = 0

440:        cmd.CommandText = "SELECT PersonalID, Name, Vards" & " FROM Personal WHERE " &
            "Tips = 4 ORDER BY Name, Vards"
441:        dr = cmd.ExecuteReader
450:        If dr.HasRows Then
460:            Do While dr.Read()
470:                Combo3.Items.Add(dr.Item("Name") & " " & dr.Item("Vards"))
480:                VB6.SetItemData(Combo3, Combo3.Items.Count - 1, dr.Item("PersonalID"))
500:
                Loop
510:
            End If
520:        dr.Close()

            '****** Pamatlīdzeklis ****************************************************************************
600:        Combo4.Items.Clear()
610:        Combo4.Items.Add("<Visi pamatlīdzekļi>")
620:        VB6.SetItemData(Combo4, Combo4.Items.Count - 1, -1)
630:        Combo4.SelectedIndex = 0

640:        cmd.CommandText = "SELECT PLsarakstsID, PLinvnr, PLnosaukums" & " FROM PLsaraksts ORDER BY PLinvnr"
641:        dr = cmd.ExecuteReader
650:        If dr.HasRows Then
660:            Do While dr.Read()
670:                Combo4.Items.Add(dr.Item("PLinvnr") & "  -  " & dr.Item("PLnosaukums"))
680:                VB6.SetItemData(Combo4, Combo4.Items.Count - 1, dr.Item("PLsarakstsID"))
700:
                Loop
710:
            End If
1880:       dr.Close()
2550:
        End Using

9999:   Exit Sub
' Logged under the label Form_Load and the form still opens. Combos filled before the failure keep
' their rows with index 0 selected, and combos not yet reached stay as they were.
ErrorHandler:
10020:  ErrorSystem.Kluda(Name, "Form_Load", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Builds the filter part of a WHERE clause from the four combos. Index 0 of each combo carries
    ''' ItemData -1 (set in frmplatskaites_Load) and adds no condition. With all four on their first item,
    ''' the result is empty. Each condition starts with AND and ends with a space, so it can only
    ''' follow an existing WHERE condition. Because PLgrupa.PLgrupaID and PLsaraksts.PLsarakstsID
    ''' are qualified, the calling query must include both tables.
    ''' </summary>
    Public Function Atlasebezdatuma() As String
10:     On Error GoTo ErrorHandler
20:
30:     Dim Atlase As String = ""
100:    If VB6.GetItemData(Combo1, Combo1.SelectedIndex) <> -1 Then
110:        Atlase = Atlase & "AND PLgrupa.PLgrupaID = " & VB6.GetItemData(Combo1, Combo1.SelectedIndex) & " "
120:
        End If
130:    If VB6.GetItemData(Combo2, Combo2.SelectedIndex) <> -1 Then
140:        Atlase = Atlase & "AND PLstrukturvienibaID = " & VB6.GetItemData(Combo2, Combo2.SelectedIndex) & " "
150:
        End If
160:    If VB6.GetItemData(Combo3, Combo3.SelectedIndex) <> -1 Then
170:        Atlase = Atlase & "AND PLPersonalID = " & VB6.GetItemData(Combo3, Combo3.SelectedIndex) & " "
180:
        End If
200:    If VB6.GetItemData(Combo4, Combo4.SelectedIndex) <> -1 Then
210:        Atlase = Atlase & "AND PLsaraksts.PLsarakstsID = " & VB6.GetItemData(Combo4, Combo4.SelectedIndex) & " "
220:
        End If

250:    Atlasebezdatuma = Atlase
9999:   Exit Function
' On error the function value is never assigned, so the caller gets Nothing. Concatenated with &,
' that adds no text and the caller's query runs unfiltered. The log includes the part of Atlase
' built so far.
ErrorHandler:
10020:  ErrorSystem.Kluda(Name, "Function Atlasebezdatuma; Atlasebezdatuma=" & Atlase, Erl, Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Counts Personal × PLsaraksts × PLgrupa rows joined on PLstrukturvienibaID = PersonalID and
    ''' on group ID, then appends the combo filter, whose leading AND fits after the group join. A
    ''' PLsaraksts row whose PLstrukturvienibaID has no Personal match is never counted.
    ''' ExecuteScalar returns Object; Option Strict Off lets it convert to Integer. Example: a group
    ''' chosen in Combo1 with no items gives COUNT(*) = 0, so the function returns False and
    ''' Command2 shows its message.
    ''' </summary>
    Private Function ParbauditIrPL() As Boolean
10:     On Error GoTo ErrorHandler

20:     Dim Pietiek As Boolean = True

31:     Using cmd As New OleDbCommand("", DBcnn)
32:

40:         Dim I As Integer
50:         Dim SQL As String

1000:       SQL = "SELECT COUNT(*) FROM Personal, PLsaraksts, PLgrupa "
1010:       SQL = SQL & " WHERE PLstrukturvienibaID = PersonalID "
1020:       SQL = SQL & " AND PLsaraksts.PLgrupaID = PLgrupa.PLgrupaID "
1030:       SQL = SQL & Atlasebezdatuma()
1040:       cmd.CommandText = SQL
1050:       I = cmd.ExecuteScalar

1060:       If I <= 0 Then Pietiek = False
1070:
        End Using
9999:   Return Pietiek

' Pietiek starts True and becomes False only after the count is read, so any error before that
' returns True and the caller goes on to build the report.
ErrorHandler:
10030:  ErrorSystem.Kluda(Name, "Function ParbauditIrPL", Erl, Err.Number, Err.Source, Err.Description)
        Return Pietiek

    End Function

    ''' <summary>
    ''' Assembles one Access statement and hands it to Dažādi.EksportsuzxlsX. sql_beiguatlikums
    ''' selects items with a PLdatikods 3 row dated before the start. sql_beiguatlikumsperiodshidden
    ''' selects items with such a row inside the period. The format "MM\/dd\/yyyy" escapes the slash
    ''' so it stays literal instead of becoming the culture's date separator, which keeps Access's
    ''' #month/day/year# literal valid in any locale. The end bound of 11:59:59 PM includes the
    ''' whole last day.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
100:    On Error GoTo ErrorHandler
200:
210:
220:
230:
231:    Dim sql_atlase_tekosajaa As String = Atlasebezdatuma()
232:    Dim sql_beiguatlikums As String = ("SELECT PLsaraksts.PLsarakstsID AS ID FROM PLsaraksts, PLdati ")
233:    sql_beiguatlikums = sql_beiguatlikums & " WHERE PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
240:    sql_beiguatlikums = sql_beiguatlikums & " AND PLdatikods = 3 "
250:    sql_beiguatlikums = sql_beiguatlikums & " AND PLdatidatums < #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "

260:    Dim sql_beiguatlikumsperiodshidden As String = ("SELECT PLsaraksts.PLsarakstsID AS ID FROM PLsaraksts, PLdati ")
270:    sql_beiguatlikumsperiodshidden = sql_beiguatlikumsperiodshidden & " WHERE PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
280:    sql_beiguatlikumsperiodshidden = sql_beiguatlikumsperiodshidden & " AND PLdatikods = 3 "
290:    sql_beiguatlikumsperiodshidden = sql_beiguatlikumsperiodshidden & " AND PLdatidatums >= #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "
300:    sql_beiguatlikumsperiodshidden = sql_beiguatlikumsperiodshidden & " AND PLdatidatums <= #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "

        ' The four UNION ALL branches must return ID, the four descriptive columns and PLsum1,
        ' PLsum2 and PLsum4–PLsum9 in exactly this order, since UNION ALL matches columns by
        ' position. Branch 1 covers rows before the start: PLsum1 sums PLsumplus for codes 0–4 and
        ' PLsum2 sums PLsumminus for code 10. Branch 2 covers rows inside the period: PLsum4 sums
        ' PLsumplus for codes 1, 2 and 4 and PLsum5 sums code 10 minus amounts.
        Dim SQL_pirmspapildus As String

        'Atlase un sākotnejais atlikums un apgrozījums per sak

1000:   SQL_pirmspapildus = "SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1001:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods >=0 AND PLdatikods <=4,PLsumplus,0)) AS PLsum1, "
1002:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods = 10,PLsumminus,0)) AS PLsum2, "
1005:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum4, 0 AS PLsum5, 0 AS PLsum6, 0 AS PLsum7, "
1006:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum8, 0 AS PLsum9 "
1030:   SQL_pirmspapildus = SQL_pirmspapildus & " FROM PLgrupa, PLsaraksts, PLdati "
1040:   SQL_pirmspapildus = SQL_pirmspapildus & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1050:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1060:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLdatidatums < #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# " ' Ne beiguatlikums;
1065:   SQL_pirmspapildus = SQL_pirmspapildus & sql_atlase_tekosajaa
1070:   SQL_pirmspapildus = SQL_pirmspapildus & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"


        'Apgrozijums pa pārskata periodu

1210:   SQL_pirmspapildus = SQL_pirmspapildus & " UNION ALL "

1220:   SQL_pirmspapildus = SQL_pirmspapildus & " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1221:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum1, 0 AS PLsum2, "
1230:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods=1 OR PLdatikods=2 OR PLdatikods=4,PLsumplus,0)) AS PLsum4, "
1240:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods = 10,PLsumminus,0)) AS PLsum5, "
1241:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum6, "
1242:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum7, "
1250:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum8, 0 AS PLsum9 "
1260:   SQL_pirmspapildus = SQL_pirmspapildus & " FROM PLgrupa, PLsaraksts, PLdati "
1270:   SQL_pirmspapildus = SQL_pirmspapildus & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1280:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1291:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLdatidatums >= #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "
1292:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLdatidatums <= #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1293:   SQL_pirmspapildus = SQL_pirmspapildus & sql_atlase_tekosajaa
1300:   SQL_pirmspapildus = SQL_pirmspapildus & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"


1310:   SQL_pirmspapildus = SQL_pirmspapildus & " UNION ALL "

        'Iznemtā atlikusīsoā vērtība un nolietojums 

1320:   SQL_pirmspapildus = SQL_pirmspapildus & " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1321:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum1, 0 AS PLsum2, "
1322:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum4, "
1323:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum5, "
1324:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods =1 OR PLdatikods = 2 OR PLdatikods = 4,PLsumplus,0)) AS PLsum6, "
1325:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods = 10,PLsumminus,0)) AS PLsum7, "
1326:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum8, 0 AS PLsum9 "
1327:   SQL_pirmspapildus = SQL_pirmspapildus & " FROM PLgrupa, PLsaraksts, PLdati "
1328:   SQL_pirmspapildus = SQL_pirmspapildus & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1329:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1331:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLdatidatums <= #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1332:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID IN (" & sql_beiguatlikumsperiodshidden & ")"
1333:   SQL_pirmspapildus = SQL_pirmspapildus & sql_atlase_tekosajaa
1334:   SQL_pirmspapildus = SQL_pirmspapildus & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"
1335:   SQL_pirmspapildus = SQL_pirmspapildus & " UNION ALL "

        'Beigu atlikums ir sākuma atlikums plus ienākumi un mīnus uzskaites vērtības un nolietojuma samazinājums

1350:   SQL_pirmspapildus = SQL_pirmspapildus & " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1351:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum1, 0 AS PLsum2, "
1352:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 as PLsum4, 0 as PLsum5, "
1353:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum6, "
1354:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum7, "
1360:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods >=0 AND PLdatikods <=4,PLsumplus,0)) AS PLsum8, "
1361:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods = 10,PLsumminus,0)) AS PLsum9 "
1362:   SQL_pirmspapildus = SQL_pirmspapildus & " FROM PLgrupa, PLsaraksts, PLdati "
1363:   SQL_pirmspapildus = SQL_pirmspapildus & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1364:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1365:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLdatidatums <= #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1366:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID NOT IN (" & sql_beiguatlikumsperiodshidden & ")"
1367:   SQL_pirmspapildus = SQL_pirmspapildus & sql_atlase_tekosajaa
1368:   SQL_pirmspapildus = SQL_pirmspapildus & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"

        'turpinājums seko

        Dim SQL As String

1500:   SQL = "SELECT PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, SUM(PLsum1) AS 'Sāk_per_uzsk_vērtība', "
        SQL = SQL & "SUM(PLsum2) AS 'Sāk_per_noliet_vērtība', "
        ' Sāk_per_atlik is the summed difference PLsum1 − PLsum2; only branch 1 rows are non-zero
        ' in either column.
        SQL = SQL & "SUM(PLsum1-PLsum2) AS 'Sāk_per_atlik_vērtība', "
        SQL = SQL & "SUM(PLsum4) AS 'Saņemts PL sāk_vērtībā', "
        SQL = SQL & "SUM(PLsum5) AS 'Nolietojums', "
        ' PLsum6 and PLsum7 come only from branch 3. That branch takes items with a code 3 row
        ' inside the period and sums all their rows up to the end date, including rows from before
        ' the start.
        SQL = SQL & "SUM(PLsum6) AS 'Izslēgtā PL uzskaites vērt', "
        SQL = SQL & "SUM(PLsum7) AS 'Izslēgtā PL noliet_vērtībā', "
        ' PLsum8 and PLsum9 come only from branch 4, which takes items with no code 3 row inside
        ' the period. Items handled by branch 3 therefore show zero in the three end-of-period
        ' columns.
        SQL = SQL & "SUM(PLsum8) AS 'Per_beigās sākotnējā vērtībā', "
        SQL = SQL & "SUM(PLsum9) AS 'Per_beigās nolietojums', "
        ' Worked case for an item with no code 3 row. Before the start it has plus 1000 (code 1)
        ' and minus 200 (code 10); in the period, plus 300 (code 2) and minus 50 (code 10). The
        ' columns come out as PLsum1 1000, PLsum2 200, start residual 800; PLsum4 300, PLsum5 50;
        ' PLsum8 1300, PLsum9 250, end residual 1050 = 800 + 300 − 50.
        SQL = SQL & "SUM(PLsum8-PLsum9) AS 'Per_beigās atlik_vērtībā' "

        ' The outer query drops every item in sql_beiguatlikums, whose code 3 row predates the
        ' start. It groups by the four descriptive columns rather than ID, so two IDs with
        ' identical PLinvnr, PLkartnr, PLnosaukums and PLgrupakods are summed into one row. The
        ' result is sorted by group code, then inventory number.
        SQL = SQL & "FROM (" & SQL_pirmspapildus & ") WHERE ID NOT IN (" & sql_beiguatlikums & ") GROUP BY PLinvnr, PLkartnr, PLnosaukums, PLgrupakods ORDER BY PLgrupakods, PLinvnr"

1600:   Dažādi.EksportsuzxlsX(SQL, Name)

2000:   Exit Sub
ErrorHandler:

10030:  ErrorSystem.Kluda(Name, "Button1_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Exports one row per item, with PLsumplus summed over codes 1–4 on rows dated up to the end
    ''' of DateTimePicker2. DateTimePicker1 is not used. With Check1 ticked, an item with a code 3
    ''' row at any date is dropped, unlike Button1's date-bounded subqueries.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
100:    On Error GoTo ErrorHandler

        ' The filter from Atlasebezdatuma can only follow an existing condition, and it names
        ' PLgrupa and PLsaraksts, so both must stay in FROM.
        Dim SQL As String
1300:   SQL = "SELECT PLsaraksts.PLsarakstsID, PLgrupakods, PLinvnr, PLkartnr, PLnosaukums, PLsakdatums, SUM(PLsumplus) AS PLsumma "
1310:   SQL = SQL & " FROM PLgrupa, PLsaraksts, PLdati "
1320:   SQL = SQL & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1330:   SQL = SQL & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1331:   If Check1.Checked = True Then
1332:       SQL = SQL & " AND PLsaraksts.PLsarakstsID NOT IN (SELECT PLsarakstsID FROM PLdati WHERE PLdatikods = 3) "
1335:
        End If
1340:   SQL = SQL & " AND PLdatikods >= 1 AND PLdatikods <= 4 "
1350:   SQL = SQL & Atlasebezdatuma()
        ' The closing 11:59:59 PM bound lets rows dated on the selected last day count.
        SQL = SQL & " AND PLdatidatums <= #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1360:   SQL = SQL & " GROUP BY PLsaraksts.PLsarakstsID, PLgrupakods, PLinvnr, PLkartnr, PLnosaukums, PLsakdatums "
1370:   SQL = SQL & " ORDER BY PLinvnr"

1500:   Dažādi.EksportsuzxlsX(SQL, Name)

2000:   Exit Sub
ErrorHandler:

10030:  ErrorSystem.Kluda(Name, "Button3_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Builds the same four-branch statement as Button1, but every PLsumminus condition tests code
    ''' 11 instead of code 10. The plus sums, both ID subqueries and the outer grouping are
    ''' identical, so a structural change to one handler has to be mirrored in the other.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
100:    On Error GoTo ErrorHandler
200:
210:
220:
230:
231:    Dim sql_atlase_tekosajaa As String = Atlasebezdatuma()
232:    Dim sql_beiguatlikums As String = ("SELECT PLsaraksts.PLsarakstsID AS ID FROM PLsaraksts, PLdati ")
233:    sql_beiguatlikums = sql_beiguatlikums & " WHERE PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
240:    sql_beiguatlikums = sql_beiguatlikums & " AND PLdatikods = 3 "
250:    sql_beiguatlikums = sql_beiguatlikums & " AND PLdatidatums < #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "

260:    Dim sql_beiguatlikumsperiodshidden As String = ("SELECT PLsaraksts.PLsarakstsID AS ID FROM PLsaraksts, PLdati ")
270:    sql_beiguatlikumsperiodshidden = sql_beiguatlikumsperiodshidden & " WHERE PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
280:    sql_beiguatlikumsperiodshidden = sql_beiguatlikumsperiodshidden & " AND PLdatikods = 3 "
290:    sql_beiguatlikumsperiodshidden = sql_beiguatlikumsperiodshidden & " AND PLdatidatums >= #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "
300:    sql_beiguatlikumsperiodshidden = sql_beiguatlikumsperiodshidden & " AND PLdatidatums <= #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "

        ' As in Button1, each branch must keep the same column list and order. Only the minus-side
        ' code differs here.
        Dim SQL_pirmspapildus As String


        'Atlase un sākotnejais atlikums un apgrozījums per sak

1000:   SQL_pirmspapildus = "SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1001:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods >=0 AND PLdatikods <=4,PLsumplus,0)) AS PLsum1, "
1002:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods = 11,PLsumminus,0)) AS PLsum2, "
1005:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum4, 0 AS PLsum5, 0 AS PLsum6, 0 AS PLsum7, "
1006:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum8, 0 AS PLsum9 "
1030:   SQL_pirmspapildus = SQL_pirmspapildus & " FROM PLgrupa, PLsaraksts, PLdati "
1040:   SQL_pirmspapildus = SQL_pirmspapildus & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1050:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1060:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLdatidatums < #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# " ' Ne beiguatlikums;
1065:   SQL_pirmspapildus = SQL_pirmspapildus & sql_atlase_tekosajaa
1070:   SQL_pirmspapildus = SQL_pirmspapildus & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"


        'Apgrozijums pa pārskata periodu

1210:   SQL_pirmspapildus = SQL_pirmspapildus & " UNION ALL "

1220:   SQL_pirmspapildus = SQL_pirmspapildus & " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1221:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum1, 0 AS PLsum2, "
1230:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods=1 OR PLdatikods=2 OR PLdatikods=4,PLsumplus,0)) AS PLsum4, "
1240:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods = 11,PLsumminus,0)) AS PLsum5, "
1241:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum6, "
1242:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum7, "
1250:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum8, 0 AS PLsum9 "
1260:   SQL_pirmspapildus = SQL_pirmspapildus & " FROM PLgrupa, PLsaraksts, PLdati "
1270:   SQL_pirmspapildus = SQL_pirmspapildus & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1280:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1291:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLdatidatums >= #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "
1292:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLdatidatums <= #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1293:   SQL_pirmspapildus = SQL_pirmspapildus & sql_atlase_tekosajaa
1300:   SQL_pirmspapildus = SQL_pirmspapildus & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"


1310:   SQL_pirmspapildus = SQL_pirmspapildus & " UNION ALL "

        'Iznemtā atlikusīsoā vērtība un nolietojums 

1320:   SQL_pirmspapildus = SQL_pirmspapildus & " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1321:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum1, 0 AS PLsum2, "
1322:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum4, "
1323:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum5, "
1324:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods =1 OR PLdatikods = 2 OR PLdatikods = 4,PLsumplus,0)) AS PLsum6, "
1325:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods = 11,PLsumminus,0)) AS PLsum7, "
1326:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum8, 0 AS PLsum9 "
1327:   SQL_pirmspapildus = SQL_pirmspapildus & " FROM PLgrupa, PLsaraksts, PLdati "
1328:   SQL_pirmspapildus = SQL_pirmspapildus & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1329:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1331:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLdatidatums <= #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1332:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID IN (" & sql_beiguatlikumsperiodshidden & ")"
1333:   SQL_pirmspapildus = SQL_pirmspapildus & sql_atlase_tekosajaa
1334:   SQL_pirmspapildus = SQL_pirmspapildus & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"
1335:   SQL_pirmspapildus = SQL_pirmspapildus & " UNION ALL "

        'Beigu atlikums ir sākuma atlikums plus ienākumi un mīnus uzskaites vērtības un nolietojuma samazinājums

1350:   SQL_pirmspapildus = SQL_pirmspapildus & " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1351:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum1, 0 AS PLsum2, "
1352:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 as PLsum4, 0 as PLsum5, "
1353:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum6, "
1354:   SQL_pirmspapildus = SQL_pirmspapildus & " 0 AS PLsum7, "
1360:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods >=0 AND PLdatikods <=4,PLsumplus,0)) AS PLsum8, "
1361:   SQL_pirmspapildus = SQL_pirmspapildus & " SUM(IIF(PLdatikods = 11,PLsumminus,0)) AS PLsum9 "
1362:   SQL_pirmspapildus = SQL_pirmspapildus & " FROM PLgrupa, PLsaraksts, PLdati "
1363:   SQL_pirmspapildus = SQL_pirmspapildus & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1364:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1365:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLdatidatums <= #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
1366:   SQL_pirmspapildus = SQL_pirmspapildus & " AND PLsaraksts.PLsarakstsID NOT IN (" & sql_beiguatlikumsperiodshidden & ")"
1367:   SQL_pirmspapildus = SQL_pirmspapildus & sql_atlase_tekosajaa
1368:   SQL_pirmspapildus = SQL_pirmspapildus & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"

        ' turpinājums seko

        Dim SQL As String

1500:   SQL = "SELECT PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, SUM(PLsum1) AS 'Sāk_per_uzsk_vērtība', "
        SQL = SQL & "SUM(PLsum2) AS 'Sāk_per_noliet_vērtība', "
        SQL = SQL & "SUM(PLsum1-PLsum2) AS 'Sāk_per_atlik_vērtība', "
        SQL = SQL & "SUM(PLsum4) AS 'Saņemts PL sāk_vērtībā', "
        SQL = SQL & "SUM(PLsum5) AS 'Nolietojums', "
        SQL = SQL & "SUM(PLsum6) AS 'Izslēgtā PL uzskaites vērt', "
        SQL = SQL & "SUM(PLsum7) AS  'Izslēgtā PL noliet_vērtībā', "
        SQL = SQL & "SUM(PLsum8) AS 'Per_beigās sākotnējā vērtībā', "
        SQL = SQL & "SUM(PLsum9) AS 'Per_beigās nolietojums', "
        ' The end residual is PLsum8 − PLsum9 summed, where PLsum9 now comes from code 11 rows.
        SQL = SQL & "SUM(PLsum8-PLsum9) AS 'Per_beigās atlik_vērtībā'  "

        ' As in Button1, the outer query drops items whose code 3 row predates the start and
        ' merges IDs that share all four descriptive columns.
        SQL = SQL & "FROM (" & SQL_pirmspapildus & ") WHERE ID NOT IN (" & sql_beiguatlikums & ") GROUP BY PLinvnr, PLkartnr, PLnosaukums, PLgrupakods ORDER BY PLgrupakods, PLinvnr"

1600:   Dažādi.EksportsuzxlsX(SQL, Name)

2000:   Exit Sub
ErrorHandler:

10030:  ErrorSystem.Kluda(Name, "Button2_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Runs the same query as Button3 but feeds it to a FastReport template instead of exporting
    ''' it. Any exception, from loading the template through the final call, is caught and logged.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            ' The same name is used to load the template text and to pass it to FReport_Design, so
            ' both refer to one template.
            Dim fr_atskaite As String = "fr_pl01"
            Dim rptStr As String = ReportSystem.GetFileString(fr_atskaite)
            Dim rpt As New FastReport.Report
            rpt.LoadFromString(rptStr)
            Dim SQL As String
            SQL = "SELECT PLsaraksts.PLsarakstsID, PLgrupakods, PLinvnr, PLkartnr, PLnosaukums, PLsakdatums, SUM(PLsumplus) AS PLsumma "
            SQL &= " FROM PLgrupa, PLsaraksts, PLdati "
            SQL &= " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
            SQL &= " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
            ' Same Check1 rule as Button3: a code 3 row at any date excludes the item.
            If Check1.Checked Then SQL &= " AND PLsaraksts.PLsarakstsID NOT IN (SELECT PLsarakstsID FROM PLdati WHERE PLdatikods = 3) "
            SQL &= " AND PLdatikods >= 1 AND PLdatikods <= 4 "
            SQL &= Atlasebezdatuma()
            SQL &= " AND PLdatidatums <= #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "
            SQL &= " GROUP BY PLsaraksts.PLsarakstsID, PLgrupakods, PLinvnr, PLkartnr, PLnosaukums, PLsakdatums "
            SQL &= " ORDER BY PLinvnr"
            Dim SDK As New DataSet
            SDK.Tables.Add(DAL.GetDataTable($"{Name}/Button4_Click)", SQL))
            SDK.Tables(0).TableName = "Tabula01"
            rpt.RegisterData(SDK)
            rpt.GetDataSource("Tabula01").Enabled = True
            ' The header parameters read company settings through GetAtslega. The address joins
            ' three keys with ", ".
            rpt.SetParameterValue("Name", GetAtslega("Company"))
            rpt.SetParameterValue("Adrese", "Adrese:" & GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID"))
            rpt.SetParameterValue("Regnr", "Reģistrācijas numurs: " & GetAtslega("NMR"))
            ' The date shown is the day after DateTimePicker2, matching the query's inclusion of
            ' the whole end day. For example, a picker on 31.12 prints 01.01 of the next year. The
            ' combo texts appear as shown, including placeholder texts when nothing is chosen.
            rpt.SetParameterValue("Atlase", "Atlases nosacījumi: stāvoklis uz " & (DateTimePicker2.Value.AddDays(1)).ToString("dd.MM.yyyy") & "; PL grupa: " & Combo1.Text & "; atrašanās vieta: " & Combo2.Text & "; atbildīgais darbinieks: " & Combo3.Text & "; pamatlīdzeklis: " & Combo4.Text)
            'Inventarizācijas komisija
            Dim vērtības() As String = GetMultiKeyValues({"frmplatskaites-invkom-1", "frmplatskaites-invkom-2", "frmplatskaites-invkom-3"})
            Dim prof As String = ""
            Dim amats As String = ""
            Dim DarbinieksInfo As PersonalInfo
            ' vērtības holds one value per key, in the order the three keys are listed. Each value
            ' is converted with Val to the ID that DabutPersonalInfo and
            ' GetDarbinieksAmatsProfesija look up.
            DarbinieksInfo = DB.DabutPersonalInfo(Zalktis_C.Citi.Dažādi.Val(vērtības(0)))
            ' The position is looked up as of Now, not as of the report date.
            amats = DB.GetDarbinieksAmatsProfesija(Zalktis_C.Citi.Dažādi.Val(vērtības(0)), Now)
            prof = DarbinieksInfo.Vards & " " & DarbinieksInfo.Name
            ' Each InvKom parameter is the position followed by Vards and Name, separated by
            ' spaces.
            rpt.SetParameterValue("InvKom1", amats & " " & prof)
            ' The second key gives InvKom2 by the same three steps.
            DarbinieksInfo = DB.DabutPersonalInfo(Zalktis_C.Citi.Dažādi.Val(vērtības(1)))
            amats = DB.GetDarbinieksAmatsProfesija(Zalktis_C.Citi.Dažādi.Val(vērtības(1)), Now)
            prof = DarbinieksInfo.Vards & " " & DarbinieksInfo.Name
            rpt.SetParameterValue("InvKom2", amats & " " & prof)
            ' The third key gives InvKom3 by the same three steps.
            DarbinieksInfo = DB.DabutPersonalInfo(Zalktis_C.Citi.Dažādi.Val(vērtības(2)))
            amats = DB.GetDarbinieksAmatsProfesija(Zalktis_C.Citi.Dažādi.Val(vērtības(2)), Now)
            prof = DarbinieksInfo.Vards & " " & DarbinieksInfo.Name
            rpt.SetParameterValue("InvKom3", amats & " " & prof)
            ' Receives the prepared report, with its data and all parameters set, together with
            ' the template name.
            ReportSystem.FReport_Design(fr_atskaite, rpt)
        Catch ex As Exception
            ' The exception goes only to Logs on the FileDbPaz channel, under this handler's name;
            ' this handler shows no message itself.
            Logs.WriterExceptionLogRecord(ex, NameOf(Button4_Click), Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmplUzstadijumi through ParaditF and passes nothing from this form's controls.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dažādi.ParaditF(frmplUzstadijumi)
    End Sub

End Class
