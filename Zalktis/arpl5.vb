Imports GrapeCity.ActiveReports
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Data.OleDb
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

''' <summary>
''' Section report with fourteen unbound fields filled from an OleDb reader. The report header holds
''' company details and the selection criteria. The page header holds the two-level column titles.
''' The footer holds the count, the totals and a signature line.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class arpl5
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Detail section that prints once for each row that FetchData supplies with EOF set to False.
    ''' Its fourteen text boxes sit side by side from Left 0 to 9.8425 in with no gaps. KeepTogether
    ''' keeps each 0.157 in row from splitting across a page break.
    ''' </summary>
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' Bound to key "1", which FetchData fills from PLgrupakods. It spans Left 0 to 0.394 in,
    ''' exactly under the Label15 header column. The outer query sorts by PLgrupakods first, so rows
    ''' with the same value print next to each other.
    ''' </summary>
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "2", filled from PLinvnr. It is the only detail box with CanShrink set, so it
    ''' may print shorter than 0.157 in when empty.
    ''' </summary>
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Despite its name, this box is bound to key "3", which FetchData fills from PLkartnr. It
    ''' starts at 0.866 in, where Field2 ends (0.394 + 0.472).
    ''' </summary>
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "4", filled from PLnosaukums. It is left-aligned and is the widest column at
    ''' 1.9685 in, matching Label18 in the page header.
    ''' </summary>
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "5", filled from PLsum1, which only the first union branch makes nonzero. The
    ''' number format comes from the resource file, not from code.
    ''' </summary>
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "6", filled from PLsum2. Like key "5", it gets its value only from the branch
    ''' limited to records dated before the start date.
    ''' </summary>
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "7", filled from PLsum3. The outer query computes PLsum3 as SUM(PLsum1-PLsum2)
    ''' over the asset's union rows, not in code.
    ''' </summary>
    Friend WithEvents Field9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "8", filled from PLsum4. Only the in-period branch fills it, summing PLsumplus
    ''' for codes 1, 2 and 4.
    ''' </summary>
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "9", filled from PLsum5, which is the in-period sum of PLsumminus for code 11.
    ''' </summary>
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Printed once at the start of the report. It holds the company block (Label13, Label12,
    ''' Label14), Line1, the title Label7 and the criteria Label8 in a 1.51 in band.
    ''' </summary>
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    ''' <summary>
    ''' Fixed title text set only in the designer. It sits at Top 0.787 in, just below Line1.
    ''' </summary>
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The designer text "label8" is always replaced in DataInitialize. The criteria dates there
    ''' are shown as dd.MM.yyyy, while the SQL uses MM/dd/yyyy.
    ''' </summary>
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Top line of the report header. DataInitialize fills it from GetAtslega("Company").
    ''' </summary>
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' DataInitialize fills it with the street, city and postal values from GetAtslega, joined by
    ''' ", ". The code adds no space after "Adrese:".
    ''' </summary>
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Page header columns come in two heights. Single-level titles such as this one are 0.787 in
    ''' tall. Two-level titles combine a 0.157 in top band with 0.63 in sub-titles, which also
    ''' totals 0.787 in, so the bottom edges line up.
    ''' </summary>
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Header cell over Field2, with the same Left (0.394 in) and Width (0.472 in).
    ''' </summary>
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Header cell over Field5, starting at 0.866 in.
    ''' </summary>
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Header cell over Field6, with the same 1.9685 in width.
    ''' </summary>
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Top-band title spanning Left 3.228 in over Label24, Label23 and Label22. Its width 1.9685
    ''' equals 0.630 + 0.709 + 0.630, so it covers detail keys "5", "6" and "7".
    ''' </summary>
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Top-band title starting at 5.197 in. Its width 2.5197 equals four 0.63 in sub-columns
    ''' (Label1, Label2, Label3, Label5), so it covers keys "8" to "11".
    ''' </summary>
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Top-band title starting at 7.7165 in. Its width 2.126 equals three 0.709 in sub-columns
    ''' (Label6, Label9, Label10), so it covers keys "12" to "14".
    ''' </summary>
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Sub-title at 4.567 in, over key "7".
    ''' </summary>
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Sub-title at 3.858 in, over key "6".
    ''' </summary>
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Sub-title at 3.228 in, over key "5".
    ''' </summary>
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Printed once after the last row, when FetchData sets EOF to True. It holds the count, the
    ''' eleven totals and the signature line. KeepTogether keeps the 0.49 in band on one page.
    ''' </summary>
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    ''' <summary>
    ''' Placed at 2.362 in with width 0.866, so it ends at 3.228 in, where Field12 begins.
    ''' </summary>
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Field12, Field13 and TextBox7 to TextBox14 are grand totals of field keys "5" to "14".
    ''' TextBox6 counts field "1". Renaming a key in Fields.Add breaks these totals as well as the
    ''' detail row. Field12/Field13 example: start value 1000 and depreciation 300 give a residual
    ''' (PLsum3) of 700 in field "7". PLsum10 is computed the same way from PLsum8 and PLsum9.
    ''' </summary>
    Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Repeats at the top of every page, so the column titles reappear after each page break. It
    ''' holds the single-level titles, the three top-band titles and their sub-titles.
    ''' </summary>
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' Printed on every page. It holds the rule Line6, the page counter ReportInfo1 on the left and
    ''' the right-aligned Label4.
    ''' </summary>
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' Rule at the top of the page footer, separating it from the last detail row on the page.
    ''' </summary>
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Right-aligned and 4.803 in wide, starting at 5.039 in. DataInitialize replaces its designer
    ''' text with Dažādi.ZalktisVersija.
    ''' </summary>
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The {PageNumber} and {PageCount} tokens in FormatString are filled in by the report engine
    ''' when the pages are rendered.
    ''' </summary>
    Friend WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    ''' <summary>
    ''' Second header line at Top 0.236 in. DataInitialize prefixes the NMR value with a caption.
    ''' </summary>
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Horizontal rule at 0.63 in, where Label14 ends (0.472 + 0.157). It separates the company
    ''' block from the title.
    ''' </summary>
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Sub-title at 5.197 in, over key "8".
    ''' </summary>
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Sub-title at 5.827 in, over key "9".
    ''' </summary>
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Sub-title at 6.457 in, over key "10".
    ''' </summary>
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Sub-title at 7.087 in, over key "11". It uses 8.25pt instead of 9pt so its longer text fits
    ''' the 0.63 in cell.
    ''' </summary>
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Sub-title at 7.7165 in, over key "12".
    ''' </summary>
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Sub-title at 8.425 in, over key "13".
    ''' </summary>
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Sub-title at 9.134 in, over key "14", ending at the 9.8425 in right edge of the layout.
    ''' </summary>
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Bound to key "10", filled from PLsum6. Only branch three fills PLsum6, and it takes IDs in
    ''' sas1 only, so the value is zero for every other asset.
    ''' </summary>
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "11", filled from PLsum7. Like key "10", only branch three fills it, for IDs in
    ''' sas1.
    ''' </summary>
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "12", filled from PLsum8. Only branch four fills it, and it excludes sas1 IDs,
    ''' so an asset shows values in keys 10–11 or in keys 12–14, not both.
    ''' </summary>
    Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "13", filled from PLsum9. It is zero for assets whose IDs are in sas1.
    ''' </summary>
    Friend WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Bound to key "14", filled from PLsum10. Because branch four omits sas1 IDs, PLsum8 and
    ''' PLsum9 are both 0 for those assets, and this column shows 0.
    ''' </summary>
    Friend WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Caption for TextBox6, spanning 0 to 0.472 in, where TextBox6 begins.
    ''' </summary>
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Counts the printed rows, not distinct IDs. Assets merged by the outer GROUP BY count once,
    ''' and IDs removed by the NOT IN (sas) filter are not counted.
    ''' </summary>
    Friend WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Same Left and Width as Field9, so the total of key "7" sits under its column.
    ''' </summary>
    Friend WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Grand total of key "8", aligned with Field10.
    ''' </summary>
    Friend WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Grand total of key "9", aligned with Field11.
    ''' </summary>
    Friend WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Grand total of key "10". Only sas1 assets add to it.
    ''' </summary>
    Friend WithEvents TextBox10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Grand total of key "11". Only sas1 assets add to it.
    ''' </summary>
    Friend WithEvents TextBox11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Grand total of key "12". Only assets outside sas1 add to it.
    ''' </summary>
    Friend WithEvents TextBox12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Grand total of key "13", aligned with TextBox4.
    ''' </summary>
    Friend WithEvents TextBox13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Grand total of key "14", aligned with TextBox5 at the right edge.
    ''' </summary>
    Friend WithEvents TextBox14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Placed at Top 0.315 in, below the totals row, inside the report footer.
    ''' </summary>
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Rule at the top of the report footer, separating the last detail row from the totals.
    ''' </summary>
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line

    ''' <summary>
    ''' Runs on the shared DBcnn, which must already be open when DataInitialize executes. FetchData
    ''' disposes the command once the rows run out. The connection itself is left open.
    ''' </summary>
    Dim cmd As New OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Opened in DataInitialize and read forward only, one row per FetchData call. It is closed
    ''' when Read returns False.
    ''' </summary>
    Dim dread As OleDbDataReader

    ''' <summary>
    ''' The field initializers run when the report is constructed, so cmd binds to whatever DBcnn
    ''' refers to at that moment. Only its CommandText is set later, in DataInitialize.
    ''' </summary>
    Public Sub New()
        ' The base SectionReport must be built before InitializeComponent adds sections and style
        ' sheet rules to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The report owns no resources of its own to release here. The command and reader are closed
    ''' in FetchData.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing branch is empty, so this override adds no cleanup of its own.
        If disposing Then
        End If
        ' Passes disposal on to the SectionReport base class, which releases the report's own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpl5))
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Field1
        '
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.1574803!
        Me.Field1.Left = 0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0!
        Me.Field1.Width = 0.3937008!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.1574803!
        Me.Field2.Left = 0.3937008!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Field2.Text = "2"
        Me.Field2.Top = 0!
        Me.Field2.Width = 0.472441!
        '
        'Field5
        '
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.1574803!
        Me.Field5.Left = 0.8661418!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Field5.Text = "3"
        Me.Field5.Top = 0!
        Me.Field5.Width = 0.3937007!
        '
        'Field6
        '
        Me.Field6.DataField = "4"
        Me.Field6.Height = 0.1574803!
        Me.Field6.Left = 1.259843!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.Field6.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Field6.Text = "4"
        Me.Field6.Top = 0!
        Me.Field6.Width = 1.968504!
        '
        'Field7
        '
        Me.Field7.DataField = "5"
        Me.Field7.Height = 0.1574803!
        Me.Field7.Left = 3.228347!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field7.Text = "5"
        Me.Field7.Top = 0!
        Me.Field7.Width = 0.6299213!
        '
        'Field8
        '
        Me.Field8.DataField = "6"
        Me.Field8.Height = 0.1574803!
        Me.Field8.Left = 3.858268!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = resources.GetString("Field8.OutputFormat")
        Me.Field8.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field8.Text = "6"
        Me.Field8.Top = 0!
        Me.Field8.Width = 0.7086614!
        '
        'Field9
        '
        Me.Field9.DataField = "7"
        Me.Field9.Height = 0.1574803!
        Me.Field9.Left = 4.566929!
        Me.Field9.Name = "Field9"
        Me.Field9.OutputFormat = resources.GetString("Field9.OutputFormat")
        Me.Field9.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field9.Text = "7"
        Me.Field9.Top = 0!
        Me.Field9.Width = 0.6299213!
        '
        'Field10
        '
        Me.Field10.DataField = "8"
        Me.Field10.Height = 0.1574803!
        Me.Field10.Left = 5.19685!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
        Me.Field10.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field10.Text = "8"
        Me.Field10.Top = 0!
        Me.Field10.Width = 0.6299214!
        '
        'Field11
        '
        Me.Field11.DataField = "9"
        Me.Field11.Height = 0.1574803!
        Me.Field11.Left = 5.826772!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field11.Text = "9"
        Me.Field11.Top = 0!
        Me.Field11.Width = 0.6299214!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "10"
        Me.TextBox1.Height = 0.1574803!
        Me.TextBox1.Left = 6.456693!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox1.Text = "10"
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 0.6299214!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "11"
        Me.TextBox2.Height = 0.1574803!
        Me.TextBox2.Left = 7.086615!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox2.Text = "11"
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 0.629921!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "12"
        Me.TextBox3.Height = 0.1574803!
        Me.TextBox3.Left = 7.716536!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = resources.GetString("TextBox3.OutputFormat")
        Me.TextBox3.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox3.Text = "12"
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 0.7086616!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "13"
        Me.TextBox4.Height = 0.1574803!
        Me.TextBox4.Left = 8.425197!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.OutputFormat = resources.GetString("TextBox4.OutputFormat")
        Me.TextBox4.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox4.Text = "13"
        Me.TextBox4.Top = 0!
        Me.TextBox4.Width = 0.7086616!
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "14"
        Me.TextBox5.Height = 0.1574803!
        Me.TextBox5.Left = 9.133859!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OutputFormat = resources.GetString("TextBox5.OutputFormat")
        Me.TextBox5.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox5.Text = "14"
        Me.TextBox5.Top = 0!
        Me.TextBox5.Width = 0.7086616!
        '
        'Label7
        '
        Me.Label7.Height = 0.2362205!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 12pt; text-align: center; ddo-char-set: 186"
        Me.Label7.Text = "Pamatlīdzekļu uzskaites vērtības un nolietojuma perioda apgrozījums nodokļu grāmatvedībā"
        Me.Label7.Top = 0.7874016!
        Me.Label7.Width = 9.84252!
        '
        'Label8
        '
        Me.Label8.Height = 0.3149606!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "text-align: left; ddo-char-set: 186"
        Me.Label8.Text = "label8"
        Me.Label8.Top = 1.102362!
        Me.Label8.Width = 9.84252!
        '
        'Label12
        '
        Me.Label12.Height = 0.2362205!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label12.Text = "Label12"
        Me.Label12.Top = 0.2362205!
        Me.Label12.Width = 9.84252!
        '
        'Label13
        '
        Me.Label13.Height = 0.2362205!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 0!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "text-align: center; ddo-char-set: 186"
        Me.Label13.Text = "Label13"
        Me.Label13.Top = 0!
        Me.Label13.Width = 9.84252!
        '
        'Label14
        '
        Me.Label14.Height = 0.1574803!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label14.Text = "Label14"
        Me.Label14.Top = 0.472441!
        Me.Label14.Width = 9.84252!
        '
        'Label15
        '
        Me.Label15.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label15.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label15.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label15.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Height = 0.7874016!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 0!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.25pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label15.Text = "PL grupas kods"
        Me.Label15.Top = 0!
        Me.Label15.Width = 0.3937008!
        '
        'Label16
        '
        Me.Label16.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label16.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label16.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label16.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label16.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Height = 0.7874016!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0.3937008!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label16.Text = "PL inven- tāra nr."
        Me.Label16.Top = 0!
        Me.Label16.Width = 0.472441!
        '
        'Label17
        '
        Me.Label17.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label17.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label17.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label17.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label17.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Height = 0.7874016!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 0.8661418!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label17.Text = "PL kar- tītes nr."
        Me.Label17.Top = 0!
        Me.Label17.Width = 0.3937007!
        '
        'Label18
        '
        Me.Label18.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label18.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Height = 0.7874016!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 1.259843!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label18.Text = "Pamatlīdzekļa nosaukums"
        Me.Label18.Top = 0!
        Me.Label18.Width = 1.968504!
        '
        'Label19
        '
        Me.Label19.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label19.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label19.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label19.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label19.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Height = 0.1574803!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 3.228347!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label19.Text = "Atlikumi perioda sākumā"
        Me.Label19.Top = 0!
        Me.Label19.Width = 1.968504!
        '
        'Label20
        '
        Me.Label20.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label20.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label20.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label20.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label20.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Height = 0.1574803!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 5.19685!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label20.Text = "Perioda izmaiņas"
        Me.Label20.Top = 0!
        Me.Label20.Width = 2.519685!
        '
        'Label21
        '
        Me.Label21.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label21.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label21.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label21.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label21.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Height = 0.1574803!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 7.716536!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label21.Text = "Atlikumi perioda beigās"
        Me.Label21.Top = 0!
        Me.Label21.Width = 2.125984!
        '
        'Label22
        '
        Me.Label22.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label22.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label22.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label22.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label22.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Height = 0.6299213!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 4.566929!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label22.Text = "Atlikusī vērtība"
        Me.Label22.Top = 0.1574803!
        Me.Label22.Width = 0.6299213!
        '
        'Label23
        '
        Me.Label23.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label23.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Height = 0.6299213!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 3.858268!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label23.Text = "Uzkrātais nolietojums"
        Me.Label23.Top = 0.1574803!
        Me.Label23.Width = 0.7086614!
        '
        'Label24
        '
        Me.Label24.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label24.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label24.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label24.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label24.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Height = 0.6299213!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 3.228347!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label24.Text = "Uzskaites vērtība"
        Me.Label24.Top = 0.1574803!
        Me.Label24.Width = 0.6299213!
        '
        'Label34
        '
        Me.Label34.Height = 0.1574803!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 2.362205!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label34.Text = "Kopā, :"
        Me.Label34.Top = 0!
        Me.Label34.Width = 0.8661416!
        '
        'Field12
        '
        Me.Field12.DataField = "5"
        Me.Field12.Height = 0.1574803!
        Me.Field12.Left = 3.228347!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Field12.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field12.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field12.Text = "5"
        Me.Field12.Top = 0!
        Me.Field12.Width = 0.6299213!
        '
        'Field13
        '
        Me.Field13.DataField = "6"
        Me.Field13.Height = 0.1574803!
        Me.Field13.Left = 3.858268!
        Me.Field13.Name = "Field13"
        Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
        Me.Field13.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Field13.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field13.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field13.Text = "6"
        Me.Field13.Top = 0!
        Me.Field13.Width = 0.7086615!
        '
        'Label11
        '
        Me.Label11.Height = 0.1574803!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = ""
        Me.Label11.Text = "Skaits:"
        Me.Label11.Top = 0!
        Me.Label11.Width = 0.472441!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "1"
        Me.TextBox6.Height = 0.1574803!
        Me.TextBox6.Left = 0.472441!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.TextBox6.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
        Me.TextBox6.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox6.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox6.Text = "1"
        Me.TextBox6.Top = 0!
        Me.TextBox6.Width = 0.6299213!
        '
        'TextBox7
        '
        Me.TextBox7.DataField = "7"
        Me.TextBox7.Height = 0.1574803!
        Me.TextBox7.Left = 4.566929!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.OutputFormat = resources.GetString("TextBox7.OutputFormat")
        Me.TextBox7.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox7.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox7.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox7.Text = "7"
        Me.TextBox7.Top = 0!
        Me.TextBox7.Width = 0.6299214!
        '
        'TextBox8
        '
        Me.TextBox8.DataField = "8"
        Me.TextBox8.Height = 0.1574803!
        Me.TextBox8.Left = 5.19685!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.OutputFormat = resources.GetString("TextBox8.OutputFormat")
        Me.TextBox8.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox8.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox8.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox8.Text = "8"
        Me.TextBox8.Top = 0!
        Me.TextBox8.Width = 0.6299214!
        '
        'TextBox9
        '
        Me.TextBox9.DataField = "9"
        Me.TextBox9.Height = 0.1574803!
        Me.TextBox9.Left = 5.826772!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.OutputFormat = resources.GetString("TextBox9.OutputFormat")
        Me.TextBox9.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox9.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox9.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox9.Text = "9"
        Me.TextBox9.Top = 0!
        Me.TextBox9.Width = 0.629921!
        '
        'TextBox10
        '
        Me.TextBox10.DataField = "10"
        Me.TextBox10.Height = 0.1574803!
        Me.TextBox10.Left = 6.456693!
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.OutputFormat = resources.GetString("TextBox10.OutputFormat")
        Me.TextBox10.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox10.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox10.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox10.Text = "10"
        Me.TextBox10.Top = 0!
        Me.TextBox10.Width = 0.6299214!
        '
        'TextBox11
        '
        Me.TextBox11.DataField = "11"
        Me.TextBox11.Height = 0.1574803!
        Me.TextBox11.Left = 7.086615!
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.OutputFormat = resources.GetString("TextBox11.OutputFormat")
        Me.TextBox11.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox11.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox11.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox11.Text = "11"
        Me.TextBox11.Top = 0!
        Me.TextBox11.Width = 0.629921!
        '
        'TextBox12
        '
        Me.TextBox12.DataField = "12"
        Me.TextBox12.Height = 0.1574803!
        Me.TextBox12.Left = 7.716536!
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.OutputFormat = resources.GetString("TextBox12.OutputFormat")
        Me.TextBox12.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox12.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox12.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox12.Text = "12"
        Me.TextBox12.Top = 0!
        Me.TextBox12.Width = 0.7086616!
        '
        'TextBox13
        '
        Me.TextBox13.DataField = "13"
        Me.TextBox13.Height = 0.1574803!
        Me.TextBox13.Left = 8.425197!
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.OutputFormat = resources.GetString("TextBox13.OutputFormat")
        Me.TextBox13.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox13.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox13.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox13.Text = "13"
        Me.TextBox13.Top = 0!
        Me.TextBox13.Width = 0.7086616!
        '
        'TextBox14
        '
        Me.TextBox14.DataField = "14"
        Me.TextBox14.Height = 0.1574803!
        Me.TextBox14.Left = 9.133859!
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.OutputFormat = resources.GetString("TextBox14.OutputFormat")
        Me.TextBox14.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox14.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox14.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox14.Text = "14"
        Me.TextBox14.Top = 0!
        Me.TextBox14.Width = 0.7086616!
        '
        'Label25
        '
        Me.Label25.Height = 0.1574803!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label25.Text = "Atbildīgā darbinieka paraksts: _____________"
        Me.Label25.Top = 0.3149606!
        Me.Label25.Width = 2.992126!
        '
        'Label1
        '
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Height = 0.6299213!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 5.19685!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label1.Text = "Saņemta PL uzskaites vērtībā"
        Me.Label1.Top = 0.1574803!
        Me.Label1.Width = 0.6299213!
        '
        'Label2
        '
        Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Height = 0.6299213!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 5.826772!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label2.Text = "Pamat- līdzekļa nolieto- jums"
        Me.Label2.Top = 0.1574803!
        Me.Label2.Width = 0.6299213!
        '
        'Label3
        '
        Me.Label3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Height = 0.6299213!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 6.456693!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label3.Text = "Izslēg- šana PL uzskaites vērtībā"
        Me.Label3.Top = 0.1574803!
        Me.Label3.Width = 0.629921!
        '
        'Label5
        '
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Height = 0.6299213!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 7.086615!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 8.25pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label5.Text = "Izslēgtā PL uzkrātā nolietojuma vērtībā"
        Me.Label5.Top = 0.1574803!
        Me.Label5.Width = 0.6299213!
        '
        'Label6
        '
        Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Height = 0.6299213!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 7.716536!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label6.Text = "Uzskaites vērtība"
        Me.Label6.Top = 0.1574803!
        Me.Label6.Width = 0.7086613!
        '
        'Label9
        '
        Me.Label9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Height = 0.6299213!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 8.425197!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label9.Text = "Uzkrātais nolieto- jums"
        Me.Label9.Top = 0.1574803!
        Me.Label9.Width = 0.7086616!
        '
        'Label10
        '
        Me.Label10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Height = 0.6299213!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 9.133859!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label10.Text = "Atlikusī vērtība"
        Me.Label10.Top = 0.1574803!
        Me.Label10.Width = 0.7086611!
        '
        'Label4
        '
        Me.Label4.Height = 0.1574803!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 5.03937!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label4.Text = "Label4"
        Me.Label4.Top = 0!
        Me.Label4.Width = 4.80315!
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Lpp. {PageNumber}, kopā {PageCount}."
        Me.ReportInfo1.Height = 0.1574803!
        Me.ReportInfo1.Left = 0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.ReportInfo1.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.ReportInfo1.Top = 0!
        Me.ReportInfo1.Width = 1.338583!
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field8, Me.Field9, Me.Field10, Me.Field11, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5})
        Me.Detail.Height = 0.1574803!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label7, Me.Label8, Me.Label12, Me.Label13, Me.Label14, Me.Line1})
        Me.ReportHeader.Height = 1.510417!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.6299213!
        Me.Line1.Width = 9.84252!
        Me.Line1.X1 = 0!
        Me.Line1.X2 = 9.84252!
        Me.Line1.Y1 = 0.6299213!
        Me.Line1.Y2 = 0.6299213!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label34, Me.Field12, Me.Field13, Me.Label11, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10, Me.TextBox11, Me.TextBox12, Me.TextBox13, Me.TextBox14, Me.Label25, Me.Line2})
        Me.ReportFooter.Height = 0.4895833!
        Me.ReportFooter.KeepTogether = True
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0!
        Me.Line2.Width = 9.84252!
        Me.Line2.X1 = 0!
        Me.Line2.X2 = 9.84252!
        Me.Line2.Y1 = 0!
        Me.Line2.Y2 = 0!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label16, Me.Label15, Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label22, Me.Label23, Me.Label24, Me.Label1, Me.Label2, Me.Label3, Me.Label5, Me.Label6, Me.Label9, Me.Label10})
        Me.PageHeader.Height = 0.8271927!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label4, Me.ReportInfo1, Me.Line6})
        Me.PageFooter.Height = 0.1666667!
        Me.PageFooter.Name = "PageFooter"
        '
        'Line6
        '
        Me.Line6.Height = 0!
        Me.Line6.Left = 0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 9.842361!
        Me.Line6.X1 = 0!
        Me.Line6.X2 = 9.842361!
        Me.Line6.Y1 = 0!
        Me.Line6.Y2 = 0!
        '
        'arpl5
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 9.897638!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Builds the report query and opens the reader that FetchData consumes. The inner query is a
    ''' UNION ALL of four branches that each return one row per asset with columns PLsum1 to PLsum9,
    ''' zero where the branch does not supply them. The outer query then adds these rows up per
    ''' asset. Branch one holds start-of-period totals from records dated before the start date.
    ''' Branch two holds movements inside the period. Branches three and four hold end-of-period
    ''' totals up to the end date, split by sas1. Dates are written as Access literals, #MM/dd/yyyy
    ''' ...#, and the end bound runs to 11:59:59 PM so the whole end day is included. Papildus is
    ''' appended to every branch, so the filters apply to each branch alike.
    ''' </summary>
    Private Sub arpl5_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize

