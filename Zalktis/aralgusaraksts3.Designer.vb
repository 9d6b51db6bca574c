Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class aralgusaraksts3
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

	Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	'NOTE: The following procedure is required by the ActiveReport Designer
	'It can be modified using the ActiveReport Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aralgusaraksts3))
		Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail
		Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
		Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
		Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
		Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
		Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
		Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
		Me.Field9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
		Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
		Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader
		Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter
		Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line
		Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
		Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
		Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
		Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line
		Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
		Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
		Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
		CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
		'
		'Detail
		'
		Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field8, Me.Field9, Me.Line1})
		Me.Detail.Height = 0.1979167!
		Me.Detail.KeepTogether = True
		Me.Detail.Name = "Detail"
		'
		'Field1
		'
		Me.Field1.CanShrink = True
		Me.Field1.DataField = "1"
		Me.Field1.Height = 0.1965278!
		Me.Field1.Left = 0!
		Me.Field1.Name = "Field1"
		Me.Field1.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Field1.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
		Me.Field1.Text = "1"
		Me.Field1.Top = 0!
		Me.Field1.Width = 0.39375!
		'
		'Field2
		'
		Me.Field2.CanShrink = True
		Me.Field2.DataField = "2"
		Me.Field2.Height = 0.1965278!
		Me.Field2.Left = 0.39375!
		Me.Field2.Name = "Field2"
		Me.Field2.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Field2.Text = "2"
		Me.Field2.Top = 0!
		Me.Field2.Width = 0.7875!
		'
		'Field5
		'
		Me.Field5.DataField = "3"
		Me.Field5.Height = 0.1965278!
		Me.Field5.Left = 1.18125!
		Me.Field5.Name = "Field5"
		Me.Field5.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Field5.Text = "3"
		Me.Field5.Top = 0!
		Me.Field5.Width = 1.18125!
		'
		'Field6
		'
		Me.Field6.DataField = "4"
		Me.Field6.Height = 0.1965278!
		Me.Field6.Left = 2.3625!
		Me.Field6.Name = "Field6"
		Me.Field6.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Field6.Text = "4"
		Me.Field6.Top = 0!
		Me.Field6.Width = 0.9840278!
		'
		'Field7
		'
		Me.Field7.DataField = "5"
		Me.Field7.Height = 0.1965278!
		Me.Field7.Left = 3.346528!
		Me.Field7.Name = "Field7"
		Me.Field7.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Field7.Text = "5"
		Me.Field7.Top = 0!
		Me.Field7.Width = 0.9054407!
		'
		'Field8
		'
		Me.Field8.DataField = "6"
		Me.Field8.Height = 0.1965278!
		Me.Field8.Left = 4.251969!
		Me.Field8.Name = "Field8"
		Me.Field8.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Field8.Text = "6"
		Me.Field8.Top = 0!
		Me.Field8.Width = 1.732284!
		'
		'Field9
		'
		Me.Field9.DataField = "7"
		Me.Field9.Height = 0.1965278!
		Me.Field9.Left = 5.984252!
		Me.Field9.Name = "Field9"
		Me.Field9.OutputFormat = resources.GetString("Field9.OutputFormat")
		Me.Field9.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Field9.Text = "7"
		Me.Field9.Top = 0!
		Me.Field9.Width = 1.102554!
		'
		'Line1
		'
		Me.Line1.Height = 0!
		Me.Line1.Left = 0!
		Me.Line1.LineWeight = 1!
		Me.Line1.Name = "Line1"
		Me.Line1.Top = 0!
		Me.Line1.Width = 7.086805!
		Me.Line1.X1 = 7.086805!
		Me.Line1.X2 = 0!
		Me.Line1.Y1 = 0!
		Me.Line1.Y2 = 0!
		'
		'ReportHeader
		'
		Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.Label8, Me.Label9, Me.Label10, Me.Label15, Me.Label16, Me.Label17, Me.Label13, Me.Label14, Me.Label11, Me.Label32, Me.Label33})
		Me.ReportHeader.Height = 1.229167!
		Me.ReportHeader.Name = "ReportHeader"
		'
		'Label6
		'
		Me.Label6.Height = 0.1972222!
		Me.Label6.HyperLink = Nothing
		Me.Label6.Left = 1.299213!
		Me.Label6.Name = "Label6"
		Me.Label6.Style = "font-size: 11.5pt; text-align: right; ddo-char-set: 186"
		Me.Label6.Text = "Algu izmaksas saraksts bankai Nr."
		Me.Label6.Top = 0.739!
		Me.Label6.Width = 2.773844!
		'
		'Label8
		'
		Me.Label8.Height = 0.1965278!
		Me.Label8.HyperLink = Nothing
		Me.Label8.Left = 0!
		Me.Label8.Name = "Label8"
		Me.Label8.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Label8.Text = "Firmas,organiz.nosaukums"
		Me.Label8.Top = 0!
		Me.Label8.Width = 1.575!
		'
		'Label9
		'
		Me.Label9.Height = 0.1972222!
		Me.Label9.HyperLink = Nothing
		Me.Label9.Left = 7.873774E-05!
		Me.Label9.Name = "Label9"
		Me.Label9.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Label9.Text = "Adrese:"
		Me.Label9.Top = 0.2870475!
		Me.Label9.Width = 1.575!
		'
		'Label10
		'
		Me.Label10.Height = 0.1965278!
		Me.Label10.HyperLink = Nothing
		Me.Label10.Left = 7.873774E-05!
		Me.Label10.Name = "Label10"
		Me.Label10.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Label10.Text = "Nodokļu maks. reģ. Nr."
		Me.Label10.Top = 0.4842697!
		Me.Label10.Width = 1.575!
		'
		'Label15
		'
		Me.Label15.Height = 0.287!
		Me.Label15.HyperLink = Nothing
		Me.Label15.Left = 1.575!
		Me.Label15.Name = "Label15"
		Me.Label15.Style = "font-size: 8.25pt; ddo-char-set: 186"
		Me.Label15.Text = "Label15"
		Me.Label15.Top = 0!
		Me.Label15.Width = 3.050694!
		'
		'Label16
		'
		Me.Label16.Height = 0.2362205!
		Me.Label16.HyperLink = Nothing
		Me.Label16.Left = 0.6300001!
		Me.Label16.Name = "Label16"
		Me.Label16.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Label16.Text = "Label16"
		Me.Label16.Top = 0.248!
		Me.Label16.Width = 3.996!
		'
		'Label17
		'
		Me.Label17.Height = 0.1965278!
		Me.Label17.HyperLink = Nothing
		Me.Label17.Left = 1.575079!
		Me.Label17.Name = "Label17"
		Me.Label17.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Label17.Text = "Label17"
		Me.Label17.Top = 0.4842697!
		Me.Label17.Width = 3.050921!
		'
		'Label13
		'
		Me.Label13.Height = 0.1972222!
		Me.Label13.HyperLink = Nothing
		Me.Label13.Left = 3.543056!
		Me.Label13.Name = "Label13"
		Me.Label13.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Label13.Text = "Label13"
		Me.Label13.Top = 0.1965278!
		Me.Label13.Width = 3.54375!
		'
		'Label14
		'
		Me.Label14.Height = 0.1972222!
		Me.Label14.HyperLink = Nothing
		Me.Label14.Left = 4.666667!
		Me.Label14.Name = "Label14"
		Me.Label14.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Label14.Text = "Label14"
		Me.Label14.Top = 0.5!
		Me.Label14.Width = 2.461111!
		'
		'Label11
		'
		Me.Label11.Height = 0.1965278!
		Me.Label11.HyperLink = Nothing
		Me.Label11.Left = 4.625694!
		Me.Label11.Name = "Label11"
		Me.Label11.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label11.Text = "Pielikums pie maksājuma uzdevuma Nr.____"
		Me.Label11.Top = 0!
		Me.Label11.Width = 2.461111!
		'
		'Label32
		'
		Me.Label32.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label32.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label32.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label32.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label32.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label32.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label32.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label32.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label32.Height = 0.1972222!
		Me.Label32.HyperLink = Nothing
		Me.Label32.Left = 4.073057!
		Me.Label32.Name = "Label32"
		Me.Label32.Style = "font-size: 11.5pt; text-align: center; ddo-char-set: 186"
		Me.Label32.Text = "Label32"
		Me.Label32.Top = 0.739!
		Me.Label32.Width = 0.7875!
		'
		'Label33
		'
		Me.Label33.Height = 0.1972222!
		Me.Label33.HyperLink = Nothing
		Me.Label33.Left = 1.989236!
		Me.Label33.Name = "Label33"
		Me.Label33.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label33.Text = "Label33"
		Me.Label33.Top = 0.9840278!
		Me.Label33.Width = 3.149306!
		'
		'ReportFooter
		'
		Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line7, Me.Label25, Me.Field10})
		Me.ReportFooter.Height = 0.21875!
		Me.ReportFooter.KeepTogether = True
		Me.ReportFooter.Name = "ReportFooter"
		'
		'Line7
		'
		Me.Line7.Height = 0!
		Me.Line7.Left = 0!
		Me.Line7.LineWeight = 1!
		Me.Line7.Name = "Line7"
		Me.Line7.Top = 0!
		Me.Line7.Width = 7.086805!
		Me.Line7.X1 = 0!
		Me.Line7.X2 = 7.086805!
		Me.Line7.Y1 = 0!
		Me.Line7.Y2 = 0!
		'
		'Label25
		'
		Me.Label25.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label25.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label25.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label25.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label25.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label25.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label25.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label25.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label25.Height = 0.1965278!
		Me.Label25.HyperLink = Nothing
		Me.Label25.Left = 4.724306!
		Me.Label25.Name = "Label25"
		Me.Label25.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Label25.Text = "Pavisam kopā:"
		Me.Label25.Top = 0!
		Me.Label25.Width = 1.18125!
		'
		'Field10
		'
		Me.Field10.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field10.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field10.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field10.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field10.DataField = "7"
		Me.Field10.Height = 0.1965278!
		Me.Field10.Left = 5.905556!
		Me.Field10.Name = "Field10"
		Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
		Me.Field10.Style = "text-align: right"
		Me.Field10.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
		Me.Field10.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
		Me.Field10.Text = "7"
		Me.Field10.Top = 0!
		Me.Field10.Width = 1.18125!
		'
		'PageHeader
		'
		Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label22})
		Me.PageHeader.Height = 0.3229167!
		Me.PageHeader.Name = "PageHeader"
		'
		'Label1
		'
		Me.Label1.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label1.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label1.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label1.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label1.Height = 0.2951389!
		Me.Label1.HyperLink = Nothing
		Me.Label1.Left = 0!
		Me.Label1.Name = "Label1"
		Me.Label1.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; text-align: center; ddo-ch" & _
			"ar-set: 186"
		Me.Label1.Text = "Nr. P. K."
		Me.Label1.Top = 0!
		Me.Label1.Width = 0.39375!
		'
		'Label2
		'
		Me.Label2.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label2.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label2.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label2.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label2.Height = 0.2951389!
		Me.Label2.HyperLink = Nothing
		Me.Label2.Left = 0.39375!
		Me.Label2.Name = "Label2"
		Me.Label2.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; text-align: center; ddo-ch" & _
			"ar-set: 186"
		Me.Label2.Text = "Vārds"
		Me.Label2.Top = 0!
		Me.Label2.Width = 0.7875!
		'
		'Label18
		'
		Me.Label18.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label18.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label18.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label18.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label18.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label18.Height = 0.2951389!
		Me.Label18.HyperLink = Nothing
		Me.Label18.Left = 1.18125!
		Me.Label18.Name = "Label18"
		Me.Label18.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label18.Text = "Uzvārds"
		Me.Label18.Top = 0!
		Me.Label18.Width = 1.18125!
		'
		'Label19
		'
		Me.Label19.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label19.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label19.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label19.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label19.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label19.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label19.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label19.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label19.Height = 0.2951389!
		Me.Label19.HyperLink = Nothing
		Me.Label19.Left = 2.3625!
		Me.Label19.Name = "Label19"
		Me.Label19.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label19.Text = "Personas kods"
		Me.Label19.Top = 0!
		Me.Label19.Width = 0.9840278!
		'
		'Label20
		'
		Me.Label20.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label20.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label20.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label20.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label20.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label20.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label20.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label20.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label20.Height = 0.2951389!
		Me.Label20.HyperLink = Nothing
		Me.Label20.Left = 5.984252!
		Me.Label20.Name = "Label20"
		Me.Label20.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label20.Text = "Kontā iemaksājamā summa, Ls"
		Me.Label20.Top = 0!
		Me.Label20.Width = 1.102554!
		'
		'Label21
		'
		Me.Label21.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label21.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label21.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label21.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label21.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label21.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label21.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label21.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label21.Height = 0.2951389!
		Me.Label21.HyperLink = Nothing
		Me.Label21.Left = 4.251969!
		Me.Label21.Name = "Label21"
		Me.Label21.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label21.Text = "Konta numurs"
		Me.Label21.Top = 0!
		Me.Label21.Width = 1.732284!
		'
		'Label22
		'
		Me.Label22.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label22.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label22.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label22.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label22.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label22.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label22.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label22.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label22.Height = 0.2951389!
		Me.Label22.HyperLink = Nothing
		Me.Label22.Left = 3.346528!
		Me.Label22.Name = "Label22"
		Me.Label22.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label22.Text = "Bankas kods"
		Me.Label22.Top = 0!
		Me.Label22.Width = 0.9054407!
		'
		'PageFooter
		'
		Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6, Me.Field3, Me.Label4, Me.Label5, Me.Field4})
		Me.PageFooter.Height = 0.1666667!
		Me.PageFooter.Name = "PageFooter"
		'
		'Label3
		'
		Me.Label3.Height = 0.1965278!
		Me.Label3.HyperLink = Nothing
		Me.Label3.Left = 1.96875!
		Me.Label3.Name = "Label3"
		Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Label3.Text = "Label3"
		Me.Label3.Top = 0!
		Me.Label3.Width = 5.118055!
		'
		'Line6
		'
		Me.Line6.Height = 0!
		Me.Line6.Left = 0!
		Me.Line6.LineWeight = 1!
		Me.Line6.Name = "Line6"
		Me.Line6.Top = 0!
		Me.Line6.Width = 7.086805!
		Me.Line6.X1 = 0!
		Me.Line6.X2 = 7.086805!
		Me.Line6.Y1 = 0!
		Me.Line6.Y2 = 0!
		'
		'Field3
		'
		Me.Field3.Height = 0.1576389!
		Me.Field3.Left = 0.3152778!
		Me.Field3.Name = "Field3"
		Me.Field3.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
		Me.Field3.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
		Me.Field3.Text = "Lpp."
		Me.Field3.Top = 0!
		Me.Field3.Width = 0.3145833!
		'
		'Label4
		'
		Me.Label4.Height = 0.1576389!
		Me.Label4.HyperLink = Nothing
		Me.Label4.Left = 0!
		Me.Label4.Name = "Label4"
		Me.Label4.Style = ""
		Me.Label4.Text = "Lpp."
		Me.Label4.Top = 0!
		Me.Label4.Width = 0.39375!
		'
		'Label5
		'
		Me.Label5.Height = 0.1576389!
		Me.Label5.HyperLink = Nothing
		Me.Label5.Left = 0.6298611!
		Me.Label5.Name = "Label5"
		Me.Label5.Style = ""
		Me.Label5.Text = ",kopā:"
		Me.Label5.Top = 0!
		Me.Label5.Width = 0.4722222!
		'
		'Field4
		'
		Me.Field4.Height = 0.1576389!
		Me.Field4.Left = 1.102083!
		Me.Field4.Name = "Field4"
		Me.Field4.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
		Me.Field4.Text = "Field4"
		Me.Field4.Top = 0!
		Me.Field4.Width = 0.2368056!
		'
		'aralgusaraksts3
		'
		Me.MasterReport = False
		Me.PageSettings.Margins.Bottom = 0.5!
		Me.PageSettings.Margins.Left = 0.5!
		Me.PageSettings.Margins.Right = 0.5!
		Me.PageSettings.Margins.Top = 0.5!
		Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
		Me.PageSettings.PaperHeight = 11.69!
		Me.PageSettings.PaperWidth = 8.27!
		Me.PrintWidth = 7.127778!
		Me.ScriptLanguage = "VB.NET"
		Me.Sections.Add(Me.ReportHeader)
		Me.Sections.Add(Me.PageHeader)
		Me.Sections.Add(Me.Detail)
		Me.Sections.Add(Me.PageFooter)
		Me.Sections.Add(Me.ReportFooter)
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font" & _
					"-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold;" & _
					" font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font" & _
					"-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
		CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

	End Sub
End Class
