' Builds a cash report for one account chosen on the frmkasear form and feeds it to an
' ActiveReports section report. DataInitialize fills the header labels and balance totals. It then
' runs one OleDb query that unions postings where the account is on the debit side, the credit
' side, or both, and folds consecutive rows with the same HronoID into one line held in seven
' parallel arrays. FetchData then hands those lines to fields 1 to 7, one per call, using skaits
' as the last filled index. All three event handlers log failures through ErrorSystem.Kluda
' instead of raising them.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports System.Data.OleDb
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arkase
  ''' <summary>
  ''' Bound to the shared DBcnn connection with empty text; DataInitialize sets the query and its
  ''' parameters, and disposes the command after reading, both on success and in the error handler.
  ''' </summary>
  Dim cmd As New OleDbCommand("", DBcnn)
  Dim dread As OleDbDataReader
  ''' <summary>
  ''' Index of the last filled report line, -1 when there is none; FetchData ends the report once
  ''' its counter passes this value, so with skaits = 2 it delivers three lines.
  ''' </summary>
  Dim skaits As Integer
  ''' <summary>
  ''' Each buffer starts with indices 0 to 500 and grows when more documents are read. Index i across all seven
  ''' arrays describes one report line.
  ''' </summary>
  Dim datums(500) As Date
  Dim Numurs(500) As String
  Dim klients(500) As String
  Dim saturs(500) As String
  ''' <summary>
  ''' Holds one "account-amount" entry per merged row, joined by new lines, so a document posted
  ''' against several accounts shows them all in one report line.
  ''' </summary>
  Dim KKonts(500) As String
  ''' <summary>
  ''' Saņemts sums the Debets column and Izdots the Kredits column of every row merged into a line;
  ''' a row from the third query branch, where the account is on both sides, adds its amount to
  ''' both.
  ''' </summary>
  Dim Saņemts(500) As Decimal
  Dim Izdots(500) As Decimal
  Private Sub arkase_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10: On Error GoTo InitializeErr
19: skaits = -1
20:
21: On Error GoTo InitializeErr
30: Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait

50: Label15.Text = DatuIegūšana.GetAtslega("Company")
60: Label16.Text = DatuIegūšana.GetAtslega("NMR")
70: Label17.Text = frmkasear.Combo1.Text
80: Label6.Text = "Kases pārskats laikā no " & frmkasear.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " līdz " & frmkasear.DateTimePicker2.Value.ToString("dd.MM.yyyy")
81: Label11.Text = CType(frmkasear.Combo1.Tag, String)
90: Label3.Text = Dažādi.ZalktisVersija
100: Fields.Add("1")
110: Fields.Add("2")
120: Fields.Add("3")
130: Fields.Add("4")
140: Fields.Add("5")
150: Fields.Add("6")
160: Fields.Add("7")

200: Label12.Text = (DatuIegūšana.Saldoapr("DTS", frmkasear.KontsSarakstsPieCombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CType(frmkasear.Combo1.Tag, String), -1) - DatuIegūšana.Saldoapr("KTS", frmkasear.KontsSarakstsPieCombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CType(frmkasear.Combo1.Tag, String), -1)).ToString("0.00")

270: Label24.Text = DatuIegūšana.Saldoapr("DTA", frmkasear.KontsSarakstsPieCombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CType(frmkasear.Combo1.Tag, String), -1).ToString("0.00")

280: Label23.Text = DatuIegūšana.Saldoapr("KTA", frmkasear.KontsSarakstsPieCombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CType(frmkasear.Combo1.Tag, String), -1).ToString("0.00")
290: Label27.Text = (DatuIegūšana.Saldoapr("DTB", frmkasear.KontsSarakstsPieCombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CType(frmkasear.Combo1.Tag, String), -1) - DatuIegūšana.Saldoapr("KTB", frmkasear.KontsSarakstsPieCombo1(frmkasear.Combo1.SelectedIndex), frmkasear.DateTimePicker1.Value, frmkasear.DateTimePicker2.Value, CType(frmkasear.Combo1.Tag, String), -1)).ToString("0.00")
300: Dim vaic As String = "SELECT Hrono.HronoID, Datums AS Datums, Docnr AS Numurs, "
310: vaic = vaic & " Name + ' ' + Vards AS Klients, Pamatojums, Hronokont.Summa AS Debets, 0 AS Kredits, "
311: vaic = vaic & " Hronokont.SummaLVL AS DebetsLVL, 0 AS KreditsLVL, KKonts AS Konts "
320: vaic = vaic & " FROM Hrono, Hronokont, Personal "
330: vaic = vaic & " WHERE DKonts = ?"
340: vaic = vaic & " AND KKonts <> ?"
350: vaic = vaic & " AND Hrono.HronoID = Hronokont.HronoID"
360: vaic = vaic & " AND Hrono.Kontets = 1"
370: vaic = vaic & " AND Hrono.PersonalID = Personal.PersonalID"
380: vaic = vaic & " AND Hrono.Datums > #"
390: vaic = vaic & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
400: vaic = vaic & " AND Hrono.Datums < #"
410: vaic = vaic & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
430: vaic = vaic & "UNION ALL SELECT Hrono.HronoID, Datums AS Datums, Docnr AS Numurs, "
440: vaic = vaic & " Name + ' ' + Vards AS Klients, Pamatojums, 0 AS Debets, Hronokont.Summa AS Kredits, "
441: vaic = vaic & " 0 AS DebetsLVL, Hronokont.SummaLVL AS KreditsLVL, DKonts AS Konts "
450: vaic = vaic & " FROM Hrono, Hronokont, Personal "
460: vaic = vaic & " WHERE DKonts <> ?"
470: vaic = vaic & " AND KKonts = ?"
480: vaic = vaic & " AND Hrono.HronoID = Hronokont.HronoID"
490: vaic = vaic & " AND Hrono.Kontets = 1"
500: vaic = vaic & " AND Hrono.PersonalID = Personal.PersonalID"
510: vaic = vaic & " AND Hrono.Datums > #"
520: vaic = vaic & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
530: vaic = vaic & " AND Hrono.Datums < #"
540: vaic = vaic & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
560: vaic = vaic & "UNION ALL SELECT Hrono.HronoID, Datums AS Datums, Docnr AS Numurs, "
570: vaic = vaic & " Name + ' ' + Vards AS Klients, Pamatojums, Hronokont.Summa AS Debets, "
571: vaic = vaic & " Hronokont.Summa AS Kredits, Hronokont.SummaLVL AS DebetsLVL, Hronokont.SummaLVL AS KreditsLVL, DKonts AS Konts "
580: vaic = vaic & " FROM Hrono, Hronokont, Personal "
590: vaic = vaic & " WHERE DKonts = ?"
600: vaic = vaic & " AND KKonts = ?"
610: vaic = vaic & " AND Hrono.HronoID = Hronokont.HronoID"
620: vaic = vaic & " AND Hrono.Kontets = 1"
630: vaic = vaic & " AND Hrono.PersonalID = Personal.PersonalID"
640: vaic = vaic & " AND Hrono.Datums > #"
650: vaic = vaic & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
660: vaic = vaic & " AND Hrono.Datums < #"
670: vaic = vaic & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
690: vaic = "SELECT * FROM (" & vaic & ") ORDER BY Datums, Numurs, HronoID"
880: cmd.CommandText = vaic
    ' OleDb binds parameters by position, not by name, so these six values fill the six ?
    ' placeholders in order, two per UNION branch, and each gets the same account code. The date
    ' limits are written into the query text instead, as literals after 2 PM on the first day and
    ' before 4 PM on the last.
    Dim konts As String = frmkasear.KontsSarakstsPieCombo1(frmkasear.Combo1.SelectedIndex)
    For p As Integer = 1 To 6
      cmd.Parameters.AddWithValue("@p" & p, konts)
    Next
890: dread = cmd.ExecuteReader
900: skaits = -1
910: Dim tm As Integer = -1
1000: Do While dread.Read
1010:   If tm = CType(dread("HronoID"), Integer) Then
1060:     KKonts(skaits) = KKonts(skaits) & vbNewLine & CType(dread("Konts"), String) & "-" & (CType(dread("Debets"), Decimal) + CType(dread("Kredits"), Decimal)).ToString("0.00")
1070:     Saņemts(skaits) += CType(dread("Debets"), Decimal)
1080:     Izdots(skaits) += CType(dread("Kredits"), Decimal)
1090:   Else
1100:     skaits += 1
        ' Grows all seven arrays together so index skaits stays valid: the 502nd line gives skaits
        ' = 501, above the initial upper bound of 500, so each array is resized to 1001 while
        ' Preserve keeps the lines already read.
        If skaits > UBound(datums) Then
          ReDim Preserve datums(skaits + 500)
          ReDim Preserve Numurs(skaits + 500)
          ReDim Preserve klients(skaits + 500)
          ReDim Preserve saturs(skaits + 500)
          ReDim Preserve KKonts(skaits + 500)
          ReDim Preserve Saņemts(skaits + 500)
          ReDim Preserve Izdots(skaits + 500)
        End If
1110:     datums(skaits) = CType(dread("Datums"), Date)
1120:     Numurs(skaits) = dread("Numurs").ToString()
1130:     klients(skaits) = dread("Klients").ToString()
1140:     saturs(skaits) = dread("Pamatojums").ToString()
1150:     KKonts(skaits) = CType(dread("Konts"), String) & "-" & (CType(dread("Debets"), Decimal) + CType(dread("Kredits"), Decimal)).ToString("0.00")
1160:     Saņemts(skaits) = CType(dread("Debets"), Decimal)
1170:     Izdots(skaits) = CType(dread("Kredits"), Decimal)
1180:     tm = CType(dread("HronoID"), Integer)
1190:   End If
1500: Loop
1510: dread.Close()
1520: cmd.Dispose()
9000: Exit Sub
' Failures are logged with Erl, the numbered line that failed. The reader is closed only if it was
' opened and is still open. skaits keeps any lines already merged, so FetchData still prints them.
InitializeErr:
9030: ErrorSystem.Kluda("arkase", "DataInitialize", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
    cmd.Dispose()
9040: Err.Clear()
  End Sub

  ''' <summary>
  ''' Called once per record; the Static counter i keeps its value between calls, and each call
  ''' copies line i into the seven fields added in DataInitialize. When i passes skaits, the report
  ''' is told it has ended and the arrays shrink to one element each, releasing the buffered lines.
  ''' </summary>
  Private Sub arkase_FetchData(sender As Object, eArgs As SectionReport.FetchEventArgs) Handles Me.FetchData