10:     On Error GoTo ErrorLabel
20:
30:
40:
50:
60:     PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape

61:     Label13.Text = DatuIegūšana.GetAtslega("Company")
62:     Label12.Text = "Reģistrācijas numurs: " & DatuIegūšana.GetAtslega("NMR")
63:     Label14.Text = "Adrese:" & DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")

        'Atlases nosacījumi
64:     Label8.Text = "Atlases nosacījumi: periods no " & frmplatskaites.DateTimePicker1.Value.ToString("dd.MM.yyyy") & " līdz " _
                      & frmplatskaites.DateTimePicker2.Value.ToString("dd.MM.yyyy") & "; PL grupa: " & frmplatskaites.Combo1.Text _
                      & "; atrašanās vieta: " & frmplatskaites.Combo2.Text & "; atbildīgais darbinieks: " & frmplatskaites.Combo3.Text _
                      & "; pamatlīdzeklis: " & frmplatskaites.Combo4.Text

65:     Label4.Text = Dažādi.ZalktisVersija
        ' Replaces the designer text "Kopā, :" so the totals caption shows the balance currency.
        Label34.Text = "Kopā, " & Sistēmdati.BilancesValuta & ":"


100:    Fields.Add("1")
110:    Fields.Add("2")
120:    Fields.Add("3")
130:    Fields.Add("4")
140:    Fields.Add("5")
150:    Fields.Add("6")
160:    Fields.Add("7")
170:    Fields.Add("8")
180:    Fields.Add("9")
190:    Fields.Add("10")
200:    Fields.Add("11")
210:    Fields.Add("12")
220:    Fields.Add("13")
230:    Fields.Add("14")

        ' Filled with the union first and then replaced by the outer query that embeds it, so the
        ' union has to be complete before the outer query is built. The outer query groups by
        ' inventory number, card number, name and group code, not by ID. Two assets that share all
        ' four values appear as one row.
        Dim sql_nav_rinda As String

