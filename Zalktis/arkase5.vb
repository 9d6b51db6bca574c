' Builds a cash report for one account over the date range and account chosen on frmkasear.
' DataInitialize fills the header and summary labels, then queries the posted entries that touch
' that account and packs them into parallel arrays, with one slot for each HronoID. FetchData then
' copies one slot per call into the seven report fields until it passes skaits. The arrays and
' skaits are the state the two handlers share, so DataInitialize must finish before FetchData can
' return real rows.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Data.OleDb
Imports GrapeCity.ActiveReports.Extensibility.Rendering
Imports GrapeCity.ActiveReports.Export.Pdf.Section
Partial Public Class arkase5

    ''' <summary>
    ''' Uses the application-wide connection; its text and parameters are set in DataInitialize, and
    ''' it is disposed after the reader is read through or when an error is handled.
    ''' </summary>
    Dim cmd As New OleDbCommand("", Globals.DBcnn)
    Dim dread As OleDbDataReader
    ''' <summary>
    ''' Index of the last filled slot in the arrays below; it stays -1 when the query returns no
    ''' rows, which makes the first FetchData call end the data.
    ''' </summary>
    Dim skaits As Integer
    ''' <summary>
    ''' First of seven parallel arrays, where each index describes one journal entry; they start
    ''' with upper bound 500 and are always resized together.
    ''' </summary>
    Dim datums(500) As Date
    Dim Numurs(500) As String
    Dim klients(500) As String
    Dim saturs(500) As String
    ''' <summary>
    ''' Holds one "account-amount" text for each posting of the entry, joined by new lines; for
    ''' example, two postings give "100-10.00" and then "200-5.00".
    ''' </summary>
    Dim KKonts(500) As String
    ''' <summary>
    ''' Sum of the Debets column over the entry's rows, which is money entering the selected
    ''' account.
    ''' </summary>
    Dim Saņemts(500) As Decimal
    ''' <summary>
    ''' Sum of the Kredits column over the entry's rows, which is money leaving the selected
    ''' account.
    ''' </summary>
    Dim Izdots(500) As Decimal

    ''' <summary>
    ''' Writes each header or total value to two labels, then builds the row data; any failure jumps
    ''' to err_ and leaves skaits at whatever it had reached.
    ''' </summary>
    Private Sub arkase5_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

10:     On Error GoTo err_
19:
20:
21:     On Error GoTo err_

30:     Me.PageSettings.Orientation = 1

50:     Label15.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
51:     Label36.Text = Label15.Text
60:     Label16.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
61:     Label37.Text = Label16.Text
70:     Label17.Text = frmkasear.Combo1.Text
71:     Label38.Text = Label17.Text
80:     Label6.Text = "Kases pārskats laikā no " & frmkasear.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " līdz " & frmkasear.DateTimePicker2.Value.ToString("dd.MM.yyyy")
81:     Label30.Text = Label6.Text

85:     Label11.Text = frmkasear.Combo1.Tag
86:     Label41.Text = Label11.Text

90:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
91:     Label49.Text = Label3.Text

100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")

        'sākuma atlikums
200:    Label12.Text = (Zalktis_DB.DatuIegūšana.Saldoapr("DTS", frmkasear.Kontssarakstspiecombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, frmkasear.Combo1.Tag, -1) - Zalktis_DB.DatuIegūšana.Saldoapr("KTS", frmkasear.Kontssarakstspiecombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, frmkasear.Combo1.Tag, -1)).ToString("0.00")
201:    Label35.Text = Label12.Text

270:    Label24.Text = Zalktis_DB.DatuIegūšana.Saldoapr("DTA", frmkasear.Kontssarakstspiecombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, frmkasear.Combo1.Tag, -1).ToString("0.00")
271:    Label53.Text = Label24.Text

280:    Label23.Text = Zalktis_DB.DatuIegūšana.Saldoapr("KTA", frmkasear.Kontssarakstspiecombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, frmkasear.Combo1.Tag, -1).ToString("0.00")
281:    Label52.Text = Label23.Text

