''' <summary>
''' Layout lives in InitializeComponent and is maintained through the ActiveReports designer.
''' Columns and rule lines run from 0 to 9.68504 in. This fits the landscape page: 11 - 0.5905512
''' left margin - 0 right margin = 10.41 in, which is at least the PrintWidth of 9.789 in.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class arpz17
  Inherits GrapeCity.ActiveReports.SectionReport

  ''' <summary>
  ''' Holds one row per FetchData call; KeepTogether keeps a row from splitting across pages, and
  ''' Line2 draws a rule at the top of each row.
  ''' </summary>
  Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
  ''' <summary>
  ''' Sits right of Field1, which ends at 0.2951389 in; FetchData fills PreceID with CStr of grid
  ''' column "1".
  ''' </summary>
  Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' Nr is [me] + 1, so the first printed row shows 1, not the zero-based grid index.
  ''' </summary>
  Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' Nosaukums comes from the cell's Text, not its Value, so it prints whatever the grid shows.
  ''' </summary>
  Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' The format "0.####" keeps at most four decimals and drops trailing zeros, so 2.5000 prints as
  ''' 2.5 and 3 prints as 3.
  ''' </summary>
  Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' The format "0.######" allows up to six decimals, so 0.125 prints as 0.125 and 4 prints as 4.
  ''' </summary>
  Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' The format "0.00" always gives two decimals, so 12.5 prints as 12.50.
  ''' </summary>
  Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' Each row draws only a top rule, so the last row is closed by Line46 at the top of the report
  ''' footer.
  ''' </summary>
  Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
  ''' <summary>
  ''' Printed once before the first row; the column header boxes at Top 1.968504 and height 0.3937
  ''' end at about 2.362 in, just inside the 2.383612 in section height.
  ''' </summary>
  Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
  Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' DataInitialize formats the date as year, a literal ".gada ", then day and "."; the escapes
  ''' stop g, a and d from acting as format letters. The month name from Menesis is appended with no
  ''' space.
  ''' </summary>
  Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' Shows frmpz17.text2 after the static "Nr. " in Label1; Line4 underlines it across the same
  ''' 1.0236 in width.
  ''' </summary>
  Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' Joins the two address keys with ", ".
  ''' </summary>
  Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' DataInitialize replaces this bold title with Combo2.Text.
  ''' </summary>
  Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' Holds one long string built from five form fields, beginning with the source and target
  ''' warehouse.
  ''' </summary>
  Friend WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' Filled from the "Company" key at the top of the page.
  ''' </summary>
  Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
  ''' <summary>
  ''' Rule under the three centred company lines (Label19, Label7, Label8).
  ''' </summary>
  Friend WithEvents Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
  ''' <summary>
  ''' The designer text with "Ls" is shown only if DataInitialize fails before step 1200; otherwise
  ''' the currency comes from Sistēmdati.BilancesValuta.
  ''' </summary>
  Friend WithEvents Label94 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' Printed once after the last row: a boxed totals strip from 0 to 0.2362 in, then three
  ''' signature lines.
  ''' </summary>
  Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
  ''' <summary>
  ''' Left end of the totals strip; Line47 at 4.251969 forms its left edge.
  ''' </summary>
  Friend WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' A footer grand total of the Daudzums field over all rows, not the per-row value. It shares its
  ''' name with the field only.
  ''' </summary>
  Friend WithEvents Daudzums As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' Grand total of Summa. Its Left and Width line up with the Summa column above it.
  ''' </summary>
  Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' Full-width top rule that closes the last detail row.
  ''' </summary>
  Friend WithEvents Line46 As GrapeCity.ActiveReports.SectionReportModel.Line
  Friend WithEvents Line47 As GrapeCity.ActiveReports.SectionReportModel.Line
  ''' <summary>
  ''' Bottom edge of the totals box, from 4.251969 to 9.68504.
  ''' </summary>
  Friend WithEvents Line48 As GrapeCity.ActiveReports.SectionReportModel.Line
  Friend WithEvents Label106 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' First of three signature lines, at 0.551, 0.787 and 1.024 in; each has position, signature and
  ''' name captions just below it.
  ''' </summary>
  Friend WithEvents Line89 As GrapeCity.ActiveReports.SectionReportModel.Line
  Friend WithEvents Label107 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label108 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' X1 is greater than X2 here, but the line still covers the same span as Line89.
  ''' </summary>
  Friend WithEvents Line90 As GrapeCity.ActiveReports.SectionReportModel.Line
  Friend WithEvents Label109 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' Height 0, so it takes no space on the page.
  ''' </summary>
  Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
  ''' <summary>
  ''' Shows "page N, of M pages" through ReportInfo1. PageCount is only known after the whole report
  ''' has run.
  ''' </summary>
  Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
  ''' <summary>
  ''' Text is Nothing, and nothing in this class sets it, so it prints empty.
  ''' </summary>
  Friend WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
  Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
  Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' {PageNumber} and {PageCount} are filled in by the report engine for each page.
  ''' </summary>
  Friend WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
  Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
  ''' <summary>
  ''' With no OutputFormat, the Decimal prints in its default form, with as many digits as the value
  ''' holds.
  ''' </summary>
  Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' Rightmost column: 8.897638 + 0.7874022 = 9.68504, the right end of every rule line.
  ''' </summary>
  Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' Sums Uzcen% but is hidden, so the cell between Line10 and Line9 prints empty.
  ''' </summary>
  Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' The Uzcen total has no OutputFormat, unlike the Summa, PVN and Galasum totals, which use
  ''' "0.00".
  ''' </summary>
  Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' The vertical lines in the totals strip sit at the detail column Lefts, so each total lines up
  ''' under its column.
  ''' </summary>
  Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
  ''' <summary>
  ''' Grand total of PVN, printed with two decimals. The detail PVN box uses "0.00;-0.00; " so a
  ''' zero shows as a blank there.
  ''' </summary>
  Private WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  ''' <summary>
  ''' The three sections of the format cover positive, negative and zero: 1.5 prints as 1.50 and
  ''' -0.2 as -0.20.
  ''' </summary>
  Private WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox

  ''' <summary>
  ''' Row cursor for FetchData. It starts at 0 and is only ever incremented. A second run on the
  ''' same instance would begin past the last row and print no items, so create a new instance for
  ''' each print.
  ''' </summary>
  Dim [me] As Integer

  ''' <summary>
  ''' The Handles clauses wire the events; the engine raises ReportStart, then DataInitialize, then
  ''' FetchData once per row until EOF.
  ''' </summary>
  Public Sub New()
    ' The base report must exist before InitializeComponent sets its PageSettings, Sections and
    ' StyleSheet.
    MyBase.New()
    InitializeComponent()
  End Sub

  ''' <summary>
  ''' The controls are owned by the report's sections. Nothing extra is released here, and the base
  ''' class handles disposal.
  ''' </summary>
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
    End If
    MyBase.Dispose(disposing)
  End Sub

  'NOTE: The following procedure is required by the ActiveReports Designer
  'It can be modified using the ActiveReports Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpz17))
    Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
    Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
    Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Label94 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
    Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label109 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label107 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label108 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Daudzums = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Line47 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Label106 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Line89 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line90 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
    Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
    Me.Label92 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
    CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label94, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label109, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label107, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label108, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Daudzums, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label106, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label92, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Detail
    '
    Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox8, Me.Field6, Me.Field1, Me.Field2, Me.Field3, Me.Field4, Me.Field5, Me.Field7, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.Line2})
    Me.Detail.Height = 0.1574803!
    Me.Detail.KeepTogether = True
    Me.Detail.Name = "Detail"
    '
    'TextBox8
    '
    Me.TextBox8.DataField = "PVN"
    Me.TextBox8.Height = 0.1574803!
    Me.TextBox8.Left = 7.795276!
    Me.TextBox8.Name = "TextBox8"
    Me.TextBox8.OutputFormat = "0.00;-0.00; "
    Me.TextBox8.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.TextBox8.Text = "PVN"
    Me.TextBox8.Top = 0!
    Me.TextBox8.Width = 0.3937006!
    '
    'Field6
    '
    Me.Field6.DataField = "PreceID"
    Me.Field6.Height = 0.1574803!
    Me.Field6.Left = 0.2951389!
    Me.Field6.Name = "Field6"
    Me.Field6.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
    Me.Field6.Text = "PreceID"
    Me.Field6.Top = 0!
    Me.Field6.Width = 1.043444!
    '
    'Field1
    '
    Me.Field1.CanShrink = True
    Me.Field1.DataField = "Nr"
    Me.Field1.Height = 0.1574803!
    Me.Field1.Left = 0!
    Me.Field1.Name = "Field1"
    Me.Field1.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
    Me.Field1.Text = "Nr"
    Me.Field1.Top = 0!
    Me.Field1.Width = 0.2951389!
    '
    'Field2
    '
    Me.Field2.CanShrink = True
    Me.Field2.DataField = "Nosaukums"
    Me.Field2.Height = 0.1574803!
    Me.Field2.Left = 1.338583!
    Me.Field2.Name = "Field2"
    Me.Field2.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
    Me.Field2.Text = "Nosaukums"
    Me.Field2.Top = 0!
    Me.Field2.Width = 3.070866!
    '
    'Field3
    '
    Me.Field3.DataField = "Vieniba"
    Me.Field3.Height = 0.1574803!
    Me.Field3.Left = 4.409449!
    Me.Field3.Name = "Field3"
    Me.Field3.OutputFormat = "0.####"
    Me.Field3.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
    Me.Field3.Text = "Vieniba"
    Me.Field3.Top = 0!
    Me.Field3.Width = 0.4724412!
    '
    'Field4
    '
    Me.Field4.DataField = "Daudzums"
    Me.Field4.Height = 0.1574803!
    Me.Field4.Left = 4.88189!
    Me.Field4.Name = "Field4"
    Me.Field4.OutputFormat = "0.####"
    Me.Field4.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
    Me.Field4.Text = "Daudzums"
    Me.Field4.Top = 0!
    Me.Field4.Width = 0.629921!
    '
    'Field5
    '
    Me.Field5.DataField = "Cena"
    Me.Field5.Height = 0.1574803!
    Me.Field5.Left = 5.511811!
    Me.Field5.Name = "Field5"
    Me.Field5.OutputFormat = "0.######"
    Me.Field5.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
    Me.Field5.Text = "Cena"
    Me.Field5.Top = 0!
    Me.Field5.Width = 0.5511813!
    '
    'Field7
    '
    Me.Field7.DataField = "Summa"
    Me.Field7.Height = 0.1574803!
    Me.Field7.Left = 6.062993!
    Me.Field7.Name = "Field7"
    Me.Field7.OutputFormat = "0.00"
    Me.Field7.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
    Me.Field7.Text = "Summa"
    Me.Field7.Top = 0!
    Me.Field7.Width = 0.7086616!
    '
    'TextBox1
    '
    Me.TextBox1.DataField = "Uzcen%"
    Me.TextBox1.Height = 0.1574803!
    Me.TextBox1.Left = 6.771654!
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.TextBox1.Text = "Uzcen%"
    Me.TextBox1.Top = 0!
    Me.TextBox1.Width = 0.4724407!
    '
    'TextBox2
    '
    Me.TextBox2.DataField = "Uzcen"
    Me.TextBox2.Height = 0.1574803!
    Me.TextBox2.Left = 7.244095!
    Me.TextBox2.Name = "TextBox2"
    Me.TextBox2.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.TextBox2.Text = "Uzcen"
    Me.TextBox2.Top = 0!
    Me.TextBox2.Width = 0.5511813!
    '
    'TextBox3
    '
    Me.TextBox3.DataField = "Galasum"
    Me.TextBox3.Height = 0.1574803!
    Me.TextBox3.Left = 8.188977!
    Me.TextBox3.Name = "TextBox3"
    Me.TextBox3.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.TextBox3.Text = "Galasum"
    Me.TextBox3.Top = 0!
    Me.TextBox3.Width = 0.7086611!
    '
    'TextBox4
    '
    Me.TextBox4.DataField = "Galacena"
    Me.TextBox4.Height = 0.1574803!
    Me.TextBox4.Left = 8.897638!
    Me.TextBox4.Name = "TextBox4"
    Me.TextBox4.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.TextBox4.Text = "Galacena"
    Me.TextBox4.Top = 0!
    Me.TextBox4.Width = 0.7874022!
    '
    'Line2
    '
    Me.Line2.Height = 0!
    Me.Line2.Left = 0!
    Me.Line2.LineWeight = 1.0!
    Me.Line2.Name = "Line2"
    Me.Line2.Top = 0!
    Me.Line2.Width = 9.68504!
    Me.Line2.X1 = 0!
    Me.Line2.X2 = 9.68504!
    Me.Line2.Y1 = 0!
    Me.Line2.Y2 = 0!
    '
    'ReportHeader
    '
    Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label4, Me.Label8, Me.Label61, Me.Label54, Me.Label1, Me.Label2, Me.Label3, Me.Label5, Me.Label7, Me.Label10, Me.Label20, Me.Label21, Me.Label22, Me.Label56, Me.Label19, Me.Label55, Me.Label57, Me.Label58, Me.Label59, Me.Line4, Me.Line44, Me.Label94, Me.Label9, Me.Label17, Me.Label18, Me.Label23, Me.Label24})
    Me.ReportHeader.Height = 2.383612!
    Me.ReportHeader.Name = "ReportHeader"
    '
    'Label4
    '
    Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label4.Height = 0.3936998!
    Me.Label4.HyperLink = Nothing
    Me.Label4.Left = 0.3149607!
    Me.Label4.Name = "Label4"
    Me.Label4.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label4.Text = "Preču kods"
    Me.Label4.Top = 1.968504!
    Me.Label4.Width = 1.023622!
    '
    'Label8
    '
    Me.Label8.Height = 0.1574803!
    Me.Label8.HyperLink = Nothing
    Me.Label8.Left = 0.3937008!
    Me.Label8.Name = "Label8"
    Me.Label8.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label8.Text = "Label8"
    Me.Label8.Top = 0.3937008!
    Me.Label8.Width = 8.976378!
    '
    'Label61
    '
    Me.Label61.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label61.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label61.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label61.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label61.Height = 0.3936997!
    Me.Label61.HyperLink = Nothing
    Me.Label61.Left = 0!
    Me.Label61.Name = "Label61"
    Me.Label61.Style = "font-size: 9pt; text-align: center"
    Me.Label61.Text = "Nr. P.K."
    Me.Label61.Top = 1.968504!
    Me.Label61.Width = 0.3149607!
    '
    'Label54
    '
    Me.Label54.Height = 0.3149605!
    Me.Label54.HyperLink = Nothing
    Me.Label54.Left = 0.7086615!
    Me.Label54.Name = "Label54"
    Me.Label54.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label54.Text = "Label54"
    Me.Label54.Top = 1.338583!
    Me.Label54.Width = 8.976379!
    '
    'Label1
    '
    Me.Label1.Height = 0.1965278!
    Me.Label1.HyperLink = Nothing
    Me.Label1.Left = 7.637796!
    Me.Label1.Name = "Label1"
    Me.Label1.Style = "font-size: 9.75pt; text-align: right; ddo-char-set: 186"
    Me.Label1.Text = "Nr. "
    Me.Label1.Top = 1.102362!
    Me.Label1.Width = 0.7088089!
    '
    'Label2
    '
    Me.Label2.Height = 0.2362205!
    Me.Label2.HyperLink = Nothing
    Me.Label2.Left = 1.192093E-07!
    Me.Label2.Name = "Label2"
    Me.Label2.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
    Me.Label2.Text = "Datums"
    Me.Label2.Top = 1.102363!
    Me.Label2.Width = 0.7086615!
    '
    'Label3
    '
    Me.Label3.Height = 0.2362205!
    Me.Label3.HyperLink = Nothing
    Me.Label3.Left = 0.7086616!
    Me.Label3.Name = "Label3"
    Me.Label3.Style = "font-size: 9.75pt; font-weight: normal; ddo-char-set: 186"
    Me.Label3.Text = "Label3"
    Me.Label3.Top = 1.102363!
    Me.Label3.Width = 4.015748!
    '
    'Label5
    '
    Me.Label5.Height = 0.1965278!
    Me.Label5.HyperLink = Nothing
    Me.Label5.Left = 8.346457!
    Me.Label5.Name = "Label5"
    Me.Label5.Style = "font-size: 9.75pt; font-weight: normal; text-align: center; ddo-char-set: 186"
    Me.Label5.Text = "Label5"
    Me.Label5.Top = 1.102362!
    Me.Label5.Width = 1.023622!
    '
    'Label7
    '
    Me.Label7.Height = 0.1574803!
    Me.Label7.HyperLink = Nothing
    Me.Label7.Left = 0.3937008!
    Me.Label7.Name = "Label7"
    Me.Label7.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label7.Text = "Label7"
    Me.Label7.Top = 0.2362205!
    Me.Label7.Width = 8.976378!
    '
    'Label10
    '
    Me.Label10.Height = 0.2362205!
    Me.Label10.HyperLink = Nothing
    Me.Label10.Left = 1.192093E-07!
    Me.Label10.Name = "Label10"
    Me.Label10.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label10.Text = "Noliktava:"
    Me.Label10.Top = 1.338583!
    Me.Label10.Width = 0.7086615!
    '
    'Label20
    '
    Me.Label20.Height = 0.1965278!
    Me.Label20.HyperLink = Nothing
    Me.Label20.Left = 1.968504!
    Me.Label20.Name = "Label20"
    Me.Label20.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 186"
    Me.Label20.Text = "Pārcenošanas akts"
    Me.Label20.Top = 0.6299213!
    Me.Label20.Width = 5.905512!
    '
    'Label21
    '
    Me.Label21.Height = 0.1972222!
    Me.Label21.HyperLink = Nothing
    Me.Label21.Left = 3.543307!
    Me.Label21.Name = "Label21"
    Me.Label21.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label21.Text = "Vieta: _______________________________"
    Me.Label21.Top = 0.8661418!
    Me.Label21.Width = 2.755906!
    '
    'Label22
    '
    Me.Label22.Height = 0.3143153!
    Me.Label22.HyperLink = Nothing
    Me.Label22.Left = 0.7086615!
    Me.Label22.Name = "Label22"
    Me.Label22.Style = "font-size: 9pt; font-weight: normal; ddo-char-set: 186"
    Me.Label22.Text = "Label22"
    Me.Label22.Top = 1.653543!
    Me.Label22.Width = 8.976378!
    '
    'Label56
    '
    Me.Label56.Height = 0.3149607!
    Me.Label56.HyperLink = Nothing
    Me.Label56.Left = 0!
    Me.Label56.Name = "Label56"
    Me.Label56.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label56.Text = "Piezīmes:"
    Me.Label56.Top = 1.653543!
    Me.Label56.Width = 0.6888889!
    '
    'Label19
    '
    Me.Label19.Height = 0.2362205!
    Me.Label19.HyperLink = Nothing
    Me.Label19.Left = 0.3937008!
    Me.Label19.Name = "Label19"
    Me.Label19.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
    Me.Label19.Text = "Label19"
    Me.Label19.Top = 0!
    Me.Label19.Width = 8.976378!
    '
    'Label55
    '
    Me.Label55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label55.Height = 0.3936998!
    Me.Label55.HyperLink = Nothing
    Me.Label55.Left = 1.338583!
    Me.Label55.Name = "Label55"
    Me.Label55.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label55.Text = "Pakalpojumu un preces nosaukums"
    Me.Label55.Top = 1.968504!
    Me.Label55.Width = 3.070866!
    '
    'Label57
    '
    Me.Label57.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label57.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label57.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label57.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label57.Height = 0.3936997!
    Me.Label57.HyperLink = Nothing
    Me.Label57.Left = 4.409449!
    Me.Label57.Name = "Label57"
    Me.Label57.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label57.Text = "Mēr- vienība"
    Me.Label57.Top = 1.968504!
    Me.Label57.Width = 0.4724412!
    '
    'Label58
    '
    Me.Label58.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label58.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label58.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label58.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label58.Height = 0.3936997!
    Me.Label58.HyperLink = Nothing
    Me.Label58.Left = 4.88189!
    Me.Label58.Name = "Label58"
    Me.Label58.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label58.Text = "Dau- dzums"
    Me.Label58.Top = 1.968504!
    Me.Label58.Width = 0.6299211!
    '
    'Label59
    '
    Me.Label59.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label59.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label59.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label59.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label59.Height = 0.3936998!
    Me.Label59.HyperLink = Nothing
    Me.Label59.Left = 5.511811!
    Me.Label59.Name = "Label59"
    Me.Label59.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label59.Text = "Cena"
    Me.Label59.Top = 1.968504!
    Me.Label59.Width = 0.5511818!
    '
    'Line4
    '
    Me.Line4.Height = 0!
    Me.Line4.Left = 8.346457!
    Me.Line4.LineWeight = 1.0!
    Me.Line4.Name = "Line4"
    Me.Line4.Top = 1.259843!
    Me.Line4.Width = 1.023623!
    Me.Line4.X1 = 8.346457!
    Me.Line4.X2 = 9.370079!
    Me.Line4.Y1 = 1.259843!
    Me.Line4.Y2 = 1.259843!
    '
    'Line44
    '
    Me.Line44.Height = 0!
    Me.Line44.Left = 0.472441!
    Me.Line44.LineWeight = 1.0!
    Me.Line44.Name = "Line44"
    Me.Line44.Top = 0.5511811!
    Me.Line44.Width = 8.897638!
    Me.Line44.X1 = 0.472441!
    Me.Line44.X2 = 9.370079!
    Me.Line44.Y1 = 0.5511811!
    Me.Line44.Y2 = 0.5511811!
    '
    'Label94
    '
    Me.Label94.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label94.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label94.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label94.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label94.Height = 0.3937008!
    Me.Label94.HyperLink = Nothing
    Me.Label94.Left = 6.062993!
    Me.Label94.Name = "Label94"
    Me.Label94.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label94.Text = "Summa, Ls"
    Me.Label94.Top = 1.968504!
    Me.Label94.Width = 0.7086615!
    '
    'Label9
    '
    Me.Label9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label9.Height = 0.3937007!
    Me.Label9.HyperLink = Nothing
    Me.Label9.Left = 6.771654!
    Me.Label9.Name = "Label9"
    Me.Label9.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label9.Text = "Uzcen. %"
    Me.Label9.Top = 1.968504!
    Me.Label9.Width = 0.4724412!
    '
    'Label17
    '
    Me.Label17.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label17.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label17.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label17.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label17.Height = 0.393701!
    Me.Label17.HyperLink = Nothing
    Me.Label17.Left = 7.244095!
    Me.Label17.Name = "Label17"
    Me.Label17.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label17.Text = "Uzceno-jums"
    Me.Label17.Top = 1.968504!
    Me.Label17.Width = 0.5511823!
    '
    'Label18
    '
    Me.Label18.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label18.Height = 0.3937006!
    Me.Label18.HyperLink = Nothing
    Me.Label18.Left = 7.795276!
    Me.Label18.Name = "Label18"
    Me.Label18.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label18.Text = "PVN"
    Me.Label18.Top = 1.968504!
    Me.Label18.Width = 0.3937006!
    '
    'Label23
    '
    Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label23.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label23.Height = 0.3937008!
    Me.Label23.HyperLink = Nothing
    Me.Label23.Left = 8.188977!
    Me.Label23.Name = "Label23"
    Me.Label23.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
    Me.Label23.Text = "Summa ar uzcen. un PVN"
    Me.Label23.Top = 1.968504!
    Me.Label23.Width = 0.7086611!
    '
    'Label24
    '
    Me.Label24.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label24.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label24.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label24.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label24.Height = 0.3937007!
    Me.Label24.HyperLink = Nothing
    Me.Label24.Left = 8.897638!
    Me.Label24.Name = "Label24"
    Me.Label24.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
    Me.Label24.Text = "Jaunā cena ar uzcen. un PVN"
    Me.Label24.Top = 1.968504!
    Me.Label24.Width = 0.7874022!
    '
    'ReportFooter
    '
    Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox9, Me.Label15, Me.Label14, Me.Label12, Me.Label13, Me.Label109, Me.Label107, Me.Label108, Me.Label65, Me.Daudzums, Me.Field11, Me.Line47, Me.Line48, Me.Label106, Me.Line89, Me.Line90, Me.Line1, Me.Label6, Me.Label11, Me.Label16, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.Line3, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Line9, Me.Line46, Me.Line10, Me.Line11, Me.Line12})
    Me.ReportFooter.Height = 1.53125!
    Me.ReportFooter.Name = "ReportFooter"
    '
    'TextBox9
    '
    Me.TextBox9.DataField = "PVN"
    Me.TextBox9.Height = 0.2!
    Me.TextBox9.Left = 7.795276!
    Me.TextBox9.Name = "TextBox9"
    Me.TextBox9.OutputFormat = "0.00"
    Me.TextBox9.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.TextBox9.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
    Me.TextBox9.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
    Me.TextBox9.Text = "PVN"
    Me.TextBox9.Top = 0!
    Me.TextBox9.Width = 0.3937006!
    '
    'Label15
    '
    Me.Label15.Height = 0.1970251!
    Me.Label15.HyperLink = Nothing
    Me.Label15.Left = 5.511811!
    Me.Label15.Name = "Label15"
    Me.Label15.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
    Me.Label15.Text = "(vārds,uzvārds)"
    Me.Label15.Top = 1.023622!
    Me.Label15.Width = 1.220144!
    '
    'Label14
    '
    Me.Label14.Height = 0.1970251!
    Me.Label14.HyperLink = Nothing
    Me.Label14.Left = 5.511811!
    Me.Label14.Name = "Label14"
    Me.Label14.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
    Me.Label14.Text = "(vārds,uzvārds)"
    Me.Label14.Top = 0.7874016!
    Me.Label14.Width = 1.220144!
    '
    'Label12
    '
    Me.Label12.Height = 0.1574803!
    Me.Label12.HyperLink = Nothing
    Me.Label12.Left = 3.622047!
    Me.Label12.Name = "Label12"
    Me.Label12.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
    Me.Label12.Text = "(paraksts)"
    Me.Label12.Top = 0.7874016!
    Me.Label12.Width = 1.240316!
    '
    'Label13
    '
    Me.Label13.Height = 0.1574803!
    Me.Label13.HyperLink = Nothing
    Me.Label13.Left = 3.622047!
    Me.Label13.Name = "Label13"
    Me.Label13.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
    Me.Label13.Text = "(paraksts)"
    Me.Label13.Top = 1.023622!
    Me.Label13.Width = 1.240316!
    '
    'Label109
    '
    Me.Label109.Height = 0.1970252!
    Me.Label109.HyperLink = Nothing
    Me.Label109.Left = 5.511811!
    Me.Label109.Name = "Label109"
    Me.Label109.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
    Me.Label109.Text = "(vārds,uzvārds)"
    Me.Label109.Top = 0.5511811!
    Me.Label109.Width = 1.220144!
    '
    'Label107
    '
    Me.Label107.Height = 0.1574804!
    Me.Label107.HyperLink = Nothing
    Me.Label107.Left = 3.622047!
    Me.Label107.Name = "Label107"
    Me.Label107.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
    Me.Label107.Text = "(paraksts)"
    Me.Label107.Top = 0.5511811!
    Me.Label107.Width = 1.240316!
    '
    'Label108
    '
    Me.Label108.Height = 0.1574804!
    Me.Label108.HyperLink = Nothing
    Me.Label108.Left = 2.125984!
    Me.Label108.Name = "Label108"
    Me.Label108.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
    Me.Label108.Text = "(amats)"
    Me.Label108.Top = 0.5511811!
    Me.Label108.Width = 0.7875!
    '
    'Label65
    '
    Me.Label65.Height = 0.1965278!
    Me.Label65.HyperLink = Nothing
    Me.Label65.Left = 4.251969!
    Me.Label65.Name = "Label65"
    Me.Label65.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label65.Text = "Kopā:"
    Me.Label65.Top = 0!
    Me.Label65.Width = 0.6299213!
    '
    'Daudzums
    '
    Me.Daudzums.DataField = "Daudzums"
    Me.Daudzums.Height = 0.2362205!
    Me.Daudzums.Left = 4.88189!
    Me.Daudzums.Name = "Daudzums"
    Me.Daudzums.OutputFormat = "0.######"
    Me.Daudzums.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Daudzums.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
    Me.Daudzums.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
    Me.Daudzums.Text = "Daudzums"
    Me.Daudzums.Top = 0!
    Me.Daudzums.Width = 0.6108432!
    '
    'Field11
    '
    Me.Field11.DataField = "Summa"
    Me.Field11.Height = 0.1965278!
    Me.Field11.Left = 6.062993!
    Me.Field11.Name = "Field11"
    Me.Field11.OutputFormat = "0.00"
    Me.Field11.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.Field11.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
    Me.Field11.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
    Me.Field11.Text = "Summa"
    Me.Field11.Top = 0!
    Me.Field11.Width = 0.7086615!
    '
    'Line47
    '
    Me.Line47.Height = 0.2362205!
    Me.Line47.Left = 4.251969!
    Me.Line47.LineWeight = 1.0!
    Me.Line47.Name = "Line47"
    Me.Line47.Top = 0!
    Me.Line47.Width = 0!
    Me.Line47.X1 = 4.251969!
    Me.Line47.X2 = 4.251969!
    Me.Line47.Y1 = 0.2362205!
    Me.Line47.Y2 = 0!
    '
    'Line48
    '
    Me.Line48.Height = 0!
    Me.Line48.Left = 4.251969!
    Me.Line48.LineWeight = 1.0!
    Me.Line48.Name = "Line48"
    Me.Line48.Top = 0.2362205!
    Me.Line48.Width = 5.433072!
    Me.Line48.X1 = 4.251969!
    Me.Line48.X2 = 9.68504!
    Me.Line48.Y1 = 0.2362205!
    Me.Line48.Y2 = 0.2362205!
    '
    'Label106
    '
    Me.Label106.Height = 0.1965278!
    Me.Label106.HyperLink = Nothing
    Me.Label106.Left = 0!
    Me.Label106.Name = "Label106"
    Me.Label106.Style = "ddo-char-set: 186"
    Me.Label106.Text = "Atbildīgo darbinieku paraksts(-i):"
    Me.Label106.Top = 0.3149607!
    Me.Label106.Width = 2.283465!
    '
    'Line89
    '
    Me.Line89.Height = 0!
    Me.Line89.Left = 2.047244!
    Me.Line89.LineWeight = 1.0!
    Me.Line89.Name = "Line89"
    Me.Line89.Top = 0.5511811!
    Me.Line89.Width = 4.96063!
    Me.Line89.X1 = 2.047244!
    Me.Line89.X2 = 7.007874!
    Me.Line89.Y1 = 0.5511811!
    Me.Line89.Y2 = 0.5511811!
    '
    'Line90
    '
    Me.Line90.Height = 0!
    Me.Line90.Left = 2.047244!
    Me.Line90.LineWeight = 1.0!
    Me.Line90.Name = "Line90"
    Me.Line90.Top = 0.7874016!
    Me.Line90.Width = 4.96063!
    Me.Line90.X1 = 7.007874!
    Me.Line90.X2 = 2.047244!
    Me.Line90.Y1 = 0.7874016!
    Me.Line90.Y2 = 0.7874016!
    '
    'Line1
    '
    Me.Line1.Height = 0!
    Me.Line1.Left = 2.047244!
    Me.Line1.LineWeight = 1.0!
    Me.Line1.Name = "Line1"
    Me.Line1.Top = 1.023622!
    Me.Line1.Width = 4.96063!
    Me.Line1.X1 = 2.047244!
    Me.Line1.X2 = 7.007874!
    Me.Line1.Y1 = 1.023622!
    Me.Line1.Y2 = 1.023622!
    '
    'Label6
    '
    Me.Label6.Height = 0.1574803!
    Me.Label6.HyperLink = Nothing
    Me.Label6.Left = 2.125984!
    Me.Label6.Name = "Label6"
    Me.Label6.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
    Me.Label6.Text = "(amats)"
    Me.Label6.Top = 0.7874016!
    Me.Label6.Width = 0.7875!
    '
    'Label11
    '
    Me.Label11.Height = 0.1574803!
    Me.Label11.HyperLink = Nothing
    Me.Label11.Left = 2.125984!
    Me.Label11.Name = "Label11"
    Me.Label11.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
    Me.Label11.Text = "(amats)"
    Me.Label11.Top = 1.023622!
    Me.Label11.Width = 0.7875!
    '
    'Label16
    '
    Me.Label16.Height = 0.2!
    Me.Label16.HyperLink = Nothing
    Me.Label16.Left = 1.968504!
    Me.Label16.Name = "Label16"
    Me.Label16.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label16.Text = "Parakstīšanas datums: 20___.gada ___. ____________________"
    Me.Label16.Top = 1.259843!
    Me.Label16.Width = 4.488189!
    '
    'TextBox5
    '
    Me.TextBox5.DataField = "Uzcen%"
    Me.TextBox5.Height = 0.1574803!
    Me.TextBox5.Left = 6.771654!
    Me.TextBox5.Name = "TextBox5"
    Me.TextBox5.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.TextBox5.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
    Me.TextBox5.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
    Me.TextBox5.Text = "Uzcen%"
    Me.TextBox5.Visible = False
    Me.TextBox5.Top = 0!
    Me.TextBox5.Width = 0.4724407!
    '
    'TextBox6
    '
    Me.TextBox6.DataField = "Uzcen"
    Me.TextBox6.Height = 0.1574803!
    Me.TextBox6.Left = 7.244095!
    Me.TextBox6.Name = "TextBox6"
    Me.TextBox6.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.TextBox6.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
    Me.TextBox6.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
    Me.TextBox6.Text = "Uzcen"
    Me.TextBox6.Top = 0!
    Me.TextBox6.Width = 0.5511813!
    '
    'TextBox7
    '
    Me.TextBox7.DataField = "Galasum"
    Me.TextBox7.Height = 0.2!
    Me.TextBox7.Left = 8.188977!
    Me.TextBox7.Name = "TextBox7"
    Me.TextBox7.OutputFormat = "0.00"
    Me.TextBox7.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.TextBox7.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
    Me.TextBox7.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
    Me.TextBox7.Text = "Galasum"
    Me.TextBox7.Top = 0!
    Me.TextBox7.Width = 0.7086611!
    '
    'Line3
    '
    Me.Line3.Height = 0.2362205!
    Me.Line3.Left = 9.68504!
    Me.Line3.LineWeight = 1.0!
    Me.Line3.Name = "Line3"
    Me.Line3.Top = 0!
    Me.Line3.Width = 0!
    Me.Line3.X1 = 9.68504!
    Me.Line3.X2 = 9.68504!
    Me.Line3.Y1 = 0.2362205!
    Me.Line3.Y2 = 0!
    '
    'Line5
    '
    Me.Line5.Height = 0.2362205!
    Me.Line5.Left = 8.897638!
    Me.Line5.LineWeight = 1.0!
    Me.Line5.Name = "Line5"
    Me.Line5.Top = 0!
    Me.Line5.Width = 0!
    Me.Line5.X1 = 8.897638!
    Me.Line5.X2 = 8.897638!
    Me.Line5.Y1 = 0.2362205!
    Me.Line5.Y2 = 0!
    '
    'Line6
    '
    Me.Line6.Height = 0.2362205!
    Me.Line6.Left = 8.188977!
    Me.Line6.LineWeight = 1.0!
    Me.Line6.Name = "Line6"
    Me.Line6.Top = 0!
    Me.Line6.Width = 0!
    Me.Line6.X1 = 8.188977!
    Me.Line6.X2 = 8.188977!
    Me.Line6.Y1 = 0.2362205!
    Me.Line6.Y2 = 0!
    '
    'Line7
    '
    Me.Line7.Height = 0.2362205!
    Me.Line7.Left = 4.88189!
    Me.Line7.LineWeight = 1.0!
    Me.Line7.Name = "Line7"
    Me.Line7.Top = 0!
    Me.Line7.Width = 0!
    Me.Line7.X1 = 4.88189!
    Me.Line7.X2 = 4.88189!
    Me.Line7.Y1 = 0!
    Me.Line7.Y2 = 0.2362205!
    '
    'Line8
    '
    Me.Line8.Height = 0.2362205!
    Me.Line8.Left = 7.795276!
    Me.Line8.LineWeight = 1.0!
    Me.Line8.Name = "Line8"
    Me.Line8.Top = 0!
    Me.Line8.Width = 0!
    Me.Line8.X1 = 7.795276!
    Me.Line8.X2 = 7.795276!
    Me.Line8.Y1 = 0.2362205!
    Me.Line8.Y2 = 0!
    '
    'Line9
    '
    Me.Line9.Height = 0.2362205!
    Me.Line9.Left = 7.244095!
    Me.Line9.LineWeight = 1.0!
    Me.Line9.Name = "Line9"
    Me.Line9.Top = 0!
    Me.Line9.Width = 0!
    Me.Line9.X1 = 7.244095!
    Me.Line9.X2 = 7.244095!
    Me.Line9.Y1 = 0!
    Me.Line9.Y2 = 0.2362205!
    '
    'Line46
    '
    Me.Line46.Height = 0!
    Me.Line46.Left = 0!
    Me.Line46.LineWeight = 1.0!
    Me.Line46.Name = "Line46"
    Me.Line46.Top = 0!
    Me.Line46.Width = 9.68504!
    Me.Line46.X1 = 0!
    Me.Line46.X2 = 9.68504!
    Me.Line46.Y1 = 0!
    Me.Line46.Y2 = 0!
    '
    'Line10
    '
    Me.Line10.Height = 0.2362205!
    Me.Line10.Left = 6.771654!
    Me.Line10.LineWeight = 1.0!
    Me.Line10.Name = "Line10"
    Me.Line10.Top = 0!
    Me.Line10.Width = 0!
    Me.Line10.X1 = 6.771654!
    Me.Line10.X2 = 6.771654!
    Me.Line10.Y1 = 0!
    Me.Line10.Y2 = 0.2362205!
    '
    'Line11
    '
    Me.Line11.Height = 0.2362205!
    Me.Line11.Left = 6.062993!
    Me.Line11.LineWeight = 1.0!
    Me.Line11.Name = "Line11"
    Me.Line11.Top = 0!
    Me.Line11.Width = 0!
    Me.Line11.X1 = 6.062993!
    Me.Line11.X2 = 6.062993!
    Me.Line11.Y1 = 0!
    Me.Line11.Y2 = 0.2362205!
    '
    'Line12
    '
    Me.Line12.Height = 0.2362205!
    Me.Line12.Left = 5.511811!
    Me.Line12.LineWeight = 1.0!
    Me.Line12.Name = "Line12"
    Me.Line12.Top = 0!
    Me.Line12.Width = 0!
    Me.Line12.X1 = 5.511811!
    Me.Line12.X2 = 5.511811!
    Me.Line12.Y1 = 0!
    Me.Line12.Y2 = 0.2362205!
    '
    'PageHeader
    '
    Me.PageHeader.Height = 0!
    Me.PageHeader.Name = "PageHeader"
    '
    'PageFooter
    '
    Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label92, Me.ReportInfo1})
    Me.PageFooter.Height = 0.1666667!
    Me.PageFooter.Name = "PageFooter"
    '
    'Label92
    '
    Me.Label92.Height = 0.1666667!
    Me.Label92.HyperLink = Nothing
    Me.Label92.Left = 5.748032!
    Me.Label92.Name = "Label92"
    Me.Label92.Style = "font-size: 8.25pt; ddo-char-set: 186"
    Me.Label92.Text = Nothing
    Me.Label92.Top = 0!
    Me.Label92.Width = 3.937308!
    '
    'ReportInfo1
    '
    Me.ReportInfo1.FormatString = "Lpp. {PageNumber} , kopā: {PageCount}"
    Me.ReportInfo1.Height = 0.1574803!
    Me.ReportInfo1.Left = 0!
    Me.ReportInfo1.Name = "ReportInfo1"
    Me.ReportInfo1.Style = "font-size: 8.25pt; ddo-char-set: 186"
    Me.ReportInfo1.Top = 0!
    Me.ReportInfo1.Width = 1.417323!
    '
    'arpz17
    '
    Me.PageSettings.Margins.Bottom = 0.3937008!
    Me.PageSettings.Margins.Left = 0.5905512!
    Me.PageSettings.Margins.Right = 0!
    Me.PageSettings.Margins.Top = 0.5905512!
    Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
    Me.PageSettings.PaperHeight = 11.0!
    Me.PageSettings.PaperWidth = 8.5!
    Me.PrintWidth = 9.789293!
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
    CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label94, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label109, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label107, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label108, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Daudzums, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label106, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label92, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
  End Sub

  ''' <summary>
  ''' Every name added here must match a DataField on the report's text boxes exactly, including
  ''' "Uzcen%". Otherwise that column and its footer total stay blank. The header text is read from
  ''' frmpz17 at this moment, so that form must still be open and filled.
  ''' </summary>
  Private Sub arpz17_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize

10: On Error GoTo L0

910: Me.Fields.Add("Nr")
920: Me.Fields.Add("PreceID")
930: Me.Fields.Add("Nosaukums")
940: Me.Fields.Add("Vieniba")
941: Me.Fields.Add("Daudzums")
950: Me.Fields.Add("Cena")
960: Me.Fields.Add("Summa")
970: Me.Fields.Add("Uzcen%")
980: Me.Fields.Add("Uzcen")
990: Me.Fields.Add("PVN")
1000: Me.Fields.Add("Galasum")
1010: Me.Fields.Add("Galacena")

1090: Label3.Text = frmpz17.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesis(frmpz17.DateTimePicker1.Value.Month)
1100: Label5.Text = frmpz17.text2.Text
1110: Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
1120: Label7.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity")
1130: Label8.Text = "Reģistrāciajs nr. " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
1150: Label54.Text = "Izejošā noliktava:" & frmpz17.Combo1.Text & "; ienākošā noliktava:" & frmpz17.Combo3.Text & "; starpkonts:" & frmpz17.Text3.Text & "; uzcenojuma konts:" & frmpz17.Text4.Text & "; PVN konts:" & frmpz17.Text5.Text & "."
1170: Label22.Text = frmpz17.Text1.Text
1190: Label20.Text = frmpz17.Combo2.Text

1200: Label94.Text = "Summa, " & Sistēmdati.BilancesValuta
9000: Exit Sub
' An error is logged and the method returns. Header labels set after the failing step keep their
' designer text.
L0:
9030: Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
  End Sub

  ''' <summary>
  ''' Pulls rows from frmpz17.IGrid1 one at a time, using [me] as the row index. Data ends once
  ''' Rows.Count - 2 &lt; [me], so the last grid row is never printed. For example, with 5 grid
  ''' rows, indexes 0..3 print and index 4 ends the data.
  ''' </summary>
  Private Sub arpz17_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData

