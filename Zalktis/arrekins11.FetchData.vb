' Fills a section report from the rows of the parent form's grid. FetchData copies one grid row
' per call into the report fields, PageEnd writes a running page caption, and ReportStart passes
' the report to arDruka.arSetPortrets before anything else happens. Each handler sends runtime
' errors to ErrorSystem.Kluda with the failing line number.
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Zalktis.Zalktis_Citi

Partial Public Class arrekins11
    Inherits GrapeCity.ActiveReports.SectionReport

    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' FetchData reads IGrid1 through this form, so it must be set before the report runs; if it is
    ''' not, the fetch falls into the error handler.
    ''' </summary>
    Dim VecākForma As Frmrekins

    ''' <summary>
    ''' Static mt keeps the row index between calls; with 3 grid rows, calls fill rows 0, 1 and 2,
    ''' and the fourth call sets EOF.
    ''' </summary>
    Private Sub arrekins11_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Latvijas_Bankas_Labojumi_Err
20:     Static mt As Integer = 0

30:     eArgs.EOF = False

170:    If mt > VecākForma.IGrid1.Rows.Count - 1 Then
180:        eArgs.EOF = True
190:        Return
        End If

210:    Fields("1").Value = VecākForma.IGrid1.Cells(mt, "Kods").Value
220:    Fields("2").Value = VecākForma.IGrid1.Cells(mt, "Nosaukums").Value
230:    Fields("3").Value = VecākForma.IGrid1.Cells(mt, "Vieniba").Value
240:    Fields("4").Value = VecākForma.IGrid1.Cells(mt, "Daudzums").Value
250:    Fields("5").Value = VecākForma.IGrid1.Cells(mt, "Cena").Value
260:    Fields("6").Value = VecākForma.IGrid1.Cells(mt, "SummaVAL").Value
270:    Fields("Atl").Value = VecākForma.IGrid1.Cells(mt, "Atlaide").Value
271:    Fields("Suma").Value = VecākForma.IGrid1.Cells(mt, "Summa").Value

280:    mt += 1
9000:   Exit Sub
' Setting EOF here ends the report after a failed row.
Latvijas_Bankas_Labojumi_Err:
9030:   ErrorSystem.Kluda("arrekins11", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

9180:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Static mv persists across pages; the first call lifts it from 0 to 1, then to 2, so the
    ''' first caption shows 2 and the next shows 3.
    ''' </summary>
    Private Sub arrekins11_PageEnd(sender As Object, e As EventArgs) Handles Me.PageEnd
10:     On Error GoTo VecāksUzdevumiIzv_Err

20:     Static mv As Integer
30:     If mv = 0 Then mv = 1
31:     mv += 1

40:     If mv > 1 Then
50:         Me.Label91.Text = "Pavadzīme " & Label5.Text
60:         Me.Label92.Text = mv.ToString()
70:     Else
80:         Me.Label91.Text = " "

90:         Me.Label92.Text = " "
100:    End If

9000:   Exit Sub
VecāksUzdevumiIzv_Err:
9030:   ErrorSystem.Kluda("arrekins11", "PageEnd", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    Private Sub arrekins11_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo VecāksUzdevumiIzv_Err

        'Vienmēr nāk nu visvispirms
100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
VecāksUzdevumiIzv_Err:
9030:   ErrorSystem.Kluda("arrekins11", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
