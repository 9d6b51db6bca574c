Imports Zalktis.Zalktis_Citi

Partial Public Class arunirekinsArApmaksu
    Inherits GrapeCity.ActiveReports.SectionReport


    Private Sub arunirekinsArApmaksu_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:      On Error GoTo ErrorHandler
        ' A new subreport is made each time the report starts, and it is set up from Vecākforma
        ' before SubReport1 takes it.
        rpt = New arunirekinsSubReports
        rpt.Uzstadijumi(Vecākforma)
        SubReport1.Report = rpt
100:     arDruka.arSetPortrets(Me)
9000:    Exit Sub
' The error is logged and cleared, and the report goes on without the steps after the failing one,
' so SubReport1 or the portrait layout may be left unset.
ErrorHandler:
9030:    ErrorSystem.Kluda("arunirekins", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:    Err.Clear()
    End Sub

    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format
        Try
        Catch ex As Exception
            ErrorSystem.KludaEx("", ex)
        End Try
    End Sub
End Class