10: On Error GoTo L0
20:
30: eArgs.EOF = False
50: If frmpz17.IGrid1.Rows.Count - 2 < [me] Then
60:   eArgs.EOF = True
70:   Exit Sub
    End If
103: Fields("Nr").Value = [me] + 1
110: Fields("Nosaukums").Value = frmpz17.IGrid1.Cells([me], "2").Text
120: Fields("PreceID").Value = CStr(frmpz17.IGrid1.Cells([me], "1").Value)
130: Fields("Vieniba").Value = CStr(frmpz17.IGrid1.Cells([me], "3").Value)
140: Fields("Daudzums").Value = CDec(frmpz17.IGrid1.Cells([me], "4").Value)
150: Fields("Cena").Value = CDec(frmpz17.IGrid1.Cells([me], "5").Value)
151: Fields("Summa").Value = CDec(frmpz17.IGrid1.Cells([me], "6").Value)
160: Fields("Uzcen%").Value = CDec(frmpz17.IGrid1.Cells([me], "7").Value)
170: Fields("Uzcen").Value = CDec(frmpz17.IGrid1.Cells([me], "8").Value)
180: Fields("PVN").Value = CDec(frmpz17.IGrid1.Cells([me], "9").Value)
190: Fields("Galasum").Value = CDec(frmpz17.IGrid1.Cells([me], "10").Value)
200: Fields("Galacena").Value = CDec(frmpz17.IGrid1.Cells([me], "11").Value)
220: [me] = [me] + 1

9000: Exit Sub
' Any failure on a row, such as a cell CDec cannot convert, is logged and then sets EOF. The
' report then ends at that row instead of fetching the same row again.
L0:
9030: Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
9060: eArgs.EOF = True
  End Sub

  ''' <summary>
  ''' arSetAinava runs before any data is fetched. If it fails, the error is logged and the report
  ''' still runs with the designer page settings.
  ''' </summary>
  Private Sub arpz17_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10: On Error GoTo L0
100: Zalktis_Citi.arDruka.arSetAinava(Me)
9000: Exit Sub
' Unlike the FetchData handler, this one clears the error and returns; no EOF applies here.
L0:
9030: Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
  End Sub
End Class
