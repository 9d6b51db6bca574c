' Prints a report whose rows come from one of four grids on the form frmalguatskaitesVSAOI, chosen
' by which tab of TabControl1 is selected. The report engine raises FetchData once per row. Each
' call copies the grid row at index ao into ten report fields and then advances ao, so ao must be
' zero before rendering for the report to start at the first row. ReportStart passes the report to
' arDruka.arSetPortrets before any rows are fetched. Both handlers send runtime errors to Kluda,
' together with the numbered line label that failed.
Imports Zalktis.Zalktis_Citi

Partial Public Class aralguatskaitesVSAOI
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Each branch runs the same steps on a different grid. Field 1 gets the 1-based row number ao
    ''' + 1, and fields 2 to 10 get cells PK, VU, 2 to 7 and OivDatums of that row. EOF is reset to
    ''' False on every call and set to True only once ao passes the last index. Example: with 3
    ''' rows, calls with ao = 0, 1, 2 print rows numbered 1 to 3, and the fourth call sees 3 &gt; 2
    ''' and ends the report. With an empty grid, Rows.Count - 1 is -1, so the first call ends the
    ''' report at once.
    ''' </summary>
    Private Sub aralguatskaitesVSAOI_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo L0
20:
30:     eArgs.EOF = False

100:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 0 Then
110:        If ao > frmalguatskaitesVSAOI.IGrid1.Rows.Count - 1 Then
120:            eArgs.EOF = True
130:            Exit Sub
            End If

150:        Me.Fields("1").Value = ao + 1
160:        Me.Fields("2").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ao, "PK").Value
170:        Me.Fields("3").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ao, "VU").Value
180:        Me.Fields("4").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ao, "2").Value
190:        Me.Fields("5").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ao, "3").Value
200:        Me.Fields("6").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ao, "4").Value
210:        Me.Fields("7").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ao, "5").Value
220:        Me.Fields("8").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ao, "6").Value
230:        Me.Fields("9").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ao, "7").Value
240:        Me.Fields("10").Value = frmalguatskaitesVSAOI.IGrid1.Cells(ao, "OivDatums").Value

250:        ao = ao + 1

260:    ElseIf frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 1 Then
270:        If ao > frmalguatskaitesVSAOI.IGrid2.Rows.Count - 1 Then
280:            eArgs.EOF = True
290:            Exit Sub
            End If

310:        Me.Fields("1").Value = ao + 1
320:        Me.Fields("2").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ao, "PK").Value
330:        Me.Fields("3").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ao, "VU").Value
340:        Me.Fields("4").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ao, "2").Value
350:        Me.Fields("5").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ao, "3").Value
360:        Me.Fields("6").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ao, "4").Value
370:        Me.Fields("7").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ao, "5").Value
380:        Me.Fields("8").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ao, "6").Value
390:        Me.Fields("9").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ao, "7").Value
400:        Me.Fields("10").Value = frmalguatskaitesVSAOI.IGrid2.Cells(ao, "OivDatums").Value

410:        ao = ao + 1

420:    ElseIf frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 2 Then
430:        If ao > frmalguatskaitesVSAOI.IGrid3.Rows.Count - 1 Then
440:            eArgs.EOF = True
450:            Exit Sub
            End If

470:        Me.Fields("1").Value = ao + 1
480:        Me.Fields("2").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ao, "PK").Value
490:        Me.Fields("3").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ao, "VU").Value
500:        Me.Fields("4").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ao, "2").Value
510:        Me.Fields("5").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ao, "3").Value
520:        Me.Fields("6").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ao, "4").Value
530:        Me.Fields("7").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ao, "5").Value
540:        Me.Fields("8").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ao, "6").Value
550:        Me.Fields("9").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ao, "7").Value
560:        Me.Fields("10").Value = frmalguatskaitesVSAOI.IGrid3.Cells(ao, "OivDatums").Value

570:        ao = ao + 1

580:    ElseIf frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 3 Then
590:        If ao > frmalguatskaitesVSAOI.IGrid4.Rows.Count - 1 Then
600:            eArgs.EOF = True
610:            Exit Sub
            End If

630:        Me.Fields("1").Value = ao + 1
640:        Me.Fields("2").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ao, "PK").Value
650:        Me.Fields("3").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ao, "VU").Value
660:        Me.Fields("4").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ao, "2").Value
670:        Me.Fields("5").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ao, "3").Value
680:        Me.Fields("6").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ao, "4").Value
690:        Me.Fields("7").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ao, "5").Value
700:        Me.Fields("8").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ao, "6").Value
710:        Me.Fields("9").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ao, "7").Value
720:        Me.Fields("10").Value = frmalguatskaitesVSAOI.IGrid4.Cells(ao, "OivDatums").Value

730:        ao = ao + 1

740:    End If

9000:   Exit Sub

' Erl returns the numeric label of the statement that failed (for example 160 for the PK cell), so
' the Kluda log shows the exact step. Setting EOF to True after clearing the error stops the
' report instead of asking for another row from a state that has just failed.
L0:
9030:   Kluda("aralguatskaitesVSAOI", "aralguatskaitesVSAOI_FetchData", CStr(Erl()), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub

    ''' <summary>
    ''' Runs once before the first FetchData call, so the layout set by arSetPortrets is already in
    ''' place when rows are printed.
    ''' </summary>
    Private Sub aralguatskaitesVSAOI_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo L0

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub

' The error is logged and cleared without being raised again, so rendering goes on even if the
' layout call fails.
L0:
9030:   Kluda("aralguatskaitesVSAOI", "ReportStart", CStr(Erl()), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
