' Declares the controls of an ActiveReports section report (labels, a line, text boxes and a page
' footer) along with a class-level OleDb data reader field.
Imports System.Data.OleDb

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class aralgusaraksts
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events, and Friend
    ''' makes the controls reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The page footer section prints at the bottom of each page of the report.
    ''' </summary>
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox

#Region " User Defined Events and Variables "

    ''' <summary>
    ''' Held at class level, so every method of the class shares one reader; it is Nothing until
    ''' something assigns it.
    ''' </summary>
    Dim dread As OleDbDataReader

#End Region

End Class
