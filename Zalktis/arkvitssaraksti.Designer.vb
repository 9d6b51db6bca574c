Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class arkvitssaraksti
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Field15 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo

	Private univaigada As Integer

	Dim kx As Integer

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
		End If
		MyBase.Dispose(disposing)
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arkvitssaraksti))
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
		Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
		Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
		Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Field14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Field15 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
		Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
		Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
		CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
		'
		'Detail
		'
		Me.Detail.ColumnSpacing = 0!
		Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field8, Me.Field9, Me.Field10, Me.Field11})
		Me.Detail.Height = 0.15625!
		Me.Detail.Name = "Detail"
		'
		'Field1
		'
		Me.Field1.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field1.CanShrink = True
		Me.Field1.DataField = "1"
		Me.Field1.Height = 0.1576389!
		Me.Field1.Left = 0!
		Me.Field1.Name = "Field1"
		Me.Field1.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Field1.Text = "1"
		Me.Field1.Top = 0!
		Me.Field1.Width = 0.5513889!
		'
		'Field2
		'
		Me.Field2.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field2.CanShrink = True
		Me.Field2.DataField = "2"
		Me.Field2.Height = 0.1576389!
		Me.Field2.Left = 0.5513889!
		Me.Field2.Name = "Field2"
		Me.Field2.OutputFormat = resources.GetString("Field2.OutputFormat")
		Me.Field2.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Field2.Text = "2"
		Me.Field2.Top = 0!
		Me.Field2.Width = 0.6298611!
		'
		'Field5
		'
		Me.Field5.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field5.DataField = "3"
		Me.Field5.Height = 0.1576389!
		Me.Field5.Left = 1.18125!
		Me.Field5.Name = "Field5"
		Me.Field5.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Field5.Text = "3"
		Me.Field5.Top = 0!
		Me.Field5.Width = 1.18125!
		'
		'Field6
		'
		Me.Field6.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field6.DataField = "4"
		Me.Field6.Height = 0.1576389!
		Me.Field6.Left = 2.3625!
		Me.Field6.Name = "Field6"
		Me.Field6.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Field6.Text = "4"
		Me.Field6.Top = 0!
		Me.Field6.Width = 0.39375!
		'
		'Field7
		'
		Me.Field7.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field7.DataField = "5"
		Me.Field7.Height = 0.1576389!
		Me.Field7.Left = 2.75625!
		Me.Field7.Name = "Field7"
		Me.Field7.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Field7.Text = "5"
		Me.Field7.Top = 0!
		Me.Field7.Width = 0.7868056!
		'
		'Field8
		'
		Me.Field8.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field8.DataField = "6"
		Me.Field8.Height = 0.1576389!
		Me.Field8.Left = 3.543056!
		Me.Field8.Name = "Field8"
		Me.Field8.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Field8.Text = "6"
		Me.Field8.Top = 0!
		Me.Field8.Width = 1.417361!
		'
		'Field9
		'
		Me.Field9.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field9.DataField = "7"
		Me.Field9.Height = 0.1576389!
		Me.Field9.Left = 4.960417!
		Me.Field9.Name = "Field9"
		Me.Field9.OutputFormat = resources.GetString("Field9.OutputFormat")
		Me.Field9.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Field9.Text = "7"
		Me.Field9.Top = 0!
		Me.Field9.Width = 0.7090278!
		'
		'Field10
		'
		Me.Field10.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field10.DataField = "8"
		Me.Field10.Height = 0.1576389!
		Me.Field10.Left = 5.669445!
		Me.Field10.Name = "Field10"
		Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
		Me.Field10.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Field10.Text = "8"
		Me.Field10.Top = 0!
		Me.Field10.Width = 0.7083333!
		'
		'Field11
		'
		Me.Field11.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field11.DataField = "9"
		Me.Field11.Height = 0.1576389!
		Me.Field11.Left = 6.377778!
		Me.Field11.Name = "Field11"
		Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
		Me.Field11.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Field11.Text = "9"
		Me.Field11.Top = 0!
		Me.Field11.Width = 0.7090278!
		'
		'ReportHeader
		'
		Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label23, Me.Label24})
		Me.ReportHeader.Height = 1.020833!
		Me.ReportHeader.Name = "ReportHeader"
		'
		'Label18
		'
		Me.Label18.Height = 0.1576389!
		Me.Label18.HyperLink = Nothing
		Me.Label18.Left = 0!
		Me.Label18.Name = "Label18"
		Me.Label18.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Label18.Text = "Firmas, organizācijas nosaukums:"
		Me.Label18.Top = 0!
		Me.Label18.Width = 1.889583!
		'
		'Label19
		'
		Me.Label19.Height = 0.1576389!
		Me.Label19.HyperLink = Nothing
		Me.Label19.Left = 0!
		Me.Label19.Name = "Label19"
		Me.Label19.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Label19.Text = "Reģistrācijas nr."
		Me.Label19.Top = 0.1576389!
		Me.Label19.Width = 1.889583!
		'
		'Label20
		'
		Me.Label20.Height = 0.1576389!
		Me.Label20.HyperLink = Nothing
		Me.Label20.Left = 1.889583!
		Me.Label20.Name = "Label20"
		Me.Label20.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Label20.Text = "Label20"
		Me.Label20.Top = 0!
		Me.Label20.Width = 4.803472!
		'
		'Label21
		'
		Me.Label21.Height = 0.1576389!
		Me.Label21.HyperLink = Nothing
		Me.Label21.Left = 1.889583!
		Me.Label21.Name = "Label21"
		Me.Label21.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Label21.Text = "Label21"
		Me.Label21.Top = 0.1576389!
		Me.Label21.Width = 4.803472!
		'
		'Label23
		'
		Me.Label23.Height = 0.2361111!
		Me.Label23.HyperLink = Nothing
		Me.Label23.Left = 0.7875!
		Me.Label23.Name = "Label23"
		Me.Label23.Style = "font-size: 12pt; font-weight: bold; text-align: center; ddo-char-set: 186"
		Me.Label23.Text = "Kvīšu saraksts"
		Me.Label23.Top = 0.39375!
		Me.Label23.Width = 5.118055!
		'
		'Label24
		'
		Me.Label24.Height = 0.3152778!
		Me.Label24.HyperLink = Nothing
		Me.Label24.Left = 0!
		Me.Label24.Name = "Label24"
		Me.Label24.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
		Me.Label24.Text = "Label24"
		Me.Label24.Top = 0.7083333!
		Me.Label24.Width = 6.693056!
		'
		'ReportFooter
		'
		Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field12, Me.Field13, Me.Field14, Me.Line7, Me.Line9, Me.Label32, Me.Field15, Me.Label33, Me.Line8})
		Me.ReportFooter.Height = 0.2708333!
		Me.ReportFooter.Name = "ReportFooter"
		'
		'Field12
		'
		Me.Field12.DataField = "7"
		Me.Field12.Height = 0.1576389!
		Me.Field12.Left = 4.960417!
		Me.Field12.Name = "Field12"
		Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
		Me.Field12.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Field12.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
		Me.Field12.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
		Me.Field12.Text = "7"
		Me.Field12.Top = 0.07847222!
		Me.Field12.Width = 0.7090278!
		'
		'Field13
		'
		Me.Field13.DataField = "8"
		Me.Field13.Height = 0.1576389!
		Me.Field13.Left = 5.669445!
		Me.Field13.Name = "Field13"
		Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
		Me.Field13.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Field13.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
		Me.Field13.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
		Me.Field13.Text = "8"
		Me.Field13.Top = 0.07847222!
		Me.Field13.Width = 0.7083333!
		'
		'Field14
		'
		Me.Field14.DataField = "9"
		Me.Field14.Height = 0.1576389!
		Me.Field14.Left = 6.377778!
		Me.Field14.Name = "Field14"
		Me.Field14.OutputFormat = resources.GetString("Field14.OutputFormat")
		Me.Field14.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Field14.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
		Me.Field14.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
		Me.Field14.Text = "9"
		Me.Field14.Top = 0.07847222!
		Me.Field14.Width = 0.7090278!
		'
		'Line7
		'
		Me.Line7.Height = 0!
		Me.Line7.Left = 0!
		Me.Line7.LineWeight = 1.0!
		Me.Line7.Name = "Line7"
		Me.Line7.Top = 0!
		Me.Line7.Width = 7.086805!
		Me.Line7.X1 = 0!
		Me.Line7.X2 = 7.086805!
		Me.Line7.Y1 = 0!
		Me.Line7.Y2 = 0!
		'
		'Line9
		'
		Me.Line9.Height = 0!
		Me.Line9.Left = 3.936805!
		Me.Line9.LineWeight = 1.0!
		Me.Line9.Name = "Line9"
		Me.Line9.Top = 0.2361111!
		Me.Line9.Width = 3.15!
		Me.Line9.X1 = 3.936805!
		Me.Line9.X2 = 7.086805!
		Me.Line9.Y1 = 0.2361111!
		Me.Line9.Y2 = 0.2361111!
		'
		'Label32
		'
		Me.Label32.Height = 0.1576389!
		Me.Label32.HyperLink = Nothing
		Me.Label32.Left = 3.936805!
		Me.Label32.Name = "Label32"
		Me.Label32.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label32.Text = "Kopsumma:"
		Me.Label32.Top = 0.07847222!
		Me.Label32.Width = 1.023611!
		'
		'Field15
		'
		Me.Field15.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field15.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field15.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field15.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field15.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field15.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field15.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Field15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field15.DataField = "1"
		Me.Field15.Height = 0.1576389!
		Me.Field15.Left = 0.8659722!
		Me.Field15.Name = "Field15"
		Me.Field15.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Field15.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
		Me.Field15.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
		Me.Field15.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
		Me.Field15.Text = "1"
		Me.Field15.Top = 0.07847222!
		Me.Field15.Width = 0.39375!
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
		Me.Label33.Height = 0.1576389!
		Me.Label33.HyperLink = Nothing
		Me.Label33.Left = 0!
		Me.Label33.Name = "Label33"
		Me.Label33.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Label33.Text = "Rēķinu skaits:"
		Me.Label33.Top = 0.07847222!
		Me.Label33.Width = 0.8659722!
		'
		'Line8
		'
		Me.Line8.Height = 0!
		Me.Line8.Left = 3.936805!
		Me.Line8.LineWeight = 1.0!
		Me.Line8.Name = "Line8"
		Me.Line8.Top = 0.07847222!
		Me.Line8.Width = 3.15!
		Me.Line8.X1 = 3.936805!
		Me.Line8.X2 = 7.086805!
		Me.Line8.Y1 = 0.07847222!
		Me.Line8.Y2 = 0.07847222!
		'
		'PageHeader
		'
		Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31})
		Me.PageHeader.Height = 0.15625!
		Me.PageHeader.Name = "PageHeader"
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
		Me.Label1.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label1.Text = "Unik.k.nr."
		Me.Label1.Top = 0!
		Me.Label1.Width = 0.5513889!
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
		Me.Label2.Left = 0.5513889!
		Me.Label2.Name = "Label2"
		Me.Label2.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label2.Text = "Datums"
		Me.Label2.Top = 0!
		Me.Label2.Width = 0.6298611!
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
		Me.Label25.Height = 0.1576389!
		Me.Label25.HyperLink = Nothing
		Me.Label25.Left = 1.18125!
		Me.Label25.Name = "Label25"
		Me.Label25.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label25.Text = "Dok.nosaukums"
		Me.Label25.Top = 0!
		Me.Label25.Width = 1.18125!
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
		Me.Label26.Height = 0.1576389!
		Me.Label26.HyperLink = Nothing
		Me.Label26.Left = 2.3625!
		Me.Label26.Name = "Label26"
		Me.Label26.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label26.Text = "Sērija"
		Me.Label26.Top = 0!
		Me.Label26.Width = 0.39375!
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
		Me.Label27.Height = 0.1576389!
		Me.Label27.HyperLink = Nothing
		Me.Label27.Left = 2.75625!
		Me.Label27.Name = "Label27"
		Me.Label27.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label27.Text = "Numurs"
		Me.Label27.Top = 0!
		Me.Label27.Width = 0.7868056!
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
		Me.Label28.Height = 0.1576389!
		Me.Label28.HyperLink = Nothing
		Me.Label28.Left = 3.543056!
		Me.Label28.Name = "Label28"
		Me.Label28.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label28.Text = "Klients"
		Me.Label28.Top = 0!
		Me.Label28.Width = 1.417361!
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
		Me.Label29.Height = 0.1576389!
		Me.Label29.HyperLink = Nothing
		Me.Label29.Left = 6.377778!
		Me.Label29.Name = "Label29"
		Me.Label29.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label29.Text = "Kopā"
		Me.Label29.Top = 0!
		Me.Label29.Width = 0.7090278!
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
		Me.Label30.Height = 0.1576389!
		Me.Label30.HyperLink = Nothing
		Me.Label30.Left = 5.669445!
		Me.Label30.Name = "Label30"
		Me.Label30.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label30.Text = "PVN"
		Me.Label30.Top = 0!
		Me.Label30.Width = 0.7083333!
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
		Me.Label31.Height = 0.1576389!
		Me.Label31.HyperLink = Nothing
		Me.Label31.Left = 4.960417!
		Me.Label31.Name = "Label31"
		Me.Label31.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label31.Text = "Neto"
		Me.Label31.Top = 0!
		Me.Label31.Width = 0.7090278!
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
		Me.Label3.Left = 2.3625!
		Me.Label3.Name = "Label3"
		Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Label3.Text = "Label3"
		Me.Label3.Top = 0!
		Me.Label3.Width = 4.645139!
		'
		'Line6
		'
		Me.Line6.Height = 0!
		Me.Line6.Left = 0!
		Me.Line6.LineWeight = 1.0!
		Me.Line6.Name = "Line6"
		Me.Line6.Top = 0!
		Me.Line6.Width = 7.086805!
		Me.Line6.X1 = 0!
		Me.Line6.X2 = 7.086805!
		Me.Line6.Y1 = 0!
		Me.Line6.Y2 = 0!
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
		'arkvitssaraksti
		'
		Me.MasterReport = False
		Me.PageSettings.Margins.Bottom = 0.5!
		Me.PageSettings.Margins.Left = 0.75!
		Me.PageSettings.Margins.Right = 0.25!
		Me.PageSettings.Margins.Top = 0.5!
		Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
		Me.PageSettings.PaperHeight = 11.0!
		Me.PageSettings.PaperWidth = 8.5!
		Me.PrintWidth = 7.125!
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
		CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field14, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
	End Sub

	Private Sub arkvitssaraksti_DataInitialize(sender As System.Object, e As System.EventArgs) Handles MyBase.DataInitialize

