' Declares a section report whose detail band prints six text boxes and a line for each data row,
' followed by a report footer of six labels and four lines that prints once after the last row.
' Every control is declared WithEvents, so event handlers in other parts of this partial class can
' attach to it through Handles clauses.
Imports GrapeCity.ActiveReports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arpavad13
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The detail section repeats once per record, so Field1 to Field6 show the values of the
    ''' current row.
    ''' </summary>
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' The footer renders once, after all detail rows.
    ''' </summary>
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line26 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line27 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line28 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line29 As GrapeCity.ActiveReports.SectionReportModel.Line

    ''' <summary>
    ''' Integer field, zero until assigned.
    ''' </summary>
    Private IzdrukasVeidlapasKods As Integer
    ''' <summary>
    ''' Reference to a frmpz15 instance, Nothing until assigned.
    ''' </summary>
    Private VecakForma As frmpz15

End Class
