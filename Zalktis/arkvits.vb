' Part of a section report class holding its detail, report header and report footer sections.
Imports GrapeCity.ActiveReports

Partial Public Class arkvits
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class respond to these sections' events.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
End Class
