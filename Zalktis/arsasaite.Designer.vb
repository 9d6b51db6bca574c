<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class arsasaite
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field18 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field15 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field16 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arsasaite))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field18 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field15 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field16 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line1, Me.Field10, Me.Field11, Me.Field12, Me.Field13, Me.Field14, Me.Line9, Me.TextBox1})
        Me.Detail.Height = 0.1576389!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 4.921528!
        Me.Line1.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Dot
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0!
        Me.Line1.Width = 5.550912!
        Me.Line1.X1 = 10.47244!
        Me.Line1.X2 = 4.921528!
        Me.Line1.Y1 = 0!
        Me.Line1.Y2 = 0!
        '
        'Field10
        '
        Me.Field10.DataField = "6"
        Me.Field10.Height = 0.1576389!
        Me.Field10.Left = 4.921528!
        Me.Field10.Name = "Field10"
        Me.Field10.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field10.Text = "6"
        Me.Field10.Top = 0!
        Me.Field10.Width = 0.7868056!
        '
        'Field11
        '
        Me.Field11.CanGrow = False
        Me.Field11.DataField = "7"
        Me.Field11.Height = 0.1576389!
        Me.Field11.Left = 5.708333!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field11.Text = "7"
        Me.Field11.Top = 0!
        Me.Field11.Width = 0.7875!
        '
        'Field12
        '
        Me.Field12.DataField = "8"
        Me.Field12.Height = 0.1576389!
        Me.Field12.Left = 6.495833!
        Me.Field12.Name = "Field12"
        Me.Field12.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field12.Text = "8"
        Me.Field12.Top = 0!
        Me.Field12.Width = 1.378472!
        '
        'Field13
        '
        Me.Field13.DataField = "9"
        Me.Field13.Height = 0.1576389!
        Me.Field13.Left = 7.874306!
        Me.Field13.Name = "Field13"
        Me.Field13.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field13.Text = "9"
        Me.Field13.Top = 0!
        Me.Field13.Width = 1.180556!
        '
        'Field14
        '
        Me.Field14.DataField = "10"
        Me.Field14.Height = 0.1576389!
        Me.Field14.Left = 9.055119!
        Me.Field14.Name = "Field14"
        Me.Field14.OutputFormat = resources.GetString("Field14.OutputFormat")
        Me.Field14.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field14.Text = "10"
        Me.Field14.Top = 0!
        Me.Field14.Width = 0.7089192!
        '
        'Line9
        '
        Me.Line9.Height = 0.1576389!
        Me.Line9.Left = 4.921528!
        Me.Line9.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Dash
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0!
        Me.Line9.Width = 0!
        Me.Line9.X1 = 4.921528!
        Me.Line9.X2 = 4.921528!
        Me.Line9.Y1 = 0.1576389!
        Me.Line9.Y2 = 0!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "Apmdatums"
        Me.TextBox1.Height = 0.1576389!
        Me.TextBox1.Left = 9.763781!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox1.Text = "Apmdatums"
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 0.7089195!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.Label7, Me.Label23})
        Me.ReportHeader.Height = 0.7916667!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label6
        '
        Me.Label6.Height = 0.2361111!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = ""
        Me.Label6.Text = "Label6"
        Me.Label6.Top = 0!
        Me.Label6.Width = 6.808!
        '
        'Label7
        '
        Me.Label7.Height = 0.1972222!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 1.18125!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 11.5pt; text-align: center; ddo-char-set: 186"
        Me.Label7.Text = "Apmaksas dokumentu kontroles saraksts"
        Me.Label7.Top = 0.2951389!
        Me.Label7.Width = 7.479861!
        '
        'Label23
        '
        Me.Label23.Height = 0.3149606!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 0!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label23.Text = "Label23"
        Me.Label23.Top = 0.472441!
        Me.Label23.Width = 9.84252!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label19, Me.Field18, Me.Line8, Me.Label22})
        Me.ReportFooter.Height = 0.3125!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label19
        '
        Me.Label19.Height = 0.1965278!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label19.Text = "Paraksts: _________________/___________"
        Me.Label19.Top = 0.09861111!
        Me.Label19.Width = 3.051389!
        '
        'Field18
        '
        Me.Field18.DataField = "10"
        Me.Field18.Height = 0.1965278!
        Me.Field18.Left = 8.976378!
        Me.Field18.Name = "Field18"
        Me.Field18.OutputFormat = resources.GetString("Field18.OutputFormat")
        Me.Field18.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field18.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.Field18.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field18.Text = "10"
        Me.Field18.Top = 0!
        Me.Field18.Width = 0.7875!
        '
        'Line8
        '
        Me.Line8.Height = 0!
        Me.Line8.Left = 7.952756!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0!
        Me.Line8.Width = 1.811025!
        Me.Line8.X1 = 7.952756!
        Me.Line8.X2 = 9.763781!
        Me.Line8.Y1 = 0!
        Me.Line8.Y2 = 0!
        '
        'Label22
        '
        Me.Label22.Height = 0.1965278!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 7.952756!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label22.Text = "Pavisam kopā:"
        Me.Label22.Top = 0!
        Me.Label22.Width = 0.9840278!
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.01041667!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6, Me.ReportInfo1})
        Me.PageFooter.Height = 0.1666667!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.1576389!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.700695!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0!
        Me.Label3.Width = 6.141667!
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
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Lpp. {PageNumber} , kopā: {PageCount}"
        Me.ReportInfo1.Height = 0.1574803!
        Me.ReportInfo1.Left = 0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.ReportInfo1.Top = 0!
        Me.ReportInfo1.Width = 1.417323!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Label16, Me.Label17, Me.Label18, Me.Field15, Me.Label15, Me.Label13, Me.Label1, Me.Label2, Me.Label8, Me.Label9, Me.Label20, Me.Label10, Me.TextBox2})
        Me.GroupHeader1.DataField = "GR"
        Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.All
        Me.GroupHeader1.Height = 0.3152778!
        Me.GroupHeader1.KeepTogether = True
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "GR"
        Me.Field1.Height = 0.1576389!
        Me.Field1.Left = 0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field1.Text = "GR"
        Me.Field1.Top = 0.1576389!
        Me.Field1.Width = 0.7875!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.1576389!
        Me.Field2.Left = 0.7875!
        Me.Field2.Name = "Field2"
        Me.Field2.OutputFormat = resources.GetString("Field2.OutputFormat")
        Me.Field2.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field2.Text = "2"
        Me.Field2.Top = 0.1576389!
        Me.Field2.Width = 0.7875!
        '
        'Field5
        '
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.1576389!
        Me.Field5.Left = 1.575!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field5.Text = "3"
        Me.Field5.Top = 0.1576389!
        Me.Field5.Width = 1.377778!
        '
        'Field6
        '
        Me.Field6.DataField = "4"
        Me.Field6.Height = 0.1576389!
        Me.Field6.Left = 2.952778!
        Me.Field6.Name = "Field6"
        Me.Field6.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field6.Text = "4"
        Me.Field6.Top = 0.1576389!
        Me.Field6.Width = 1.18125!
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
        Me.Label16.Height = 0.1576389!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 6.495833!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "background-color: rgb(224,224,224); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label16.Text = "Dokumenta nosaukums"
        Me.Label16.Top = 0!
        Me.Label16.Width = 1.378472!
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
        Me.Label17.Height = 0.1576389!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 7.874306!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "background-color: rgb(224,224,224); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label17.Text = "Dok.numurs"
        Me.Label17.Top = 0!
        Me.Label17.Width = 1.180556!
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
        Me.Label18.Height = 0.1576389!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 9.054861!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "background-color: rgb(224,224,224); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label18.Text = "Sas.summa"
        Me.Label18.Top = 0!
        Me.Label18.Width = 0.7089192!
        '
        'Field15
        '
        Me.Field15.DataField = "5"
        Me.Field15.Height = 0.1576389!
        Me.Field15.Left = 4.134028!
        Me.Field15.Name = "Field15"
        Me.Field15.OutputFormat = resources.GetString("Field15.OutputFormat")
        Me.Field15.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field15.Text = "5"
        Me.Field15.Top = 0.1576389!
        Me.Field15.Width = 0.7875!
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
        Me.Label15.Height = 0.1576389!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 5.708333!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "background-color: rgb(224,224,224); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label15.Text = "Datums"
        Me.Label15.Top = 0!
        Me.Label15.Width = 0.7875!
        '
        'Label13
        '
        Me.Label13.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label13.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label13.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label13.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Height = 0.1576389!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 4.921528!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "background-color: rgb(224,224,224); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label13.Text = "Kārtas nr."
        Me.Label13.Top = 0!
        Me.Label13.Width = 0.7868056!
        '
        'Label1
        '
        Me.Label1.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Height = 0.1576389!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "background-color: rgb(224,224,224); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label1.Text = "Kārtas Nr."
        Me.Label1.Top = 0!
        Me.Label1.Width = 0.7875!
        '
        'Label2
        '
        Me.Label2.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Height = 0.1576389!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.7875!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "background-color: rgb(224,224,224); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label2.Text = "Datums"
        Me.Label2.Top = 0!
        Me.Label2.Width = 0.7875!
        '
        'Label8
        '
        Me.Label8.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Height = 0.1576389!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 1.575!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "background-color: rgb(224,224,224); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label8.Text = "Dok. nosaukums"
        Me.Label8.Top = 0!
        Me.Label8.Width = 1.377778!
        '
        'Label9
        '
        Me.Label9.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label9.Height = 0.1576389!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 2.952778!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "background-color: rgb(224,224,224); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label9.Text = "Dok.numurs"
        Me.Label9.Top = 0!
        Me.Label9.Width = 1.18125!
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
        Me.Label20.Height = 0.1576389!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 4.134028!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "background-color: rgb(224,224,224); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label20.Text = "Dok.summa"
        Me.Label20.Top = 0!
        Me.Label20.Width = 0.7875!
        '
        'Label10
        '
        Me.Label10.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Height = 0.1576389!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 9.763781!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "background-color: rgb(224,224,224); font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label10.Text = "Apm.datums"
        Me.Label10.Top = 0!
        Me.Label10.Width = 0.7089195!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "DD"
        Me.TextBox2.Height = 0.1576389!
        Me.TextBox2.Left = 9.763781!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox2.Text = "DD"
        Me.TextBox2.Top = 0.1574803!
        Me.TextBox2.Width = 0.7089195!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line7, Me.Field16, Me.Label24})
        Me.GroupFooter1.Height = 0.1875!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Line7
        '
        Me.Line7.Height = 0!
        Me.Line7.Left = 0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0!
        Me.Line7.Width = 10.47244!
        Me.Line7.X1 = 0!
        Me.Line7.X2 = 10.47244!
        Me.Line7.Y1 = 0!
        Me.Line7.Y2 = 0!
        '
        'Field16
        '
        Me.Field16.DataField = "10"
        Me.Field16.Height = 0.1576389!
        Me.Field16.Left = 9.054861!
        Me.Field16.Name = "Field16"
        Me.Field16.OutputFormat = resources.GetString("Field16.OutputFormat")
        Me.Field16.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field16.SummaryGroup = "GroupHeader1"
        Me.Field16.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.None
        Me.Field16.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.Field16.Text = "10"
        Me.Field16.Top = 0!
        Me.Field16.Width = 0.7089192!
        '
        'Label24
        '
        Me.Label24.Height = 0.1576389!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 8.268056!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label24.Text = "Kopā:"
        Me.Label24.Top = 0!
        Me.Label24.Width = 0.7868056!
        '
        'arsasaite
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 10.48958!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