290:    Label27.Text = (Zalktis_DB.DatuIegūšana.Saldoapr("DTB", frmkasear.Kontssarakstspiecombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, frmkasear.Combo1.Tag, -1) - Zalktis_DB.DatuIegūšana.Saldoapr("KTB", frmkasear.Kontssarakstspiecombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, frmkasear.Combo1.Tag, -1)).ToString("0.00")
291:    Label56.Text = Label27.Text

        ' The query unions three selects over posted entries (Kontets = 1) joined to Personal. The
        ' first counts the account debited against another account as Debets. The second counts it
        ' credited against another as Kredits. The third, where the account is both debit and
        ' credit, puts the same sum in both columns, so it nets to zero. The date bounds are
        ' written as #MM/dd/yyyy# literals; the escaped slash keeps "/" in any culture, and only
        ' rows after 2 PM on the start day and before 4 PM on the end day match.
        Dim str As String

300:    str = "SELECT Hrono.HronoID, Datums AS Datums, Docnr AS Numurs, "
310:    str = str & " Name + ' ' + Vards AS Klients, Pamatojums, Hronokont.Summa AS Debets, 0 AS Kredits, Hronokont.SummaLVL AS DebetsLVL, 0 AS KreditsLVL, KKonts AS Konts "
320:    str = str & " FROM Hrono, Hronokont, Personal "
330:    str = str & " WHERE DKonts = ?"
340:    str = str & " AND KKonts <> ?"
350:    str = str & " AND Hrono.HronoID = Hronokont.HronoID"
360:    str = str & " AND Hrono.Kontets = 1"
370:    str = str & " AND Hrono.PersonalID = Personal.PersonalID"
380:    str = str & " AND Hrono.Datums > #"
390:    str = str & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
400:    str = str & " AND Hrono.Datums < #"
410:    str = str & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"

430:    str = str & "UNION ALL SELECT Hrono.HronoID, Datums AS Datums, Docnr AS Numurs, "
440:    str = str & " Name + ' ' + Vards AS Klients, Pamatojums, 0 AS Debets, Hronokont.Summa AS Kredits, 0 AS DebetsLVL, Hronokont.SummaLVL AS KreditsLVL, DKonts AS Konts "
450:    str = str & " FROM Hrono, Hronokont, Personal "
460:    str = str & " WHERE DKonts <> ?"
470:    str = str & " AND KKonts = ?"
480:    str = str & " AND Hrono.HronoID = Hronokont.HronoID"
490:    str = str & " AND Hrono.Kontets = 1"
500:    str = str & " AND Hrono.PersonalID = Personal.PersonalID"
510:    str = str & " AND Hrono.Datums > #"
520:    str = str & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
530:    str = str & " AND Hrono.Datums < #"
540:    str = str & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"

560:    str = str & "UNION ALL SELECT Hrono.HronoID, Datums AS Datums, Docnr AS Numurs, "
570:    str = str & " Name + ' ' + Vards AS Klients, Pamatojums, Hronokont.Summa AS Debets, Hronokont.Summa AS Kredits, Hronokont.SummaLVL AS DebetsLVL, Hronokont.SummaLVL AS KreditsLVL, DKonts AS Konts "
580:    str = str & " FROM Hrono, Hronokont, Personal "
590:    str = str & " WHERE DKonts = ?"
600:    str = str & " AND KKonts = ?"
610:    str = str & " AND Hrono.HronoID = Hronokont.HronoID"
620:    str = str & " AND Hrono.Kontets = 1"
630:    str = str & " AND Hrono.PersonalID = Personal.PersonalID"
640:    str = str & " AND Hrono.Datums > #"
650:    str = str & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
660:    str = str & " AND Hrono.Datums < #"
670:    str = str & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"

690:    str = "SELECT * FROM (" & str & ") ORDER BY Datums, HronoID"
880:    cmd.CommandText = str
        ' Placeholders are positional and each of the three selects has two, so exactly six
        ' parameters are needed; all carry the same account, so their order does not matter.
        cmd.Parameters.Clear()
        For i As Integer = 1 To 6
            cmd.Parameters.AddWithValue("?", frmkasear.Kontssarakstspiecombo1(frmkasear.Combo1.SelectedIndex))
        Next
