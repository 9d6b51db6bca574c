Imports Zalktis.Zalktis_Citi

Partial Public Class arpavad16
    Inherits GrapeCity.ActiveReports.SectionReport

    Dim DataAvots As String

    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' mh is Static, so it keeps counting across page ends of this report instance; on the first
    ''' page end it goes 0 to 1 to 2.
    ''' </summary>
    Private Sub arpavad11_PageEnd(sender As Object, e As EventArgs) Handles Me.PageEnd
10:     On Error GoTo Error_Renamed

20:     Static mh As Integer

30:     If mh = 0 Then mh = 1

31:     mh = mh + 1
40:     If mh > 1 Then
50:         Label91.Text = "Pavadzīme " & Label5.Text
60:         Label92.Text = mh
70:     Else
80:         Label91.Text = " "

90:         Label92.Text = " "

100:    End If


9000:   Exit Sub
' Logs the failing line number from Erl, then clears the error so rendering continues.
Error_Renamed:
9030:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("arpavad16", "PageEnd", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    Private Sub arpavad11_ReportEnd(sender As Object, e As EventArgs)
        ' Drops the data source reference once the report has finished.
        DataAvots = Nothing

    End Sub

    Private Sub arpavad11_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Error_Renamed

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
Error_Renamed:
9030:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("arpavad16", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
