Imports GrapeCity.ActiveReports
Imports System.Data.OleDb
Imports Zalktis.Zalktis_DB
''' <summary>
''' Payslip report: the Detail section is filled once per employee row of the chosen payroll run,
''' and NewPage.Before with KeepTogether puts each payslip on its own page. The DataField values "2"
''' to "36" on the text boxes must match the names added in DataInitialize, or the boxes stay blank.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class aralguLapinasPaEpastu
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' One command on the shared connection runs all three queries in turn. The reader from the
    ''' last query is left open for FetchData to walk.
    ''' </summary>
    Dim cmd As New OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Each of the three queries reuses this reader and the single command, and each reader is
    ''' closed before the next ExecuteReader. A new query added between them must follow the same
    ''' close-then-execute order.
    ''' </summary>
    Dim dread As OleDbDataReader
    ''' <summary>
    ''' tb0 to tb4 each map an Integer PersonalID to a Decimal sum. tb0 holds the timesheet rows
    ''' with Numurs 0, tb1 those with Numurs 1, and so on up to Numurs 4. The keys are boxed
    ''' Integers, so every lookup must also pass an Integer: a boxed Long with the same value is not
    ''' equal and would find nothing.
    ''' </summary>
    Dim tb0 As New Hashtable
    Dim tb1 As New Hashtable
    Dim tb2 As New Hashtable
    Dim tb3 As New Hashtable
    Dim tb4 As New Hashtable
    ''' <summary>
    ''' Calculation month of the run, taken from the first query. Both the currency label and the
    ''' per-row conversion compare it against the same date window.
    ''' </summary>
    Dim AprekinaDatums As Date

    ''' <summary>
    ''' The designer layout is built here. The data work happens later, in the ReportStart,
    ''' DataInitialize and FetchData handlers.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only the base class disposal runs. The command and reader are closed in the event handlers,
    ''' so a report disposed without running does not touch them here.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811")> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aralguLapinasPaEpastu))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field17 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field18 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field19 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field20 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field21 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field22 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field23 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field24 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field25 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field26 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field27 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field28 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field29 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field30 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field31 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field32 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field33 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field34 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field35 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field36 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field38 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line33 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Shape1, Me.Field2, Me.Field5, Me.Field6, Me.Field8, Me.Field9, Me.Field10, Me.Field11, Me.Field12, Me.Field13, Me.Field14, Me.Field17, Me.Field18, Me.Field19, Me.Field20, Me.Field21, Me.Field22, Me.Field23, Me.Field24, Me.Field25, Me.Field26, Me.Field27, Me.Field28, Me.Field29, Me.Field30, Me.Field31, Me.Field32, Me.Field33, Me.Field34, Me.Field35, Me.Field36, Me.Line10, Me.Field7, Me.Line20, Me.Field38, Me.Label4, Me.Label5, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Label22, Me.Label1, Me.Label20, Me.Label21, Me.Label15, Me.Label2, Me.Label23, Me.Label6, Me.Label24, Me.Label25, Me.Label26, Me.Label7, Me.Label12, Me.Label13, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label14, Me.Label31, Me.Label37, Me.Label38, Me.Label39, Me.Line16, Me.Line12, Me.Label40, Me.Line35, Me.Label41, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label32, Me.Label33, Me.Label42, Me.Label34, Me.Line33, Me.TextBox1, Me.TextBox2, Me.Line2, Me.Line3, Me.Line4, Me.Line5, Me.Line7, Me.Line8, Me.Label36, Me.Label43, Me.Label44, Me.Label45, Me.Label46, Me.Label47, Me.Label48, Me.Label49, Me.Label50, Me.Label51, Me.Label35, Me.Line1, Me.Label52, Me.TextBox3})
        Me.Detail.Height = 4.235352!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        Me.Detail.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.Before
        '
        'Shape1
        '
        Me.Shape1.Height = 0.5!
        Me.Shape1.Left = 0.0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape1.Top = 3.622047!
        Me.Shape1.Width = 6.850394!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.2362205!
        Me.Field2.Left = 4.641!
        Me.Field2.Name = "Field2"
        Me.Field2.OutputFormat = resources.GetString("Field2.OutputFormat")
        Me.Field2.Style = "font-size: 9.75pt; text-align: left; ddo-char-set: 186"
        Me.Field2.Text = "2"
        Me.Field2.Top = 0.07874016!
        Me.Field2.Width = 2.445615!
        '
        'Field5
        '
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.2362205!
        Me.Field5.Left = 4.641!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "font-size: 9.75pt; ddo-char-set: 186"
        Me.Field5.Text = "3"
        Me.Field5.Top = 0.3149606!
        Me.Field5.Width = 2.445615!
        '
        'Field6
        '
        Me.Field6.DataField = "4"
        Me.Field6.Height = 0.1574803!
        Me.Field6.Left = 2.519685!
        Me.Field6.Name = "Field6"
        Me.Field6.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field6.Text = "4"
        Me.Field6.Top = 0.986315!
        Me.Field6.Width = 0.7874015!
        '
        'Field8
        '
        Me.Field8.DataField = "7"
        Me.Field8.Height = 0.1574804!
        Me.Field8.Left = 2.519685!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = resources.GetString("Field8.OutputFormat")
        Me.Field8.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field8.Text = "7"
        Me.Field8.Top = 1.143795!
        Me.Field8.Width = 0.7874016!
        '
        'Field9
        '
        Me.Field9.DataField = "8"
        Me.Field9.Height = 0.1574803!
        Me.Field9.Left = 2.519685!
        Me.Field9.Name = "Field9"
        Me.Field9.OutputFormat = resources.GetString("Field9.OutputFormat")
        Me.Field9.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field9.Text = "8"
        Me.Field9.Top = 1.616236!
        Me.Field9.Width = 0.7874016!
        '
        'Field10
        '
        Me.Field10.DataField = "9"
        Me.Field10.Height = 0.1574803!
        Me.Field10.Left = 2.519685!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
        Me.Field10.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field10.Text = "9"
        Me.Field10.Top = 1.852457!
        Me.Field10.Width = 0.7874016!
        '
        'Field11
        '
        Me.Field11.DataField = "10"
        Me.Field11.Height = 0.1574804!
        Me.Field11.Left = 2.519685!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field11.Text = "10"
        Me.Field11.Top = 2.009937!
        Me.Field11.Width = 0.7874016!
        '
        'Field12
        '
        Me.Field12.DataField = "12"
        Me.Field12.Height = 0.1574804!
        Me.Field12.Left = 2.519685!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field12.Text = "12"
        Me.Field12.Top = 2.324898!
        Me.Field12.Width = 0.7874016!
        '
        'Field13
        '
        Me.Field13.DataField = "11"
        Me.Field13.Height = 0.1574803!
        Me.Field13.Left = 2.519685!
        Me.Field13.Name = "Field13"
        Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
        Me.Field13.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field13.Text = "11"
        Me.Field13.Top = 2.167417!
        Me.Field13.Width = 0.7874016!
        '
        'Field14
        '
        Me.Field14.DataField = "13"
        Me.Field14.Height = 0.1574804!
        Me.Field14.Left = 2.519685!
        Me.Field14.Name = "Field14"
        Me.Field14.OutputFormat = resources.GetString("Field14.OutputFormat")
        Me.Field14.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field14.Text = "13"
        Me.Field14.Top = 2.482378!
        Me.Field14.Width = 0.7874016!
        '
        'Field17
        '
        Me.Field17.DataField = "14"
        Me.Field17.Height = 0.1574802!
        Me.Field17.Left = 2.519685!
        Me.Field17.Name = "Field17"
        Me.Field17.OutputFormat = resources.GetString("Field17.OutputFormat")
        Me.Field17.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field17.Text = "14"
        Me.Field17.Top = 2.639858!
        Me.Field17.Width = 0.7874016!
        '
        'Field18
        '
        Me.Field18.DataField = "15"
        Me.Field18.Height = 0.1574803!
        Me.Field18.Left = 2.519685!
        Me.Field18.Name = "Field18"
        Me.Field18.OutputFormat = resources.GetString("Field18.OutputFormat")
        Me.Field18.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field18.Text = "15"
        Me.Field18.Top = 2.797338!
        Me.Field18.Width = 0.7874016!
        '
        'Field19
        '
        Me.Field19.DataField = "16"
        Me.Field19.Height = 0.1574804!
        Me.Field19.Left = 2.519685!
        Me.Field19.Name = "Field19"
        Me.Field19.OutputFormat = resources.GetString("Field19.OutputFormat")
        Me.Field19.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field19.Text = "16"
        Me.Field19.Top = 2.954819!
        Me.Field19.Width = 0.7874016!
        '
        'Field20
        '
        Me.Field20.DataField = "17"
        Me.Field20.Height = 0.1574804!
        Me.Field20.Left = 2.519685!
        Me.Field20.Name = "Field20"
        Me.Field20.OutputFormat = resources.GetString("Field20.OutputFormat")
        Me.Field20.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field20.Text = "17"
        Me.Field20.Top = 3.112299!
        Me.Field20.Width = 0.7874016!
        '
        'Field21
        '
        Me.Field21.DataField = "18"
        Me.Field21.Height = 0.1574803!
        Me.Field21.Left = 6.141733!
        Me.Field21.Name = "Field21"
        Me.Field21.OutputFormat = resources.GetString("Field21.OutputFormat")
        Me.Field21.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field21.Text = "18"
        Me.Field21.Top = 0.986315!
        Me.Field21.Width = 0.4724412!
        '
        'Field22
        '
        Me.Field22.DataField = "19"
        Me.Field22.Height = 0.1574803!
        Me.Field22.Left = 6.614173!
        Me.Field22.Name = "Field22"
        Me.Field22.OutputFormat = resources.GetString("Field22.OutputFormat")
        Me.Field22.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field22.Text = "19"
        Me.Field22.Top = 0.986315!
        Me.Field22.Width = 0.4724408!
        '
        'Field23
        '
        Me.Field23.DataField = "20"
        Me.Field23.Height = 0.1574803!
        Me.Field23.Left = 6.141733!
        Me.Field23.Name = "Field23"
        Me.Field23.OutputFormat = resources.GetString("Field23.OutputFormat")
        Me.Field23.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field23.Text = "20"
        Me.Field23.Top = 1.222535!
        Me.Field23.Width = 0.7874019!
        '
        'Field24
        '
        Me.Field24.DataField = "21"
        Me.Field24.Height = 0.1574804!
        Me.Field24.Left = 6.141733!
        Me.Field24.Name = "Field24"
        Me.Field24.OutputFormat = resources.GetString("Field24.OutputFormat")
        Me.Field24.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field24.Text = "21"
        Me.Field24.Top = 1.537496!
        Me.Field24.Width = 0.7874015!
        '
        'Field25
        '
        Me.Field25.DataField = "22"
        Me.Field25.Height = 0.1574804!
        Me.Field25.Left = 6.141733!
        Me.Field25.Name = "Field25"
        Me.Field25.OutputFormat = resources.GetString("Field25.OutputFormat")
        Me.Field25.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field25.Text = "22"
        Me.Field25.Top = 1.694976!
        Me.Field25.Width = 0.7874015!
        '
        'Field26
        '
        Me.Field26.DataField = "23"
        Me.Field26.Height = 0.1574803!
        Me.Field26.Left = 6.141733!
        Me.Field26.Name = "Field26"
        Me.Field26.OutputFormat = resources.GetString("Field26.OutputFormat")
        Me.Field26.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field26.Text = "23"
        Me.Field26.Top = 1.852457!
        Me.Field26.Width = 0.7874015!
        '
        'Field27
        '
        Me.Field27.DataField = "24"
        Me.Field27.Height = 0.1574804!
        Me.Field27.Left = 6.141733!
        Me.Field27.Name = "Field27"
        Me.Field27.OutputFormat = resources.GetString("Field27.OutputFormat")
        Me.Field27.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field27.Text = "24"
        Me.Field27.Top = 1.380016!
        Me.Field27.Width = 0.7874015!
        '
        'Field28
        '
        Me.Field28.DataField = "25"
        Me.Field28.Height = 0.1574804!
        Me.Field28.Left = 6.141733!
        Me.Field28.Name = "Field28"
        Me.Field28.OutputFormat = resources.GetString("Field28.OutputFormat")
        Me.Field28.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field28.Text = "25"
        Me.Field28.Top = 2.009937!
        Me.Field28.Width = 0.7874015!
        '
        'Field29
        '
        Me.Field29.DataField = "26"
        Me.Field29.Height = 0.1574803!
        Me.Field29.Left = 6.141733!
        Me.Field29.Name = "Field29"
        Me.Field29.OutputFormat = resources.GetString("Field29.OutputFormat")
        Me.Field29.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field29.Text = "26"
        Me.Field29.Top = 2.167417!
        Me.Field29.Width = 0.7874015!
        '
        'Field30
        '
        Me.Field30.DataField = "27"
        Me.Field30.Height = 0.1574804!
        Me.Field30.Left = 6.141733!
        Me.Field30.Name = "Field30"
        Me.Field30.OutputFormat = resources.GetString("Field30.OutputFormat")
        Me.Field30.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field30.Text = "27"
        Me.Field30.Top = 2.324898!
        Me.Field30.Width = 0.7874015!
        '
        'Field31
        '
        Me.Field31.DataField = "28"
        Me.Field31.Height = 0.1574804!
        Me.Field31.Left = 6.141733!
        Me.Field31.Name = "Field31"
        Me.Field31.OutputFormat = resources.GetString("Field31.OutputFormat")
        Me.Field31.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field31.Text = "28"
        Me.Field31.Top = 2.482378!
        Me.Field31.Width = 0.7874015!
        '
        'Field32
        '
        Me.Field32.DataField = "29"
        Me.Field32.Height = 0.1574802!
        Me.Field32.Left = 6.141733!
        Me.Field32.Name = "Field32"
        Me.Field32.OutputFormat = resources.GetString("Field32.OutputFormat")
        Me.Field32.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 177"
        Me.Field32.Text = "29"
        Me.Field32.Top = 2.639858!
        Me.Field32.Width = 0.7874015!
        '
        'Field33
        '
        Me.Field33.DataField = "30"
        Me.Field33.Height = 0.1574803!
        Me.Field33.Left = 6.141733!
        Me.Field33.Name = "Field33"
        Me.Field33.OutputFormat = resources.GetString("Field33.OutputFormat")
        Me.Field33.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field33.Text = "30"
        Me.Field33.Top = 2.797338!
        Me.Field33.Width = 0.7874015!
        '
        'Field34
        '
        Me.Field34.DataField = "31"
        Me.Field34.Height = 0.1574804!
        Me.Field34.Left = 6.141733!
        Me.Field34.Name = "Field34"
        Me.Field34.OutputFormat = resources.GetString("Field34.OutputFormat")
        Me.Field34.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field34.Text = "31"
        Me.Field34.Top = 2.954819!
        Me.Field34.Width = 0.7874015!
        '
        'Field35
        '
        Me.Field35.DataField = "32"
        Me.Field35.Height = 0.1574804!
        Me.Field35.Left = 6.141733!
        Me.Field35.Name = "Field35"
        Me.Field35.OutputFormat = resources.GetString("Field35.OutputFormat")
        Me.Field35.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field35.Text = "32"
        Me.Field35.Top = 3.112299!
        Me.Field35.Width = 0.7874015!
        '
        'Field36
        '
        Me.Field36.DataField = "33"
        Me.Field36.Height = 0.1574802!
        Me.Field36.Left = 6.141733!
        Me.Field36.Name = "Field36"
        Me.Field36.OutputFormat = resources.GetString("Field36.OutputFormat")
        Me.Field36.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field36.Text = "33"
        Me.Field36.Top = 3.269779!
        Me.Field36.Width = 0.7874015!
        '
        'Line10
        '
        Me.Line10.Height = 0.0!
        Me.Line10.Left = 0.0!
        Me.Line10.LineWeight = 2.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.0!
        Me.Line10.Width = 7.086615!
        Me.Line10.X1 = 0.0!
        Me.Line10.X2 = 7.086615!
        Me.Line10.Y1 = 0.0!
        Me.Line10.Y2 = 0.0!
        '
        'Field7
        '
        Me.Field7.DataField = "6"
        Me.Field7.Height = 0.1574803!
        Me.Field7.Left = 2.519685!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Field7.Text = "6"
        Me.Field7.Top = 1.458756!
        Me.Field7.Width = 0.7874015!
        '
        'Line20
        '
        Me.Line20.Height = 0.3149604!
        Me.Line20.Left = 6.614173!
        Me.Line20.LineWeight = 1.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 0.8288346!
        Me.Line20.Width = 0.0!
        Me.Line20.X1 = 6.614173!
        Me.Line20.X2 = 6.614173!
        Me.Line20.Y1 = 0.8288346!
        Me.Line20.Y2 = 1.143795!
        '
        'Field38
        '
        Me.Field38.DataField = "5"
        Me.Field38.Height = 0.1574803!
        Me.Field38.Left = 2.519685!
        Me.Field38.Name = "Field38"
        Me.Field38.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field38.Text = "5"
        Me.Field38.Top = 0.8288346!
        Me.Field38.Width = 0.7874015!
        '
        'Label4
        '
        Me.Label4.Height = 0.1574803!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label4.Text = "Darba devējs:"
        Me.Label4.Top = 0.07874016!
        Me.Label4.Width = 0.9448819!
        '
        'Label5
        '
        Me.Label5.Height = 0.1574803!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.0!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label5.Text = "Reģistrācijas nr."
        Me.Label5.Top = 0.514!
        Me.Label5.Width = 1.023622!
        '
        'Label16
        '
        Me.Label16.Height = 0.3152599!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0.862!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label16.Text = "Label16"
        Me.Label16.Top = 0.07874016!
        Me.Label16.Width = 2.76!
        '
        'Label17
        '
        Me.Label17.Height = 0.1574803!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 1.024!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label17.Text = "Label17"
        Me.Label17.Top = 0.514!
        Me.Label17.Width = 2.598!
        '
        'Label18
        '
        Me.Label18.Height = 0.2362205!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 3.701!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label18.Text = "Darba ņēmējs:"
        Me.Label18.Top = 0.079!
        Me.Label18.Width = 0.9400001!
        '
        'Label19
        '
        Me.Label19.Height = 0.2362205!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 3.701!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label19.Text = "Personas kods:"
        Me.Label19.Top = 0.3149606!
        Me.Label19.Width = 0.9400001!
        '
        'Label22
        '
        Me.Label22.Height = 0.1574803!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 0.0!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 9pt; font-weight: bold; text-align: center; text-decoration: underlin" &
    "e; ddo-char-set: 186"
        Me.Label22.Text = "Label22"
        Me.Label22.Top = 0.6713543!
        Me.Label22.Width = 7.086615!
        '
        'Label1
        '
        Me.Label1.Height = 0.1204803!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt"
        Me.Label1.Text = "Adrese:"
        Me.Label1.Top = 0.394!
        Me.Label1.Width = 0.9448819!
        '
        'Label20
        '
        Me.Label20.Height = 0.1204803!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 0.9450001!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0.394!
        Me.Label20.Width = 2.677!
        '
        'Label21
        '
        Me.Label21.Height = 0.1574803!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 0.0!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label21.Text = "Plānotās darba dienas"
        Me.Label21.Top = 0.8288346!
        Me.Label21.Width = 2.362205!
        '
        'Label15
        '
        Me.Label15.Height = 0.1574803!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 0.0!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label15.Text = "Faktiski nostrādātās dienas"
        Me.Label15.Top = 0.986315!
        Me.Label15.Width = 2.362205!
        '
        'Label2
        '
        Me.Label2.Height = 0.1574803!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label2.Text = "Aprēķinātā apmaksa par darba stundām"
        Me.Label2.Top = 1.616236!
        Me.Label2.Width = 2.362205!
        '
        'Label23
        '
        Me.Label23.Height = 0.1574804!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 0.0!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label23.Text = "vai faktiski nostrādātās stundas"
        Me.Label23.Top = 1.458756!
        Me.Label23.Width = 2.362205!
        '
        'Label6
        '
        Me.Label6.Height = 0.1574804!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label6.Text = "Aprēķinātā alga par faktiskām darba dienām:"
        Me.Label6.Top = 1.143795!
        Me.Label6.Width = 2.362205!
        '
        'Label24
        '
        Me.Label24.Height = 0.1574803!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 3.622047!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label24.Text = "Darba ņēmēja un devēja VSAOI likmes %:"
        Me.Label24.Top = 0.8288346!
        Me.Label24.Width = 2.440945!
        '
        'Label25
        '
        Me.Label25.Height = 0.1574803!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 3.622047!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label25.Text = "Aprēķ. darba ņēmēja un devēja VSAOI:"
        Me.Label25.Top = 0.986315!
        Me.Label25.Width = 2.440945!
        '
        'Label26
        '
        Me.Label26.Height = 0.1574803!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 3.622047!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label26.Text = "Neapliekamais minimums:"
        Me.Label26.Top = 1.222535!
        Me.Label26.Width = 2.440945!
        '
        'Label7
        '
        Me.Label7.Height = 0.1574804!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 3.622047!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label7.Text = "Neapliekamais minimums invalīdam:"
        Me.Label7.Top = 1.380016!
        Me.Label7.Width = 2.440945!
        '
        'Label12
        '
        Me.Label12.Height = 0.1574803!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 3.622047!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label12.Text = "Neapliekamais minimums par apgādājamiem:"
        Me.Label12.Top = 1.537496!
        Me.Label12.Width = 2.440945!
        '
        'Label13
        '
        Me.Label13.Height = 0.1574804!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 3.622047!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label13.Text = "Neapliek.minimums pol.represētām personām:"
        Me.Label13.Top = 1.694976!
        Me.Label13.Width = 2.440945!
        '
        'Label27
        '
        Me.Label27.Height = 0.1574803!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 3.622047!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label27.Text = "Neapliek.minimums nacionāli pretoš.k.dalīb.:"
        Me.Label27.Top = 1.852457!
        Me.Label27.Width = 2.440945!
        '
        'Label28
        '
        Me.Label28.Height = 0.1574804!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 3.622047!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label28.Text = "Attaisnotie izdevumi"
        Me.Label28.Top = 2.009937!
        Me.Label28.Width = 2.440945!
        '
        'Label29
        '
        Me.Label29.Height = 0.1574803!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 3.622047!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label29.Text = "Ar nodokli neapliek. iemaksas pensiju fondā"
        Me.Label29.Top = 2.167417!
        Me.Label29.Width = 2.440945!
        '
        'Label30
        '
        Me.Label30.Height = 0.1574804!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 3.622047!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label30.Text = "Ienākums, no kura ietur iedzīv.ienāk.nodokli:"
        Me.Label30.Top = 2.324898!
        Me.Label30.Width = 2.440945!
        '
        'Label14
        '
        Me.Label14.Height = 0.1574804!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 3.622047!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label14.Text = "Aprēķināts iedzīvotāju ienākuma nodoklis:"
        Me.Label14.Top = 2.482378!
        Me.Label14.Width = 2.440945!
        '
        'Label31
        '
        Me.Label31.Height = 0.1574802!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 3.622047!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label31.Text = "Iemaksas pensiju fondā:"
        Me.Label31.Top = 2.639858!
        Me.Label31.Width = 2.440945!
        '
        'Label37
        '
        Me.Label37.Height = 0.1574803!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 3.622047!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label37.Text = "Atvilkumi:"
        Me.Label37.Top = 2.797338!
        Me.Label37.Width = 2.440945!
        '
        'Label38
        '
        Me.Label38.Height = 0.1574804!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 3.622047!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label38.Text = "Iepriekš izmaksāts avanss:"
        Me.Label38.Top = 2.954819!
        Me.Label38.Width = 2.440945!
        '
        'Label39
        '
        Me.Label39.Height = 0.1574804!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 3.622047!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label39.Text = "IETURĒJUMI KOPĀ:"
        Me.Label39.Top = 3.112299!
        Me.Label39.Width = 2.440945!
        '
        'Line16
        '
        Me.Line16.Height = 2.677166!
        Me.Line16.Left = 3.622047!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0.7500945!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 3.622047!
        Me.Line16.X2 = 3.622047!
        Me.Line16.Y1 = 0.7500945!
        Me.Line16.Y2 = 3.42726!
        '
        'Line12
        '
        Me.Line12.Height = 0.0!
        Me.Line12.Left = 3.622047!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 3.112299!
        Me.Line12.Width = 3.464568!
        Me.Line12.X1 = 3.622047!
        Me.Line12.X2 = 7.086615!
        Me.Line12.Y1 = 3.112299!
        Me.Line12.Y2 = 3.112299!
        '
        'Label40
        '
        Me.Label40.Height = 0.1574802!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 3.622047!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label40.Text = "IZMAKSA, Ls:"
        Me.Label40.Top = 3.269779!
        Me.Label40.Width = 2.440945!
        '
        'Line35
        '
        Me.Line35.Height = 0.0!
        Me.Line35.Left = 3.622047!
        Me.Line35.LineWeight = 1.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 3.269779!
        Me.Line35.Width = 3.464568!
        Me.Line35.X1 = 3.622047!
        Me.Line35.X2 = 7.086615!
        Me.Line35.Y1 = 3.269779!
        Me.Line35.Y2 = 3.269779!
        '
        'Label41
        '
        Me.Label41.Height = 0.1574803!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 0.0!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label41.Text = "Piemaksa"
        Me.Label41.Top = 1.852457!
        Me.Label41.Width = 2.362205!
        '
        'Label8
        '
        Me.Label8.Height = 0.1574804!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label8.Text = "Slimības apmaksa"
        Me.Label8.Top = 2.009937!
        Me.Label8.Width = 2.362205!
        '
        'Label9
        '
        Me.Label9.Height = 0.1574803!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.0!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label9.Text = "Atvaļinājuma apmaksa"
        Me.Label9.Top = 2.167417!
        Me.Label9.Width = 2.362205!
        '
        'Label10
        '
        Me.Label10.Height = 0.1574804!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label10.Text = "Virsstundas apmaksa"
        Me.Label10.Top = 2.324898!
        Me.Label10.Width = 2.362205!
        '
        'Label11
        '
        Me.Label11.Height = 0.1574804!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0.0!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label11.Text = "Naktsdarba apmaksa"
        Me.Label11.Top = 2.482378!
        Me.Label11.Width = 2.362205!
        '
        'Label32
        '
        Me.Label32.Height = 0.1574802!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 0.0!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label32.Text = "Aprēķinātās iemaksas pensiju fondā"
        Me.Label32.Top = 2.639858!
        Me.Label32.Width = 2.362205!
        '
        'Label33
        '
        Me.Label33.Height = 0.1574803!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 0.0!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label33.Text = "Citi ienākumi"
        Me.Label33.Top = 2.797338!
        Me.Label33.Width = 2.362205!
        '
        'Label42
        '
        Me.Label42.Height = 0.1574804!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 0.0!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label42.Text = "Neapliekamie ienākumi"
        Me.Label42.Top = 2.954819!
        Me.Label42.Width = 2.362205!
        '
        'Label34
        '
        Me.Label34.Height = 0.1574804!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 0.0!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label34.Text = "BRUTO KOPĀ"
        Me.Label34.Top = 3.112299!
        Me.Label34.Width = 2.362205!
        '
        'Line33
        '
        Me.Line33.Height = 0.0!
        Me.Line33.Left = 0.0!
        Me.Line33.LineWeight = 1.0!
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 3.112299!
        Me.Line33.Width = 3.622047!
        Me.Line33.X1 = 0.0!
        Me.Line33.X2 = 3.622047!
        Me.Line33.Y1 = 3.112299!
        Me.Line33.Y2 = 3.112299!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "34"
        Me.TextBox1.Height = 0.1574804!
        Me.TextBox1.Left = 6.141733!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.TextBox1.Text = "34"
        Me.TextBox1.Top = 0.8288346!
        Me.TextBox1.Width = 0.4724409!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "35"
        Me.TextBox2.Height = 0.1574804!
        Me.TextBox2.Left = 6.614173!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.TextBox2.Text = "35"
        Me.TextBox2.Top = 0.8288346!
        Me.TextBox2.Width = 0.4724411!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.027!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.671!
        Me.Line2.Width = 7.086615!
        Me.Line2.X1 = 0.027!
        Me.Line2.X2 = 7.113615!
        Me.Line2.Y1 = 0.671!
        Me.Line2.Y2 = 0.671!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 6.141733!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.8288346!
        Me.Line3.Width = 0.9448819!
        Me.Line3.X1 = 6.141733!
        Me.Line3.X2 = 7.086615!
        Me.Line3.Y1 = 0.8288346!
        Me.Line3.Y2 = 0.8288346!
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 6.141733!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.143795!
        Me.Line4.Width = 0.9448819!
        Me.Line4.X1 = 6.141733!
        Me.Line4.X2 = 7.086615!
        Me.Line4.Y1 = 1.143795!
        Me.Line4.Y2 = 1.143795!
        '
        'Line5
        '
        Me.Line5.Height = 0.3149604!
        Me.Line5.Left = 6.141733!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.8288346!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 6.141733!
        Me.Line5.X2 = 6.141733!
        Me.Line5.Y1 = 0.8288346!
        Me.Line5.Y2 = 1.143795!
        '
        'Line7
        '
        Me.Line7.Height = 0.3149607!
        Me.Line7.Left = 7.087!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.8290394!
        Me.Line7.Width = 0.0!
        Me.Line7.X1 = 7.087!
        Me.Line7.X2 = 7.087!
        Me.Line7.Y1 = 1.144!
        Me.Line7.Y2 = 0.8290394!
        '
        'Line8
        '
        Me.Line8.Height = 0.0!
        Me.Line8.Left = 6.141733!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.986315!
        Me.Line8.Width = 0.9448819!
        Me.Line8.X1 = 6.141733!
        Me.Line8.X2 = 7.086615!
        Me.Line8.Y1 = 0.986315!
        Me.Line8.Y2 = 0.986315!
        '
        'Label36
        '
        Me.Label36.Height = 0.1574802!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 0.0!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label36.Text = "nostrādātās stundas dienā:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label36.Top = 3.779527!
        Me.Label36.Width = 1.889764!
        '
        'Label43
        '
        Me.Label43.Height = 0.1574804!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 0.0!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label43.Text = "nostrādātās stundas naktī:"
        Me.Label43.Top = 3.937008!
        Me.Label43.Width = 1.889764!
        '
        'Label44
        '
        Me.Label44.Height = 0.1574802!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 1.889764!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-" &
    "set: 186"
        Me.Label44.Text = "Label44"
        Me.Label44.Top = 3.779527!
        Me.Label44.Width = 1.259842!
        '
        'Label45
        '
        Me.Label45.Height = 0.1574804!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 1.889764!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-" &
    "set: 186"
        Me.Label45.Text = "Label45"
        Me.Label45.Top = 3.937008!
        Me.Label45.Width = 1.259842!
        '
        'Label46
        '
        Me.Label46.Height = 0.1574802!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 3.228347!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label46.Text = "nostrādātās virsstundas:"
        Me.Label46.Top = 3.779527!
        Me.Label46.Width = 1.732283!
        '
        'Label47
        '
        Me.Label47.Height = 0.1574804!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 3.228347!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label47.Text = "nostr.stundas svētku d.:"
        Me.Label47.Top = 3.937008!
        Me.Label47.Width = 1.732283!
        '
        'Label48
        '
        Me.Label48.Height = 0.1574802!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 4.96063!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-" &
    "set: 186"
        Me.Label48.Text = "Label48"
        Me.Label48.Top = 3.779527!
        Me.Label48.Width = 0.7637796!
        '
        'Label49
        '
        Me.Label49.Height = 0.1574804!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 4.96063!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-" &
    "set: 186"
        Me.Label49.Text = "Label49"
        Me.Label49.Top = 3.937008!
        Me.Label49.Width = 0.7637796!
        '
        'Label50
        '
        Me.Label50.Height = 0.3149607!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 5.826772!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; font-weight: bold; text-justif" &
    "y: auto; vertical-align: middle; ddo-char-set: 186"
        Me.Label50.Text = "Kopā:"
        Me.Label50.Top = 3.779527!
        Me.Label50.Width = 0.5511808!
        '
        'Label51
        '
        Me.Label51.Height = 0.3149607!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 6.377953!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; font-weight: bold; text-align:" &
    " center; vertical-align: middle; ddo-char-set: 186"
        Me.Label51.Text = "Label51"
        Me.Label51.Top = 3.779527!
        Me.Label51.Width = 0.4488192!
        '
        'Label35
        '
        Me.Label35.Height = 0.15625!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 0.0!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-decoration: underline; dd" &
    "o-char-set: 186"
        Me.Label35.Text = "Informācija no darba laika uzskaites saraksta:"
        Me.Label35.Top = 3.622047!
        Me.Label35.Width = 3.149606!
        '
        'Line1
        '
        Me.Line1.Height = 0.5511811!
        Me.Line1.Left = 3.622047!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Width = 0.0!
        Me.Line1.X1 = 3.622047!
        Me.Line1.X2 = 3.622047!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.5511811!
        '
        'Label52
        '
        Me.Label52.Height = 0.1574802!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 3.622047!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label52.Text = "Label52"
        Me.Label52.Top = 3.427165!
        Me.Label52.Width = 2.440945!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "36"
        Me.TextBox3.Height = 0.1574802!
        Me.TextBox3.Left = 6.141733!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = resources.GetString("TextBox3.OutputFormat")
        Me.TextBox3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.TextBox3.Text = "36"
        Me.TextBox3.Top = 3.427165!
        Me.TextBox3.Width = 0.7874014!
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6})
        Me.PageFooter.Height = 0.1576389!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.1576389!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 2.755905!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 4.330555!
        '
        'Line6
        '
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.0!
        Me.Line6.Width = 7.086615!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 7.086615!
        Me.Line6.Y1 = 0.0!
        Me.Line6.Y2 = 0.0!
        '
        'aralguLapinasPaEpastu
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.3937008!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.3937008!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 7.113615!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fo" &
            "nt-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bo" &
            "ld; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fo" &
            "nt-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 12pt; font-size" &
            "-adjust: inherit; font-stretch: inherit", "Heading4", "Normal"))
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' These fields are created and placed in InitializeComponent. Fields declared Private further
    ''' down can only be reached inside this class.
    ''' </summary>
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field17 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field18 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field19 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field20 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field21 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field22 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field23 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field24 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field25 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field26 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field27 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field28 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field29 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field30 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field31 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field32 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field33 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field34 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field35 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field36 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line20 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line33 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field38 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label44, Label45, Label48, Label49 and Label51 get their text again for every payslip. Their
    ''' designer text only appears if FetchData fails before it reaches them.
    ''' </summary>
    Private WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape
    ''' <summary>
    ''' Label52 and TextBox3 start hidden in DataInitialize. They are shown together only for the
    ''' conversion window.
    ''' </summary>
    Private WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' Builds the header, registers the unbound fields and prepares the per-employee reader before
    ''' any FetchData call. The numbered labels let Erl report which step failed, so a new statement
    ''' without its own label is reported under the previous number.
    ''' </summary>
    Private Sub aralguLapinasPaEpastu_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:
        ' From here on, any failing statement jumps to errorhandler. That includes the CInt of the
        ' Tag and each ExecuteReader. The handler logs the last numbered label through Erl and
        ' leaves without a Resume.
        On Error GoTo errorhandler
