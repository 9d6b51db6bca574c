' When the report starts, it is passed to arDruka.arSetPortrets; any error is logged through
' ErrorSystem.Kluda.
Imports Zalktis.Zalktis_Citi

Partial Public Class arrekins2
    Inherits GrapeCity.ActiveReports.SectionReport

    Private Sub arrekins2_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:         On Error GoTo ErrorHandler

100:        arDruka.arSetPortrets(Me)


9000:       Exit Sub
' Erl supplies the numbered line that failed, and clearing the error keeps it from reaching the
' report's caller.
ErrorHandler:
9030:       ErrorSystem.Kluda("arrekins2", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:       Err.Clear()


    End Sub
End Class