231:    Dim Papildus As String = frmplatskaites.Atlasebezdatuma() 'Papildus nosacījumi

        ' IDs with a code 3 record dated before the period start. The outer query drops these IDs
        ' from the result entirely, whatever their other records hold.
        Dim sas As String
232:    sas = "SELECT PLsaraksts.PLsarakstsID AS ID FROM PLsaraksts, PLdati "
233:    sas = sas & " WHERE PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
240:    sas = sas & " AND PLdatikods = 3 " 'Pirkšana
250:    sas = sas & " AND PLdatidatums < #" & frmplatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "

        ' IDs with a code 3 record inside the period, both ends included. Branch three takes only
        ' these IDs (IN) and branch four takes only the rest (NOT IN). Each asset therefore gets
        ' its end figures from exactly one branch: PLsum6/PLsum7 for IDs in sas1, PLsum8/PLsum9
        ' for the others.
        Dim sas1 As String
260:    sas1 = "SELECT PLsaraksts.PLsarakstsID AS ID FROM PLsaraksts, PLdati "
270:    sas1 = sas1 & " WHERE PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
280:    sas1 = sas1 & " AND PLdatikods = 3 " 'Pirkšana
290:    sas1 = sas1 & " AND PLdatidatums >= #" & frmplatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "
300:    sas1 = sas1 & " AND PLdatidatums <= #" & frmplatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "

        'Rādījumi par perioda sākumu (tabulas kolonna 3+4-5)
