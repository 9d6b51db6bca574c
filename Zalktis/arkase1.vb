' Builds a cash-account journal report on a GrapeCity ActiveReports section report for the
' account, currency and date range chosen on frmkasear. DataInitialize fills the header labels,
' including balance figures from Saldoapr in the chosen currency and in "Ls". It then runs one
' union query and packs its rows into nine parallel arrays shared at class level. FetchData hands
' those arrays to the report one slot per call through fields "1" to "9", so DataInitialize must
' have filled them and set skaits before the first FetchData call. ReportStart only passes the
' report to arSetAinava.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arkase1

    ''' <summary>
    ''' Created with empty text on DBcnn. DataInitialize sets its SQL and parameters, and disposes
    ''' it both after the read loop and in its error path.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Forward-only reader over the union query. It is read once in DataInitialize and closed there
    ''' or in that method's error handler.
    ''' </summary>
    Dim dread As OleDb.OleDbDataReader
    ''' <summary>
    ''' Holds the index of the last filled slot in the arrays, not a count: -1 means no rows, and
    ''' three printed lines leave it at 2.
    ''' </summary>
    Dim skaits As Integer 'Rindu skaits
    'Pas definētajiem masīviem ir vairākas rindas un viena kolona,
    ' kurā ievietota vēlamā informācija


    Dim datums() As DateTime = New DateTime(500) {}
    ''' <summary>
    ''' Slot i of every array below describes the same printed line. The arrays start with upper
    ''' bound 500 (501 slots), and DataInitialize grows them all together when more slots are
    ''' needed.
    ''' </summary>
    Dim Numurs() As String = New String(500) {}
    Dim klients() As String = New String(500) {}
    Dim saturs() As String = New String(500) {}
    ''' <summary>
    ''' Holds the counter-account text for one document, with one "Konts-amount" entry per merged
    ''' row joined by new lines, for example "A-100.00" followed by "B-20.00".
    ''' </summary>
    Dim KKonts() As String = New String(500) {}
    ''' <summary>
    ''' Holds the sums of the Debets and Kredits columns over all merged rows of a document; for
    ''' example, two rows of HronoID 7 with Debets 100.00 and 20.00 leave 120.00 in Saņemts. The BIL
    ''' arrays below hold the matching DebetsLVL and KreditsLVL sums.
    ''' </summary>
    Dim Saņemts() As Decimal = New Decimal(500) {}
    Dim Izdots() As Decimal = New Decimal(500) {}
    Dim SaņemtsBIL() As Decimal = New Decimal(500) {}
    Dim IzdotsBIL() As Decimal = New Decimal(500) {}


    ''' <summary>
    ''' Fills the header labels first, then the balance labels, then runs the query and fills the
    ''' arrays. Each two-part balance label subtracts the "KT" code result of Saldoapr from the
    ''' matching "DT" one, so 500.00 and 120.00 give "380.00"; the turnover labels show each side on
    ''' its own. The union returns rows where the chosen account is only on the debit side, only on
    ''' the credit side, or on both, and the third branch puts the same sum in Debets and Kredits.
    ''' Because hronoid starts at -1, the first row opens slot 0.
    ''' </summary>
    Private Sub arkase1_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Kļūda

19:     Dim programma As String 'SQL teikums
20:
110:    PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait

130:    Label15.Text = GetAtslega("Company")
140:    Label16.Text = GetAtslega("NMR")

150:    Label3.Text = ZalktisVersija()

160:    Label17.Text = frmkasear.Combo1.Text
170:    Label11.Text = frmkasear.Combo1.Tag
180:    Label37.Text = "laikā no " & frmkasear.DateTimePicker1.Value.ToString("dd/MM/yyyy") & " līdz " & frmkasear.DateTimePicker2.Value.ToString("dd/MM/yyyy")
190:    Fields.Add("1")
191:    Fields.Add("2")
192:    Fields.Add("3")
193:    Fields.Add("4")
194:    Fields.Add("5")
195:    Fields.Add("6")
196:    Fields.Add("7")
197:    Fields.Add("8")
198:    Fields.Add("9")
        'Saldo sākotnējais
199:
200:    Label12.Text = (Saldoapr("DTS", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CStr(frmkasear.Combo1.Tag), -1) _
                      - Saldoapr("KTS", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CStr(frmkasear.Combo1.Tag), -1)).ToString("0.00")

        'Saldo apgrozijuma

270:    Label24.Text = (Saldoapr("DTA", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CStr(frmkasear.Combo1.Tag), -1)).ToString("0.00")
280:    Label23.Text = (Saldoapr("KTA", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CStr(frmkasear.Combo1.Tag), -1)).ToString("0.00")
        'Saldo beigas
290:    Label27.Text = (Saldoapr("DTB", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CStr(frmkasear.Combo1.Tag), -1) _
                      - Saldoapr("KTB", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CStr(frmkasear.Combo1.Tag), -1)).ToString("0.00")

300:    Label34.Text = (Saldoapr("DTS", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, "Ls", -1) _
                      - Saldoapr("KTS", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, "Ls", -1)).ToString("0.00")
310:    Label30.Text = (Saldoapr("DTA", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, "Ls", -1)).ToString("0.00")
320:    Label31.Text = (Saldoapr("KTA", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, "Ls", -1)).ToString("0.00")
330:    Label32.Text = (Saldoapr("DTB", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, "Ls", -1) _
                      - Saldoapr("KTB", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, "Ls", -1)).ToString("0.00")

        ' Holds the HronoID of the previous row. Consecutive rows with the same HronoID are merged
        ' into one printed line. The ORDER BY Datums, Numurs, HronoID output keeps the rows of one
        ' document next to each other.
        Dim hronoid As Integer
340:    programma = "SELECT Hrono.HronoID, Datums AS Datums, Docnr AS Numurs, "
350:    programma = programma & " Name + ' ' + Vards AS Klients, Pamatojums, Hronokont.Summa AS Debets, "
351:    programma = programma & " 0 AS Kredits, Hronokont.SummaLVL AS DebetsLVL, 0 AS KreditsLVL, KKonts AS Konts "
360:    programma = programma & " FROM Hrono, Hronokont, Personal "
370:    programma = programma & " WHERE DKonts = ?"
380:    programma = programma & " AND KKonts <> ?"
390:    programma = programma & " AND Hrono.HronoID = Hronokont.HronoID"
391:    programma = programma & " AND Hrono.Kontets = 1"
392:    programma = programma & " AND Hrono.PersonalID = Personal.PersonalID"
393:    programma = programma & " AND Hrono.Datums > #"
394:    programma = programma & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
400:    programma = programma & " AND Hrono.Datums < #"
410:    programma = programma & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
430:    programma = programma & "UNION ALL SELECT Hrono.HronoID, Datums AS Datums, Docnr AS Numurs, "
440:    programma = programma & " Name + ' ' + Vards AS Klients, Pamatojums, 0 AS Debets, Hronokont.Summa AS Kredits, "
441:    programma = programma & " 0 AS DebetsLVL, Hronokont.SummaLVL AS KreditsLVL, DKonts AS Konts "
450:    programma = programma & " FROM Hrono, Hronokont, Personal "
460:    programma = programma & " WHERE DKonts <> ?"
470:    programma = programma & " AND KKonts = ?"
480:    programma = programma & " AND Hrono.HronoID = Hronokont.HronoID"
490:    programma = programma & " AND Hrono.Kontets = 1"
500:    programma = programma & " AND Hrono.PersonalID = Personal.PersonalID"
510:    programma = programma & " AND Hrono.Datums > #"
520:    programma = programma & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
530:    programma = programma & " AND Hrono.Datums < #"
540:    programma = programma & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
560:    programma = programma & "UNION ALL SELECT Hrono.HronoID, Datums AS Datums, Docnr AS Numurs, "
570:    programma = programma & " Name + ' ' + Vards AS Klients, Pamatojums, Hronokont.Summa AS Debets, Hronokont.Summa AS Kredits, "
571:    programma = programma & " Hronokont.SummaLVL AS DebetsLVL, Hronokont.SummaLVL AS KreditsLVL, DKonts AS Konts "
580:    programma = programma & " FROM Hrono, Hronokont, Personal "
590:    programma = programma & " WHERE DKonts = ?"
600:    programma = programma & " AND KKonts = ?"
610:    programma = programma & " AND Hrono.HronoID = Hronokont.HronoID"
620:    programma = programma & " AND Hrono.Kontets = 1"
630:    programma = programma & " AND Hrono.PersonalID = Personal.PersonalID"
640:    programma = programma & " AND Hrono.Datums > #"
650:    programma = programma & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
660:    programma = programma & " AND Hrono.Datums < #"
670:    programma = programma & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
690:    programma = "SELECT * FROM (" & programma & ") ORDER BY Datums, Numurs, HronoID"

880:    cmd.CommandText = programma
        ' cmd is a class field, so any parameters left from an earlier run are cleared first.
        ' OleDb binds "?" markers by position rather than by name, so the six values fill the
        ' markers in the order they appear in the union text.
        cmd.Parameters.Clear()
        ' All six markers take the same account (the item of KontsSarakstsPieCombo1 at the
        ' selected index of Combo1). Their order therefore matters only if a branch is changed to
        ' compare against a different value.
        For parametrs As Integer = 1 To 6
            cmd.Parameters.AddWithValue("?", frmkasear.KontsSarakstsPieCombo1.Item(frmkasear.Combo1.SelectedIndex))
        Next
890:    dread = cmd.ExecuteReader
900:    skaits = -1
910:    hronoid = -1
1000:   While dread.Read = True

1010:       If hronoid = CInt(dread.Item("HronoID")) Then

1060:           KKonts(skaits) = KKonts(skaits) & vbNewLine & CStr(dread.Item("Konts")) & "-" & (CDec(dread.Item("Debets")) + CDec(dread.Item("Kredits"))).ToString("0.00")

1070:           Saņemts(skaits) = Saņemts(skaits) + CDec(dread.Item("Debets"))
1080:           Izdots(skaits) = Izdots(skaits) + CDec(dread.Item("Kredits"))
1081:           SaņemtsBIL(skaits) += CDec(dread.Item("DebetsLVL"))
1082:           IzdotsBIL(skaits) += CDec(dread.Item("KreditsLVL"))
1090:       Else
1100:           skaits += 1
                ' Runs only when a new slot is opened, since merged rows reuse the current slot.
                ' All nine arrays are resized together so that one index still reaches the same
                ' line in each. For example, with upper bound 500, the 502nd document sets skaits
                ' to 501 and every array grows to upper bound 1002, keeping its contents.
                If skaits > UBound(datums) Then
                    ReDim Preserve datums(skaits * 2), Numurs(skaits * 2), klients(skaits * 2), saturs(skaits * 2), KKonts(skaits * 2), Saņemts(skaits * 2), Izdots(skaits * 2), SaņemtsBIL(skaits * 2), IzdotsBIL(skaits * 2)
                End If

1110:           datums(skaits) = dread.Item("Datums")
1120:           Numurs(skaits) = dread.Item("Numurs")
1130:           klients(skaits) = If(IsDBNull(dread.Item("Klients")), "", CStr(dread.Item("Klients")))
1140:           saturs(skaits) = dread.Item("Pamatojums")
1150:           KKonts(skaits) = CStr(dread.Item("Konts")) & "-" & (CDec(dread.Item("Debets")) + CDec(dread.Item("Kredits"))).ToString("0.00")
1160:           Saņemts(skaits) = dread.Item("Debets")
1170:           Izdots(skaits) = dread.Item("Kredits")
1171:           SaņemtsBIL(skaits) = CDec(dread.Item("DebetsLVL"))
1172:           IzdotsBIL(skaits) = CDec(dread.Item("KreditsLVL"))
1180:           hronoid = dread.Item("HronoID")
1190:       End If

1500:   End While

1510:   dread.Close()
1520:   cmd.Dispose()
9000:   Exit Sub

' Reached through On Error. Erl gives the last numeric label passed before the failure, and Kluda
' receives it along with the error number, source and description.
Kļūda:
9030:   Kluda("arkase1", "DataInitialize", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
        ' An error during the read loop can leave the reader open, so it is closed only if it
        ' exists and is still open, before the command is disposed.
        If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' The report calls this once per record. Because kj is Static, it keeps its value between
    ''' calls and moves forward one slot each time. With skaits at 2, the calls for kj 0, 1 and 2
    ''' fill fields "1" to "9", and the fourth call, with kj 3, sets EOF. With no rows, skaits is
    ''' -1, so the first call ends the report. At the end, every array is cut to a single slot.
    ''' </summary>
    Private Sub arkase1_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kļūda

30:     Static kj As Integer

50:     If kj > skaits Then
60:         eArgs.EOF = True
61:         ReDim datums(0)
62:         ReDim Numurs(0)
63:         ReDim klients(0)
64:         ReDim saturs(0)
65:         ReDim KKonts(0)
66:         ReDim Saņemts(0)
67:         ReDim Izdots(0)
68:         ReDim SaņemtsBIL(0)
69:         ReDim IzdotsBIL(0)
90:         Exit Sub
        Else
92:         eArgs.EOF = False
        End If

100:    Fields("1").Value = datums(kj)
110:    Fields("2").Value = Numurs(kj)
120:    Fields("3").Value = klients(kj)
130:    Fields("4").Value = saturs(kj)
131:    Fields("5").Value = KKonts(kj)
140:    Fields("6").Value = Saņemts(kj)
150:    Fields("7").Value = Izdots(kj)
151:    Fields("8").Value = SaņemtsBIL(kj)
152:    Fields("9").Value = IzdotsBIL(kj)

155:    kj += 1
160:
9000:   Exit Sub

' Setting EOF here makes the report stop fetching after a failure, rather than calling this method
' again for the next record.
Kļūda:
9030:   Kluda("arkase1", "FetchData", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
        Exit Sub
    End Sub

    ''' <summary>
    ''' Hands the report object to arSetAinava. Any error from that call is logged and cleared, so
    ''' the report still runs.
    ''' </summary>
    Private Sub arkase1_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kļūda

100:    arSetAinava(Me)

9000:   Exit Sub
Kļūda:
9030:   Call Kluda("arkase1", "ReportStart", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