10:		On Error GoTo ErrorHandler

40:		Label29.Text = "Kopā, " & Sistēmdati.BilancesValutaKods

50:		Label20.Text = DatuIegūšana.GetAtslega("Company")
60:		Label21.Text = DatuIegūšana.GetAtslega("NMR")
70:		Label3.Text = Dažādi.ZalktisVersija()

90:		Label24.Text = "Atlase: KLIENTS:" & frmkvitssaraksti.Combo2.Text & "; Laika periodā no " & frmkvitssaraksti.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " līdz " & frmkvitssaraksti.DateTimePicker2.Value.ToString("dd.MM.yyyy.") & "; " & CStr(IIf(frmkvitssaraksti.Check1.Checked, ", kontēti dokumenti", "")) & CStr(IIf(frmkvitssaraksti.Check2.Checked, ", nekontēti dokumenti.", ""))

100:	Fields.Add("1")
110:	Fields.Add("2")
120:	Fields.Add("3")
130:	Fields.Add("4")
140:	Fields.Add("5")
150:	Fields.Add("6")
160:	Fields.Add("7")
170:	Fields.Add("8")
180:	Fields.Add("9")

210:	univaigada = Val(DatuIegūšana.GetAtslega("frmgrama-karta-univaigada"))
220:	If Not (univaigada = 0) Then
			Label1.Text = "Gada k.nr."
		End If