40:
50:
        ' This grouped query only checks that the run has rows and supplies AprMenesis for the
        ' heading. The run id comes from the Tag of the radio button, and CInt sends a non-numeric
        ' Tag to the error handler.
        Dim s As String = "SELECT AccessID, Algassaraksts.Numurs, AprMenesis, IzmMenesis, "
        ' Iempensijuf is added and subtracted in the same sum, so it cancels out. Nothing later
        ' reads this Izmaksa value.
        s += " SUM(Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss) AS Izmaksa "
51:
        ' The three tables are joined through WHERE conditions. An Alga row without a matching
        ' Personal or Algassaraksts row is dropped and does not count as a row of the run.
        s += " FROM Alga, Personal, Algassaraksts "
52:
        s += " WHERE Alga.PersonalID = Personal.PersonalID "
53:
        s += " And Alga.AlgassarakstsID = Algassaraksts.AlgassarakstsID "
54:
        ' CInt runs before concatenation, so the SQL text gets a plain integer. For example, Tag
        ' "12" gives "AlgaID = 12". The same Tag is read again for the timesheet query and the
        ' payslip query.
        s += " And AlgaID = " & CInt(frmalguatskaites.RadioButton1.Tag)
55:
        ' Every non-aggregated column in the SELECT must also be listed here, or the grouped query
        ' fails. If the rows split into several groups, only the first one read is used for the
        ' heading and AprekinaDatums.
        s += " GROUP BY AccessID, Algassaraksts.Numurs, AprMenesis, IzmMenesis"
