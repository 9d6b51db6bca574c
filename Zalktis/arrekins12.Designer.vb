<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class arrekins12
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arrekins12))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line45 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Image1 = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line69 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line65 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line64 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line68 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line66 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line62 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line59 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label71 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label72 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label90 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label96 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line49 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line50 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line82 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line53 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line56 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line57 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line55 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line54 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line52 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line58 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.RichTextBox1 = New GrapeCity.ActiveReports.SectionReportModel.RichTextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.LabelP01 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelP02 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelP03 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelP04 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelP11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelP12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelP13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelP14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelP01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelP02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelP03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelP04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelP11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelP12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelP13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelP14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field6, Me.Field1, Me.Field4, Me.Field5, Me.Field7, Me.Field8, Me.TextBox3, Me.Line2})
        Me.Detail.Height = 0.1979167!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Field6
        '
        Me.Field6.DataField = "Unit"
        Me.Field6.Height = 0.1965278!
        Me.Field6.Left = 4.022!
        Me.Field6.Name = "Field6"
        Me.Field6.Style = "font-size: 8.25pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Field6.Text = "Unit"
        Me.Field6.Top = 0!
        Me.Field6.Width = 0.3630399!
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
        Me.Field1.Width = 0.2952756!
        '
        'Field4
        '
        Me.Field4.DataField = "5"
        Me.Field4.Height = 0.1965278!
        Me.Field4.Left = 3.385827!
        Me.Field4.Name = "Field4"
        Me.Field4.OutputFormat = resources.GetString("Field4.OutputFormat")
        Me.Field4.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Field4.Text = "5"
        Me.Field4.Top = 0!
        Me.Field4.Width = 0.6361732!
        '
        'Field5
        '
        Me.Field5.DataField = "6"
        Me.Field5.Height = 0.1965278!
        Me.Field5.Left = 4.38504!
        Me.Field5.Name = "Field5"
        Me.Field5.OutputFormat = resources.GetString("Field5.OutputFormat")
        Me.Field5.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Field5.Text = "6"
        Me.Field5.Top = 0!
        Me.Field5.Width = 0.7681103!
        '
        'Field7
        '
        Me.Field7.DataField = "7"
        Me.Field7.Height = 0.1965278!
        Me.Field7.Left = 5.153!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Field7.Text = "7"
        Me.Field7.Top = 0!
        Me.Field7.Width = 0.9720001!
        '
        'Field8
        '
        Me.Field8.DataField = "8"
        Me.Field8.Height = 0.1965278!
        Me.Field8.Left = 6.125!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = resources.GetString("Field8.OutputFormat")
        Me.Field8.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Field8.Text = "8"
        Me.Field8.Top = 0!
        Me.Field8.Width = 0.9616146!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "2"
        Me.TextBox3.Height = 0.1965278!
        Me.TextBox3.Left = 0.2952756!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.TextBox3.Text = "2"
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 3.090724!
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0!
        Me.Line2.Width = 7.086615!
        Me.Line2.X1 = 0!
        Me.Line2.X2 = 7.086615!
        Me.Line2.Y1 = 0!
        Me.Line2.Y2 = 0!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label16, Me.Label1, Me.Label2, Me.Label3, Me.Label5, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label13, Me.Label20, Me.Label21, Me.Label22, Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label38, Me.Label39, Me.Label40, Me.Label37, Me.Line6, Me.Line5, Me.Line45, Me.Image1, Me.TextBox6, Me.Label4, Me.Label6, Me.Line4, Me.Line1, Me.Label31, Me.TextBox2, Me.Label14, Me.Label15})
        Me.ReportHeader.Height = 3.465478!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label16
        '
        Me.Label16.Height = 0.6299217!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0.7874016!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label16.Text = "Label16"
        Me.Label16.Top = 1.653543!
        Me.Label16.Width = 4.251969!
        '
        'Label1
        '
        Me.Label1.Height = 0.2362204!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 5.039371!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 9.75pt; text-align: center; ddo-char-set: 186"
        Me.Label1.Text = "INVOICE:"
        Me.Label1.Top = 1.259843!
        Me.Label1.Width = 0.8467131!
        '
        'Label2
        '
        Me.Label2.Height = 0.1972222!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 5.039371!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label2.Text = "Rēķins"
        Me.Label2.Top = 1.496063!
        Me.Label2.Width = 0.8661418!
        '
        'Label3
        '
        Me.Label3.Height = 0.4724409!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 5.905512!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 1.732284!
        Me.Label3.Width = 1.181102!
        '
        'Label5
        '
        Me.Label5.Height = 0.4724409!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 5.905512!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label5.Text = "Label5"
        Me.Label5.Top = 1.259843!
        Me.Label5.Width = 1.180605!
        '
        'Label7
        '
        Me.Label7.Height = 0.2362204!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label7.Text = "Service provider/pakalpojumu sniedzējs:"
        Me.Label7.Top = 0.7086616!
        Me.Label7.Width = 2.362205!
        '
        'Label8
        '
        Me.Label8.Height = 0.1574803!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label8.Text = "Company IN / Reģ.Nr.:."
        Me.Label8.Top = 0.944882!
        Me.Label8.Width = 1.496063!
        '
        'Label9
        '
        Me.Label9.Height = 0.1574804!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label9.Text = "VAT code / PVN reģ. Nr.:"
        Me.Label9.Top = 1.102362!
        Me.Label9.Width = 1.496063!
        '
        'Label10
        '
        Me.Label10.Height = 0.2362205!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label10.Text = "Adress / adrese:"
        Me.Label10.Top = 1.259843!
        Me.Label10.Width = 1.023622!
        '
        'Label13
        '
        Me.Label13.Height = 0.3149611!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 0!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label13.Text = "Bank details:"
        Me.Label13.Top = 1.653543!
        Me.Label13.Width = 0.7874016!
        '
        'Label20
        '
        Me.Label20.Height = 0.1574803!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 1.496063!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0.9448819!
        Me.Label20.Width = 3.464567!
        '
        'Label21
        '
        Me.Label21.Height = 0.1574804!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 1.496063!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label21.Text = "Label21"
        Me.Label21.Top = 1.102362!
        Me.Label21.Width = 3.464567!
        '
        'Label22
        '
        Me.Label22.Height = 0.3937004!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 1.023622!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label22.Text = "Label22"
        Me.Label22.Top = 1.259843!
        Me.Label22.Width = 3.937008!
        '
        'Label25
        '
        Me.Label25.Height = 0.1972222!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label25.Text = "Payer / maksātājs:"
        Me.Label25.Top = 2.283416!
        Me.Label25.Width = 1.181102!
        '
        'Label26
        '
        Me.Label26.Height = 0.1965276!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label26.Text = "Company IN / Reģ. Nr.:"
        Me.Label26.Top = 2.480638!
        Me.Label26.Width = 1.417323!
        '
        'Label27
        '
        Me.Label27.Height = 0.1972222!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 0!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label27.Text = "VAT code / PVN reģ. Nr.:"
        Me.Label27.Top = 2.677166!
        Me.Label27.Width = 1.496063!
        '
        'Label28
        '
        Me.Label28.Height = 0.2951389!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 0!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label28.Text = "Adress / adrese:"
        Me.Label28.Top = 2.874388!
        Me.Label28.Width = 0.9840278!
        '
        'Label38
        '
        Me.Label38.Height = 0.1965278!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 1.417323!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label38.Text = "Label38"
        Me.Label38.Top = 2.480638!
        Me.Label38.Width = 3.306983!
        '
        'Label39
        '
        Me.Label39.Height = 0.1972222!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 1.496063!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label39.Text = "Label39"
        Me.Label39.Top = 2.677166!
        Me.Label39.Width = 3.228243!
        '
        'Label40
        '
        Me.Label40.Height = 0.2952974!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 0.9840278!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label40.Text = "Label40"
        Me.Label40.Top = 2.874388!
        Me.Label40.Width = 6.102587!
        '
        'Label37
        '
        Me.Label37.Height = 0.1972222!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 1.181102!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label37.Text = "Label37"
        Me.Label37.Top = 2.283416!
        Me.Label37.Width = 5.905703!
        '
        'Line6
        '
        Me.Line6.Height = 0.944882!
        Me.Line6.Left = 5.039371!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 1.259843!
        Me.Line6.Width = 0!
        Me.Line6.X1 = 5.039371!
        Me.Line6.X2 = 5.039371!
        Me.Line6.Y1 = 1.259843!
        Me.Line6.Y2 = 2.204725!
        '
        'Line5
        '
        Me.Line5.Height = 0.944882!
        Me.Line5.Left = 7.086615!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 1.259843!
        Me.Line5.Width = 0!
        Me.Line5.X1 = 7.086615!
        Me.Line5.X2 = 7.086615!
        Me.Line5.Y1 = 1.259843!
        Me.Line5.Y2 = 2.204725!
        '
        'Line45
        '
        Me.Line45.Height = 0!
        Me.Line45.Left = 5.039371!
        Me.Line45.LineWeight = 1.0!
        Me.Line45.Name = "Line45"
        Me.Line45.Top = 1.259843!
        Me.Line45.Width = 2.047537!
        Me.Line45.X1 = 5.039371!
        Me.Line45.X2 = 7.086908!
        Me.Line45.Y1 = 1.259843!
        Me.Line45.Y2 = 1.259843!
        '
        'Image1
        '
        Me.Image1.Height = 0.7086615!
        Me.Image1.HyperLink = Nothing
        Me.Image1.ImageBytes = Nothing
        Me.Image1.Left = 4.96063!
        Me.Image1.LineColor = System.Drawing.Color.Black
        Me.Image1.LineWeight = 1.0!
        Me.Image1.Name = "Image1"
        Me.Image1.PictureAlignment = GrapeCity.ActiveReports.SectionReportModel.PictureAlignment.TopLeft
        Me.Image1.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Image1.Top = 0!
        Me.Image1.Width = 2.125983!
        '
        'TextBox6
        '
        Me.TextBox6.Height = 0.2!
        Me.TextBox6.Left = 2.362205!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-size: 9.75pt; font-weight: bold; ddo-char-set: 186"
        Me.TextBox6.Text = "TextBox6"
        Me.TextBox6.Top = 0.7086615!
        Me.TextBox6.Width = 4.72441!
        '
        'Label4
        '
        Me.Label4.Height = 0.2362204!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 5.039371!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9.75pt; text-align: center; ddo-char-set: 186"
        Me.Label4.Text = "Date:"
        Me.Label4.Top = 1.732284!
        Me.Label4.Width = 0.8467135!
        '
        'Label6
        '
        Me.Label6.Height = 0.2362204!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 5.039371!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 9.75pt; text-align: center; ddo-char-set: 186"
        Me.Label6.Text = "Datums"
        Me.Label6.Top = 1.968504!
        Me.Label6.Width = 0.8661418!
        '
        'Line4
        '
        Me.Line4.Height = 0!
        Me.Line4.Left = 5.039371!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 2.204725!
        Me.Line4.Width = 2.047244!
        Me.Line4.X1 = 5.039371!
        Me.Line4.X2 = 7.086615!
        Me.Line4.Y1 = 2.204725!
        Me.Line4.Y2 = 2.204725!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 5.039371!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 1.732284!
        Me.Line1.Width = 2.047247!
        Me.Line1.X1 = 5.039371!
        Me.Line1.X2 = 7.086618!
        Me.Line1.Y1 = 1.732284!
        Me.Line1.Y2 = 1.732284!
        '
        'Label31
        '
        Me.Label31.Height = 0.1574802!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 0!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label31.Text = "Note / piezīmes:"
        Me.Label31.Top = 3.307087!
        Me.Label31.Width = 1.023622!
        '
        'TextBox2
        '
        Me.TextBox2.Height = 0.1574802!
        Me.TextBox2.Left = 1.023622!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.TextBox2.Text = "TextBox2"
        Me.TextBox2.Top = 3.307087!
        Me.TextBox2.Width = 6.062993!
        '
        'Label14
        '
        Me.Label14.Height = 0.1610238!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label14.Text = "Payment terms:"
        Me.Label14.Top = 3.146063!
        Me.Label14.Width = 1.310236!
        '
        'Label15
        '
        Me.Label15.Height = 0.1610238!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 1.102362!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label15.Text = "Label15"
        Me.Label15.Top = 3.146063!
        Me.Label15.Width = 5.983859!
        '
        'Label36
        '
        Me.Label36.Height = 0.1574803!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 4.022048!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label36.Text = "Unit"
        Me.Label36.Top = 0!
        Me.Label36.Width = 0.3629999!
        '
        'Label30
        '
        Me.Label30.Height = 0.2362206!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 6.12441!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label30.Text = "Rinda kopā, "
        Me.Label30.Top = 0.1574803!
        Me.Label30.Width = 0.9616146!
        '
        'Label24
        '
        Me.Label24.Height = 0.1574803!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 5.152756!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label24.Text = "Line Total, EUR"
        Me.Label24.Top = 0!
        Me.Label24.Width = 0.971622!
        '
        'Label11
        '
        Me.Label11.Height = 0.157481!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0.2952756!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label11.Text = "Description"
        Me.Label11.Top = 0!
        Me.Label11.Width = 3.090551!
        '
        'Label55
        '
        Me.Label55.Height = 0.2362214!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 0.2952756!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label55.Text = "Sniegto pakalpojumu/preču paskaidrojums"
        Me.Label55.Top = 0.1574803!
        Me.Label55.Width = 3.090551!
        '
        'Label58
        '
        Me.Label58.Height = 0.2362214!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 3.385827!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label58.Text = "Daudzums"
        Me.Label58.Top = 0.1574803!
        Me.Label58.Width = 0.6362205!
        '
        'Label59
        '
        Me.Label59.Height = 0.2362214!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 4.38504!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label59.Text = "Cena, EUR"
        Me.Label59.Top = 0.1574803!
        Me.Label59.Width = 0.7678814!
        '
        'Label60
        '
        Me.Label60.Height = 0.1574803!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 6.125197!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label60.Text = "Line Total, "
        Me.Label60.Top = 0!
        Me.Label60.Width = 0.9616146!
        '
        'Label61
        '
        Me.Label61.Height = 0.2362214!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 0!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 8.25pt; text-align: center"
        Me.Label61.Text = "NPK"
        Me.Label61.Top = 0.1574803!
        Me.Label61.Width = 0.2952756!
        '
        'Line69
        '
        Me.Line69.Height = 0.3937008!
        Me.Line69.Left = 7.086567!
        Me.Line69.LineWeight = 1.0!
        Me.Line69.Name = "Line69"
        Me.Line69.Top = 0!
        Me.Line69.Width = 0!
        Me.Line69.X1 = 7.086567!
        Me.Line69.X2 = 7.086567!
        Me.Line69.Y1 = 0!
        Me.Line69.Y2 = 0.3937008!
        '
        'Label12
        '
        Me.Label12.Height = 0.1574803!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 3.637979E-12!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label12.Text = "Item"
        Me.Label12.Top = 0!
        Me.Label12.Width = 0.2952756!
        '
        'Label19
        '
        Me.Label19.Height = 0.1574803!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 3.385827!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label19.Text = "Quantity"
        Me.Label19.Top = 0!
        Me.Label19.Width = 0.6362205!
        '
        'Label23
        '
        Me.Label23.Height = 0.1574803!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 4.38504!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label23.Text = "Unit Price, EUR"
        Me.Label23.Top = 0!
        Me.Label23.Width = 0.7678814!
        '
        'Line65
        '
        Me.Line65.Height = 0.3937008!
        Me.Line65.Left = 4.38504!
        Me.Line65.LineWeight = 1.0!
        Me.Line65.Name = "Line65"
        Me.Line65.Top = 0!
        Me.Line65.Width = 0!
        Me.Line65.X1 = 4.38504!
        Me.Line65.X2 = 4.38504!
        Me.Line65.Y1 = 0!
        Me.Line65.Y2 = 0.3937008!
        '
        'Line64
        '
        Me.Line64.Height = 0.3936999!
        Me.Line64.Left = 3.385827!
        Me.Line64.LineWeight = 1.0!
        Me.Line64.Name = "Line64"
        Me.Line64.Top = 0!
        Me.Line64.Width = 0!
        Me.Line64.X1 = 3.385827!
        Me.Line64.X2 = 3.385827!
        Me.Line64.Y1 = 0!
        Me.Line64.Y2 = 0.3936999!
        '
        'Label29
        '
        Me.Label29.Height = 0.2362206!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 5.15315!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label29.Text = "Rinda kopā, EUR"
        Me.Label29.Top = 0.1574803!
        Me.Label29.Width = 0.971622!
        '
        'Line68
        '
        Me.Line68.Height = 0.3937008!
        Me.Line68.Left = 6.12441!
        Me.Line68.LineWeight = 1.0!
        Me.Line68.Name = "Line68"
        Me.Line68.Top = 0!
        Me.Line68.Width = 0!
        Me.Line68.X1 = 6.12441!
        Me.Line68.X2 = 6.12441!
        Me.Line68.Y1 = 0!
        Me.Line68.Y2 = 0.3937008!
        '
        'Line66
        '
        Me.Line66.Height = 0.3937008!
        Me.Line66.Left = 5.15315!
        Me.Line66.LineWeight = 1.0!
        Me.Line66.Name = "Line66"
        Me.Line66.Top = 0!
        Me.Line66.Width = 0!
        Me.Line66.X1 = 5.15315!
        Me.Line66.X2 = 5.15315!
        Me.Line66.Y1 = 0!
        Me.Line66.Y2 = 0.3937008!
        '
        'Line62
        '
        Me.Line62.Height = 0.3936999!
        Me.Line62.Left = 0.2952756!
        Me.Line62.LineWeight = 1.0!
        Me.Line62.Name = "Line62"
        Me.Line62.Top = 0!
        Me.Line62.Width = 0!
        Me.Line62.X1 = 0.2952756!
        Me.Line62.X2 = 0.2952756!
        Me.Line62.Y1 = 0!
        Me.Line62.Y2 = 0.3936999!
        '
        'Line59
        '
        Me.Line59.Height = 0!
        Me.Line59.Left = 0!
        Me.Line59.LineWeight = 1.0!
        Me.Line59.Name = "Line59"
        Me.Line59.Top = 0!
        Me.Line59.Width = 7.086615!
        Me.Line59.X1 = 0!
        Me.Line59.X2 = 7.086615!
        Me.Line59.Y1 = 0!
        Me.Line59.Y2 = 0!
        '
        'Line3
        '
        Me.Line3.Height = 0.393702!
        Me.Line3.Left = 0!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0!
        Me.Line3.Width = 0!
        Me.Line3.X1 = 0!
        Me.Line3.X2 = 0!
        Me.Line3.Y1 = 0!
        Me.Line3.Y2 = 0.393702!
        '
        'Line7
        '
        Me.Line7.Height = 0.3937018!
        Me.Line7.Left = 4.022048!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0!
        Me.Line7.Width = 0!
        Me.Line7.X1 = 4.022048!
        Me.Line7.X2 = 4.022048!
        Me.Line7.Y1 = 0!
        Me.Line7.Y2 = 0.3937018!
        '
        'Label41
        '
        Me.Label41.Height = 0.2362214!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 4.022048!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
        Me.Label41.Text = "Mēr-vienība"
        Me.Label41.Top = 0.1574803!
        Me.Label41.Width = 0.3629999!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label35, Me.Label34, Me.Label33, Me.TextBox1, Me.Label65, Me.Label66, Me.Label67, Me.Label68, Me.Label69, Me.Label70, Me.Label71, Me.Label72, Me.Label90, Me.Field10, Me.Field11, Me.Label96, Me.Line46, Me.Line49, Me.Line50, Me.Line82, Me.Line53, Me.Line48, Me.Line56, Me.Line57, Me.Line55, Me.Label32, Me.Line54, Me.Line52, Me.Line58, Me.RichTextBox1, Me.LabelP01, Me.LabelP02, Me.LabelP03, Me.LabelP04, Me.LabelP11, Me.LabelP12, Me.LabelP13, Me.LabelP14})
        Me.ReportFooter.Height = 2.291167!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label35
        '
        Me.Label35.Height = 0.2362205!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 5.153!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label35.Text = "Label35"
        Me.Label35.Top = 0.6299213!
        Me.Label35.Width = 0.9720001!
        '
        'Label34
        '
        Me.Label34.Height = 0.2362205!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 5.153!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label34.Text = "Label34"
        Me.Label34.Top = 0.3937008!
        Me.Label34.Width = 0.9720001!
        '
        'Label33
        '
        Me.Label33.Height = 0.2362205!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 5.153!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label33.Text = "Label33"
        Me.Label33.Top = 0.1574803!
        Me.Label33.Width = 0.9720001!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "7"
        Me.TextBox1.Height = 0.1574803!
        Me.TextBox1.Left = 5.153!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox1.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox1.Text = "7"
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 0.9720001!
        '
        'Label65
        '
        Me.Label65.Height = 0.1574803!
        Me.Label65.HyperLink = Nothing
        Me.Label65.Left = 2.440945!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label65.Text = "Subtotal / kopā:"
        Me.Label65.Top = 0!
        Me.Label65.Width = 0.9448819!
        '
        'Label66
        '
        Me.Label66.Height = 0.1965278!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 2.440945!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label66.Text = "Subtotal without VAT / Summa bez PVN"
        Me.Label66.Top = 0.3937008!
        Me.Label66.Width = 2.598426!
        '
        'Label67
        '
        Me.Label67.Height = 0.1965278!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 6.125!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label67.Text = "Label67"
        Me.Label67.Top = 0.3937008!
        Me.Label67.Width = 0.9616146!
        '
        'Label68
        '
        Me.Label68.Height = 0.1972222!
        Me.Label68.HyperLink = Nothing
        Me.Label68.Left = 2.440945!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label68.Text = "Value added Tax / PVN, 18 % likme"
        Me.Label68.Top = 0.6299213!
        Me.Label68.Width = 2.598425!
        '
        'Label69
        '
        Me.Label69.Height = 0.2362205!
        Me.Label69.HyperLink = Nothing
        Me.Label69.Left = 6.125!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label69.Text = "Label69"
        Me.Label69.Top = 0.6299213!
        Me.Label69.Width = 0.9616146!
        '
        'Label70
        '
        Me.Label70.Height = 0.1965278!
        Me.Label70.HyperLink = Nothing
        Me.Label70.Left = 2.440945!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label70.Text = "Total / kopsumma"
        Me.Label70.Top = 0.8661418!
        Me.Label70.Width = 2.598426!
        '
        'Label71
        '
        Me.Label71.Height = 0.1965278!
        Me.Label71.HyperLink = Nothing
        Me.Label71.Left = 6.125!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label71.Text = "Label71"
        Me.Label71.Top = 0.8661418!
        Me.Label71.Width = 0.9616146!
        '
        'Label72
        '
        Me.Label72.Height = 0.1574804!
        Me.Label72.HyperLink = Nothing
        Me.Label72.Left = 0!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label72.Text = "Total in words / Kopsumma ar vārdiem:"
        Me.Label72.Top = 0.1574803!
        Me.Label72.Width = 2.362205!
        '
        'Label90
        '
        Me.Label90.Height = 0.2362205!
        Me.Label90.HyperLink = Nothing
        Me.Label90.Left = 6.125!
        Me.Label90.Name = "Label90"
        Me.Label90.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label90.Text = "Label90"
        Me.Label90.Top = 0.1574803!
        Me.Label90.Width = 0.9616146!
        '
        'Field10
        '
        Me.Field10.DataField = "5"
        Me.Field10.Height = 0.1574803!
        Me.Field10.Left = 3.385827!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
        Me.Field10.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Field10.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field10.Text = "5"
        Me.Field10.Top = 0!
        Me.Field10.Width = 0.6361733!
        '
        'Field11
        '
        Me.Field11.DataField = "8"
        Me.Field11.Height = 0.1574803!
        Me.Field11.Left = 6.125!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field11.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field11.Text = "8"
        Me.Field11.Top = 0!
        Me.Field11.Width = 0.9616146!
        '
        'Label96
        '
        Me.Label96.Height = 0.2362205!
        Me.Label96.HyperLink = Nothing
        Me.Label96.Left = 2.440945!
        Me.Label96.Name = "Label96"
        Me.Label96.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label96.Text = "Premium/discount / Uzcenojums/atlaide (+/-)"
        Me.Label96.Top = 0.1574803!
        Me.Label96.Width = 2.755906!
        '
        'Line46
        '
        Me.Line46.Height = 0!
        Me.Line46.Left = 0!
        Me.Line46.LineWeight = 1.0!
        Me.Line46.Name = "Line46"
        Me.Line46.Top = 0!
        Me.Line46.Width = 7.086615!
        Me.Line46.X1 = 0!
        Me.Line46.X2 = 7.086615!
        Me.Line46.Y1 = 0!
        Me.Line46.Y2 = 0!
        '
        'Line49
        '
        Me.Line49.Height = 1.102362!
        Me.Line49.Left = 2.440945!
        Me.Line49.LineWeight = 1.0!
        Me.Line49.Name = "Line49"
        Me.Line49.Top = 0!
        Me.Line49.Width = 0!
        Me.Line49.X1 = 2.440945!
        Me.Line49.X2 = 2.440945!
        Me.Line49.Y1 = 0!
        Me.Line49.Y2 = 1.102362!
        '
        'Line50
        '
        Me.Line50.Height = 0.1574803!
        Me.Line50.Left = 4.022!
        Me.Line50.LineWeight = 1.0!
        Me.Line50.Name = "Line50"
        Me.Line50.Top = 0!
        Me.Line50.Width = 0!
        Me.Line50.X1 = 4.022!
        Me.Line50.X2 = 4.022!
        Me.Line50.Y1 = 0!
        Me.Line50.Y2 = 0.1574803!
        '
        'Line82
        '
        Me.Line82.Height = 0.1574803!
        Me.Line82.Left = 3.385827!
        Me.Line82.LineWeight = 1.0!
        Me.Line82.Name = "Line82"
        Me.Line82.Top = 0!
        Me.Line82.Width = 0!
        Me.Line82.X1 = 3.385827!
        Me.Line82.X2 = 3.385827!
        Me.Line82.Y1 = 0!
        Me.Line82.Y2 = 0.1574803!
        '
        'Line53
        '
        Me.Line53.Height = 1.102362!
        Me.Line53.Left = 7.086615!
        Me.Line53.LineWeight = 1.0!
        Me.Line53.Name = "Line53"
        Me.Line53.Top = 0!
        Me.Line53.Width = 0!
        Me.Line53.X1 = 7.086615!
        Me.Line53.X2 = 7.086615!
        Me.Line53.Y1 = 0!
        Me.Line53.Y2 = 1.102362!
        '
        'Line48
        '
        Me.Line48.Height = 0!
        Me.Line48.Left = 2.440945!
        Me.Line48.LineWeight = 1.0!
        Me.Line48.Name = "Line48"
        Me.Line48.Top = 0.1574803!
        Me.Line48.Width = 4.64567!
        Me.Line48.X1 = 2.440945!
        Me.Line48.X2 = 7.086615!
        Me.Line48.Y1 = 0.1574803!
        Me.Line48.Y2 = 0.1574803!
        '
        'Line56
        '
        Me.Line56.Height = 4.920363E-05!
        Me.Line56.Left = 2.440945!
        Me.Line56.LineWeight = 1.0!
        Me.Line56.Name = "Line56"
        Me.Line56.Top = 0.3936516!
        Me.Line56.Width = 4.64597!
        Me.Line56.X1 = 2.440945!
        Me.Line56.X2 = 7.086915!
        Me.Line56.Y1 = 0.3937008!
        Me.Line56.Y2 = 0.3936516!
        '
        'Line57
        '
        Me.Line57.Height = 0!
        Me.Line57.Left = 2.440945!
        Me.Line57.LineWeight = 1.0!
        Me.Line57.Name = "Line57"
        Me.Line57.Top = 0.6299213!
        Me.Line57.Width = 4.64567!
        Me.Line57.X1 = 2.440945!
        Me.Line57.X2 = 7.086615!
        Me.Line57.Y1 = 0.6299213!
        Me.Line57.Y2 = 0.6299213!
        '
        'Line55
        '
        Me.Line55.Height = 0!
        Me.Line55.Left = 2.440945!
        Me.Line55.LineWeight = 1.0!
        Me.Line55.Name = "Line55"
        Me.Line55.Top = 1.102362!
        Me.Line55.Width = 4.64567!
        Me.Line55.X1 = 2.440945!
        Me.Line55.X2 = 7.086615!
        Me.Line55.Y1 = 1.102362!
        Me.Line55.Y2 = 1.102362!
        '
        'Label32
        '
        Me.Label32.Height = 0.1965278!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 5.153!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label32.Text = "Label32"
        Me.Label32.Top = 0.8661418!
        Me.Label32.Width = 0.9720001!
        '
        'Line54
        '
        Me.Line54.Height = 1.102362!
        Me.Line54.Left = 6.125!
        Me.Line54.LineWeight = 1.0!
        Me.Line54.Name = "Line54"
        Me.Line54.Top = 0!
        Me.Line54.Width = 0!
        Me.Line54.X1 = 6.125!
        Me.Line54.X2 = 6.125!
        Me.Line54.Y1 = 0!
        Me.Line54.Y2 = 1.102362!
        '
        'Line52
        '
        Me.Line52.Height = 1.102362!
        Me.Line52.Left = 5.153!
        Me.Line52.LineWeight = 1.0!
        Me.Line52.Name = "Line52"
        Me.Line52.Top = 0!
        Me.Line52.Width = 0!
        Me.Line52.X1 = 5.153!
        Me.Line52.X2 = 5.153!
        Me.Line52.Y1 = 0!
        Me.Line52.Y2 = 1.102362!
        '
        'Line58
        '
        Me.Line58.Height = 0!
        Me.Line58.Left = 2.440945!
        Me.Line58.LineWeight = 1.0!
        Me.Line58.Name = "Line58"
        Me.Line58.Top = 0.8661418!
        Me.Line58.Width = 4.64567!
        Me.Line58.X1 = 2.440945!
        Me.Line58.X2 = 7.086615!
        Me.Line58.Y1 = 0.8661418!
        Me.Line58.Y2 = 0.8661418!
        '
        'RichTextBox1
        '
        Me.RichTextBox1.AutoReplaceFields = True
        Me.RichTextBox1.Font = New GrapeCity.ActiveReports.Document.Drawing.Font("Arial", 10.0!)
        Me.RichTextBox1.Height = 1.102!
        Me.RichTextBox1.Left = 0!
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.RTF = resources.GetString("RichTextBox1.RTF")
        Me.RichTextBox1.Top = 0.3150001!
        Me.RichTextBox1.Width = 2.441!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label36, Me.Label30, Me.Label24, Me.Label11, Me.Label55, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Line69, Me.Label12, Me.Label19, Me.Label23, Me.Line64, Me.Label29, Me.Line62, Me.Line59, Me.Label41, Me.Line3, Me.Line68, Me.Line66, Me.Line65, Me.Line7})
        Me.PageHeader.Height = 0.401387!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ReportInfo1})
        Me.PageFooter.Height = 0.1666667!
        Me.PageFooter.Name = "PageFooter"
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Page / lpp. {PageNumber} , total / kopā: {PageCount}"
        Me.ReportInfo1.Height = 0.1574803!
        Me.ReportInfo1.Left = 0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.ReportInfo1.Top = 0!
        Me.ReportInfo1.Width = 2.519685!
        '
        'LabelP01
        '
        Me.LabelP01.Height = 0.1965278!
        Me.LabelP01.HyperLink = Nothing
        Me.LabelP01.Left = 0!
        Me.LabelP01.Name = "LabelP01"
        Me.LabelP01.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.LabelP01.Text = "LabelP01"
        Me.LabelP01.Top = 1.457016!
        Me.LabelP01.Width = 3.543056!
        '
        'LabelP02
        '
        Me.LabelP02.Height = 0.1965278!
        Me.LabelP02.HyperLink = Nothing
        Me.LabelP02.Left = 0!
        Me.LabelP02.Name = "LabelP02"
        Me.LabelP02.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.LabelP02.Text = "LabelP02"
        Me.LabelP02.Top = 1.653543!
        Me.LabelP02.Width = 3.543056!
        '
        'LabelP03
        '
        Me.LabelP03.Height = 0.1972222!
        Me.LabelP03.HyperLink = Nothing
        Me.LabelP03.Left = 0!
        Me.LabelP03.Name = "LabelP03"
        Me.LabelP03.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.LabelP03.Text = "LabelP03"
        Me.LabelP03.Top = 1.850071!
        Me.LabelP03.Width = 3.543056!
        '
        'LabelP04
        '
        Me.LabelP04.Height = 0.1965278!
        Me.LabelP04.HyperLink = Nothing
        Me.LabelP04.Left = 0!
        Me.LabelP04.Name = "LabelP04"
        Me.LabelP04.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.LabelP04.Text = "LabelP04"
        Me.LabelP04.Top = 2.047293!
        Me.LabelP04.Width = 3.543056!
        '
        'LabelP11
        '
        Me.LabelP11.Height = 0.1965278!
        Me.LabelP11.HyperLink = Nothing
        Me.LabelP11.Left = 3.543056!
        Me.LabelP11.Name = "LabelP11"
        Me.LabelP11.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.LabelP11.Text = "LabelP11"
        Me.LabelP11.Top = 1.457016!
        Me.LabelP11.Width = 3.54375!
        '
        'LabelP12
        '
        Me.LabelP12.Height = 0.1965278!
        Me.LabelP12.HyperLink = Nothing
        Me.LabelP12.Left = 3.543056!
        Me.LabelP12.Name = "LabelP12"
        Me.LabelP12.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.LabelP12.Text = "LabelP12"
        Me.LabelP12.Top = 1.653543!
        Me.LabelP12.Width = 3.54375!
        '
        'LabelP13
        '
        Me.LabelP13.Height = 0.1972222!
        Me.LabelP13.HyperLink = Nothing
        Me.LabelP13.Left = 3.543056!
        Me.LabelP13.Name = "LabelP13"
        Me.LabelP13.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.LabelP13.Text = "LabelP13"
        Me.LabelP13.Top = 1.850071!
        Me.LabelP13.Width = 3.54375!
        '
        'LabelP14
        '
        Me.LabelP14.Height = 0.1965278!
        Me.LabelP14.HyperLink = Nothing
        Me.LabelP14.Left = 3.543056!
        Me.LabelP14.Name = "LabelP14"
        Me.LabelP14.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.LabelP14.Text = "LabelP14"
        Me.LabelP14.Top = 2.047293!
        Me.LabelP14.Width = 3.54375!
        '
        'arrekins12
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.7480315!
        Me.PageSettings.Margins.Right = 0!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.120516!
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
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelP01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelP02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelP03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelP04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelP11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelP12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelP13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelP14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line45 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line62 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line64 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line65 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line66 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line68 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line59 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line69 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Image1 As GrapeCity.ActiveReports.SectionReportModel.Picture
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label90 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label96 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line46 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line49 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line50 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line52 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line54 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line82 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line53 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line48 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line56 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line57 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line58 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line55 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents RichTextBox1 As GrapeCity.ActiveReports.SectionReportModel.RichTextBox
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelP01 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelP02 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelP03 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelP04 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelP11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelP12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelP13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelP14 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