1000:   sql_nav_rinda = "SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1001:   sql_nav_rinda = sql_nav_rinda & " SUM(IIF(PLdatikods >=0 AND PLdatikods <=4,PLsumplus,0)) AS PLsum1, " 'Uzskaites vērtība periožd sākumā 3
1002:   sql_nav_rinda = sql_nav_rinda & " SUM(IIF(PLdatikods = 11,PLsumminus,0)) AS PLsum2, " 'Uzkrātais nolietojums 4

1005:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum4, 0 AS PLsum5, 0 AS PLsum6, 0 AS PLsum7, "
1006:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum8, 0 AS PLsum9 "

1030:   sql_nav_rinda = sql_nav_rinda & " FROM PLgrupa, PLsaraksts, PLdati "
1040:   sql_nav_rinda = sql_nav_rinda & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1050:   sql_nav_rinda = sql_nav_rinda & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1060:   sql_nav_rinda = sql_nav_rinda & " AND PLdatidatums < #" & frmplatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# " 'Definē periodu no
1065:   sql_nav_rinda = sql_nav_rinda & Papildus
1070:   sql_nav_rinda = sql_nav_rinda & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"

        'Rādījumi par periodu (tabulas kolonna 6-8) = norakstīšana
1210:   sql_nav_rinda = sql_nav_rinda & " UNION ALL "