890:    dread = cmd.ExecuteReader

900:    skaits = -1
910:    Dim HronoID As Integer = -1

1000:   While dread.Read
1010:       If HronoID = CInt(dread.Item("HronoID")) Then
1060:           KKonts(skaits) = KKonts(skaits) & vbNewLine & CStr(dread.Item("Konts")) & "-" & (CDec(dread.Item("Debets")) + CDec(dread.Item("Kredits"))).ToString("0.00")
1070:           Saņemts(skaits) = Saņemts(skaits) + CDec(dread.Item("Debets"))
1080:           Izdots(skaits) = Izdots(skaits) + CDec(dread.Item("Kredits"))
1090:       Else
1100:           skaits += 1
                ' Reaching this branch means a new HronoID. Rows of one entry share its Datums, so
                ' the ORDER BY Datums, HronoID brings them together and they are merged into the
                ' current slot above. Growth example: when skaits becomes 501, it is past UBound
                ' 500, so every array is resized to upper bound 1001.
                If skaits > UBound(datums) Then
                    ReDim Preserve datums(skaits + 500)
                    ReDim Preserve Numurs(skaits + 500)
                    ReDim Preserve klients(skaits + 500)
                    ReDim Preserve saturs(skaits + 500)
                    ReDim Preserve KKonts(skaits + 500)
                    ReDim Preserve Saņemts(skaits + 500)
                    ReDim Preserve Izdots(skaits + 500)
                End If
1110:           datums(skaits) = dread.Item("Datums")
1120:           Numurs(skaits) = dread.Item("Numurs").ToString()
1130:           klients(skaits) = dread.Item("Klients").ToString()
1140:           saturs(skaits) = dread.Item("Pamatojums").ToString()
1150:           KKonts(skaits) = CStr(dread.Item("Konts")) & "-" & (CDec(dread.Item("Debets")) + CDec(dread.Item("Kredits"))).ToString("0.00")
1160:           Saņemts(skaits) = dread.Item("Debets")
1170:           Izdots(skaits) = dread.Item("Kredits")
1180:           HronoID = CInt(dread.Item("HronoID"))
1190:       End If

1500:   End While
1510:   dread.Close()
1520:   cmd.Dispose()
9000:   Exit Sub
' Logs the method name, the report stage, the line label from Erl and the error details, then
' releases the reader and the command.
err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
        ' The reader is Nothing if the failure happened before ExecuteReader ran, hence the check
        ' before closing.
        If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Called by the report engine once per detail row. The Static counter kl keeps its value
    ''' between calls and walks slots 0 through skaits. Once kl passes skaits, it sets EOF and
    ''' shrinks all arrays to one slot. With no rows, skaits is -1, so the first call already ends
    ''' the data.
    ''' </summary>
    Private Sub arkase5_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo err_

30:     Static kl As Integer = 0

50:     If kl > skaits Then
60:         eArgs.EOF = True
61:         ReDim datums(0)
62:         ReDim Numurs(0)
63:         ReDim klients(0)
64:         ReDim saturs(0)
65:         ReDim KKonts(0)
66:         ReDim Saņemts(0)
67:         ReDim Izdots(0)

90:         Exit Sub
        End If

99:     eArgs.EOF = False

100:    Me.Fields("1").Value = datums(kl)
110:    Me.Fields("2").Value = Numurs(kl)
120:    Me.Fields("3").Value = klients(kl)
130:    Me.Fields("4").Value = saturs(kl)
131:    Me.Fields("5").Value = KKonts(kl)
140:    Me.Fields("6").Value = Saņemts(kl)
150:    Me.Fields("7").Value = Izdots(kl)


151:    kl = kl + 1
160:
9000:   Exit Sub

' Setting EOF after logging stops the engine from asking for more rows once a fetch has failed.
err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub


    ''' <summary>
    ''' Passes the report to arSetAinava before it renders; an error there is only logged, and the
    ''' report still runs.
    ''' </summary>
    Private Sub arkase5_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

10:     On Error GoTo err_

100:    Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub
err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