9000:	Exit Sub
ErrorHandler:
9030:	ErrorSystem.Kluda(GetType(arkvitssaraksti).FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:	Err.Clear()
	End Sub

	Private Sub arkvitssaraksti_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData

10:		On Error GoTo ErrorHandler
20:
30:		eArgs.EOF = False
50:		If (frmkvitssaraksti.IGrid1.Rows.Count - 1) < kx Then
60:			eArgs.EOF = True
70:			Exit Sub
		End If

99:		If univaigada = 0 Then
100:		Fields.Item("1").Value = frmkvitssaraksti.IGrid1.Cells(kx, 0).Value
101:	Else
102:		Fields.Item("1").Value = frmkvitssaraksti.IGrid1.Cells(kx, 1).Value
103:	End If
110:	Fields.Item("2").Value = CDate(frmkvitssaraksti.IGrid1.Cells(kx, 2).Value)
63120:	Fields.Item("3").Value = CStr(frmkvitssaraksti.IGrid1.Cells(kx, 3).Value)
130:	Fields.Item("4").Value = CStr(frmkvitssaraksti.IGrid1.Cells(kx, 4).Value)
140:	Fields.Item("5").Value = CStr(frmkvitssaraksti.IGrid1.Cells(kx, 5).Value)
150:	Fields.Item("6").Value = CStr(frmkvitssaraksti.IGrid1.Cells(kx, 6).Value)
160:	Fields.Item("7").Value = CDec(frmkvitssaraksti.IGrid1.Cells(kx, 7).Value)
170:	Fields.Item("8").Value = CDec(frmkvitssaraksti.IGrid1.Cells(kx, 8).Value)
180:	Fields.Item("9").Value = CDec(frmkvitssaraksti.IGrid1.Cells(kx, 9).Value)
190:	kx = kx + 1

9000:	Exit Sub
ErrorHandler:
9030:	ErrorSystem.Kluda(GetType(arkvitssaraksti).FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:	Err.Clear()
9060:	eArgs.EOF = True
	End Sub

	Private Sub arkvitssaraksti_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

10:		On Error GoTo ErrorHandler

100:	arDruka.arSetPortrets(Me)

9000:	Exit Sub
ErrorHandler:
9030:	ErrorSystem.Kluda(GetType(arkvitssaraksti).FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:	Err.Clear()
	End Sub

End Class
