Partial Public Class arpavad14
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpavad14))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Image1 = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label83 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label93 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label74 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label73 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label84 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label71 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label72 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label75 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label76 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label77 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label78 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label79 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label80 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label81 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label82 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line26 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line27 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label85 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line28 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line29 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label86 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line36 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line39 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line40 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line31 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line41 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line42 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label89 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label90 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label96 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line32 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line43 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line30 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label91 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label92 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label93, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox3, Me.TextBox2, Me.Field5, Me.Field6, Me.Field1, Me.Field2, Me.Field3, Me.Field4, Me.Line2})
        Me.Detail.Height = 0.1574803!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "8"
        Me.TextBox3.Height = 0.1574803!
        Me.TextBox3.Left = 5.826772!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = "0"
        Me.TextBox3.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.TextBox3.Text = "8"
        Me.TextBox3.Top = 0.0!
        Me.TextBox3.Width = 0.3937005!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "7"
        Me.TextBox2.Height = 0.1574803!
        Me.TextBox2.Left = 5.196851!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = "0.00"
        Me.TextBox2.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.TextBox2.Text = "7"
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 0.6299213!
        '
        'Field5
        '
        Me.Field5.DataField = "6"
        Me.Field5.Height = 0.1574803!
        Me.Field5.Left = 6.200695!
        Me.Field5.Name = "Field5"
        Me.Field5.OutputFormat = "0.00"
        Me.Field5.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Field5.Text = "6"
        Me.Field5.Top = 0.0!
        Me.Field5.Width = 0.8861111!
        '
        'Field6
        '
        Me.Field6.DataField = "2"
        Me.Field6.Height = 0.1574803!
        Me.Field6.Left = 0.984!
        Me.Field6.Name = "Field6"
        Me.Field6.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Field6.Text = "2"
        Me.Field6.Top = 0.0!
        Me.Field6.Width = 2.559307!
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.1574803!
        Me.Field1.Left = 0.0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 0.984!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "3"
        Me.Field2.Height = 0.1574803!
        Me.Field2.Left = 3.543307!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Field2.Text = "3"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 0.551181!
        '
        'Field3
        '
        Me.Field3.DataField = "4"
        Me.Field3.Height = 0.1574803!
        Me.Field3.Left = 4.094489!
        Me.Field3.Name = "Field3"
        Me.Field3.OutputFormat = "0.####"
        Me.Field3.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Field3.Text = "4"
        Me.Field3.Top = 0.0!
        Me.Field3.Width = 0.551181!
        '
        'Field4
        '
        Me.Field4.DataField = "5"
        Me.Field4.Height = 0.1574803!
        Me.Field4.Left = 4.645669!
        Me.Field4.Name = "Field4"
        Me.Field4.OutputFormat = "0.00####"
        Me.Field4.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Field4.Text = "5"
        Me.Field4.Top = 0.0!
        Me.Field4.Width = 0.5511815!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 8.881784E-16!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 7.086805!
        Me.Line2.X1 = 8.881784E-16!
        Me.Line2.X2 = 7.086805!
        Me.Line2.Y1 = 0.0!
        Me.Line2.Y2 = 0.0!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Image1, Me.Label1, Me.Label2, Me.Label3, Me.Label5, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label13, Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label20, Me.Label21, Me.Label22, Me.Label23, Me.Label25, Me.Label26, Me.Label28, Me.Label29, Me.Label31, Me.Label32, Me.Label33, Me.Label34, Me.Label35, Me.Label36, Me.Label38, Me.Label39, Me.Label40, Me.Label41, Me.Label56, Me.Label37, Me.Label19, Me.Label55, Me.Label57, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Line9, Me.Line8, Me.Line4, Me.Label83, Me.Label93, Me.Label74, Me.Label27, Me.Line7, Me.Label4, Me.Label6, Me.Label12, Me.Label24, Me.TextBox5})
        Me.ReportHeader.Height = 4.010417!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Image1
        '
        Me.Image1.Height = 0.5905512!
        Me.Image1.HyperLink = Nothing
        Me.Image1.ImageBase64String = resources.GetString("Image1.ImageBase64String")
        Me.Image1.Left = 0.0!
        Me.Image1.LineWeight = 1.0!
        Me.Image1.Name = "Image1"
        Me.Image1.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Image1.Top = 0.0!
        Me.Image1.Width = 7.086615!
        '
        'Label1
        '
        Me.Label1.Height = 0.2362205!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 12pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label1.Text = "Pavadzīme"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 3.622047!
        '
        'Label2
        '
        Me.Label2.Height = 0.1972222!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 10pt; text-align: right; ddo-char-set: 186"
        Me.Label2.Text = "Datums:"
        Me.Label2.Top = 0.2362205!
        Me.Label2.Width = 0.8266952!
        '
        'Label3
        '
        Me.Label3.Height = 0.2362205!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.8661418!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 10pt; font-weight: bold; text-align: left; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.2362205!
        Me.Label3.Width = 6.220664!
        '
        'Label5
        '
        Me.Label5.Height = 0.2362205!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 3.700788!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 12pt; font-weight: bold; ddo-char-set: 186"
        Me.Label5.Text = "Label5"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 3.307278!
        '
        'Label7
        '
        Me.Label7.Height = 0.1574803!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label7.Text = "Nosūtītājs:"
        Me.Label7.Top = 0.4724411!
        Me.Label7.Width = 0.7874016!
        '
        'Label8
        '
        Me.Label8.Height = 0.2362205!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 4.566929!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label8.Text = "Nodokļu maksāt.reģ.kods"
        Me.Label8.Top = 0.4724411!
        Me.Label8.Width = 1.417323!
        '
        'Label9
        '
        Me.Label9.Height = 0.1574804!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 4.566929!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Label9.Text = "PVN maksātāja reģ.nr."
        Me.Label9.Top = 0.7086615!
        Me.Label9.Width = 1.417323!
        '
        'Label10
        '
        Me.Label10.Height = 0.1965278!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label10.Text = "Juridiskā adrese"
        Me.Label10.Top = 0.7874018!
        Me.Label10.Width = 0.9840278!
        '
        'Label11
        '
        Me.Label11.Height = 0.3154171!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0.0!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label11.Text = "Preču izsniegš.adrese"
        Me.Label11.Top = 1.338583!
        Me.Label11.Width = 1.338583!
        '
        'Label13
        '
        Me.Label13.Height = 0.157481!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 0.0!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label13.Text = "Bankas nosaukums"
        Me.Label13.Top = 1.181102!
        Me.Label13.Width = 1.417323!
        '
        'Label14
        '
        Me.Label14.Height = 0.1574804!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 4.566929!
        Me.Label14.MultiLine = False
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label14.Text = "Bankas kods"
        Me.Label14.Top = 0.944882!
        Me.Label14.Width = 1.417323!
        '
        'Label15
        '
        Me.Label15.Height = 0.1574804!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 4.566929!
        Me.Label15.MultiLine = False
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label15.Text = "Konta nr."
        Me.Label15.Top = 1.181102!
        Me.Label15.Width = 0.7874017!
        '
        'Label16
        '
        Me.Label16.Height = 0.1573336!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 1.338583!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label16.Text = "Label16"
        Me.Label16.Top = 1.181102!
        Me.Label16.Width = 3.228347!
        '
        'Label17
        '
        Me.Label17.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Height = 0.1574804!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 5.984252!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label17.Text = "Label17"
        Me.Label17.Top = 0.944882!
        Me.Label17.Width = 1.102559!
        '
        'Label18
        '
        Me.Label18.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Height = 0.1574804!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 5.118111!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label18.Text = "Label18"
        Me.Label18.Top = 1.181102!
        Me.Label18.Width = 1.968696!
        '
        'Label20
        '
        Me.Label20.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Height = 0.1574803!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 5.984252!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0.472441!
        Me.Label20.Width = 1.102362!
        '
        'Label21
        '
        Me.Label21.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Height = 0.1574804!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 5.984252!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label21.Text = "Label21"
        Me.Label21.Top = 0.7086615!
        Me.Label21.Width = 1.102362!
        '
        'Label22
        '
        Me.Label22.Height = 0.3937006!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 1.023622!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label22.Text = "Label22"
        Me.Label22.Top = 0.7874018!
        Me.Label22.Width = 3.543307!
        '
        'Label23
        '
        Me.Label23.Height = 0.3149606!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 1.417323!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label23.Text = "Label23"
        Me.Label23.Top = 1.338583!
        Me.Label23.Width = 3.149606!
        '
        'Label25
        '
        Me.Label25.Height = 0.1965278!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0.0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label25.Text = "Saņēmējs:"
        Me.Label25.Top = 1.653544!
        Me.Label25.Width = 0.7875!
        '
        'Label26
        '
        Me.Label26.Height = 0.1574807!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 4.566929!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label26.Text = "Nodokļu maksāt.reģ.kods"
        Me.Label26.Top = 1.653543!
        Me.Label26.Width = 1.417323!
        '
        'Label28
        '
        Me.Label28.Height = 0.2951389!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 0.0!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label28.Text = "Juridiskā adrese"
        Me.Label28.Top = 1.968504!
        Me.Label28.Width = 0.9840278!
        '
        'Label29
        '
        Me.Label29.Height = 0.2951389!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 0.0!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label29.Text = "Preču saņemš.adrese"
        Me.Label29.Top = 2.519685!
        Me.Label29.Width = 1.338583!
        '
        'Label31
        '
        Me.Label31.Height = 0.1574807!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 0.0!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label31.Text = "Bankas nosaukums"
        Me.Label31.Top = 2.362205!
        Me.Label31.Width = 1.259843!
        '
        'Label32
        '
        Me.Label32.Height = 0.1388889!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 4.566929!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label32.Text = "Bankas kods"
        Me.Label32.Top = 2.125984!
        Me.Label32.Width = 1.338583!
        '
        'Label33
        '
        Me.Label33.Height = 0.1972222!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 4.566929!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label33.Text = "Konta nr."
        Me.Label33.Top = 2.362205!
        Me.Label33.Width = 0.7870715!
        '
        'Label34
        '
        Me.Label34.Height = 0.1574805!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 1.259842!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label34.Text = "Label34"
        Me.Label34.Top = 2.362205!
        Me.Label34.Width = 3.307087!
        '
        'Label35
        '
        Me.Label35.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Height = 0.1574802!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 5.984252!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label35.Text = "Label35"
        Me.Label35.Top = 2.125984!
        Me.Label35.Width = 1.102559!
        '
        'Label36
        '
        Me.Label36.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Height = 0.1574805!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 5.118111!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label36.Text = "Label36"
        Me.Label36.Top = 2.362205!
        Me.Label36.Width = 1.968504!
        '
        'Label38
        '
        Me.Label38.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Height = 0.1574802!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 5.984252!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label38.Text = "Label38"
        Me.Label38.Top = 1.653543!
        Me.Label38.Width = 1.102362!
        '
        'Label39
        '
        Me.Label39.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Height = 0.1574804!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 5.984252!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label39.Text = "Label39"
        Me.Label39.Top = 1.889764!
        Me.Label39.Width = 1.102362!
        '
        'Label40
        '
        Me.Label40.Height = 0.3937007!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 0.944882!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label40.Text = "Label40"
        Me.Label40.Top = 1.968504!
        Me.Label40.Width = 3.622047!
        '
        'Label41
        '
        Me.Label41.Height = 0.3149607!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 1.417323!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label41.Text = "Label41"
        Me.Label41.Top = 2.519685!
        Me.Label41.Width = 3.149607!
        '
        'Label56
        '
        Me.Label56.Height = 0.1965278!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 0.0!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 9pt; text-decoration: none; ddo-char-set: 186"
        Me.Label56.Text = "Informācija par precēm:"
        Me.Label56.Top = 3.543307!
        Me.Label56.Width = 2.271!
        '
        'Label37
        '
        Me.Label37.Height = 0.3149611!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 0.7874016!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label37.Text = "Label37"
        Me.Label37.Top = 1.653543!
        Me.Label37.Width = 3.779528!
        '
        'Label19
        '
        Me.Label19.Height = 0.3149607!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0.7874016!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label19.Text = "Label19"
        Me.Label19.Top = 0.4724411!
        Me.Label19.Width = 3.779528!
        '
        'Label55
        '
        Me.Label55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Height = 0.2951388!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 0.984!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label55.Text = "Nosaukums"
        Me.Label55.Top = 3.700788!
        Me.Label55.Width = 2.559308!
        '
        'Label57
        '
        Me.Label57.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Height = 0.2951389!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 3.543307!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label57.Text = "Mēr- vienība"
        Me.Label57.Top = 3.700788!
        Me.Label57.Width = 0.551181!
        '
        'Label58
        '
        Me.Label58.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Height = 0.2951389!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 4.094489!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label58.Text = "Dau- dzums"
        Me.Label58.Top = 3.700788!
        Me.Label58.Width = 0.551181!
        '
        'Label59
        '
        Me.Label59.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Height = 0.2951388!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 4.645669!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 9pt; text-align: center"
        Me.Label59.Text = "Cena"
        Me.Label59.Top = 3.700788!
        Me.Label59.Width = 0.5511813!
        '
        'Label60
        '
        Me.Label60.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Height = 0.2951389!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 6.220473!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label60.Text = "Summa, Ls"
        Me.Label60.Top = 3.700788!
        Me.Label60.Width = 0.8861111!
        '
        'Label61
        '
        Me.Label61.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Height = 0.2951389!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 0.0!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 9pt; text-align: center"
        Me.Label61.Text = "Kods"
        Me.Label61.Top = 3.700788!
        Me.Label61.Width = 0.984!
        '
        'Line9
        '
        Me.Line9.Height = 0.0!
        Me.Line9.Left = 0.0!
        Me.Line9.LineWeight = 0.1!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 3.543307!
        Me.Line9.Width = 7.086805!
        Me.Line9.X1 = 0.0!
        Me.Line9.X2 = 7.086805!
        Me.Line9.Y1 = 3.543307!
        Me.Line9.Y2 = 3.543307!
        '
        'Line8
        '
        Me.Line8.Height = 0.0!
        Me.Line8.Left = 0.0!
        Me.Line8.LineWeight = 0.1!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.472441!
        Me.Line8.Width = 7.086805!
        Me.Line8.X1 = 0.0!
        Me.Line8.X2 = 7.086805!
        Me.Line8.Y1 = 0.472441!
        Me.Line8.Y2 = 0.472441!
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 0.0!
        Me.Line4.LineWeight = 0.1!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.653544!
        Me.Line4.Width = 7.086805!
        Me.Line4.X1 = 0.0!
        Me.Line4.X2 = 7.086805!
        Me.Line4.Y1 = 1.653544!
        Me.Line4.Y2 = 1.653544!
        '
        'Label83
        '
        Me.Label83.Height = 0.2951388!
        Me.Label83.HyperLink = Nothing
        Me.Label83.Left = 0.5511811!
        Me.Label83.Name = "Label83"
        Me.Label83.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label83.Text = "Label83"
        Me.Label83.Top = 3.208525!
        Me.Label83.Width = 6.535625!
        '
        'Label93
        '
        Me.Label93.Height = 0.1965278!
        Me.Label93.HyperLink = Nothing
        Me.Label93.Left = 0.0!
        Me.Label93.Name = "Label93"
        Me.Label93.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label93.Text = "Piezīmes"
        Me.Label93.Top = 2.992126!
        Me.Label93.Width = 0.5511811!
        '
        'Label74
        '
        Me.Label74.Height = 0.2951389!
        Me.Label74.HyperLink = Nothing
        Me.Label74.Left = 0.0!
        Me.Label74.Name = "Label74"
        Me.Label74.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label74.Text = "Samaksas noteikumi"
        Me.Label74.Top = 3.149606!
        Me.Label74.Width = 0.5902778!
        '
        'Label27
        '
        Me.Label27.Height = 0.1574804!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 4.566929!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Label27.Text = "PVN maksāt.reģ.nr."
        Me.Label27.Top = 1.889764!
        Me.Label27.Width = 1.338583!
        '
        'Line7
        '
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 0.0!
        Me.Line7.LineWeight = 0.1!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 2.834646!
        Me.Line7.Width = 7.086805!
        Me.Line7.X1 = 0.0!
        Me.Line7.X2 = 7.086805!
        Me.Line7.Y1 = 2.834646!
        Me.Line7.Y2 = 2.834646!
        '
        'Label4
        '
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Height = 0.2951388!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 5.196851!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label4.Text = "Summa, Ls"
        Me.Label4.Top = 3.700788!
        Me.Label4.Width = 0.6299214!
        '
        'Label6
        '
        Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Height = 0.2951388!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 5.826772!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label6.Text = "Atlaide %"
        Me.Label6.Top = 3.700788!
        Me.Label6.Width = 0.3937006!
        '
        'Label12
        '
        Me.Label12.Height = 0.1574803!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0.0!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label12.Text = "Darījuma veids"
        Me.Label12.Top = 2.834646!
        Me.Label12.Width = 1.26!
        '
        'Label24
        '
        Me.Label24.Height = 0.1574802!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 1.26!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 8.25pt; font-weight: bold; ddo-char-set: 186"
        Me.Label24.Text = "Label24"
        Me.Label24.Top = 2.834646!
        Me.Label24.Width = 5.826614!
        '
        'TextBox5
        '
        Me.TextBox5.Height = 0.1574802!
        Me.TextBox5.Left = 0.5901575!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-size: 8.25pt; font-weight: bold; ddo-char-set: 186"
        Me.TextBox5.Text = "TextBox5"
        Me.TextBox5.Top = 2.992126!
        Me.TextBox5.Width = 6.476378!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label73, Me.Label84, Me.TextBox1, Me.Label66, Me.Label67, Me.Label68, Me.Label69, Me.Label70, Me.Label71, Me.Label72, Me.Label75, Me.Label76, Me.Label77, Me.Label78, Me.Label79, Me.Label80, Me.Label81, Me.Label82, Me.Line26, Me.Line27, Me.Label85, Me.Line28, Me.Line29, Me.Label86, Me.Line35, Me.Line36, Me.Line37, Me.Line39, Me.Line40, Me.Line31, Me.Line41, Me.Line42, Me.Label89, Me.Label90, Me.Label96, Me.Line32, Me.Line43, Me.Line30, Me.Label30, Me.Label42, Me.TextBox4})
        Me.ReportFooter.Height = 2.125093!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label73
        '
        Me.Label73.Height = 0.6299213!
        Me.Label73.HyperLink = Nothing
        Me.Label73.Left = 0.0!
        Me.Label73.Name = "Label73"
        Me.Label73.Style = "background-color: rgb(224,224,224); font-size: 8.25pt; font-weight: normal; ddo-c" &
            "har-set: 186"
        Me.Label73.Text = "Label73"
        Me.Label73.Top = 0.1574804!
        Me.Label73.Width = 3.307087!
        '
        'Label84
        '
        Me.Label84.Height = 0.1972222!
        Me.Label84.HyperLink = Nothing
        Me.Label84.Left = 0.9840279!
        Me.Label84.Name = "Label84"
        Me.Label84.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label84.Text = "Label84"
        Me.Label84.Top = 1.161281!
        Me.Label84.Width = 2.461111!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "4"
        Me.TextBox1.Height = 0.1574803!
        Me.TextBox1.Left = 4.094489!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = "0.######"
        Me.TextBox1.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.TextBox1.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox1.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox1.Text = "4"
        Me.TextBox1.Top = 0.1574803!
        Me.TextBox1.Width = 0.5511809!
        '
        'Label66
        '
        Me.Label66.Height = 0.1574803!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 3.385827!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label66.Text = "Summa"
        Me.Label66.Top = 0.1574803!
        Me.Label66.Width = 1.102362!
        '
        'Label67
        '
        Me.Label67.Height = 0.1574803!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 5.762!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label67.Text = "Label67"
        Me.Label67.Top = 0.1574803!
        Me.Label67.Width = 1.344584!
        '
        'Label68
        '
        Me.Label68.Height = 0.1574803!
        Me.Label68.HyperLink = Nothing
        Me.Label68.Left = 3.385827!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label68.Text = "Pievienotās vērtības nodoklis, 18 % PVN likme"
        Me.Label68.Top = 0.3149607!
        Me.Label68.Width = 2.854167!
        '
        'Label69
        '
        Me.Label69.Height = 0.1574803!
        Me.Label69.HyperLink = Nothing
        Me.Label69.Left = 5.762!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label69.Text = "Label69"
        Me.Label69.Top = 0.3149607!
        Me.Label69.Width = 1.324615!
        '
        'Label70
        '
        Me.Label70.Height = 0.1574803!
        Me.Label70.HyperLink = Nothing
        Me.Label70.Left = 3.365901!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label70.Text = "Kopējā summa"
        Me.Label70.Top = 0.472441!
        Me.Label70.Width = 2.834646!
        '
        'Label71
        '
        Me.Label71.Height = 0.1574803!
        Me.Label71.HyperLink = Nothing
        Me.Label71.Left = 5.762!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label71.Text = "Label71"
        Me.Label71.Top = 0.472441!
        Me.Label71.Width = 1.324615!
        '
        'Label72
        '
        Me.Label72.Height = 0.1965278!
        Me.Label72.HyperLink = Nothing
        Me.Label72.Left = 0.0!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label72.Text = "Kopējā summa (ar vārdiem)"
        Me.Label72.Top = 0.0!
        Me.Label72.Width = 1.725!
        '
        'Label75
        '
        Me.Label75.Height = 0.1965278!
        Me.Label75.HyperLink = Nothing
        Me.Label75.Left = 0.0!
        Me.Label75.Name = "Label75"
        Me.Label75.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label75.Text = "Preces izsniedza:"
        Me.Label75.Top = 1.063364!
        Me.Label75.Width = 3.149306!
        '
        'Label76
        '
        Me.Label76.Height = 0.1965278!
        Me.Label76.HyperLink = Nothing
        Me.Label76.Left = 3.543056!
        Me.Label76.Name = "Label76"
        Me.Label76.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label76.Text = "Preces saņēma:"
        Me.Label76.Top = 1.063364!
        Me.Label76.Width = 3.54375!
        '
        'Label77
        '
        Me.Label77.Height = 0.1972222!
        Me.Label77.HyperLink = Nothing
        Me.Label77.Left = 0.0!
        Me.Label77.Name = "Label77"
        Me.Label77.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label77.Text = "Vārds un uzvārds"
        Me.Label77.Top = 1.161281!
        Me.Label77.Width = 0.9840278!
        '
        'Label78
        '
        Me.Label78.Height = 0.1965278!
        Me.Label78.HyperLink = Nothing
        Me.Label78.Left = 0.0!
        Me.Label78.Name = "Label78"
        Me.Label78.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label78.Text = "Atbildīgās personas paraksts"
        Me.Label78.Top = 1.358503!
        Me.Label78.Width = 1.672917!
        '
        'Label79
        '
        Me.Label79.Height = 0.1972222!
        Me.Label79.HyperLink = Nothing
        Me.Label79.Left = 0.0!
        Me.Label79.Name = "Label79"
        Me.Label79.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label79.Text = "Preču izsniegšanas datums"
        Me.Label79.Top = 1.653642!
        Me.Label79.Width = 1.575!
        '
        'Label80
        '
        Me.Label80.Height = 0.1972222!
        Me.Label80.HyperLink = Nothing
        Me.Label80.Left = 3.543056!
        Me.Label80.Name = "Label80"
        Me.Label80.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label80.Text = "Vārds un uzvārds"
        Me.Label80.Top = 1.161281!
        Me.Label80.Width = 1.279861!
        '
        'Label81
        '
        Me.Label81.Height = 0.1965278!
        Me.Label81.HyperLink = Nothing
        Me.Label81.Left = 3.543056!
        Me.Label81.Name = "Label81"
        Me.Label81.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label81.Text = "Atbildīgās personas paraksts"
        Me.Label81.Top = 1.358503!
        Me.Label81.Width = 1.575!
        '
        'Label82
        '
        Me.Label82.Height = 0.1972222!
        Me.Label82.HyperLink = Nothing
        Me.Label82.Left = 3.543056!
        Me.Label82.Name = "Label82"
        Me.Label82.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label82.Text = "Preču saņemšanas datums"
        Me.Label82.Top = 1.653642!
        Me.Label82.Width = 1.575!
        '
        'Line26
        '
        Me.Line26.Height = 0.0!
        Me.Line26.Left = 1.575!
        Me.Line26.LineWeight = 1.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 1.555031!
        Me.Line26.Width = 1.870139!
        Me.Line26.X1 = 1.575!
        Me.Line26.X2 = 3.445139!
        Me.Line26.Y1 = 1.555031!
        Me.Line26.Y2 = 1.555031!
        '
        'Line27
        '
        Me.Line27.Height = 0.0!
        Me.Line27.Left = 5.137981!
        Me.Line27.LineWeight = 1.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 1.555031!
        Me.Line27.Width = 1.96875!
        Me.Line27.X1 = 5.137981!
        Me.Line27.X2 = 7.106731!
        Me.Line27.Y1 = 1.555031!
        Me.Line27.Y2 = 1.555031!
        '
        'Label85
        '
        Me.Label85.Height = 0.1972222!
        Me.Label85.HyperLink = Nothing
        Me.Label85.Left = 1.476389!
        Me.Label85.Name = "Label85"
        Me.Label85.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label85.Text = "20___.gada __ _________________"
        Me.Label85.Top = 1.653642!
        Me.Label85.Width = 1.96875!
        '
        'Line28
        '
        Me.Line28.Height = 0.0!
        Me.Line28.Left = 0.9840279!
        Me.Line28.LineWeight = 1.0!
        Me.Line28.Name = "Line28"
        Me.Line28.Top = 1.358503!
        Me.Line28.Width = 2.461111!
        Me.Line28.X1 = 3.445139!
        Me.Line28.X2 = 0.9840279!
        Me.Line28.Y1 = 1.358503!
        Me.Line28.Y2 = 1.358503!
        '
        'Line29
        '
        Me.Line29.Height = 0.0!
        Me.Line29.Left = 4.527778!
        Me.Line29.LineWeight = 1.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 1.358503!
        Me.Line29.Width = 2.559027!
        Me.Line29.X1 = 4.527778!
        Me.Line29.X2 = 7.086805!
        Me.Line29.Y1 = 1.358503!
        Me.Line29.Y2 = 1.358503!
        '
        'Label86
        '
        Me.Label86.Height = 0.1972222!
        Me.Label86.HyperLink = Nothing
        Me.Label86.Left = 5.039371!
        Me.Label86.Name = "Label86"
        Me.Label86.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label86.Text = "20___.gada __ ______________"
        Me.Label86.Top = 1.653642!
        Me.Label86.Width = 2.067361!
        '
        'Line35
        '
        Me.Line35.Height = 0.6299213!
        Me.Line35.Left = 7.086615!
        Me.Line35.LineWeight = 1.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 0.0!
        Me.Line35.Width = 0.0!
        Me.Line35.X1 = 7.086615!
        Me.Line35.X2 = 7.086615!
        Me.Line35.Y1 = 0.6299213!
        Me.Line35.Y2 = 0.0!
        '
        'Line36
        '
        Me.Line36.Height = 0.1574804!
        Me.Line36.Left = 4.094489!
        Me.Line36.LineWeight = 1.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 0.1574803!
        Me.Line36.Width = 0.0!
        Me.Line36.X1 = 4.094489!
        Me.Line36.X2 = 4.094489!
        Me.Line36.Y1 = 0.1574803!
        Me.Line36.Y2 = 0.3149607!
        '
        'Line37
        '
        Me.Line37.Height = 0.1574804!
        Me.Line37.Left = 4.645669!
        Me.Line37.LineWeight = 1.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 0.1574803!
        Me.Line37.Width = 0.0!
        Me.Line37.X1 = 4.645669!
        Me.Line37.X2 = 4.645669!
        Me.Line37.Y1 = 0.1574803!
        Me.Line37.Y2 = 0.3149607!
        '
        'Line39
        '
        Me.Line39.Height = 0.0!
        Me.Line39.Left = 3.385827!
        Me.Line39.LineWeight = 1.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 0.3149607!
        Me.Line39.Width = 3.700788!
        Me.Line39.X1 = 3.385827!
        Me.Line39.X2 = 7.086615!
        Me.Line39.Y1 = 0.3149607!
        Me.Line39.Y2 = 0.3149607!
        '
        'Line40
        '
        Me.Line40.Height = 0.0!
        Me.Line40.Left = 3.385827!
        Me.Line40.LineWeight = 1.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 0.472441!
        Me.Line40.Width = 3.700788!
        Me.Line40.X1 = 3.385827!
        Me.Line40.X2 = 7.086615!
        Me.Line40.Y1 = 0.472441!
        Me.Line40.Y2 = 0.472441!
        '
        'Line31
        '
        Me.Line31.Height = 0.0!
        Me.Line31.Left = 3.365901!
        Me.Line31.LineWeight = 1.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 0.6299213!
        Me.Line31.Width = 3.700787!
        Me.Line31.X1 = 3.365901!
        Me.Line31.X2 = 7.066688!
        Me.Line31.Y1 = 0.6299213!
        Me.Line31.Y2 = 0.6299213!
        '
        'Line41
        '
        Me.Line41.Height = 0.0!
        Me.Line41.Left = 0.0!
        Me.Line41.LineWeight = 1.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 1.063364!
        Me.Line41.Width = 7.086805!
        Me.Line41.X1 = 0.0!
        Me.Line41.X2 = 7.086805!
        Me.Line41.Y1 = 1.063364!
        Me.Line41.Y2 = 1.063364!
        '
        'Line42
        '
        Me.Line42.Height = 0.7875!
        Me.Line42.Left = 3.543056!
        Me.Line42.LineWeight = 1.0!
        Me.Line42.Name = "Line42"
        Me.Line42.Top = 1.063364!
        Me.Line42.Width = 0.0!
        Me.Line42.X1 = 3.543056!
        Me.Line42.X2 = 3.543056!
        Me.Line42.Y1 = 1.063364!
        Me.Line42.Y2 = 1.850864!
        '
        'Label89
        '
        Me.Label89.Height = 0.1574803!
        Me.Label89.HyperLink = Nothing
        Me.Label89.Left = 3.366455!
        Me.Label89.Name = "Label89"
        Me.Label89.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label89.Text = "Uzcenoj./Atlaide(+/-)"
        Me.Label89.Top = 0.0!
        Me.Label89.Width = 1.672545!
        '
        'Label90
        '
        Me.Label90.Height = 0.1574803!
        Me.Label90.HyperLink = Nothing
        Me.Label90.Left = 5.762!
        Me.Label90.Name = "Label90"
        Me.Label90.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label90.Text = "Label90"
        Me.Label90.Top = 0.0!
        Me.Label90.Width = 1.344733!
        '
        'Label96
        '
        Me.Label96.Height = 0.1972222!
        Me.Label96.HyperLink = Nothing
        Me.Label96.Left = 0.0!
        Me.Label96.Name = "Label96"
        Me.Label96.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label96.Text = Nothing
        Me.Label96.Top = 0.8661418!
        Me.Label96.Width = 7.086805!
        '
        'Line32
        '
        Me.Line32.Height = 0.0!
        Me.Line32.Left = 0.0!
        Me.Line32.LineWeight = 1.0!
        Me.Line32.Name = "Line32"
        Me.Line32.Top = 0.0!
        Me.Line32.Width = 7.086805!
        Me.Line32.X1 = 7.086805!
        Me.Line32.X2 = 0.0!
        Me.Line32.Y1 = 0.0!
        Me.Line32.Y2 = 0.0!
        '
        'Line43
        '
        Me.Line43.Height = 0.0!
        Me.Line43.Left = 3.385827!
        Me.Line43.LineWeight = 1.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 0.1574803!
        Me.Line43.Width = 3.700788!
        Me.Line43.X1 = 3.385827!
        Me.Line43.X2 = 7.086615!
        Me.Line43.Y1 = 0.1574803!
        Me.Line43.Y2 = 0.1574803!
        '
        'Line30
        '
        Me.Line30.Height = 0.6299213!
        Me.Line30.Left = 3.365901!
        Me.Line30.LineWeight = 1.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 0.0!
        Me.Line30.Width = 0.0!
        Me.Line30.X1 = 3.365901!
        Me.Line30.X2 = 3.365901!
        Me.Line30.Y1 = 0.0!
        Me.Line30.Y2 = 0.6299213!
        '
        'Label30
        '
        Me.Label30.Height = 0.1574803!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 3.365748!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 9pt; font-style: italic; ddo-char-set: 186"
        Me.Label30.Text = "Label30"
        Me.Label30.Top = 0.6299213!
        Me.Label30.Width = 2.834646!
        '
        'Label42
        '
        Me.Label42.Height = 0.1574803!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 6.220473!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 9pt; font-style: italic; font-weight: normal; text-align: right; ddo-" &
            "char-set: 186"
        Me.Label42.Text = "Label42"
        Me.Label42.Top = 0.6299213!
        Me.Label42.Width = 0.8661417!
        '
        'TextBox4
        '
        Me.TextBox4.Height = 0.1574803!
        Me.TextBox4.Left = 0.0!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox4.Text = "TextBox4"
        Me.TextBox4.Top = 1.929134!
        Me.TextBox4.Width = 7.086614!
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label91, Me.Label92})
        Me.PageFooter.Height = 0.1666667!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label91
        '
        Me.Label91.Height = 0.1666667!
        Me.Label91.HyperLink = Nothing
        Me.Label91.Left = 0.0!
        Me.Label91.Name = "Label91"
        Me.Label91.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label91.Text = Nothing
        Me.Label91.Top = 0.0!
        Me.Label91.Width = 3.070866!
        '
        'Label92
        '
        Me.Label92.Height = 0.1666667!
        Me.Label92.HyperLink = Nothing
        Me.Label92.Left = 3.149306!
        Me.Label92.Name = "Label92"
        Me.Label92.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label92.Text = Nothing
        Me.Label92.Top = 0.0!
        Me.Label92.Width = 1.338883!
        '
        'arpavad14
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.2519685!
        Me.PageSettings.Margins.Left = 0.5905512!
        Me.PageSettings.Margins.Right = 0.0!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.111094!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bol" &
            "d; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold;" &
            " font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bol" &
            "d; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label93, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

End Sub

End Class