1220:   sql_nav_rinda = sql_nav_rinda & " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1221:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum1, 0 AS PLsum2, "
1230:   sql_nav_rinda = sql_nav_rinda & " SUM(IIF(PLdatikods=1 OR PLdatikods=2 OR PLdatikods=4,PLsumplus,0)) AS PLsum4, " 'Iegādes vērtība ar ievešanu 6
1240:   sql_nav_rinda = sql_nav_rinda & " SUM(IIF(PLdatikods = 11,PLsumminus,0)) AS PLsum5, " 'Izslēgts 7
1241:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum6, "
1242:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum7, "
1250:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum8, 0 AS PLsum9 "

1260:   sql_nav_rinda = sql_nav_rinda & " FROM PLgrupa, PLsaraksts, PLdati "
1270:   sql_nav_rinda = sql_nav_rinda & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1280:   sql_nav_rinda = sql_nav_rinda & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1291:   sql_nav_rinda = sql_nav_rinda & " AND PLdatidatums >= #" & frmplatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# "
1292:   sql_nav_rinda = sql_nav_rinda & " AND PLdatidatums <= #" & frmplatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# " 'Definē periodu no, līdz ir šeit
1293:   sql_nav_rinda = sql_nav_rinda & Papildus
1300:   sql_nav_rinda = sql_nav_rinda & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"

        'Rādījumi par periodu (tabulas daļas 9 un 10 veidošanas vērtību síeviešana) = treškārt pievienošana
