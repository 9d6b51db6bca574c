Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports Zalktis.FunkcijasTeksts
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arunirekinsArApmaksu
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Every control and section field below follows one pattern, shown here on Detail.
    ''' DebuggerBrowsable Never keeps the field out of the debugger's variable windows, so look at
    ''' one by typing its name in the Immediate window. WithEvents lets a Handles clause in any part
    ''' of this partial class bind to the field. The binding follows the field: assigning a new
    ''' object moves the handler onto it, and assigning Nothing detaches it. Friend access reaches
    ''' the whole assembly, so renaming one of these fields can break code outside this file.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' Field6 is a SectionReportModel.TextBox. That control type can take a value from the data
    ''' source through its DataField property. A control prints each time its section prints, so a
    ''' TextBox inside a Detail section renders once for every record the report reads.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Where a control prints comes from its own Location and from the Controls collection of the
    ''' section that holds it. The order of these field declarations plays no part, so reordering
    ''' the fields moves nothing on the page.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' WithEvents turns each of these fields into a property over a hidden backing field. Passing
    ''' one ByRef to a method therefore copies the object in and assigns it back on return. That
    ''' assignment runs the handler rebinding again for whatever object comes back.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' DataField is only a string, so a name that matches no column the data source returns cannot
    ''' stop the build. The mismatch shows only when the report runs, never at compile time.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' OutputFormat turns a bound value into text with a .NET format string. With "#,##0.00", the
    ''' value 1234.5 prints as 1,234.50 when the culture groups digits with a comma and marks
    ''' decimals with a dot.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' A TextBox can summarise instead of echoing the current row, through SummaryType and
    ''' SummaryRunning. A running sum over rows of 10, 20 and 5 prints 10, then 30, then 35. A grand
    ''' total printed after the last row shows only 35.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Line2 is drawn from (X1, Y1) to (X2, Y2), measured in inches from the top-left corner of its
    ''' section. Equal Y values make it horizontal, so X1 = 0 and X2 = 7.5 at the same Y give a rule
    ''' 7.5 inches long. Unequal Y values slant it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' ReportHeader prints once, before the first Detail row, and it does not repeat on later
    ''' pages.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    ''' <summary>
    ''' A Shape draws a rectangle, a rounded rectangle or an ellipse, chosen by its Style, and it
    ''' carries no data. Controls that sit over it keep their own coordinates. Moving or resizing
    ''' the shape therefore leaves them where they were, and a frame can end up out of line with its
    ''' contents.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape
    ''' <summary>
    ''' A Label prints the string in its Text property and has no per-record binding like a TextBox.
    ''' A caption that must change from one record to the next has to be set through code before its
    ''' section is formatted.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label99 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' All parts of a partial class share one set of members. A second declaration of Label1, or of
    ''' any other name here, in another part of arunirekinsArApmaksu stops the build; it never
    ''' creates a separate control.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Assigning a TextBox object to a Label field does not compile, because neither class derives
    ''' from the other. A value typed as a shared base class compiles only with Option Strict Off,
    ''' and it then throws InvalidCastException at run time if the object is not a Label.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' A Label's Alignment and the font settings in its Style decide where its Text sits inside its
    ''' box. Widening the box moves right-aligned or centred text and leaves left-aligned text in
    ''' place.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Horizontal lines in one section meet cleanly only when their Y values match exactly. A
    ''' difference of 0.01 inch can show as a small step where two rules join.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line45 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label93 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line61 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' A Picture shows the image in its Image property, and SizeMode decides how that image fits
    ''' the box. Clip cuts off whatever exceeds the box, Stretch fills it and can distort, and Zoom
    ''' keeps the aspect ratio. Under Zoom, an image twice as wide as it is tall, placed in a 2 by 2
    ''' inch box, fills 2 by 1 inches.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Image1 As GrapeCity.ActiveReports.SectionReportModel.Picture
    ''' <summary>
    ''' ReportFooter prints once, after the last Detail row. Anything that must follow the full list
    ''' of rows goes here rather than in the page footer.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Shape3 As GrapeCity.ActiveReports.SectionReportModel.Shape
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' A TextBox with SummaryType GrandTotal adds its DataField value over every record when
    ''' SummaryFunc is Sum, and counts the records when SummaryFunc is Count. Three rows of 10, 20
    ''' and 5 give 35 under Sum and 3 under Count.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' A SubTotal summary resets whenever the group named in SummaryGroup starts a new group. Rows
    ''' of 10 and 20 in one group and 5 in the next print 30 for the first group and 5 for the
    ''' second.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label97 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label98 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line46 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line49 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line51 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line52 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line54 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Summaries are computed on the underlying values, and OutputFormat shapes only the printed
    ''' text. Two rows of 0.004 shown with "0.00" each print 0.00, yet their sum of 0.008 prints as
    ''' 0.01, so a total can disagree with the rows printed above it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label102 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label103 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line53 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line48 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line58 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line55 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line83 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line86 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' PageHeader and PageFooter repeat on every printed page. Controls placed in them appear once
    ''' per page, not once per invoice.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' Whether a control repeats on each page depends on the section it sits in, not on its type. A
    ''' Label placed here follows the same Text and Alignment rules as the labels declared earlier.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' TextBox1 through TextBox7 have the same TextBox type as Field1 and the others. The
    ''' DataField, OutputFormat and summary behaviour described above applies to them unchanged;
    ''' only the names differ.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Line87 As GrapeCity.ActiveReports.SectionReportModel.Line
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The bars are generated from the Barcode's Text under the symbology named by its Style, so
    ''' changing that text changes what a scanner reads. The caption printed next to the bars, shown
    ''' when CaptionPosition is not None, is for reading only.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Barcode1 As GrapeCity.ActiveReports.SectionReportModel.Barcode
    ''' <summary>
    ''' SubReport1 takes its content from the report object assigned to its Report property, not
    ''' from this report's own data source.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents SubReport1 As GrapeCity.ActiveReports.SectionReportModel.SubReport
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' These are instance fields, so each new report object gets its own set of controls. Setting
    ''' Text on a control in one open report leaves the same-named control in another report
    ''' untouched.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerBrowsable(Global.System.Diagnostics.DebuggerBrowsableState.Never)>
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' A class-level Dim is Private, so this frmunirekins reference is reachable only from the
    ''' parts of this class. It holds Nothing until it is assigned, and any member access before
    ''' then throws NullReferenceException.
    ''' </summary>
    Dim Vecākforma As frmunirekins
    ''' <summary>
    ''' This field is also Private and holds Nothing until assigned. Its declared type accepts only
    ''' an arunirekinsSubReports instance or a subclass of it.
    ''' </summary>
    Dim rpt As arunirekinsSubReports
    ''' <summary>
    ''' io is an instance field, not Shared, so each new report starts with its own copy set to 0,
    ''' and two open reports never see each other's value.
    ''' </summary>
    Dim io As Integer

End Class
