' Feeds an ActiveReports section report row by row from one of six grids on the default instance
' of frmalguatskaitesVSAOI, picking the grid by the selected tab of TabControl1. ReportStart runs
' first and hands the report to Zalktis_Citi.arDruka.arSetPortrets. After that the engine keeps
' raising FetchData, and each call copies one grid row into the report's eleven fields until the
' row counter ap passes the last row. The counter ap is the only state shared between calls. Both
' handlers use On Error with numbered lines, so any failure is logged through
' Zalktis_Citi.ErrorSystem.Kluda together with the number of the line that failed.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class aralguatskaitesVSAOI1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Zero-based index of the next grid row to print. It starts at zero with the instance and is
    ''' changed only by the increment at the end of each FetchData branch, so each row is read once
    ''' per report instance.
    ''' </summary>
    Private ap As Integer
    ''' <summary>
    ''' The engine calls this once per record and keeps calling while EOF stays False. Every call
    ''' reads the selected tab again, and indexes 0 to 5 pick IGrid1 to IGrid6; the six branches
    ''' differ only in which grid they read. Each branch checks ap against the last row index before
    ''' reading any cell. With three rows, calls with ap at 0, 1 and 2 print rows numbered 1, 2 and
    ''' 3, and the fourth call sees 3 &gt; 2 and ends the report. An empty grid has a last index of
    ''' -1, so the first call ends the report with no rows.
    ''' </summary>
    Private Sub aralguatskaitesVSAOI1_FetchData(sender As Object, eArgs As SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Error_
20:
30:     eArgs.EOF = False

100:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = (0) Then
110:        If ap > frmalguatskaitesVSAOI.IGrid1.Rows.Count - 1 Then
120:            eArgs.EOF = True
130:            Exit Sub
            End If

150:        Me.Fields("1").Value = ap + 1
160:        Me.Fields("2").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ap, "PK").Value
170:        Me.Fields("3").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ap, "VU").Value
180:        Me.Fields("4").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ap, "2").Value
190:        Me.Fields("5").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ap, "3").Value
200:        Me.Fields("6").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ap, "4").Value
210:        Me.Fields("7").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ap, "5").Value
220:        Me.Fields("8").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ap, "6").Value
230:        Me.Fields("9").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ap, "7").Value
240:        Me.Fields("10").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ap, "OivDatums").Value
241:        Me.Fields("11").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ap, "Stundas").Value
250:        ap = ap + 1
260:    ElseIf frmalguatskaitesVSAOI.TabControl1.SelectedIndex = (1) Then
270:        If ap > frmalguatskaitesVSAOI.IGrid2.Rows.Count - 1 Then
280:            eArgs.EOF = True
290:            Exit Sub
            End If

310:        Me.Fields("1").Value = ap + 1
320:        Me.Fields("2").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ap, "PK").Value
330:        Me.Fields("3").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ap, "VU").Value
340:        Me.Fields("4").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ap, "2").Value
350:        Me.Fields("5").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ap, "3").Value
360:        Me.Fields("6").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ap, "4").Value
370:        Me.Fields("7").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ap, "5").Value
380:        Me.Fields("8").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ap, "6").Value
390:        Me.Fields("9").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ap, "7").Value
400:        Me.Fields("10").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ap, "OivDatums").Value
401:        Me.Fields("11").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ap, "Stundas").Value
410:        ap = ap + 1
420:    ElseIf frmalguatskaitesVSAOI.TabControl1.SelectedIndex = (2) Then
430:        If ap > frmalguatskaitesVSAOI.IGrid3.Rows.Count - 1 Then
440:            eArgs.EOF = True
450:            Exit Sub
            End If

470:        Me.Fields("1").Value = ap + 1
480:        Me.Fields("2").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ap, "PK").Value
490:        Me.Fields("3").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ap, "VU").Value
500:        Me.Fields("4").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ap, "2").Value
510:        Me.Fields("5").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ap, "3").Value
520:        Me.Fields("6").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ap, "4").Value
530:        Me.Fields("7").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ap, "5").Value
540:        Me.Fields("8").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ap, "6").Value
550:        Me.Fields("9").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ap, "7").Value
560:        Me.Fields("10").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ap, "OivDatums").Value
561:        Me.Fields("11").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ap, "Stundas").Value
570:        ap = ap + 1

580:    ElseIf frmalguatskaitesVSAOI.TabControl1.SelectedIndex = (3) Then
590:        If ap > frmalguatskaitesVSAOI.IGrid4.Rows.Count - 1 Then
600:            eArgs.EOF = True
610:            Exit Sub
            End If

630:        Me.Fields("1").Value = ap + 1
640:        Me.Fields("2").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ap, "PK").Value
650:        Me.Fields("3").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ap, "VU").Value
660:        Me.Fields("4").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ap, "2").Value
670:        Me.Fields("5").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ap, "3").Value
680:        Me.Fields("6").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ap, "4").Value
690:        Me.Fields("7").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ap, "5").Value
700:        Me.Fields("8").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ap, "6").Value
710:        Me.Fields("9").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ap, "7").Value
720:        Me.Fields("10").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ap, "OivDatums").Value
721:        Me.Fields("11").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ap, "Stundas").Value
730:        ap = ap + 1


880:    ElseIf frmalguatskaitesVSAOI.TabControl1.SelectedIndex = (4) Then
890:        If ap > frmalguatskaitesVSAOI.IGrid5.Rows.Count - 1 Then
900:            eArgs.EOF = True
910:            Exit Sub
            End If

930:        Me.Fields("1").Value = ap + 1
940:        Me.Fields("2").Value = frmalguatskaitesVSAOI.IGrid5.Cells(ap, "PK").Value
950:        Me.Fields("3").Value = frmalguatskaitesVSAOI.IGrid5.Cells(ap, "VU").Value
960:        Me.Fields("4").Value = frmalguatskaitesVSAOI.IGrid5.Cells(ap, "2").Value
970:        Me.Fields("5").Value = frmalguatskaitesVSAOI.IGrid5.Cells(ap, "3").Value
980:        Me.Fields("6").Value = frmalguatskaitesVSAOI.IGrid5.Cells(ap, "4").Value
990:        Me.Fields("7").Value = frmalguatskaitesVSAOI.IGrid5.Cells(ap, "5").Value
1000:       Me.Fields("8").Value = frmalguatskaitesVSAOI.IGrid5.Cells(ap, "6").Value
1010:       Me.Fields("9").Value = frmalguatskaitesVSAOI.IGrid5.Cells(ap, "7").Value
1020:       Me.Fields("10").Value = frmalguatskaitesVSAOI.IGrid5.Cells(ap, "OivDatums").Value
1021:       Me.Fields("11").Value = frmalguatskaitesVSAOI.IGrid5.Cells(ap, "Stundas").Value
1030:       ap = ap + 1

1080:   ElseIf frmalguatskaitesVSAOI.TabControl1.SelectedIndex = (5) Then
1090:       If ap > frmalguatskaitesVSAOI.IGrid6.Rows.Count - 1 Then
1100:           eArgs.EOF = True
1110:           Exit Sub
            End If

1130:       Me.Fields("1").Value = ap + 1
1140:       Me.Fields("2").Value = frmalguatskaitesVSAOI.IGrid6.Cells(ap, "PK").Value
1150:       Me.Fields("3").Value = frmalguatskaitesVSAOI.IGrid6.Cells(ap, "VU").Value
1160:       Me.Fields("4").Value = frmalguatskaitesVSAOI.IGrid6.Cells(ap, "2").Value
1170:       Me.Fields("5").Value = frmalguatskaitesVSAOI.IGrid6.Cells(ap, "3").Value
1180:       Me.Fields("6").Value = frmalguatskaitesVSAOI.IGrid6.Cells(ap, "4").Value
1190:       Me.Fields("7").Value = frmalguatskaitesVSAOI.IGrid6.Cells(ap, "5").Value
1200:       Me.Fields("8").Value = frmalguatskaitesVSAOI.IGrid6.Cells(ap, "6").Value
1210:       Me.Fields("9").Value = frmalguatskaitesVSAOI.IGrid6.Cells(ap, "7").Value
1220:       Me.Fields("10").Value = frmalguatskaitesVSAOI.IGrid6.Cells(ap, "OivDatums").Value
1221:       Me.Fields("11").Value = frmalguatskaitesVSAOI.IGrid6.Cells(ap, "Stundas").Value
1230:       ap = ap + 1
1740:   End If

9000:   Exit Sub


' Any runtime error in a branch lands here, and Erl gives the numbered line that failed, such as
' 160 when reading the PK cell of IGrid1. The error is cleared and EOF is set to True, so the
' engine stops asking for records instead of calling again on the same failing row.
Error_:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralguatskaitesVSAOI1", "aralguatskaitesVSAOI_FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs before any FetchData call and passes this report to Zalktis_Citi.arDruka.arSetPortrets,
    ''' so whatever that call sets on the report is in place before the first record is fetched.
    ''' </summary>
    Private Sub aralguatskaitesVSAOI1_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Error_


100:    Zalktis_Citi.arDruka.arSetPortrets(Me)


9000:   Exit Sub

' A failure in the setup call is logged and cleared, and the report still goes on to fetch data,
' because nothing here cancels it.
Error_:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralguatskaitesVSAOI1", "aralguatskaitesVSAOI1_ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


End Class
