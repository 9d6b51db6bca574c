' Fills a report row by row from the grid on whichever form DataAvots names, and writes a page
' label and counter at each page end. FetchData reads grid row lc into Fields 1 to 6, then
' advances lc. The report ends once lc passes the last row. Errors go to ef.Kluda along with the
' line number from Erl.
Imports arf = Zalktis.Zalktis_Citi.arDruka
Imports ef = Zalktis.Zalktis_Citi.ErrorSystem

Partial Public Class arpavad10
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' lc is the grid row the next FetchData call reads, and ld counts page ends. Both start at
    ''' zero and nothing here resets them.
    ''' </summary>
    Dim lc, ld As Integer

    Private Sub arpavad10_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kluda
30:     eArgs.EOF = False
41:     Select Case DataAvots

            ' Cells are read by column key. When svitrkods or Derīgums is set, the barcode or the
            ' expiry date is added on a new line in field 1 or field 2.
            Case "frmpz15"
50:             If lc > Vecākforma.IGrid1.Rows.Count - 1 Then
60:                 eArgs.EOF = True
70:                 Exit Sub
                End If
100:            If Not svitrkods Then
101:                Fields("1").Value = Vecākforma.IGrid1.Cells(lc, "PreceID").Value
102:            Else
103:                Fields("1").Value = Vecākforma.IGrid1.Cells(lc, "PreceID").Value & vbNewLine & Vecākforma.IGrid1.Cells(lc, "Svitrkods").Value
104:            End If
105:            If Not Derīgums Then
110:                Fields("2").Value = Vecākforma.IGrid1.Cells(lc, "Nosaukums").Text
111:            Else
112:                Fields("2").Value = Vecākforma.IGrid1.Cells(lc, "Nosaukums").Text & vbNewLine & "(Derīguma termiņš:" & Vecākforma.IGrid1.Cells(lc, "Derigums").Value & ")"
113:            End If

120:            Fields("3").Value = Vecākforma.IGrid1.Cells(lc, "Mervieniba").Value
130:            Fields("4").Value = Vecākforma.IGrid1.Cells(lc, "Daudzums").Value
140:            Fields("5").Value = Vecākforma.IGrid1.Cells(lc, "Cena").Value
150:            Fields("6").Value = Vecākforma.IGrid1.Cells(lc, "Summaaratl").Value
            ' Cells are read by position here, so field 6 takes grid column 7.
            Case "frmrekins"
170:            If lc > frmrekins.IGrid1.Rows.Count - 1 Then
180:                eArgs.EOF = True
190:                Exit Sub
                End If
210:            Fields("1").Value = frmrekins.IGrid1.Cells(lc, 0).Value
220:            Fields("2").Value = frmrekins.IGrid1.Cells(lc, 1).Value
230:            Fields("3").Value = frmrekins.IGrid1.Cells(lc, 2).Value
240:            Fields("4").Value = frmrekins.IGrid1.Cells(lc, 3).Value
250:            Fields("5").Value = frmrekins.IGrid1.Cells(lc, 4).Value
260:            Fields("6").Value = frmrekins.IGrid1.Cells(lc, 7).Value
270:    End Select
280:    lc += 1
9000:   Exit Sub
' The error is logged and EOF is set, so the report stops rather than fetching more rows.
Kluda:
9030:   ef.Kluda("arpavad10", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' ld is raised to 1 on first use and then incremented, so the first page end shows 2, the next
    ''' 3, after "Pavadzīme " and Label5's text.
    ''' </summary>
    Private Sub arpavad10_PageEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageEnd
10:     On Error GoTo Kluda
30:     If ld = 0 Then ld = 1
31:     ld += 1
40:     If ld > 1 Then
50:         Label91.Text = "Pavadzīme " & Label5.Text
60:         Label92.Text = ld
70:     Else
80:         Label91.Text = " "
90:         Label92.Text = " "
100:    End If
9000:   Exit Sub
Kluda:
9030:   ef.Kluda("arpavad10", "PageEnd", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    Private Sub arpavad10_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kluda
100:    arf.arSetPortrets(Me)
9000:   Exit Sub
' The error is logged and cleared, so the report still runs.
Kluda:
9030:   ef.Kluda("arpavad10", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
