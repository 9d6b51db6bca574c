' Declares the controls of an ActiveReports section report: a detail section, a report footer,
' text boxes, labels and lines. Each control is a Friend WithEvents field, so code in the same
' assembly can read or set it and Handles clauses can bind to its events. Two private fields hold
' extra state for each report instance. The DesignerGenerated attribute marks these declarations
' as maintained by the Visual Studio designer.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports System.Drawing.Printing
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arpavad17
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' ActiveReports renders the Detail section once for each record from the report's data source,
    ''' so anything placed in it repeats row by row.
    ''' </summary>
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' Unlike labels, text boxes can be bound to a data field or assigned a new value for each
    ''' record, which makes them suited to values that change between rows.
    ''' </summary>
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' The report footer prints once, after the last detail record has been rendered.
    ''' </summary>
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line26 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line27 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label84 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label85 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line28 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line29 As GrapeCity.ActiveReports.SectionReportModel.Line

    ''' <summary>
    ''' Integer state kept for this report instance; like any Integer field it is 0 until code
    ''' assigns it.
    ''' </summary>
    Private IzdrukasVeidlapasKods As Integer
    ''' <summary>
    ''' Holds a frmpz15 instance; it is Nothing until assigned, so it must be set before any member
    ''' is called on it.
    ''' </summary>
    Private VecalForma As frmpz15

End Class
