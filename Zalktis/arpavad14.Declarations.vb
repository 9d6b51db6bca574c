' Declares the controls of a GrapeCity ActiveReports section report as fields of this partial
' class: labels, lines and text boxes, plus the page header and page footer sections. Every
' control field is WithEvents, so event handlers in the class can attach to them with Handles
' clauses. One function takes a form from the caller and stores it in VecakForma.
Imports System.Drawing.Printing
Imports Zalktis.FormLoad

Partial Public Class arpavad14
    Inherits GrapeCity.ActiveReports.SectionReport

  ''' <summary>
  ''' WithEvents lets a Handles clause bind to this control's events; without it, such a handler
  ''' would not compile.
  ''' </summary>
  Private WithEvents Label86 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Line30 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line32 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line36 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line37 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line39 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line40 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Line31 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line41 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line42 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Label89 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Line43 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Label90 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label93 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label96 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' PageHeader and PageFooter are report sections rather than controls, and they repeat on every
  ''' page of the rendered report.
  ''' </summary>
  Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
  Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
  Private WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' TextBox controls can bind to a data field through their DataField property, while labels show
  ''' fixed text unless code sets it.
  ''' </summary>
  Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' Only assigns f to VecakForma, with no check, so a Nothing argument is stored as is.
  ''' </summary>
  Function UzsktVecakForma(ByVal f As Form) As Boolean
        VecakForma = f
    End Function
End Class
