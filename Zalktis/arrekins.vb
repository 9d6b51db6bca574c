Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Extensibility.Rendering

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arrekins
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Label controls print fixed text where InitializeComponent places them. Friend makes each one
    ''' reachable from any code in the same assembly, so renaming one also means changing every such
    ''' reference.
    ''' </summary>
    Friend WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label90 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Field10 and Field11 are TextBox controls and have no link by name to the report's Fields
    ''' collection. FetchData fills the entries keyed "1" to "9", and a text box shows one of them
    ''' only through its DataField setting.
    ''' </summary>
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label96 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label97 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label98 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Line controls draw a straight segment inside their section. Moving a nearby label does not
    ''' move them, so a label and its lines have to be shifted together.
    ''' </summary>
    Friend WithEvents Line46 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line47 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line49 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line50 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line51 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line52 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line54 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line82 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Field13, like Field10 and Field11, takes a value from the Fields collection only if its
    ''' DataField names one of the keys FetchData sets.
    ''' </summary>
    Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label100 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label101 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label102 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label103 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line53 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line48 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line56 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line57 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line58 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line55 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line83 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line84 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line85 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line86 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' WithEvents lets this class attach handlers to a control through a Handles clause. Assigning
    ''' a new control to the field moves any such handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents Label105 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label106 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label107 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The page header and page footer sections repeat on every page, unlike the report header and
    ''' footer, which print once per report.
    ''' </summary>
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' FetchData and ReportStart do not set the text of TextBox1 or TextBox6, so these print
    ''' whatever InitializeComponent or a DataField gives them.
    ''' </summary>
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' Declared with Dim at class level, so it is Private to this class. It stays Nothing until
    ''' assigned, and reading a member through it before then throws a NullReferenceException.
    ''' </summary>
    Dim VecākForma As Frmrekins
    ''' <summary>
    ''' Also Private and starting at 0. Its value stays on this report object between section
    ''' events, so any count or state kept here carries across records and pages unless it is reset.
    ''' </summary>
    Dim mp As Integer

End Class
