<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class arkomunrek1

  Inherits GrapeCity.ActiveReports.SectionReport

  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
    End If
    MyBase.Dispose(disposing)
  End Sub

  Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
  Private WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
  Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line61 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line62 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line63 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line66 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line67 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line68 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line59 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line69 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Image1 As GrapeCity.ActiveReports.SectionReportModel.Picture
  Private WithEvents Label93 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Line70 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
  Private WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Line46 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line49 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line51 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line48 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line58 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line55 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Line53 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
  Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
  Private WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Barcode1 As GrapeCity.ActiveReports.SectionReportModel.Barcode

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arkomunrek1))
    Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
    Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
    Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line61 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line62 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line63 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line66 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line67 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line68 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line69 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Image1 = New GrapeCity.ActiveReports.SectionReportModel.Picture()
    Me.Label93 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Line70 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line59 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
    Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label71 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label72 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label77 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label78 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label73 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line49 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line51 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line58 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Line55 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Line53 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Barcode1 = New GrapeCity.ActiveReports.SectionReportModel.Barcode()
    Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
    Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
    Me.Label91 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label92 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label93, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label71, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label72, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label77, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label78, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label73, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label91, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Label92, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Detail
    '
    Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field6, Me.Field1, Me.Field2, Me.Field3, Me.Field4, Me.Field5, Me.Field12, Me.Line2})
    Me.Detail.Height = 0.1979167!
    Me.Detail.Name = "Detail"
    '
    'Field6
    '
    Me.Field6.DataField = "2"
    Me.Field6.Height = 0.1965278!
    Me.Field6.Left = 0.2951389!
    Me.Field6.Name = "Field6"
    Me.Field6.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
    Me.Field6.Text = "2"
    Me.Field6.Top = 0!
    Me.Field6.Width = 4.134028!
    '
    'Field1
    '
    Me.Field1.CanShrink = True
    Me.Field1.DataField = "1"
    Me.Field1.Height = 0.1965278!
    Me.Field1.Left = 0!
    Me.Field1.Name = "Field1"
    Me.Field1.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
    Me.Field1.Text = "1"
    Me.Field1.Top = 0!
    Me.Field1.Width = 0.2951389!
    '
    'Field2
    '
    Me.Field2.CanShrink = True
    Me.Field2.DataField = "3"
    Me.Field2.Height = 0.1965278!
    Me.Field2.Left = 4.724306!
    Me.Field2.Name = "Field2"
    Me.Field2.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
    Me.Field2.Text = "3"
    Me.Field2.Top = 0!
    Me.Field2.Width = 0.4923611!
    '
    'Field3
    '
    Me.Field3.DataField = "4"
    Me.Field3.Height = 0.1965278!
    Me.Field3.Left = 5.216667!
    Me.Field3.Name = "Field3"
    Me.Field3.OutputFormat = resources.GetString("Field3.OutputFormat")
    Me.Field3.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
    Me.Field3.Text = "4"
    Me.Field3.Top = 0!
    Me.Field3.Width = 0.5902778!
    '
    'Field4
    '
    Me.Field4.DataField = "5"
    Me.Field4.Height = 0.1965278!
    Me.Field4.Left = 5.806944!
    Me.Field4.Name = "Field4"
    Me.Field4.OutputFormat = resources.GetString("Field4.OutputFormat")
    Me.Field4.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
    Me.Field4.Text = "5"
    Me.Field4.Top = 0!
    Me.Field4.Width = 0.5909722!
    '
    'Field5
    '
    Me.Field5.DataField = "6"
    Me.Field5.Height = 0.1965278!
    Me.Field5.Left = 6.397917!
    Me.Field5.Name = "Field5"
    Me.Field5.OutputFormat = resources.GetString("Field5.OutputFormat")
    Me.Field5.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
    Me.Field5.Text = "6"
    Me.Field5.Top = 0!
    Me.Field5.Width = 0.6888889!
    '
    'Field12
    '
    Me.Field12.DataField = "7"
    Me.Field12.Height = 0.1965278!
    Me.Field12.Left = 4.429167!
    Me.Field12.Name = "Field12"
    Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
    Me.Field12.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
    Me.Field12.Text = "7"
    Me.Field12.Top = 0!
    Me.Field12.Width = 0.2951389!
    '
    'Line2
    '
    Me.Line2.Height = 0!
    Me.Line2.Left = 0!
    Me.Line2.LineWeight = 1.0!
    Me.Line2.Name = "Line2"
    Me.Line2.Top = 0!
    Me.Line2.Width = 7.086805!
    Me.Line2.X1 = 0!
    Me.Line2.X2 = 7.086805!
    Me.Line2.Y1 = 0!
    Me.Line2.Y2 = 0!
    '
    'ReportHeader
    '
    Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label4, Me.Label29, Me.Label1, Me.Label2, Me.Label3, Me.Label5, Me.Line3, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label20, Me.Label21, Me.Label22, Me.Label24, Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label38, Me.Label39, Me.Label40, Me.Label37, Me.Label19, Me.Label55, Me.Label57, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Line4, Me.Line5, Me.Line44, Me.Line61, Me.Line62, Me.Line63, Me.Line66, Me.Line67, Me.Line68, Me.Line69, Me.Image1, Me.Label93, Me.Line70, Me.Line7, Me.Line59, Me.Line1})
    Me.ReportHeader.Height = 3.729167!
    Me.ReportHeader.Name = "ReportHeader"
    '
    'Label4
    '
    Me.Label4.Height = 0.1972222!
    Me.Label4.HyperLink = Nothing
    Me.Label4.Left = 0!
    Me.Label4.Name = "Label4"
    Me.Label4.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label4.Text = "Pakalpojuma sniegšanas periods:"
    Me.Label4.Top = 2.854!
    Me.Label4.Width = 7.087!
    '
    'Label29
    '
    Me.Label29.Height = 0.3759999!
    Me.Label29.HyperLink = Nothing
    Me.Label29.Left = 0!
    Me.Label29.Name = "Label29"
    Me.Label29.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label29.Text = "Piezīmes:"
    Me.Label29.Top = 3.051!
    Me.Label29.Width = 7.087!
    '
    'Label1
    '
    Me.Label1.Height = 0.1965278!
    Me.Label1.HyperLink = Nothing
    Me.Label1.Left = 0!
    Me.Label1.Name = "Label1"
    Me.Label1.Style = "font-size: 12pt; text-align: right; ddo-char-set: 186"
    Me.Label1.Text = "Rēķins Nr."
    Me.Label1.Top = 0!
    Me.Label1.Width = 3.445139!
    '
    'Label2
    '
    Me.Label2.Height = 0.1972222!
    Me.Label2.HyperLink = Nothing
    Me.Label2.Left = 2.559028!
    Me.Label2.Name = "Label2"
    Me.Label2.Style = "font-size: 12pt; text-align: center; ddo-char-set: 186"
    Me.Label2.Text = "Datums"
    Me.Label2.Top = 0.2951389!
    Me.Label2.Width = 0.8861111!
    '
    'Label3
    '
    Me.Label3.Height = 0.1972222!
    Me.Label3.HyperLink = Nothing
    Me.Label3.Left = 3.445139!
    Me.Label3.Name = "Label3"
    Me.Label3.Style = "font-size: 12pt; ddo-char-set: 186"
    Me.Label3.Text = "Label3"
    Me.Label3.Top = 0.2951389!
    Me.Label3.Width = 3.641667!
    '
    'Label5
    '
    Me.Label5.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
    Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
    Me.Label5.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
    Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
    Me.Label5.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
    Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
    Me.Label5.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
    Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
    Me.Label5.Height = 0.1965278!
    Me.Label5.HyperLink = Nothing
    Me.Label5.Left = 3.445139!
    Me.Label5.Name = "Label5"
    Me.Label5.Style = "font-size: 12pt; text-align: center; ddo-char-set: 186"
    Me.Label5.Text = "Label5"
    Me.Label5.Top = 0!
    Me.Label5.Width = 1.574306!
    '
    'Line3
    '
    Me.Line3.Height = 0!
    Me.Line3.Left = 4.724306!
    Me.Line3.LineWeight = 1.0!
    Me.Line3.Name = "Line3"
    Me.Line3.Top = 0.8861111!
    Me.Line3.Width = 2.362499!
    Me.Line3.X1 = 4.724306!
    Me.Line3.X2 = 7.086805!
    Me.Line3.Y1 = 0.8861111!
    Me.Line3.Y2 = 0.8861111!
    '
    'Label6
    '
    Me.Label6.Height = 0.1965278!
    Me.Label6.HyperLink = Nothing
    Me.Label6.Left = 0!
    Me.Label6.Name = "Label6"
    Me.Label6.Style = "font-size: 9pt; font-weight: bold; text-decoration: underline; ddo-char-set: 186"
    Me.Label6.Text = "Piegādātājs:"
    Me.Label6.Top = 0.4923611!
    Me.Label6.Width = 1.18125!
    '
    'Label7
    '
    Me.Label7.Height = 0.1972222!
    Me.Label7.HyperLink = Nothing
    Me.Label7.Left = 0!
    Me.Label7.Name = "Label7"
    Me.Label7.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label7.Text = "Nosaukums"
    Me.Label7.Top = 0.6888889!
    Me.Label7.Width = 0.7875!
    '
    'Label8
    '
    Me.Label8.Height = 0.1965278!
    Me.Label8.HyperLink = Nothing
    Me.Label8.Left = 0!
    Me.Label8.Name = "Label8"
    Me.Label8.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label8.Text = "Nodokļu maksātāja reģ.kods"
    Me.Label8.Top = 0.8861111!
    Me.Label8.Width = 1.672917!
    '
    'Label9
    '
    Me.Label9.Height = 0.1972222!
    Me.Label9.HyperLink = Nothing
    Me.Label9.Left = 0!
    Me.Label9.Name = "Label9"
    Me.Label9.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label9.Text = "PVN maksātāja reģ.numurs"
    Me.Label9.Top = 1.082639!
    Me.Label9.Width = 1.672917!
    '
    'Label10
    '
    Me.Label10.Height = 0.2951389!
    Me.Label10.HyperLink = Nothing
    Me.Label10.Left = 0!
    Me.Label10.Name = "Label10"
    Me.Label10.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label10.Text = "Juridiskā adrese"
    Me.Label10.Top = 1.279861!
    Me.Label10.Width = 0.9840278!
    '
    'Label12
    '
    Me.Label12.Height = 0.1965278!
    Me.Label12.HyperLink = Nothing
    Me.Label12.Left = 4.724306!
    Me.Label12.Name = "Label12"
    Me.Label12.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label12.Text = "Bankas konta rekvizīti:"
    Me.Label12.Top = 0.8861111!
    Me.Label12.Width = 2.3625!
    '
    'Label13
    '
    Me.Label13.Height = 0.2951389!
    Me.Label13.HyperLink = Nothing
    Me.Label13.Left = 4.724306!
    Me.Label13.Name = "Label13"
    Me.Label13.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label13.Text = "Bankas nosaukums"
    Me.Label13.Top = 1.082639!
    Me.Label13.Width = 0.7875!
    '
    'Label14
    '
    Me.Label14.Height = 0.1972222!
    Me.Label14.HyperLink = Nothing
    Me.Label14.Left = 4.724306!
    Me.Label14.MultiLine = False
    Me.Label14.Name = "Label14"
    Me.Label14.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label14.Text = "Bankas kods"
    Me.Label14.Top = 1.377778!
    Me.Label14.Width = 0.7875!
    '
    'Label15
    '
    Me.Label15.Height = 0.1965278!
    Me.Label15.HyperLink = Nothing
    Me.Label15.Left = 4.724306!
    Me.Label15.MultiLine = False
    Me.Label15.Name = "Label15"
    Me.Label15.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label15.Text = "Konta nr."
    Me.Label15.Top = 1.575!
    Me.Label15.Width = 0.5909722!
    '
    'Label16
    '
    Me.Label16.Height = 0.2951389!
    Me.Label16.HyperLink = Nothing
    Me.Label16.Left = 5.511806!
    Me.Label16.Name = "Label16"
    Me.Label16.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label16.Text = "Label16"
    Me.Label16.Top = 1.082639!
    Me.Label16.Width = 1.575!
    '
    'Label17
    '
    Me.Label17.Height = 0.1972222!
    Me.Label17.HyperLink = Nothing
    Me.Label17.Left = 5.511806!
    Me.Label17.Name = "Label17"
    Me.Label17.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label17.Text = "Label17"
    Me.Label17.Top = 1.377778!
    Me.Label17.Width = 1.575!
    '
    'Label18
    '
    Me.Label18.Height = 0.1965278!
    Me.Label18.HyperLink = Nothing
    Me.Label18.Left = 5.315278!
    Me.Label18.Name = "Label18"
    Me.Label18.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label18.Text = "Label18"
    Me.Label18.Top = 1.575!
    Me.Label18.Width = 1.771528!
    '
    'Label20
    '
    Me.Label20.Height = 0.1965278!
    Me.Label20.HyperLink = Nothing
    Me.Label20.Left = 1.672917!
    Me.Label20.Name = "Label20"
    Me.Label20.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label20.Text = "Label20"
    Me.Label20.Top = 0.8861111!
    Me.Label20.Width = 3.051389!
    '
    'Label21
    '
    Me.Label21.Height = 0.1972222!
    Me.Label21.HyperLink = Nothing
    Me.Label21.Left = 1.672917!
    Me.Label21.Name = "Label21"
    Me.Label21.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label21.Text = "Label21"
    Me.Label21.Top = 1.082639!
    Me.Label21.Width = 3.051389!
    '
    'Label22
    '
    Me.Label22.Height = 0.2951389!
    Me.Label22.HyperLink = Nothing
    Me.Label22.Left = 0.9840278!
    Me.Label22.Name = "Label22"
    Me.Label22.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label22.Text = "Label22"
    Me.Label22.Top = 1.279861!
    Me.Label22.Width = 3.740278!
    '
    'Label24
    '
    Me.Label24.Height = 0.1972222!
    Me.Label24.HyperLink = Nothing
    Me.Label24.Left = 0!
    Me.Label24.Name = "Label24"
    Me.Label24.Style = "font-size: 9pt; font-weight: bold; text-decoration: underline; ddo-char-set: 186"
    Me.Label24.Text = "Saņēmējs:"
    Me.Label24.Top = 1.771528!
    Me.Label24.Width = 1.18125!
    '
    'Label25
    '
    Me.Label25.Height = 0.1965278!
    Me.Label25.HyperLink = Nothing
    Me.Label25.Left = 0!
    Me.Label25.Name = "Label25"
    Me.Label25.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label25.Text = "Nosaukums"
    Me.Label25.Top = 1.96875!
    Me.Label25.Width = 0.7875!
    '
    'Label26
    '
    Me.Label26.Height = 0.1972222!
    Me.Label26.HyperLink = Nothing
    Me.Label26.Left = 0!
    Me.Label26.Name = "Label26"
    Me.Label26.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label26.Text = "Nodokļu maks.reģ.kods/personas kods"
    Me.Label26.Top = 2.165278!
    Me.Label26.Width = 2.329!
    '
    'Label27
    '
    Me.Label27.Height = 0.1965278!
    Me.Label27.HyperLink = Nothing
    Me.Label27.Left = 0!
    Me.Label27.Name = "Label27"
    Me.Label27.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label27.Text = "PVN maksātāja reģ.numurs"
    Me.Label27.Top = 2.3625!
    Me.Label27.Width = 1.672917!
    '
    'Label28
    '
    Me.Label28.Height = 0.2951389!
    Me.Label28.HyperLink = Nothing
    Me.Label28.Left = 0!
    Me.Label28.Name = "Label28"
    Me.Label28.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label28.Text = "Deklarētā / juridiskā adrese"
    Me.Label28.Top = 2.559028!
    Me.Label28.Width = 1.244!
    '
    'Label38
    '
    Me.Label38.Height = 0.1972222!
    Me.Label38.HyperLink = Nothing
    Me.Label38.Left = 2.329!
    Me.Label38.Name = "Label38"
    Me.Label38.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label38.Text = "Label38"
    Me.Label38.Top = 2.165278!
    Me.Label38.Width = 4.758!
    '
    'Label39
    '
    Me.Label39.Height = 0.1965278!
    Me.Label39.HyperLink = Nothing
    Me.Label39.Left = 1.672917!
    Me.Label39.Name = "Label39"
    Me.Label39.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label39.Text = "Label39"
    Me.Label39.Top = 2.3625!
    Me.Label39.Width = 5.414083!
    '
    'Label40
    '
    Me.Label40.Height = 0.2951389!
    Me.Label40.HyperLink = Nothing
    Me.Label40.Left = 1.181!
    Me.Label40.Name = "Label40"
    Me.Label40.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label40.Text = "Label40"
    Me.Label40.Top = 2.559028!
    Me.Label40.Width = 5.905806!
    '
    'Label37
    '
    Me.Label37.Height = 0.1965278!
    Me.Label37.HyperLink = Nothing
    Me.Label37.Left = 0.7875!
    Me.Label37.Name = "Label37"
    Me.Label37.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
    Me.Label37.Text = "Label37"
    Me.Label37.Top = 1.96875!
    Me.Label37.Width = 6.299305!
    '
    'Label19
    '
    Me.Label19.Height = 0.1972222!
    Me.Label19.HyperLink = Nothing
    Me.Label19.Left = 0.7875!
    Me.Label19.Name = "Label19"
    Me.Label19.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
    Me.Label19.Text = "Label19"
    Me.Label19.Top = 0.6888889!
    Me.Label19.Width = 6.299305!
    '
    'Label55
    '
    Me.Label55.Height = 0.2951389!
    Me.Label55.HyperLink = Nothing
    Me.Label55.Left = 0.2951389!
    Me.Label55.Name = "Label55"
    Me.Label55.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label55.Text = "Pakalpojumu vai preces nosaukums"
    Me.Label55.Top = 3.427!
    Me.Label55.Width = 4.134028!
    '
    'Label57
    '
    Me.Label57.Height = 0.2951389!
    Me.Label57.HyperLink = Nothing
    Me.Label57.Left = 4.724306!
    Me.Label57.Name = "Label57"
    Me.Label57.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label57.Text = "Mēr- vienība"
    Me.Label57.Top = 3.427!
    Me.Label57.Width = 0.4923611!
    '
    'Label58
    '
    Me.Label58.Height = 0.2951389!
    Me.Label58.HyperLink = Nothing
    Me.Label58.Left = 5.216667!
    Me.Label58.Name = "Label58"
    Me.Label58.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label58.Text = "Daud- zums"
    Me.Label58.Top = 3.427!
    Me.Label58.Width = 0.5902778!
    '
    'Label59
    '
    Me.Label59.Height = 0.2951389!
    Me.Label59.HyperLink = Nothing
    Me.Label59.Left = 5.806944!
    Me.Label59.Name = "Label59"
    Me.Label59.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label59.Text = "Cena"
    Me.Label59.Top = 3.427!
    Me.Label59.Width = 0.5909722!
    '
    'Label60
    '
    Me.Label60.Height = 0.2951389!
    Me.Label60.HyperLink = Nothing
    Me.Label60.Left = 6.397917!
    Me.Label60.Name = "Label60"
    Me.Label60.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label60.Text = "Summa"
    Me.Label60.Top = 3.427!
    Me.Label60.Width = 0.6888889!
    '
    'Label61
    '
    Me.Label61.Height = 0.2951389!
    Me.Label61.HyperLink = Nothing
    Me.Label61.Left = 0!
    Me.Label61.Name = "Label61"
    Me.Label61.Style = "font-size: 9pt; text-align: center"
    Me.Label61.Text = "Nr. P.K."
    Me.Label61.Top = 3.427!
    Me.Label61.Width = 0.2951389!
    '
    'Line4
    '
    Me.Line4.Height = 0!
    Me.Line4.Left = 0!
    Me.Line4.LineWeight = 1.0!
    Me.Line4.Name = "Line4"
    Me.Line4.Top = 1.771528!
    Me.Line4.Width = 7.086805!
    Me.Line4.X1 = 0!
    Me.Line4.X2 = 7.086805!
    Me.Line4.Y1 = 1.771528!
    Me.Line4.Y2 = 1.771528!
    '
    'Line5
    '
    Me.Line5.Height = 0.8854169!
    Me.Line5.Left = 4.724306!
    Me.Line5.LineWeight = 1.0!
    Me.Line5.Name = "Line5"
    Me.Line5.Top = 0.8861111!
    Me.Line5.Width = 0!
    Me.Line5.X1 = 4.724306!
    Me.Line5.X2 = 4.724306!
    Me.Line5.Y1 = 0.8861111!
    Me.Line5.Y2 = 1.771528!
    '
    'Line44
    '
    Me.Line44.Height = 0!
    Me.Line44.Left = 0!
    Me.Line44.LineWeight = 1.0!
    Me.Line44.Name = "Line44"
    Me.Line44.Top = 0.4923611!
    Me.Line44.Width = 7.086805!
    Me.Line44.X1 = 0!
    Me.Line44.X2 = 7.086805!
    Me.Line44.Y1 = 0.4923611!
    Me.Line44.Y2 = 0.4923611!
    '
    'Line61
    '
    Me.Line61.Height = 0.2951388!
    Me.Line61.Left = 0!
    Me.Line61.LineWeight = 1.0!
    Me.Line61.Name = "Line61"
    Me.Line61.Top = 3.427!
    Me.Line61.Width = 0!
    Me.Line61.X1 = 0!
    Me.Line61.X2 = 0!
    Me.Line61.Y1 = 3.427!
    Me.Line61.Y2 = 3.722139!
    '
    'Line62
    '
    Me.Line62.Height = 0.2951388!
    Me.Line62.Left = 0.2951389!
    Me.Line62.LineWeight = 1.0!
    Me.Line62.Name = "Line62"
    Me.Line62.Top = 3.427!
    Me.Line62.Width = 0!
    Me.Line62.X1 = 0.2951389!
    Me.Line62.X2 = 0.2951389!
    Me.Line62.Y1 = 3.427!
    Me.Line62.Y2 = 3.722139!
    '
    'Line63
    '
    Me.Line63.Height = 0.2951388!
    Me.Line63.Left = 4.724306!
    Me.Line63.LineWeight = 1.0!
    Me.Line63.Name = "Line63"
    Me.Line63.Top = 3.427!
    Me.Line63.Width = 0!
    Me.Line63.X1 = 4.724306!
    Me.Line63.X2 = 4.724306!
    Me.Line63.Y1 = 3.427!
    Me.Line63.Y2 = 3.722139!
    '
    'Line66
    '
    Me.Line66.Height = 0.2951388!
    Me.Line66.Left = 5.216667!
    Me.Line66.LineWeight = 1.0!
    Me.Line66.Name = "Line66"
    Me.Line66.Top = 3.427!
    Me.Line66.Width = 0!
    Me.Line66.X1 = 5.216667!
    Me.Line66.X2 = 5.216667!
    Me.Line66.Y1 = 3.427!
    Me.Line66.Y2 = 3.722139!
    '
    'Line67
    '
    Me.Line67.Height = 0.2951388!
    Me.Line67.Left = 5.806944!
    Me.Line67.LineWeight = 1.0!
    Me.Line67.Name = "Line67"
    Me.Line67.Top = 3.427!
    Me.Line67.Width = 0!
    Me.Line67.X1 = 5.806944!
    Me.Line67.X2 = 5.806944!
    Me.Line67.Y1 = 3.427!
    Me.Line67.Y2 = 3.722139!
    '
    'Line68
    '
    Me.Line68.Height = 0.2951388!
    Me.Line68.Left = 6.397917!
    Me.Line68.LineWeight = 1.0!
    Me.Line68.Name = "Line68"
    Me.Line68.Top = 3.427!
    Me.Line68.Width = 0!
    Me.Line68.X1 = 6.397917!
    Me.Line68.X2 = 6.397917!
    Me.Line68.Y1 = 3.427!
    Me.Line68.Y2 = 3.722139!
    '
    'Line69
    '
    Me.Line69.Height = 0.2951388!
    Me.Line69.Left = 7.086805!
    Me.Line69.LineWeight = 1.0!
    Me.Line69.Name = "Line69"
    Me.Line69.Top = 3.427!
    Me.Line69.Width = 0!
    Me.Line69.X1 = 7.086805!
    Me.Line69.X2 = 7.086805!
    Me.Line69.Y1 = 3.427!
    Me.Line69.Y2 = 3.722139!
    '
    'Image1
    '
    Me.Image1.Height = 0.4923611!
    Me.Image1.HyperLink = Nothing
    Me.Image1.Left = 0!
    Me.Image1.LineWeight = 1.0!
    Me.Image1.Name = "Image1"
    Me.Image1.PictureAlignment = GrapeCity.ActiveReports.SectionReportModel.PictureAlignment.TopLeft
    Me.Image1.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
    Me.Image1.Top = 0!
    Me.Image1.Width = 1.565!
    '
    'Label93
    '
    Me.Label93.Height = 0.2951389!
    Me.Label93.HyperLink = Nothing
    Me.Label93.Left = 4.429167!
    Me.Label93.Name = "Label93"
    Me.Label93.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label93.Text = "PVN %"
    Me.Label93.Top = 3.427!
    Me.Label93.Width = 0.2951389!
    '
    'Line70
    '
    Me.Line70.Height = 0.2951388!
    Me.Line70.Left = 4.429167!
    Me.Line70.LineWeight = 1.0!
    Me.Line70.Name = "Line70"
    Me.Line70.Top = 3.427!
    Me.Line70.Width = 0!
    Me.Line70.X1 = 4.429167!
    Me.Line70.X2 = 4.429167!
    Me.Line70.Y1 = 3.427!
    Me.Line70.Y2 = 3.722139!
    '
    'Line7
    '
    Me.Line7.Height = 0!
    Me.Line7.Left = 0!
    Me.Line7.LineWeight = 1.0!
    Me.Line7.Name = "Line7"
    Me.Line7.Top = 3.427!
    Me.Line7.Width = 7.086805!
    Me.Line7.X1 = 0!
    Me.Line7.X2 = 7.086805!
    Me.Line7.Y1 = 3.427!
    Me.Line7.Y2 = 3.427!
    '
    'Line59
    '
    Me.Line59.Height = 0!
    Me.Line59.Left = 0!
    Me.Line59.LineWeight = 1.0!
    Me.Line59.Name = "Line59"
    Me.Line59.Top = 3.722139!
    Me.Line59.Width = 7.086805!
    Me.Line59.X1 = 0!
    Me.Line59.X2 = 7.086805!
    Me.Line59.Y1 = 3.722139!
    Me.Line59.Y2 = 3.722139!
    '
    'Line1
    '
    Me.Line1.Height = 0!
    Me.Line1.Left = 0!
    Me.Line1.LineWeight = 1.0!
    Me.Line1.Name = "Line1"
    Me.Line1.Top = 2.854!
    Me.Line1.Width = 7.086805!
    Me.Line1.X1 = 0!
    Me.Line1.X2 = 7.086805!
    Me.Line1.Y1 = 2.854!
    Me.Line1.Y2 = 2.854!
    '
    'ReportFooter
    '
    Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label11, Me.Label65, Me.Label68, Me.Label69, Me.Label70, Me.Label71, Me.Label72, Me.Label77, Me.Label78, Me.Label73, Me.Line46, Me.Line49, Me.Line51, Me.Line48, Me.Line58, Me.Line55, Me.Field11, Me.Line53, Me.TextBox1, Me.TextBox2, Me.Label23, Me.Barcode1})
    Me.ReportFooter.Height = 2.493931!
    Me.ReportFooter.Name = "ReportFooter"
    '
    'Label11
    '
    Me.Label11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label11.Height = 0.1965278!
    Me.Label11.HyperLink = Nothing
    Me.Label11.Left = 3.740158!
    Me.Label11.Name = "Label11"
    Me.Label11.Style = "font-size: 9pt; font-style: italic; ddo-char-set: 186"
    Me.Label11.Text = "Label11"
    Me.Label11.Top = 0.9838583!
    Me.Label11.Width = 2.657639!
    '
    'Label65
    '
    Me.Label65.Height = 0.1965278!
    Me.Label65.HyperLink = Nothing
    Me.Label65.Left = 5.905556!
    Me.Label65.Name = "Label65"
    Me.Label65.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
    Me.Label65.Text = "Kopā:"
    Me.Label65.Top = 0!
    Me.Label65.Width = 0.4923611!
    '
    'Label68
    '
    Me.Label68.Height = 0.5909722!
    Me.Label68.HyperLink = Nothing
    Me.Label68.Left = 3.740278!
    Me.Label68.Name = "Label68"
    Me.Label68.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label68.Text = "Pievienotās vērtības nodoklis, 18 % PVN likme"
    Me.Label68.Top = 0.1965278!
    Me.Label68.Width = 2.657639!
    '
    'Label69
    '
    Me.Label69.Height = 0.5909722!
    Me.Label69.HyperLink = Nothing
    Me.Label69.Left = 6.397917!
    Me.Label69.Name = "Label69"
    Me.Label69.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.Label69.Text = "Label69"
    Me.Label69.Top = 0.1965278!
    Me.Label69.Width = 0.6888889!
    '
    'Label70
    '
    Me.Label70.Height = 0.1965278!
    Me.Label70.HyperLink = Nothing
    Me.Label70.Left = 3.740278!
    Me.Label70.Name = "Label70"
    Me.Label70.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
    Me.Label70.Text = "Kopējā summa"
    Me.Label70.Top = 0.7875!
    Me.Label70.Width = 2.657639!
    '
    'Label71
    '
    Me.Label71.Height = 0.1965278!
    Me.Label71.HyperLink = Nothing
    Me.Label71.Left = 6.397917!
    Me.Label71.Name = "Label71"
    Me.Label71.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
    Me.Label71.Text = "Label71"
    Me.Label71.Top = 0.7875!
    Me.Label71.Width = 0.6888889!
    '
    'Label72
    '
    Me.Label72.Height = 0.1972222!
    Me.Label72.HyperLink = Nothing
    Me.Label72.Left = 0!
    Me.Label72.Name = "Label72"
    Me.Label72.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label72.Text = "Kopējā summa (ar vārdiem):"
    Me.Label72.Top = 0.132!
    Me.Label72.Width = 1.672917!
    '
    'Label77
    '
    Me.Label77.Height = 0.1972222!
    Me.Label77.HyperLink = Nothing
    Me.Label77.Left = 0!
    Me.Label77.Name = "Label77"
    Me.Label77.Style = "font-size: 8.5pt; ddo-char-set: 186"
    Me.Label77.Text = "Rēķinu sagatavoja:____________________________"
    Me.Label77.Top = 1.220249!
    Me.Label77.Width = 3.543056!
    '
    'Label78
    '
    Me.Label78.Height = 0.1972222!
    Me.Label78.HyperLink = Nothing
    Me.Label78.Left = 0!
    Me.Label78.Name = "Label78"
    Me.Label78.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
    Me.Label78.Text = "Label78"
    Me.Label78.Top = 1.338583!
    Me.Label78.Width = 3.543307!
    '
    'Label73
    '
    Me.Label73.Height = 0.557111!
    Me.Label73.HyperLink = Nothing
    Me.Label73.Left = 0!
    Me.Label73.Name = "Label73"
    Me.Label73.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; ddo-char-set: 186"
    Me.Label73.Text = "Label73"
    Me.Label73.Top = 0.329!
    Me.Label73.Width = 3.622047!
    '
    'Line46
    '
    Me.Line46.Height = 0!
    Me.Line46.Left = 0!
    Me.Line46.LineWeight = 1.0!
    Me.Line46.Name = "Line46"
    Me.Line46.Top = 0!
    Me.Line46.Width = 7.086805!
    Me.Line46.X1 = 0!
    Me.Line46.X2 = 7.086805!
    Me.Line46.Y1 = 0!
    Me.Line46.Y2 = 0!
    '
    'Line49
    '
    Me.Line49.Height = 0.7875!
    Me.Line49.Left = 3.740278!
    Me.Line49.LineWeight = 1.0!
    Me.Line49.Name = "Line49"
    Me.Line49.Top = 0.1965278!
    Me.Line49.Width = 0!
    Me.Line49.X1 = 3.740278!
    Me.Line49.X2 = 3.740278!
    Me.Line49.Y1 = 0.1965278!
    Me.Line49.Y2 = 0.9840278!
    '
    'Line51
    '
    Me.Line51.Height = 0.1965278!
    Me.Line51.Left = 5.905556!
    Me.Line51.LineWeight = 1.0!
    Me.Line51.Name = "Line51"
    Me.Line51.Top = 0!
    Me.Line51.Width = 0!
    Me.Line51.X1 = 5.905556!
    Me.Line51.X2 = 5.905556!
    Me.Line51.Y1 = 0!
    Me.Line51.Y2 = 0.1965278!
    '
    'Line48
    '
    Me.Line48.Height = 0!
    Me.Line48.Left = 3.740278!
    Me.Line48.LineWeight = 1.0!
    Me.Line48.Name = "Line48"
    Me.Line48.Top = 0.1965278!
    Me.Line48.Width = 3.346527!
    Me.Line48.X1 = 3.740278!
    Me.Line48.X2 = 7.086805!
    Me.Line48.Y1 = 0.1965278!
    Me.Line48.Y2 = 0.1965278!
    '
    'Line58
    '
    Me.Line58.Height = 0!
    Me.Line58.Left = 3.740278!
    Me.Line58.LineWeight = 1.0!
    Me.Line58.Name = "Line58"
    Me.Line58.Top = 0.7875!
    Me.Line58.Width = 3.346527!
    Me.Line58.X1 = 3.740278!
    Me.Line58.X2 = 7.086805!
    Me.Line58.Y1 = 0.7875!
    Me.Line58.Y2 = 0.7875!
    '
    'Line55
    '
    Me.Line55.Height = 0!
    Me.Line55.Left = 3.740278!
    Me.Line55.LineWeight = 1.0!
    Me.Line55.Name = "Line55"
    Me.Line55.Top = 0.9840278!
    Me.Line55.Width = 3.346527!
    Me.Line55.X1 = 3.740278!
    Me.Line55.X2 = 7.086805!
    Me.Line55.Y1 = 0.9840278!
    Me.Line55.Y2 = 0.9840278!
    '
    'Field11
    '
    Me.Field11.DataField = "6"
    Me.Field11.Height = 0.1965278!
    Me.Field11.Left = 6.397917!
    Me.Field11.Name = "Field11"
    Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
    Me.Field11.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
    Me.Field11.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
    Me.Field11.Text = "6"
    Me.Field11.Top = 0!
    Me.Field11.Width = 0.6888889!
    '
    'Line53
    '
    Me.Line53.Height = 0.9840278!
    Me.Line53.Left = 6.397917!
    Me.Line53.LineWeight = 1.0!
    Me.Line53.Name = "Line53"
    Me.Line53.Top = 0!
    Me.Line53.Width = 0!
    Me.Line53.X1 = 6.397917!
    Me.Line53.X2 = 6.397917!
    Me.Line53.Y1 = 0!
    Me.Line53.Y2 = 0.9840278!
    '
    'TextBox1
    '
    Me.TextBox1.Height = 0.1574803!
    Me.TextBox1.Left = 0!
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.TextBox1.Text = "TextBox1"
    Me.TextBox1.Top = 1.574804!
    Me.TextBox1.Width = 7.086615!
    '
    'TextBox2
    '
    Me.TextBox2.Height = 0.316!
    Me.TextBox2.Left = 3.543!
    Me.TextBox2.Name = "TextBox2"
    Me.TextBox2.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.TextBox2.Text = "TextBox2"
    Me.TextBox2.Top = 1.220221!
    Me.TextBox2.Width = 3.544!
    '
    'Label23
    '
    Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
    Me.Label23.Height = 0.1965278!
    Me.Label23.HyperLink = Nothing
    Me.Label23.Left = 6.398031!
    Me.Label23.Name = "Label23"
    Me.Label23.Style = "font-size: 9pt; font-style: italic; text-align: right; ddo-char-set: 186"
    Me.Label23.Text = "Label23"
    Me.Label23.Top = 0.9838583!
    Me.Label23.Width = 0.6888889!
    '
    'Barcode1
    '
    Me.Barcode1.CaptionPosition = GrapeCity.ActiveReports.SectionReportModel.BarCodeCaptionPosition.Below
    Me.Barcode1.Font = New GrapeCity.ActiveReports.Document.Drawing.Font("Courier New", 9.0!, GrapeCity.ActiveReports.Document.Drawing.FontStyle.Regular, GrapeCity.ActiveReports.Document.Drawing.GraphicsUnit.Point)
    Me.Barcode1.Height = 0.6299215!
    Me.Barcode1.Left = 0!
    Me.Barcode1.Name = "Barcode1"
    Me.Barcode1.QuietZoneBottom = 0!
    Me.Barcode1.QuietZoneLeft = 0!
    Me.Barcode1.QuietZoneRight = 0!
    Me.Barcode1.QuietZoneTop = 0!
    Me.Barcode1.Style = GrapeCity.ActiveReports.SectionReportModel.BarCodeStyle.Code_128_A
    Me.Barcode1.Text = "BARCODE"
    Me.Barcode1.Top = 1.811024!
    Me.Barcode1.Width = 3.622047!
    '
    'PageHeader
    '
    Me.PageHeader.Height = 0!
    Me.PageHeader.Name = "PageHeader"
    '
    'PageFooter
    '
    Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label91, Me.Label92})
    Me.PageFooter.Height = 0.1458333!
    Me.PageFooter.Name = "PageFooter"
    '
    'Label91
    '
    Me.Label91.Height = 0.1666667!
    Me.Label91.HyperLink = Nothing
    Me.Label91.Left = 0!
    Me.Label91.Name = "Label91"
    Me.Label91.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label91.Text = Nothing
    Me.Label91.Top = 0!
    Me.Label91.Width = 2.75625!
    '
    'Label92
    '
    Me.Label92.Height = 0.1666667!
    Me.Label92.HyperLink = Nothing
    Me.Label92.Left = 3.149306!
    Me.Label92.Name = "Label92"
    Me.Label92.Style = "font-size: 9pt; ddo-char-set: 186"
    Me.Label92.Text = Nothing
    Me.Label92.Top = 0!
    Me.Label92.Width = 0.7875!
    '
    'arkomunrek1
    '
    Me.MasterReport = False
    Me.PageSettings.Margins.Bottom = 0.5!
    Me.PageSettings.Margins.Left = 0.75!
    Me.PageSettings.Margins.Right = 0!
    Me.PageSettings.Margins.Top = 0.5!
    Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
    Me.PageSettings.PaperHeight = 11.0!
    Me.PageSettings.PaperWidth = 8.5!
    Me.PrintWidth = 7.145833!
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
    CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label93, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label72, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label77, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label78, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label73, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label91, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Label92, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
  End Sub

End Class
