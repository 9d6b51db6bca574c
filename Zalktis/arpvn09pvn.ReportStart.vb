' On report start, this report is passed to arDruka.arSetPortrets, and any error is logged rather
' than raised.
Imports Zalktis
Partial Public Class arpvn09pvn
    Inherits GrapeCity.ActiveReports.SectionReport

    Private Sub arpvn09pvn_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ERR_Renamed

100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
' Erl gives the last numeric label reached, and clearing Err keeps the error from reaching the
' caller.
ERR_Renamed:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arpvn09pvn", "ReportStart", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