1310:   sql_nav_rinda = sql_nav_rinda & " UNION ALL "

1320:   sql_nav_rinda = sql_nav_rinda & " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1321:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum1, 0 AS PLsum2, "
1322:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum4, "
1323:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum5, "
1324:   sql_nav_rinda = sql_nav_rinda & " SUM(IIF(PLdatikods =1 OR PLdatikods = 2 OR PLdatikods = 4,PLsumplus,0)) AS PLsum6, " 'Ievesšanā
1325:   sql_nav_rinda = sql_nav_rinda & " SUM(IIF(PLdatikods = 11,PLsumminus,0)) AS PLsum7, " 'No pieaugumu ievestajiem pamatlīdzekļiem līdz ir šeit
1326:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum8, 0 AS PLsum9 "
1327:   sql_nav_rinda = sql_nav_rinda & " FROM PLgrupa, PLsaraksts, PLdati "
1328:   sql_nav_rinda = sql_nav_rinda & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1329:   sql_nav_rinda = sql_nav_rinda & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1331:   sql_nav_rinda = sql_nav_rinda & " AND PLdatidatums <= #" & frmplatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# " 'no pieaugumu ievestajiem pamatlīdzekļiem līdz ir šeit


        'Piesaista vēsturei tikai tos PL, kuriem ir kustība vēsturē perioda ietvaros (līdz Piegiešanu), un attiecīgi analīzē atmet Papildus nosacījumā, kurus pievieno vēsturei neatkarīgi no veiktajām kustībām perioda ietvaros
        'Nepieciešams, jo pēc uzņēmuma reorganizēšanas, kad PLsaraksta/grupa var nebūt tieši atrašanās vietai, kur notikusi inventarizācija, jo tā jau notikusi uzņēmuma kopējās vēsturē, bet ne pēc reorganizācijas, kurā paliek katrā uzņēmumā tās PL grupas vai PL kurām nav kustības pēc reorganizēšanas
