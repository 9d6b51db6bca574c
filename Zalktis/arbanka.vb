' Produces a bank account statement for the account and date range picked on frmbankaAR.
' DataInitialize fills the header labels and balances, declares six unbound fields, builds one
' ordered UNION ALL query and opens a reader on the shared command. FetchData then copies one
' reader row into those fields on each call, and closes the reader and disposes the command once
' rows run out. ReportStart sets portrait page layout through arDruka. Every handler logs failures
' through ErrorSystem.Kluda instead of raising them.
Imports Zalktis
Imports GrapeCity.ActiveReports
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Extensibility
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arbanka
    ''' <summary>
    ''' Shared by DataInitialize, which runs the query, and FetchData, which disposes it after the
    ''' last row; it has no text until DataInitialize assigns one.
    ''' </summary>
    Private cmd As New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Stays Nothing if DataInitialize fails before ExecuteReader; FetchData's first Read then
    ''' errors and its handler ends the report, with the null check keeping that path from failing
    ''' again.
    ''' </summary>
    Private dread As OleDb.OleDbDataReader
    ''' <summary>
    ''' The account number is Val of the combo text, so only leading digits count: "2620 Bank" gives
    ''' "2620". Label20 and Label24 show DTS minus KTS and DTB minus KTB from Saldoapr, while
    ''' Label22 and Label25 show single sums. The query has three branches: the account on the debit
    ''' side only, on the credit side only, and on both sides, which fills both columns. Only
    ''' Kontets = 1 rows count, dated after 2 PM of the start day and before 4 PM of the end day;
    ''' the escaped slashes keep the Access #MM/dd/yyyy# literal culture-independent.
    ''' </summary>
    Private Sub arbanka_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Label99
20:
110:    Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait

130:    Label9.Text = DatuIegūšana.GetAtslega("Company")
140:    Label10.Text = DatuIegūšana.GetAtslega("NMR")
150:    Label3.Text = Dažādi.ZalktisVersija()
160:    Label11.Text = frmbankaAR.Combo1.Text
170:    Label19.Text = frmbankaAR.Combo1.Tag

180:    Label12.Text = "Bankas konta izraksts laikā no " & frmbankaAR.DateTimePicker1.Value.ToString("dd/MM/yyyy") & " līdz " & frmbankaAR.DateTimePicker2.Value.ToString("dd/MM/yyyy")

190:    Label20.Text = (DatuIegūšana.Saldoapr("DTS", Trim(Val(frmbankaAR.Combo1.Text)), frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, frmbankaAR.Combo1.Tag, -1) - DatuIegūšana.Saldoapr("KTS", Trim(Val(frmbankaAR.Combo1.Text)), frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, frmbankaAR.Combo1.Tag, -1)).ToString("0.00")
200:    Label22.Text = DatuIegūšana.Saldoapr("DTA", Trim(Val(frmbankaAR.Combo1.Text)), frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, frmbankaAR.Combo1.Tag, -1).ToString("0.00")
210:    Label25.Text = DatuIegūšana.Saldoapr("KTA", Trim(Val(frmbankaAR.Combo1.Text)), frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, frmbankaAR.Combo1.Tag, -1).ToString("0.00")

220:    Label24.Text = (DatuIegūšana.Saldoapr("DTB", Trim(Val(frmbankaAR.Combo1.Text)), frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, frmbankaAR.Combo1.Tag, -1) - DatuIegūšana.Saldoapr("KTB", Trim(Val(frmbankaAR.Combo1.Text)), frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, frmbankaAR.Combo1.Tag, -1)).ToString("0.00")


230:    Fields.Add("1")
240:    Fields.Add("2")
250:    Fields.Add("3")
260:    Fields.Add("4")
270:    Fields.Add("5")
280:    Fields.Add("6")


300:    Dim cmdText As String = "SELECT Hrono.HronoID, Datums, Docnr AS Numurs, "
310:    cmdText = cmdText & " Name + ' ' + Vards AS Klients, Pamatojums, SUM(Hronokont.Summa) AS Debets, SUM(0) AS Kredits "
320:    cmdText = cmdText & " FROM Hrono, Hronokont, Personal "
330:    cmdText = cmdText & " WHERE DKonts = '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
340:    cmdText = cmdText & "' AND KKonts <> '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
350:    cmdText = cmdText & "' AND Hrono.HronoID = Hronokont.HronoID"
360:    cmdText = cmdText & " AND Hrono.Kontets = 1"
370:    cmdText = cmdText & " AND Hrono.PersonalID = Personal.PersonalID"
380:    cmdText = cmdText & " AND Hrono.Datums > #"
390:    cmdText = cmdText & frmbankaAR.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") + " 02:00:00 PM#"
400:    cmdText = cmdText & " AND Hrono.Datums < #"
410:    cmdText = cmdText & frmbankaAR.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") + " 04:00:00 PM#"
420:    cmdText = cmdText & " GROUP BY Hrono.HronoID, Datums, Docnr, Name, Vards, Pamatojums "
430:    cmdText = cmdText & "UNION ALL SELECT Hrono.HronoID, Datums, Docnr AS Numurs, "
440:    cmdText = cmdText & " Name + ' ' + Vards AS Klients, Pamatojums, SUM(0) AS Debets, SUM(Hronokont.Summa) AS Kredits "
450:    cmdText = cmdText & " FROM Hrono, Hronokont, Personal "
460:    cmdText = cmdText & " WHERE DKonts <> '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
470:    cmdText = cmdText & "' AND KKonts = '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
480:    cmdText = cmdText & "' AND Hrono.HronoID = Hronokont.HronoID"
490:    cmdText = cmdText & " AND Hrono.Kontets = 1"
500:    cmdText = cmdText & " AND Hrono.PersonalID = Personal.PersonalID"
510:    cmdText = cmdText & " AND Hrono.Datums > #"
520:    cmdText = cmdText & frmbankaAR.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") + " 02:00:00 PM#"
530:    cmdText = cmdText & " AND Hrono.Datums < #"
540:    cmdText = cmdText & frmbankaAR.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") + " 04:00:00 PM#"
550:    cmdText = cmdText & " GROUP BY Hrono.HronoID, Datums, Docnr, Name, Vards, Pamatojums "
560:    cmdText = cmdText & "UNION ALL SELECT Hrono.HronoID, Datums, Docnr AS Numurs, "
570:    cmdText = cmdText & " Name + ' ' + Vards AS Klients, Pamatojums, SUM(Hronokont.Summa) AS Debets, SUM(Hronokont.Summa) AS Kredits "
580:    cmdText = cmdText & " FROM Hrono, Hronokont, Personal "
590:    cmdText = cmdText & " WHERE DKonts = '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
600:    cmdText = cmdText & "' AND KKonts = '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
610:    cmdText = cmdText & "' AND Hrono.HronoID = Hronokont.HronoID"
620:    cmdText = cmdText & " AND Hrono.Kontets = 1"
630:    cmdText = cmdText & " AND Hrono.PersonalID = Personal.PersonalID"
640:    cmdText = cmdText & " AND Hrono.Datums > #"
650:    cmdText = cmdText & frmbankaAR.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") + " 02:00:00 PM#"
660:    cmdText = cmdText & " AND Hrono.Datums < #"
670:    cmdText = cmdText & frmbankaAR.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") + " 04:00:00 PM#"
680:    cmdText = cmdText & " GROUP BY Hrono.HronoID, Datums, Docnr, Name, Vards, Pamatojums "

690:    cmdText = "SELECT * FROM (" & cmdText & ") ORDER BY Datums, Numurs"
700:    cmd.CommandText = cmdText

710:    dread = cmd.ExecuteReader()
9000:   Exit Sub
' Logs the failing line number through Erl and clears the error, so the report still runs, but
' with no reader open.
Label99:
9030:   ErrorSystem.Kluda("arbanka", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Called once per detail row. EOF is reset to False first so the report asks for another row.
    ''' When Read finds no more rows, it sets EOF and releases the reader and command. Fields "1" to
    ''' "6" take date, number, client, reason, debit and credit, and the conversions fail on a
    ''' DBNull value.
    ''' </summary>
    Private Sub arbanka_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Label99
30:     eArgs.EOF = False
50:     If dread.Read() = False Then
60:         eArgs.EOF = True
70:         dread.Close()
80:         cmd.Dispose()
90:         Exit Sub
        End If
100:    Me.Fields("1").Value = CDate(dread("Datums"))
110:    Me.Fields("2").Value = CStr(dread("Numurs"))
120:    Me.Fields("3").Value = CStr(dread("Klients"))
130:    Me.Fields("4").Value = CStr(dread("Pamatojums"))
140:    Me.Fields("5").Value = CDec(dread("Debets"))
150:    Me.Fields("6").Value = CDec(dread("Kredits"))
160:
9000:   Exit Sub
' A failed row is logged and then ends the report instead of being skipped, because EOF is forced
' to True.
Label99:
9030:   ErrorSystem.Kluda("arbanka", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
9070:   If dread IsNot Nothing Then dread.Close()
    End Sub

    ''' <summary>
    ''' Page setup is left entirely to arDruka.arSetPortrets, which is given this report.
    ''' </summary>
    Private Sub arbanka_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Label99

100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
' A setup failure is only logged, so the report goes on with its default page settings.
Label99:
9030:   ErrorSystem.Kluda("arbanka", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
