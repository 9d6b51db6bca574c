Partial Class arbiedribas_bilance_2022
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' WithEvents lets methods of this partial class handle these labels' events through Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