56:
57:
        cmd.CommandText = s
58:
        dread = cmd.ExecuteReader
59:
        ' With no salary rows the user is told so, and the reader, command and report are released
        ' before leaving. FetchData must not run on this path.
        If dread.Read = False Then
60:
            ' The message box blocks until the user presses OK. Only then is the reader closed.
            MessageBox.Show("Tam algu sarakstam nav neviena ieraksta !" & vbNewLine & "Netiek rādīts algu saraksta izdruka !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
61:
            dread.Close()
62:
            cmd.Dispose()
63:
            ' The reader and command are released first, then the report itself. Exit Sub follows
            ' immediately, so no member is used after disposal.
            Me.Dispose()
64:
            ' Leaving here skips the Fields.Add calls and the two later queries. dread stays as
            ' the closed first reader, which is what the IsClosed test in FetchData relies on.
            Exit Sub
        End If

100:
        Label16.Text = DatuIegūšana.GetAtslega("Company")
110:
        ' The three address parts are joined with ", " whatever their content. If the middle value
        ' is empty, "X", "" and "Y" give "X, , Y".
        Label20.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
120:
        Label17.Text = DatuIegūšana.GetAtslega("NMR")
180:
        ' CDate throws on a NULL AprMenesis, which sends control to the error handler. Month gives
        ' 1 to 12 and is passed to Zalktis_Citi.Dažādi.Menesi.
        Label22.Text = "Algu aprēķins par " & CDate(dread("AprMenesis")).Year & ".gada " & Zalktis_Citi.Dažādi.Menesi(CDate(dread("AprMenesis")).Month)
190:
        ' The value is copied now because the reader is closed at label 430. After that,
        ' dread("AprMenesis") can no longer be read, and FetchData only sees the payslip reader.
        AprekinaDatums = CDate(dread("AprMenesis"))
200:
        ' Label3 sits in the PageFooter, so this text repeats at the foot of every page.
        Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija

        With Me
300:
            ' Every field FetchData writes must be registered here first. Setting a value on a
            ' name that was never added would fail at run time.
            .Fields.Add("1")
310:
            .Fields.Add("2")    ' Darbinieks
320:
            .Fields.Add("3")    ' NMR Nr
330:
            .Fields.Add("4")    ' faktdiena
340:
            .Fields.Add("5")    ' plandiena
350:
            .Fields.Add("6")    ' Faktstunda
360:
            .Fields.Add("7")    ' Faktalgasdiena
370:
            .Fields.Add("8")    ' Faktalgasstunda
380:
            .Fields.Add("9")    ' Piemaksa
390:
            .Fields.Add("10")    ' slimība
400:
            .Fields.Add("11")    ' atvaļinājums
401:
            .Fields.Add("12")    ' Piemaksa virsstundām
402:
            .Fields.Add("13")    ' Piemaksa nakts
403:
            .Fields.Add("14")    ' Ienākumi pensiju fondā
404:
            .Fields.Add("15")    ' Citi ienākumi
405:
            .Fields.Add("16")    ' Neapliekamie ienākumi
406:
            .Fields.Add("17")    ' Bruto
407:
            .Fields.Add("18")    ' Socnem
408:
            .Fields.Add("19")    ' socdev
409:
            .Fields.Add("20")    ' neapliekamais minimums
410:
            .Fields.Add("21")    ' Neapliekamais minimums apgādājamajiem
411:
            .Fields.Add("22")    ' Neapliekamais minimums pnp
412:
            .Fields.Add("23")    ' Neapliekamais minimums nacionālajam pretošanās kustības dalībniekam
413:
            .Fields.Add("24")  ' neapliekamais minimums invalīdam
414:
            ' Fields 25 to 36 have no inline note. FetchData fills them in this order:
            ' Attaisnotieizdev, Neapliekiempensijuf, PirmsIIN, IIN, Iempensijuf, Atvilkumi,
            ' Avanss, Ietur, Izmaksa, Socnemlikme, Socdevlikme, and then the converted payout text
            ' as field 36.
            .Fields.Add("25")
415:
            .Fields.Add("26")
416:
            .Fields.Add("27")
417:
            .Fields.Add("28")
418:
            .Fields.Add("29")
419:
            .Fields.Add("30")
420:
            .Fields.Add("31")
421:
            .Fields.Add("32")
422:
            .Fields.Add("33")
423:
            .Fields.Add("34")
424:
            .Fields.Add("35")
425:
            .Fields.Add("36")

        End With

430:
        ' The first reader must be closed here, before the same command runs the timesheet query.
        dread.Close()

500:
        ' The query builds one row per PersonalID with five sums, N0 to N4, one for each
        ' Darbatabele.Numurs from 0 to 4. Each sum adds Val of the day columns D1 to D31. For
        ' example, a Numurs 1 row with D1 "2", D2 "3" and the rest empty gives N1 = 5. Timesheets
        ' are matched by the year and month of the run's AprMenesis, so several timesheet lists in
        ' that month add together.
        Dim temps As String = "SELECT SUM(IIF(Darbatabele.Numurs=0,val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31),0)) AS N0, " & _
 " SUM(IIF(Darbatabele.Numurs=1,val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31),0)) AS N1, " & _
 " SUM(IIF(Darbatabele.Numurs=2,val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31),0)) AS N2, " & _
 " SUM(IIF(Darbatabele.Numurs=3,val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31),0)) AS N3, " & _
 " SUM(IIF(Darbatabele.Numurs=4,val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31),0)) AS N4, " & _
 " PersonalID" & _
 " FROM " & _
" Darbatabele, Darbatabelessaraksts" & _
" WHERE" & _
" Darbatabele.DarbatabelessarakstsID = Darbatabelessaraksts.DarbatabelessarakstsID And " & _
" YEAR(AprMenesis)  = (SELECT YEAR(AprMenesis) FROM Algassaraksts, Alga WHERE Algassaraksts.AlgassarakstsID=Alga.AlgassarakstsID And AlgaID = " & CInt(frmalguatskaites.RadioButton1.Tag) & ") And " & _
" Month(AprMenesis)  = (SELECT Month(AprMenesis) FROM Algassaraksts, Alga WHERE Algassaraksts.AlgassarakstsID=Alga.AlgassarakstsID And AlgaID = " & CInt(frmalguatskaites.RadioButton1.Tag) & ")" & _
" GROUP BY PersonalID"
505:
        cmd.CommandText = temps
506:
        ' This reader covers every person with a timesheet in that month, not only the people in
        ' this payroll run. Extra keys are simply never looked up.
        dread = cmd.ExecuteReader

519:
        ' The loop reads to the end, so the five tables are complete before the payslip query
        ' starts.
        While dread.Read
520:
            ' Grouping by PersonalID gives one row per person. Hashtable.Add throws on a repeated
            ' key, so that grouping must stay.
            tb0.Add(CInt(dread("PersonalID")), CDec(dread("N0")))
530:
            tb1.Add(CInt(dread("PersonalID")), CDec(dread("N1")))
540:
            tb2.Add(CInt(dread("PersonalID")), CDec(dread("N2")))
550:
            tb3.Add(CInt(dread("PersonalID")), CDec(dread("N3")))
560:
            ' All five tables get the same keys from the same row. A person missing from one table
            ' is therefore missing from all of them.
            tb4.Add(CInt(dread("PersonalID")), CDec(dread("N4")))
570:
        End While

580:
        ' The reader is closed so the third query can run on the same command.
        dread.Close()

730:
        ' SELECT * over Alga and Personal brings PersonalID from both tables. That is why
        ' FetchData reads it as "Alga.PersonalID". Bruto adds Iempensijuf and Izmaksa subtracts it
        ' again, so pension contributions do not change net pay. Izmaksa is always Bruto minus
        ' Ietur.
        s = "SELECT *, Vards + ' ' + Name AS Darbinieks, Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen AS Bruto, "
740:
        ' Ietur feeds field 32. For example, Socnem 84, IIN 100, Iempensijuf 20, Atvilkumi 0 and
        ' Avanss 50 give 254.
        s += " Socnem + IIN + Iempensijuf + Atvilkumi + Avanss AS Ietur, "
750:
        ' Continuing that example with Bruto 820, Izmaksa is 820 - 254 = 566. Field 33 shows it,
        ' and the conversion in FetchData starts from it.
        s += " Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss AS Izmaksa, "
760:
        ' Taxable income never goes below zero. For example, earnings 800 minus Socnem 84 minus a
        ' minimum of 75 gives 641. If the reliefs exceed the earnings, the result is 0.
        ' Non-taxable income (NeapliekIen) is left out of this base on purpose, unlike Bruto.
        s += " IIF(Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Socnem - Neapliekmin - Neapliekinval - Neapliekapg - Neapliekpolrep - Neaplieknacpretkd - Neapliekiempensijuf - Attaisnotieizdev > 0, " & _
"Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Socnem - Neapliekmin - Neapliekinval - Neapliekapg - Neapliekpolrep - Neaplieknacpretkd - Neapliekiempensijuf - Attaisnotieizdev, 0) AS PirmsIIN "
770:
        ' There is no ORDER BY, so the payslips come out in whatever order the database returns
        ' the rows. A salary row without a matching Personal row gets no payslip.
        s += "FROM Alga, Personal "
780:
        ' Only the run id filters the rows. Every employee row of that run becomes one FetchData
        ' call and one page.
        s += "WHERE Alga.PersonalID = Personal.PersonalID AND AlgaID = " & CInt(frmalguatskaites.RadioButton1.Tag)
850:
        cmd.CommandText = s
860:
        ' Left open on purpose: FetchData reads one employee per call and closes it when the rows
        ' run out.
        dread = cmd.ExecuteReader

1000:
1001:
        ' This replaces the designer caption of Label40 with the balance currency of the books.
        Label40.Text = "Izmaksa, " & Sistēmdati.BilancesValuta

        '
        ' Set specific label so that it is hidden as default
        '
1002:
        ' The conversion line is hidden unless the run falls in the window below and the balance
        ' currency is LVL or EUR. With any other currency, field 36 is never set.
        Label52.Visible = False
1003:
        TextBox3.Visible = False

        ' IESPĒJAMAIS APRĒĶINS NO 2013.g. 01.septembra
        ' IESPĒJAMAIS APRĒĶINS LĪDZ 2014.g. 01.augustam
1010:
        ' This window must stay identical to the one in FetchData. Otherwise the label and the
        ' converted amount would show up independently of each other.
        If AprekinaDatums >= #9/1/2013# And AprekinaDatums <= #7/31/2014 11:59:59 PM# Then

            ' JA RĀDĪT LVL atalgojuma kopsummu par šo laika periodu
1011:
            ' The test is an exact string match. Any other currency text leaves both controls
            ' hidden.
            If Sistēmdati.BilancesValuta = "LVL" Then

1020:
                ' Label52 and TextBox3 are always switched on together, so the caption never
                ' appears without its amount.
                Label52.Visible = True
1030:
                TextBox3.Visible = True
1040:
                Label52.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
1060:
            End If

            ' JA RĀDĪT EUR atalgojuma kopsummu par šo laika periodu
1110:
            ' LVL and EUR cannot both match, so at most one of the two captions is set.
            If Sistēmdati.BilancesValuta = "EUR" Then

1120:
                Label52.Visible = True
1130:
                TextBox3.Visible = True
1140:
                Label52.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
1160:
            End If
1170:
        End If

Turpinat:
9000:
        ' This keeps normal flow from falling into the error handler below.
        Exit Sub

errorhandler:
9030:
        ' Erl passes the last numbered label reached, such as 506 when the timesheet query fails.
        ' The handler logs under the module and method strings given here, and the Sub then ends.
        Zalktis_Citi.ErrorSystem.Kluda("aralgusaraksts1", "ActiveReport_DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Called once per payslip. Setting EOF to True ends the report. Until then each call copies
    ''' one reader row into the fields and the timesheet labels.
    ''' </summary>
    Private Sub aralguLapinasPaEpastu_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:
        On Error GoTo errorhandler
30:
        ' False tells the report that a record follows. Only the branches below set it to True.
        eArgs.EOF = False

50:
        ' After the last employee the reader and command are released here, not in Dispose.
        ' A reader already closed in DataInitialize (run without rows) also ends the report.
        If dread.IsClosed OrElse dread.Read = False Then
60:
            ' Setting EOF here means no Detail section is printed for this call.
            eArgs.EOF = True
            dread.Close()
            cmd.Dispose()
70:
            Exit Sub
        End If

110:
        ' A NULL in any of these columns makes CStr or CDec throw. The error handler then ends the
        ' report at that employee.
        Fields("2").Value = CStr(dread("Darbinieks"))
120:
        Fields("3").Value = CStr(dread("NMRNr"))
130:
        ' Field 4 (box Field6) and field 5 (box Field38) sit at different heights. The
        ' planned-days value is on the upper row and the worked-days value on the row below it.
        Fields("4").Value = CDec(dread("Faktdiena"))
140:
        Fields("5").Value = CDec(dread("Plandiena"))
150:
        Fields("6").Value = CDec(dread("Faktstunda"))
160:
        Fields("7").Value = CDec(dread("Faktalgasdiena"))
170:
        Fields("8").Value = CDec(dread("Faktalgasstunda"))
180:
        Fields("9").Value = CDec(dread("Piemaksa"))
190:
        Fields("10").Value = CDec(dread("Slimiba"))
200:
        Fields("11").Value = CDec(dread("Atvalin"))
210:
        ' The box named Field12 shows field 12 and the box named Field13 shows field 11. Box names
        ' do not follow field numbers, so check DataField before moving a value.
        Fields("12").Value = CDec(dread("PiemaksaVirsSt"))
220:
        Fields("13").Value = CDec(dread("PiemaksaNakts"))
230:
        ' Iempensijuf is written again as field 29. It therefore appears both in the earnings
        ' column and in the deductions column.
        Fields("14").Value = CDec(dread("Iempensijuf"))
240:
        Fields("15").Value = CDec(dread("Citiienakumi"))
250:
        Fields("16").Value = CDec(dread("Neapliekien"))
260:
        Fields("17").Value = CDec(dread("Bruto"))
270:
        ' Fields 18 and 19 sit side by side under fields 34 and 35, which are the rate boxes
        ' filled at labels 430 and 440.
        Fields("18").Value = CDec(dread("Socnem"))
280:
        Fields("19").Value = CDec(dread("Socdev"))
290:
        Fields("20").Value = CDec(dread("Neapliekmin"))
300:
        Fields("21").Value = CDec(dread("Neapliekapg"))
310:
        Fields("22").Value = CDec(dread("Neapliekpolrep"))
320:
        Fields("23").Value = CDec(dread("Neaplieknacpretkd"))
330:
        Fields("24").Value = CDec(dread("Neapliekinval"))
340:
        Fields("25").Value = CDec(dread("Attaisnotieizdev"))
350:
        Fields("26").Value = CDec(dread("Neapliekiempensijuf"))
360:
        Fields("27").Value = CDec(dread("PirmsIIN"))
370:
        Fields("28").Value = CDec(dread("IIN"))
380:
        Fields("29").Value = CDec(dread("Iempensijuf"))
390:
        Fields("30").Value = CDec(dread("Atvilkumi"))
400:
        Fields("31").Value = CDec(dread("Avanss"))
410:
        Fields("32").Value = CDec(dread("Ietur"))
420:
        Fields("33").Value = CDec(dread("Izmaksa"))
430:
        Fields("34").Value = CDec(dread("Socnemlikme"))
440:
        Fields("35").Value = CDec(dread("Socdevlikme"))

        ' 2013.-2014. periodā apmērs tikai lvl, bet bilancē eur - tāpēc
        ' jāveic pārrēķins šo laika periodu gadījumā
500:
510:
        ' Field 36 is set only inside this window. Outside it, TextBox3 stays hidden and the field
        ' keeps whatever it last held.
        If AprekinaDatums >= #9/1/2013# And AprekinaDatums <= #7/31/2014 11:59:59 PM# Then

            ' JA RĀDĪT LVL atalgojuma kopsummu par šo laika periodu
            If Sistēmdati.BilancesValuta = "LVL" Then
                ' decimal kopsumma dalīts ar naudas kursu un atapaļots līdz 0.01
520:
                ' LVL books show the EUR equivalent by dividing by the rate. For example, 351.40 /
                ' 0.702804 = 499.997, which is shown as 500.00.
                Fields("36").Value = Zalktis_Citi.Dažādi.Apalot(CDec(dread("Izmaksa")) / CDec(0.702804)).ToString("0.00")
530:
            End If

            ' JA RĀDĪT EUR atalgojuma kopsummu par šo laika periodu
550:
            ' The rate is the same as in the LVL branch. Only the direction changes: the LVL
            ' branch divides and this one multiplies.
            If Sistēmdati.BilancesValuta = "EUR" Then
560:
                ' EUR books show the LVL equivalent by multiplying. For example, 500.00 * 0.702804
                ' = 351.402, which is shown as 351.40. Field 36 holds text already formatted to
                ' two decimals.
                Fields("36").Value = Zalktis_Citi.Dažādi.Apalot(CDec(dread("Izmaksa")) * CDec(0.702804)).ToString("0.00")
570:
            End If
580:
        End If

600:
        ' A person with no timesheet rows has no key in the table. Item then returns Nothing, CDec
        ' turns it into 0, and the cell is left blank. A zero total is also shown blank instead of
        ' "0".
        Label44.Text = IIf(CDec(tb1.Item(CInt(dread("Alga.PersonalID")))) = 0, "", CDec(tb1.Item(CInt(dread("Alga.PersonalID")))).ToString("0.####")).ToString
610:
        ' Format "0.####" drops trailing zeros and keeps up to four decimals. For example, 7.50
        ' shows as 7.5 and 168 as 168. IIf evaluates both branches, so the table lookup runs
        ' twice.
        Label45.Text = IIf(CDec(tb2.Item(CInt(dread("Alga.PersonalID")))) = 0, "", CDec(tb2.Item(CInt(dread("Alga.PersonalID")))).ToString("0.####")).ToString
620:
        Label48.Text = IIf(CDec(tb3.Item(CInt(dread("Alga.PersonalID")))) = 0, "", CDec(tb3.Item(CInt(dread("Alga.PersonalID")))).ToString("0.####")).ToString
630:
        Label49.Text = IIf(CDec(tb4.Item(CInt(dread("Alga.PersonalID")))) = 0, "", CDec(tb4.Item(CInt(dread("Alga.PersonalID")))).ToString("0.####")).ToString

        ' kopā
640:
        ' tb0 holds the Numurs 0 rows, and Label51 next to Label50 shows them as the total for the
        ' person.
        Label51.Text = IIf(CDec(tb0.Item(CInt(dread("Alga.PersonalID")))) = 0, "", CDec(tb0.Item(CInt(dread("Alga.PersonalID")))).ToString("0.####")).ToString

Turpinat:
9000:
        Exit Sub

errorhandler:
9030:
        ' The logged Erl is the FetchData label, such as 260 when Bruto is NULL. That label
        ' identifies which column stopped the report.
        Zalktis_Citi.ErrorSystem.Kluda("aralgusaraksts1", "aralgasar1_FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:
        ' The error is cleared before the cleanup below, so the statements that follow run with no
        ' pending error.
        Err.Clear()
9060:
        ' After logging, the report stops at the failing row so the same error is not repeated on
        ' every later payslip.
        eArgs.EOF = True
        ' The reader is closed only if one exists. The command is disposed on this path as well as
        ' on the normal end-of-data path.
        If dread IsNot Nothing Then dread.Close()
        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Sets up the page before any data is read.
    ''' </summary>
    Private Sub aralguLapinasPaEpastu_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:
        On Error GoTo errorhandler

100:
        ' The error handler below clears any error raised here, so the report still goes on to
        ' read data.
        Zalktis_Citi.arDruka.arSetPortrets(Me)
Turpinat:
9000:
        Exit Sub

errorhandler:
9030:
        ' The failure is logged under "ReportStart", and because Err.Clear follows without exiting
        ' the report, the report is not stopped.
        Zalktis_Citi.ErrorSystem.Kluda("aralgusaraksts1", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()

    End Sub

End Class
