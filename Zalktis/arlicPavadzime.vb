Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.Export.Excel.Section

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class arlicPavadzime
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' WithEvents lets a Handles clause bind to this control's events. Renaming or removing any of
    ''' these fields breaks every Handles clause and every reference that uses the old name. Detail
    ''' repeats once for each record the report reads from its data source, so a control placed in
    ''' it prints once per row.
    ''' </summary>
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' Each control is declared here with Friend access, so any code in the same assembly can reach
    ''' it by name, for example to set its Text before or while the report runs. The class carries
    ''' the DesignerGenerated attribute, so the designer rewrites these declarations when the layout
    ''' is saved. Hand edits can be lost unless they match what the designer produces.
    ''' </summary>
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' A TextBox, unlike a Label, offers a DataField property that ActiveReports uses to fill the
    ''' control from the current record. It also offers OutputFormat, which formats numbers and
    ''' dates on output, so a value can print differently from how it is stored.
    ''' </summary>
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' A Line draws a straight segment between its two end points and carries no data. Moving a
    ''' neighbouring control does not move the line, so borders drawn this way must be adjusted by
    ''' hand whenever the layout changes.
    ''' </summary>
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' ReportHeader prints once, at the start of the report, before the first page header and
    ''' detail rows.
    ''' </summary>
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    ''' <summary>
    ''' A Label prints its Text as given, with no DataField or output formatting applied. Any value
    ''' that has to differ between runs must be assigned to Text in code before the section
    ''' containing the label is printed.
    ''' </summary>
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' This Line sits among the Label declarations, but the order of declarations has no effect on
    ''' where a control appears. A control's section and position come from the layout, not from the
    ''' order of these fields.
    ''' </summary>
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label numbers in this list are not consecutive. The numbering has no meaning at run time,
    ''' and code that refers to a label has to use the exact name declared here.
    ''' </summary>
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' These Line fields are grouped together, but each one is an independent control. A frame or
    ''' grid built from several lines holds together only while their coordinates agree, so changing
    ''' one width or height means checking the lines that meet it.
    ''' </summary>
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line45 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label93 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line60 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line61 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line62 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line63 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line64 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line66 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line68 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line59 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line69 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' A Picture draws the image assigned to its Image property inside its own bounds. Its SizeMode
    ''' setting decides whether an image of a different size is clipped, stretched or zoomed to fit.
    ''' A picture with no image assigned prints as an empty area of the same size.
    ''' </summary>
    Friend WithEvents Image1 As GrapeCity.ActiveReports.SectionReportModel.Picture
    ''' <summary>
    ''' ReportFooter prints once, after the last detail row. Totals or signatures placed here
    ''' therefore appear only at the end of the whole report.
    ''' </summary>
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    ''' <summary>
    ''' These Labels follow the ReportFooter declaration, but being declared after it does not place
    ''' them in the footer. As with the other controls, the section each label prints in is set by
    ''' the layout.
    ''' </summary>
    Friend WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label90 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Field11 is the only TextBox declared after the ReportFooter field. Through SummaryType and
    ''' SummaryRunning, a TextBox can total a bound field across the whole report rather than show
    ''' one record's value, which is how a grand total is produced where only the final value should
    ''' print.
    ''' </summary>
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label96 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label97 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label98 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Lines declared in this group follow the same rule as the earlier ones. A line keeps its own
    ''' coordinates, so if the text beside it grows or moves, the line has to be repositioned
    ''' separately.
    ''' </summary>
    Friend WithEvents Line46 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line49 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line51 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line52 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line54 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line53 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line48 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line56 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line57 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line58 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line55 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' PageHeader and PageFooter print on every page. Content meant to appear only once belongs in
    ''' ReportHeader or ReportFooter instead.
    ''' </summary>
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' The PageFooter's height is reserved at the bottom of every page, whether or not anything
    ''' prints in it. Making this section taller therefore leaves less room for detail rows on each
    ''' page and can push records onto more pages.
    ''' </summary>
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' Label91 and Label92 are declared after both page sections, but declaration order does not
    ''' decide which section holds them. Text assigned to them in code stays in effect on later
    ''' pages until it is assigned again.
    ''' </summary>
    Friend WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' An OleDbDataReader keeps its connection busy until it is closed, so the same connection
    ''' cannot run another command while this field holds an open reader. Close it once its rows
    ''' have been read, including when reading fails part way.
    ''' </summary>
    Dim dread As OleDb.OleDbDataReader

End Class