1332:   sql_nav_rinda = sql_nav_rinda & " AND PLsaraksts.PLsarakstsID IN (" & sas1 & ")"

1333:   sql_nav_rinda = sql_nav_rinda & Papildus
1334:   sql_nav_rinda = sql_nav_rinda & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"
        'Piesaista šeit, ja ir kustība uz ieviestajiem
1335:   sql_nav_rinda = sql_nav_rinda & " UNION ALL "

1350:   sql_nav_rinda = sql_nav_rinda & " SELECT PLsaraksts.PLsarakstsID AS ID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, "
1351:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum1, 0 AS PLsum2, "
1352:   sql_nav_rinda = sql_nav_rinda & " 0 as PLsum4, 0 as PLsum5, "
1353:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum6, "
1354:   sql_nav_rinda = sql_nav_rinda & " 0 AS PLsum7, "

1360:   sql_nav_rinda = sql_nav_rinda & " SUM(IIF(PLdatikods >=0 AND PLdatikods <=4,PLsumplus,0)) AS PLsum8, " 'Uzskaites vērtība perioda beigās  4+6-7
1361:   sql_nav_rinda = sql_nav_rinda & " SUM(IIF(PLdatikods = 11,PLsumminus,0)) AS PLsum9 " 'Uzkrātais nolietojums 4
1362:   sql_nav_rinda = sql_nav_rinda & " FROM PLgrupa, PLsaraksts, PLdati "
1363:   sql_nav_rinda = sql_nav_rinda & " WHERE PLgrupa.PLgrupaID = PLsaraksts.PLgrupaID "
1364:   sql_nav_rinda = sql_nav_rinda & " AND PLsaraksts.PLsarakstsID = PLdati.PLsarakstsID "
1365:   sql_nav_rinda = sql_nav_rinda & " AND PLdatidatums <= #" & frmplatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# "  'Definē periodu no, līdz ir šeit
1366:   sql_nav_rinda = sql_nav_rinda & " AND PLsaraksts.PLsarakstsID NOT IN (" & sas1 & ")"
1367:   sql_nav_rinda = sql_nav_rinda & Papildus
1368:   sql_nav_rinda = sql_nav_rinda & " GROUP BY PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods"

