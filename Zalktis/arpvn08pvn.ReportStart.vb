' Handles the report's ReportStart event by passing the report to arDruka.arSetPortrets, and sends
' any runtime error to ErrorSystem.Kluda.
Imports GrapeCity.ActiveReports
Imports Zalktis.Zalktis_Citi

Partial Public Class arpvn08pvn
    Inherits GrapeCity.ActiveReports.SectionReport

    Private Sub arpvn08pvn_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
' Erl() reports the numbered line that failed, and clearing Err keeps the error from leaving this
' handler.
ErrorHandler:
9030:   ErrorSystem.Kluda("arpvn08pvn", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
