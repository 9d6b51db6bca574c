' Declares the controls of an ActiveReports section report: a page header and footer section plus
' line and label controls, all declared Friend WithEvents so event handlers can attach to them
' through Handles clauses.
Imports Zalktis.DataSetTableAdapters
Imports GrapeCity.ActiveReports
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Zalktis.OptionsForm
Imports System.Net.Mail
Imports Zalktis.Alert

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class aralgusaraksts22
    Inherits GrapeCity.ActiveReports.SectionReport

    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label99 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label100 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Private, so only code of this class can use it; it holds a forward-only OleDb data reader.
    ''' </summary>
    Private dread As OleDb.OleDbDataReader
End Class