1500:   sql_nav_rinda = "SELECT PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, " &
                        "SUM(PLsum1) AS PLsum1, " &
                        "SUM(PLsum2) AS PLsum2, " &
                        "SUM(PLsum1-PLsum2) AS PLsum3, " &
                        "SUM(PLsum4) AS PLsum4, " &
                        "SUM(PLsum5) AS PLsum5, " &
                        "SUM(PLsum6) AS PLsum6, " &
                        "SUM(PLsum7) AS PLsum7, " &
                        "SUM(PLsum8) AS PLsum8, " &
                        "SUM(PLsum9) AS PLsum9, " &
                        "SUM(PLsum8-PLsum9) AS PLsum10 " &
                        "FROM (" & sql_nav_rinda & ") " &
                        "WHERE ID NOT IN (" & sas & ") " &
                        "GROUP BY PLinvnr, PLkartnr, PLnosaukums, PLgrupakods " &
                        "ORDER BY PLgrupakods, PLinvnr"

1610:   cmd.CommandText = sql_nav_rinda

1620:   dread = cmd.ExecuteReader
1630:
9000:   Exit Sub
' Logs the error with Erl, the numeric line label, and leaves the procedure. dread may then be
' unset, and FetchData handles that through its own error path.
ErrorLabel:
9030:   Call ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Supplies one row per call. Each value goes into the field key that the matching detail and
    ''' footer text boxes use as DataField. A NULL in any column fails CStr or CDec. The handler
    ''' then ends the report at that row.
    ''' </summary>
    Private Sub arpl5_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
10:     On Error GoTo ErrorLabel
99:     If dread.Read = True Then
100:        Fields("1").Value = CStr(dread.Item("PLgrupakods")) '1
110:        Fields("2").Value = CStr(dread.Item("PLinvnr")) '2
120:        Fields("3").Value = CStr(dread.Item("PLkartnr")) '3
130:        Fields("4").Value = CStr(dread.Item("PLnosaukums")) '4
140:        Fields("5").Value = CDec(dread.Item("PLsum1")) '5
150:        Fields("6").Value = CDec(dread.Item("PLsum2")) '6
160:        Fields("7").Value = CDec(dread.Item("PLsum3")) '7
170:        Fields("8").Value = CDec(dread.Item("PLsum4")) '8
180:        Fields("9").Value = CDec(dread.Item("PLsum5")) '9
190:        Fields("10").Value = CDec(dread.Item("PLsum6")) '10
200:        Fields("11").Value = CDec(dread.Item("PLsum7")) '11
210:        Fields("12").Value = CDec(dread.Item("PLsum8")) '12
220:        Fields("13").Value = CDec(dread.Item("PLsum9")) '13
230:        Fields("14").Value = CDec(dread.Item("PLsum10")) '14
240:        eArgs.EOF = False
250:
        Else
260:        dread.Close()
270:        cmd.Dispose()
280:        eArgs.EOF = True
290:
        End If
9000:   Exit Sub
' Setting EOF here stops the report. Without it the engine would keep calling FetchData after an
' error. If DataInitialize failed before the reader was opened, the first Read lands here as well.
ErrorLabel:
9030:   Call ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   If dread IsNot Nothing Then dread.Close()
9050:   cmd.Dispose()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Errors here are logged and cleared, so the report still runs. Landscape orientation is also
    ''' set in the designer and again in DataInitialize.
    ''' </summary>
    Private Sub arpl5_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
10:     On Error GoTo ErrorLabel
100:    arDruka.arSetAinava(Me)
9000:   Exit Sub
' Unlike the FetchData handler, this one does not touch the data. It logs the failure under
' "ReportStart" and clears Err, so the report continues with the page settings already set by the
' designer.
ErrorLabel:
9030:   Call ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