10: On Error GoTo InitializeErr

20: Static i As Integer = 0
50: If i > skaits Then
60:   eArgs.EOF = True
61:   ReDim datums(0 To 0)
62:   ReDim Numurs(0 To 0)
63:   ReDim klients(0 To 0)
64:   ReDim saturs(0 To 0)
65:   ReDim KKonts(0 To 0)
66:   ReDim Saņemts(0 To 0)
67:   ReDim Izdots(0 To 0)
90:   Exit Sub
    End If
99: eArgs.EOF = False
100: Fields("1").Value = datums(i)
110: Fields("2").Value = Numurs(i)
120: Fields("3").Value = klients(i)
130: Fields("4").Value = saturs(i)
131: Fields("5").Value = KKonts(i)
140: Fields("6").Value = Saņemts(i)
150: Fields("7").Value = Izdots(i)
151: i += 1
160:
9000: Exit Sub
' Setting EOF after logging stops the report instead of asking for further records after a
' failure.
InitializeErr:
9030: ErrorSystem.Kluda("arkase", "FetchData", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040: Err.Clear()
9050: eArgs.EOF = True
  End Sub

  ''' <summary>
  ''' Passes the report to arDruka.arSetPortrets; any error there is logged and the report goes on.
  ''' </summary>
  Private Sub arkase_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10: On Error GoTo InitializeErr
100: arDruka.arSetPortrets(Me)
9000: Exit Sub
InitializeErr:
9030: ErrorSystem.Kluda("arkase", "ReportStart", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040: Err.Clear()
  End Sub

End Class
