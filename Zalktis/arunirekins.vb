' Declares, as one part of a partial class, the controls of an ActiveReports section report:
' lines, labels, a text box, and page header and footer sections. Each control is a Friend
' WithEvents field, so other code in this assembly can set its properties and handle its events
' through Handles clauses. Two private fields let the class's members share a reference to a
' frmunirekins form and an integer.
Imports System.Windows.Forms
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Xml.XPath
Imports GrapeCity.ActiveReports.Extensibility.Rendering
Imports System.Drawing.Drawing2D
Imports System.Net.NetworkInformation
Imports System.Data.OleDb
Imports GrapeCity.ActiveReports.Util
Imports OfficeOpenXml

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arunirekins
    Inherits GrapeCity.ActiveReports.SectionReport

    Friend WithEvents Line54 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label102 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label103 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line53 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line48 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line58 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line55 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line83 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line86 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label105 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label106 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label107 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' In ActiveReports section reports, controls placed in the page header and page footer print
    ''' again on every page.
    ''' </summary>
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' A class-level Dim is Private, and this stays Nothing until class code assigns a form to it.
    ''' </summary>
    Dim Vecākforma As frmunirekins
    ''' <summary>
    ''' Starts at 0 until class code assigns it.
    ''' </summary>
    Dim ip As Integer

End Class
