' Declares a section report's page header and footer sections, its line and label controls, and an
' OLE DB data reader field for pulling rows into the report.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class aralgusaraksts23
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label99 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label100 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line

    ''' <summary>
    ''' Dim at class level makes this field Private to the class.
    ''' </summary>
    Dim dread As OleDb.OleDbDataReader

End Class
