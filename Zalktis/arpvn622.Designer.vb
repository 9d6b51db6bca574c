<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class arpvn622
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpvn622))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field17 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field20 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field21 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field8, Me.Field9, Me.Field10, Me.Field11, Me.Field17, Me.Line8})
        Me.Detail.Height = 0.2362205!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Field1
        '
        Me.Field1.Border.BottomColor = System.Drawing.Color.Black
        Me.Field1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field1.Border.LeftColor = System.Drawing.Color.Black
        Me.Field1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field1.Border.RightColor = System.Drawing.Color.Black
        Me.Field1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field1.Border.TopColor = System.Drawing.Color.Black
        Me.Field1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.2362205!
        Me.Field1.Left = 0.0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "ddo-char-set: 186; text-align: center; font-size: 10pt; "
        Me.Field1.Text = "1"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 0.3937008!
        '
        'Field2
        '
        Me.Field2.Border.BottomColor = System.Drawing.Color.Black
        Me.Field2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field2.Border.LeftColor = System.Drawing.Color.Black
        Me.Field2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field2.Border.RightColor = System.Drawing.Color.Black
        Me.Field2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field2.Border.TopColor = System.Drawing.Color.Black
        Me.Field2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.2362205!
        Me.Field2.Left = 0.3937008!
        Me.Field2.Name = "Field2"
        Me.Field2.OutputFormat = resources.GetString("Field2.OutputFormat")
        Me.Field2.Style = "ddo-char-set: 186; text-align: center; font-size: 10pt; "
        Me.Field2.Text = "2"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 0.7874016!
        '
        'Field5
        '
        Me.Field5.Border.BottomColor = System.Drawing.Color.Black
        Me.Field5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field5.Border.LeftColor = System.Drawing.Color.Black
        Me.Field5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field5.Border.RightColor = System.Drawing.Color.Black
        Me.Field5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field5.Border.TopColor = System.Drawing.Color.Black
        Me.Field5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.2362205!
        Me.Field5.Left = 1.181102!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field5.Text = "3"
        Me.Field5.Top = 0.0!
        Me.Field5.Width = 1.496063!
        '
        'Field6
        '
        Me.Field6.Border.BottomColor = System.Drawing.Color.Black
        Me.Field6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field6.Border.LeftColor = System.Drawing.Color.Black
        Me.Field6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field6.Border.RightColor = System.Drawing.Color.Black
        Me.Field6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field6.Border.TopColor = System.Drawing.Color.Black
        Me.Field6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field6.DataField = "4"
        Me.Field6.Height = 0.2362205!
        Me.Field6.Left = 2.677165!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.Field6.Style = "ddo-char-set: 186; text-align: left; font-size: 10pt; "
        Me.Field6.Text = "4"
        Me.Field6.Top = 0.0!
        Me.Field6.Width = 1.181102!
        '
        'Field7
        '
        Me.Field7.Border.BottomColor = System.Drawing.Color.Black
        Me.Field7.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field7.Border.LeftColor = System.Drawing.Color.Black
        Me.Field7.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field7.Border.RightColor = System.Drawing.Color.Black
        Me.Field7.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field7.Border.TopColor = System.Drawing.Color.Black
        Me.Field7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field7.DataField = "5"
        Me.Field7.Height = 0.2362205!
        Me.Field7.Left = 3.858268!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "ddo-char-set: 186; text-align: center; font-size: 10pt; "
        Me.Field7.Text = "5"
        Me.Field7.Top = 0.0!
        Me.Field7.Width = 0.7874017!
        '
        'Field8
        '
        Me.Field8.Border.BottomColor = System.Drawing.Color.Black
        Me.Field8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field8.Border.LeftColor = System.Drawing.Color.Black
        Me.Field8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field8.Border.RightColor = System.Drawing.Color.Black
        Me.Field8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field8.Border.TopColor = System.Drawing.Color.Black
        Me.Field8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field8.DataField = "6"
        Me.Field8.Height = 0.2362205!
        Me.Field8.Left = 4.645669!
        Me.Field8.Name = "Field8"
        Me.Field8.Style = "ddo-char-set: 186; text-align: center; font-size: 10pt; "
        Me.Field8.Text = "6"
        Me.Field8.Top = 0.0!
        Me.Field8.Width = 0.6299214!
        '
        'Field9
        '
        Me.Field9.Border.BottomColor = System.Drawing.Color.Black
        Me.Field9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field9.Border.LeftColor = System.Drawing.Color.Black
        Me.Field9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field9.Border.RightColor = System.Drawing.Color.Black
        Me.Field9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field9.Border.TopColor = System.Drawing.Color.Black
        Me.Field9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field9.DataField = "7"
        Me.Field9.Height = 0.2362205!
        Me.Field9.Left = 5.27559!
        Me.Field9.Name = "Field9"
        Me.Field9.OutputFormat = resources.GetString("Field9.OutputFormat")
        Me.Field9.Style = "ddo-char-set: 186; text-align: right; font-size: 10pt; "
        Me.Field9.Text = "7"
        Me.Field9.Top = 0.0!
        Me.Field9.Width = 0.7874017!
        '
        'Field10
        '
        Me.Field10.Border.BottomColor = System.Drawing.Color.Black
        Me.Field10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field10.Border.LeftColor = System.Drawing.Color.Black
        Me.Field10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field10.Border.RightColor = System.Drawing.Color.Black
        Me.Field10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field10.Border.TopColor = System.Drawing.Color.Black
        Me.Field10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field10.DataField = "8"
        Me.Field10.Height = 0.2362205!
        Me.Field10.Left = 6.062992!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
        Me.Field10.Style = "ddo-char-set: 186; text-align: right; font-size: 10pt; "
        Me.Field10.Text = "8"
        Me.Field10.Top = 0.0!
        Me.Field10.Width = 0.7874014!
        '
        'Field11
        '
        Me.Field11.Border.BottomColor = System.Drawing.Color.Black
        Me.Field11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field11.Border.LeftColor = System.Drawing.Color.Black
        Me.Field11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field11.Border.RightColor = System.Drawing.Color.Black
        Me.Field11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field11.Border.TopColor = System.Drawing.Color.Black
        Me.Field11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field11.DataField = "9"
        Me.Field11.Height = 0.2362205!
        Me.Field11.Left = 6.850394!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "ddo-char-set: 186; text-align: right; font-size: 10pt; "
        Me.Field11.Text = "9"
        Me.Field11.Top = 0.0!
        Me.Field11.Width = 1.653543!
        '
        'Field17
        '
        Me.Field17.Border.BottomColor = System.Drawing.Color.Black
        Me.Field17.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field17.Border.LeftColor = System.Drawing.Color.Black
        Me.Field17.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field17.Border.RightColor = System.Drawing.Color.Black
        Me.Field17.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field17.Border.TopColor = System.Drawing.Color.Black
        Me.Field17.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field17.DataField = "10"
        Me.Field17.Height = 0.2362205!
        Me.Field17.Left = 8.503938!
        Me.Field17.Name = "Field17"
        Me.Field17.OutputFormat = resources.GetString("Field17.OutputFormat")
        Me.Field17.Style = "ddo-char-set: 186; text-align: right; font-size: 9pt; "
        Me.Field17.Text = "10"
        Me.Field17.Top = 0.0!
        Me.Field17.Width = 1.732283!
        '
        'Line8
        '
        Me.Line8.Border.BottomColor = System.Drawing.Color.Black
        Me.Line8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line8.Border.LeftColor = System.Drawing.Color.Black
        Me.Line8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line8.Border.RightColor = System.Drawing.Color.Black
        Me.Line8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line8.Border.TopColor = System.Drawing.Color.Black
        Me.Line8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line8.Height = 0.0!
        Me.Line8.Left = 0.0!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.0!
        Me.Line8.Width = 10.23611!
        Me.Line8.X1 = 0.0!
        Me.Line8.X2 = 10.23611!
        Me.Line8.Y1 = 0.0!
        Me.Line8.Y2 = 0.0!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label8, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label22, Me.Label24, Me.Label37, Me.Label38, Me.Label39, Me.Label40, Me.Label41, Me.Label42, Me.Label45, Me.Label46})
        Me.ReportHeader.Height = 2.145833!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label8
        '
        Me.Label8.Border.BottomColor = System.Drawing.Color.Black
        Me.Label8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label8.Border.LeftColor = System.Drawing.Color.Black
        Me.Label8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label8.Border.RightColor = System.Drawing.Color.Black
        Me.Label8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label8.Border.TopColor = System.Drawing.Color.Black
        Me.Label8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label8.Height = 0.1965278!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.7874016!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label8.Text = "2.Pakalpojumu sniedzēju saraksts"
        Me.Label8.Top = 0.3149606!
        Me.Label8.Width = 8.267361!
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
        Me.Label15.Height = 0.6299213!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 0.0!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "ddo-char-set: 186; text-align: center; font-size: 10pt; vertical-align: middle; "
        Me.Label15.Text = "Ieraksts"
        Me.Label15.Top = 0.6299213!
        Me.Label15.Width = 1.181102!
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
        Me.Label16.Height = 0.6299213!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 1.181102!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "ddo-char-set: 186; text-align: center; font-size: 10pt; vertical-align: middle; "
        Me.Label16.Text = "Darījuma partneris"
        Me.Label16.Top = 0.6299213!
        Me.Label16.Width = 2.677165!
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
        Me.Label17.Height = 0.8661418!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 2.677165!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "ddo-char-set: 186; text-align: center; font-size: 8.5pt; vertical-align: top; "
        Me.Label17.Text = " reģ. numurs VID apliekamo personu reģistrā, neapliek. personai - nodokļa maksāt. kods, fizisk. personai - personas kods)"
        Me.Label17.Top = 1.259843!
        Me.Label17.Width = 1.181102!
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
        Me.Label18.Height = 0.6299213!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 3.858268!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label18.Text = "Pievienotās vārtības nodokļa rēķins (no neapliekamām personām - rēķins)"
        Me.Label18.Top = 0.6299213!
        Me.Label18.Width = 1.417323!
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
        Me.Label19.Height = 0.8661418!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 3.858268!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label19.Text = "datums"
        Me.Label19.Top = 1.259843!
        Me.Label19.Width = 0.7874017!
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
        Me.Label20.Height = 0.2362205!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 5.27559!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label20.Text = "Pakalpojumi saņemti (Ls)"
        Me.Label20.Top = 0.6299213!
        Me.Label20.Width = 4.96063!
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
        Me.Label21.Height = 0.3937008!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 8.503938!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label21.Text = "brīvajās zonās un muitas noliktavās"
        Me.Label21.Top = 0.8661418!
        Me.Label21.Width = 1.732283!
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
        Me.Label22.Height = 0.3937007!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 6.850394!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label22.Text = "no neapliekamām personām"
        Me.Label22.Top = 0.8661418!
        Me.Label22.Width = 1.653543!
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
        Me.Label24.Height = 0.39375!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 5.27559!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "ddo-char-set: 186; text-align: center; font-size: 8.5pt; vertical-align: middle; "
        Me.Label24.Text = "no apliekamām personām"
        Me.Label24.Top = 0.8661418!
        Me.Label24.Width = 1.575!
        '
        'Label37
        '
        Me.Label37.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label37.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label37.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label37.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label37.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Height = 0.8661418!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 0.0!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label37.Text = "N.P. K."
        Me.Label37.Top = 1.259843!
        Me.Label37.Width = 0.3937008!
        '
        'Label38
        '
        Me.Label38.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label38.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Height = 0.8661418!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 0.3937008!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label38.Text = "datums"
        Me.Label38.Top = 1.259843!
        Me.Label38.Width = 0.7874016!
        '
        'Label39
        '
        Me.Label39.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label39.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label39.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label39.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label39.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Height = 0.8661418!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 1.181102!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label39.Text = "kokmateriālu piegādātāja nosaukums (fiz.pers. - vārds, uzvārds)"
        Me.Label39.Top = 1.259843!
        Me.Label39.Width = 1.496063!
        '
        'Label40
        '
        Me.Label40.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label40.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label40.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label40.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label40.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Height = 0.8661418!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 4.645669!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label40.Text = "Nr."
        Me.Label40.Top = 1.259843!
        Me.Label40.Width = 0.6299214!
        '
        'Label41
        '
        Me.Label41.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label41.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label41.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label41.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label41.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Height = 0.8661418!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 5.27559!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label41.Text = "vērtība bez PVN"
        Me.Label41.Top = 1.259843!
        Me.Label41.Width = 0.7874017!
        '
        'Label42
        '
        Me.Label42.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label42.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label42.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label42.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label42.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Height = 0.8661418!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 6.062992!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label42.Text = "PVN"
        Me.Label42.Top = 1.259843!
        Me.Label42.Width = 0.7874014!
        '
        'Label45
        '
        Me.Label45.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label45.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label45.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label45.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label45.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Height = 0.8661418!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 6.850394!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label45.Text = "vērtība"
        Me.Label45.Top = 1.259843!
        Me.Label45.Width = 1.653543!
        '
        'Label46
        '
        Me.Label46.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label46.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label46.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label46.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label46.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Height = 0.8661418!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 8.503938!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label46.Text = "vērtība"
        Me.Label46.Top = 1.259843!
        Me.Label46.Width = 1.732283!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label35, Me.Field12, Me.Field13, Me.Field20, Me.Field21})
        Me.ReportFooter.Height = 0.2362205!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label35
        '
        Me.Label35.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label35.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label35.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label35.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label35.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Height = 0.2362205!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 0.0!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "ddo-char-set: 186; font-weight: bold; "
        Me.Label35.Text = "Kopā par taksācijas periodu:"
        Me.Label35.Top = 0.0!
        Me.Label35.Width = 5.27559!
        '
        'Field12
        '
        Me.Field12.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field12.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field12.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field12.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field12.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.DataField = "7"
        Me.Field12.Height = 0.2362205!
        Me.Field12.Left = 5.27559!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "ddo-char-set: 186; text-align: right; font-weight: bold; font-size: 9pt; vertical-align: middle; "
        Me.Field12.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field12.Text = "7"
        Me.Field12.Top = 0.0!
        Me.Field12.Width = 0.7874017!
        '
        'Field13
        '
        Me.Field13.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field13.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field13.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field13.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field13.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field13.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field13.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field13.DataField = "8"
        Me.Field13.Height = 0.2362205!
        Me.Field13.Left = 6.062992!
        Me.Field13.Name = "Field13"
        Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
        Me.Field13.Style = "ddo-char-set: 186; text-align: right; font-weight: bold; font-size: 9pt; vertical-align: middle; "
        Me.Field13.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field13.Text = "8"
        Me.Field13.Top = 0.0!
        Me.Field13.Width = 0.7874019!
        '
        'Field20
        '
        Me.Field20.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field20.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field20.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field20.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field20.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field20.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field20.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field20.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field20.DataField = "9"
        Me.Field20.Height = 0.2362205!
        Me.Field20.Left = 6.850394!
        Me.Field20.Name = "Field20"
        Me.Field20.OutputFormat = resources.GetString("Field20.OutputFormat")
        Me.Field20.Style = "ddo-char-set: 186; text-align: right; font-weight: bold; font-size: 9pt; vertical-align: middle; "
        Me.Field20.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field20.Text = "9"
        Me.Field20.Top = 0.0!
        Me.Field20.Width = 1.653543!
        '
        'Field21
        '
        Me.Field21.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field21.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field21.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field21.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field21.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field21.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field21.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field21.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field21.DataField = "10"
        Me.Field21.Height = 0.2362205!
        Me.Field21.Left = 8.503938!
        Me.Field21.Name = "Field21"
        Me.Field21.OutputFormat = resources.GetString("Field21.OutputFormat")
        Me.Field21.Style = "ddo-char-set: 186; text-align: right; font-weight: bold; font-size: 9pt; vertical-align: middle; "
        Me.Field21.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field21.Text = "10"
        Me.Field21.Top = 0.0!
        Me.Field21.Width = 1.732283!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Field14})
        Me.PageHeader.Height = 0.2395833!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label25
        '
        Me.Label25.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label25.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label25.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label25.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label25.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Height = 0.2362205!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0.0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label25.Text = "1"
        Me.Label25.Top = 0.0!
        Me.Label25.Width = 0.3937008!
        '
        'Label26
        '
        Me.Label26.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label26.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label26.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label26.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label26.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Height = 0.2362205!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.3937008!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label26.Text = "2"
        Me.Label26.Top = 0.0!
        Me.Label26.Width = 0.7874016!
        '
        'Label27
        '
        Me.Label27.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label27.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label27.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label27.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label27.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Height = 0.2362205!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 1.181102!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label27.Text = "3"
        Me.Label27.Top = 0.0!
        Me.Label27.Width = 1.496063!
        '
        'Label28
        '
        Me.Label28.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label28.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label28.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label28.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.2362205!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 2.677165!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label28.Text = "4"
        Me.Label28.Top = 0.0!
        Me.Label28.Width = 1.181102!
        '
        'Label29
        '
        Me.Label29.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label29.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label29.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label29.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label29.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Height = 0.2362205!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 3.858268!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label29.Text = "5"
        Me.Label29.Top = 0.0!
        Me.Label29.Width = 0.7874017!
        '
        'Label30
        '
        Me.Label30.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 0.2362205!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 4.645669!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label30.Text = "6"
        Me.Label30.Top = 0.0!
        Me.Label30.Width = 0.6299214!
        '
        'Label31
        '
        Me.Label31.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Height = 0.2362205!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 5.27559!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label31.Text = "7"
        Me.Label31.Top = 0.0!
        Me.Label31.Width = 0.7874017!
        '
        'Label32
        '
        Me.Label32.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label32.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label32.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label32.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label32.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Height = 0.2362205!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 6.062992!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label32.Text = "8"
        Me.Label32.Top = 0.0!
        Me.Label32.Width = 0.7874019!
        '
        'Label33
        '
        Me.Label33.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label33.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Height = 0.2362205!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 6.850394!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label33.Text = "9"
        Me.Label33.Top = 0.0!
        Me.Label33.Width = 1.653543!
        '
        'Field14
        '
        Me.Field14.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field14.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field14.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field14.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field14.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field14.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field14.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field14.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field14.Height = 0.2362205!
        Me.Field14.Left = 8.503938!
        Me.Field14.Name = "Field14"
        Me.Field14.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Field14.Text = "10"
        Me.Field14.Top = 0.0!
        Me.Field14.Width = 1.732283!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line6, Me.Label4, Me.Line7, Me.Label47})
        Me.PageFooter.Height = 0.2291667!
        Me.PageFooter.Name = "PageFooter"
        '
        'Line6
        '
        Me.Line6.Border.BottomColor = System.Drawing.Color.Black
        Me.Line6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Border.LeftColor = System.Drawing.Color.Black
        Me.Line6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Border.RightColor = System.Drawing.Color.Black
        Me.Line6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Border.TopColor = System.Drawing.Color.Black
        Me.Line6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.0!
        Me.Line6.Width = 10.23611!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 10.23611!
        Me.Line6.Y1 = 0.0!
        Me.Line6.Y2 = 0.0!
        '
        'Label4
        '
        Me.Label4.Border.BottomColor = System.Drawing.Color.Black
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.LeftColor = System.Drawing.Color.Black
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.RightColor = System.Drawing.Color.Black
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.TopColor = System.Drawing.Color.Black
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Height = 0.1965278!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label4.Text = "Lapa"
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 0.39375!
        '
        'Line7
        '
        Me.Line7.Border.BottomColor = System.Drawing.Color.Black
        Me.Line7.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line7.Border.LeftColor = System.Drawing.Color.Black
        Me.Line7.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line7.Border.RightColor = System.Drawing.Color.Black
        Me.Line7.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line7.Border.TopColor = System.Drawing.Color.Black
        Me.Line7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 0.39375!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.1965278!
        Me.Line7.Width = 0.7875!
        Me.Line7.X1 = 0.39375!
        Me.Line7.X2 = 1.18125!
        Me.Line7.Y1 = 0.1965278!
        Me.Line7.Y2 = 0.1965278!
        '
        'Label47
        '
        Me.Label47.Border.BottomColor = System.Drawing.Color.Black
        Me.Label47.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label47.Border.LeftColor = System.Drawing.Color.Black
        Me.Label47.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label47.Border.RightColor = System.Drawing.Color.Black
        Me.Label47.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label47.Border.TopColor = System.Drawing.Color.Black
        Me.Label47.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label47.Height = 0.1965278!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 5.511806!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "ddo-char-set: 186; text-align: right; font-size: 8.5pt; "
        Me.Label47.Text = "Label47"
        Me.Label47.Top = 0.0!
        Me.Label47.Width = 4.724306!
        '
        'arpvn622
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 10.29503!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading3", "Normal"))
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
        CType(Me.Field17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field17 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field20 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field21 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
