Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Drawing

Partial Public Class arplsanemsanasakts
	Inherits GrapeCity.ActiveReports.SectionReport

	Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(arplsanemsanasakts))
		Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
		Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
		Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
		Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
		Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
		Me.Label109 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label107 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label108 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label106 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line89 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label109, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label107, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label108, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label106, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
		'
		'Detail
		'
		Me.Detail.ColumnSpacing = 0!
		Me.Detail.Height = 0!
		Me.Detail.KeepTogether = True
		Me.Detail.Name = "Detail"
		'
		'PageHeader
		'
		Me.PageHeader.Height = 0!
		Me.PageHeader.Name = "PageHeader"
		'
		'PageFooter
		'
		Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6})
		Me.PageFooter.Height = 0.1680556!
		Me.PageFooter.Name = "PageFooter"
		'
		'Label3
		'
		Me.Label3.Height = 0.1574803!
		Me.Label3.HyperLink = Nothing
		Me.Label3.Left = 1.574803!
		Me.Label3.Name = "Label3"
		Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Label3.Text = "Label3"
		Me.Label3.Top = 0!
		Me.Label3.Width = 4.72441!
		'
		'Line6
		'
		Me.Line6.Height = 0!
		Me.Line6.Left = 0!
		Me.Line6.LineWeight = 1.0!
		Me.Line6.Name = "Line6"
		Me.Line6.Top = 0!
		Me.Line6.Width = 6.299213!
		Me.Line6.X1 = 0!
		Me.Line6.X2 = 6.299213!
		Me.Line6.Y1 = 0!
		Me.Line6.Y2 = 0!
		'
		'ReportHeader1
		'
		Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label20, Me.Label15, Me.Label17, Me.Label18, Me.Label19, Me.Label21, Me.Label23, Me.Label26, Me.Line4, Me.Line44, Me.TextBox1, Me.Label30, Me.Label32, Me.Label1, Me.Label2, Me.Label5, Me.Label22, Me.Label16, Me.Line5, Me.Label24, Me.Label28, Me.Label29, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label25, Me.Label31, Me.Line1, Me.Label33, Me.Label34, Me.Line2, Me.Line3, Me.Line7})
		Me.ReportHeader1.Height = 6.125115!
		Me.ReportHeader1.Name = "ReportHeader1"
		'
		'Label20
		'
		Me.Label20.Height = 0.1574803!
		Me.Label20.HyperLink = Nothing
		Me.Label20.Left = 0!
		Me.Label20.Name = "Label20"
		Me.Label20.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
		Me.Label20.Text = "Label20"
		Me.Label20.Top = 0.2362205!
		Me.Label20.Width = 6.299212!
		'
		'Label15
		'
		Me.Label15.Height = 0.1965278!
		Me.Label15.HyperLink = Nothing
		Me.Label15.Left = 4.566929!
		Me.Label15.Name = "Label15"
		Me.Label15.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; text-align: right; ddo-char-set: 186"
		Me.Label15.Text = "Nr. "
		Me.Label15.Top = 1.259843!
		Me.Label15.Width = 0.629922!
		'
		'Label17
		'
		Me.Label17.Height = 0.2362205!
		Me.Label17.HyperLink = Nothing
		Me.Label17.Left = 0!
		Me.Label17.Name = "Label17"
		Me.Label17.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; text-align: left; ddo-char-set: 186"
		Me.Label17.Text = "Datums"
		Me.Label17.Top = 1.574803!
		Me.Label17.Width = 0.7086618!
		'
		'Label18
		'
		Me.Label18.Height = 0.2362205!
		Me.Label18.HyperLink = Nothing
		Me.Label18.Left = 0.7086615!
		Me.Label18.Name = "Label18"
		Me.Label18.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; ddo-char-set: 186"
		Me.Label18.Text = "Label18"
		Me.Label18.Top = 1.574803!
		Me.Label18.Width = 4.015748!
		'
		'Label19
		'
		Me.Label19.Height = 0.1965278!
		Me.Label19.HyperLink = Nothing
		Me.Label19.Left = 5.196851!
		Me.Label19.Name = "Label19"
		Me.Label19.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
		Me.Label19.Text = "Label19"
		Me.Label19.Top = 1.259843!
		Me.Label19.Width = 1.023622!
		'
		'Label21
		'
		Me.Label21.Height = 0.1574803!
		Me.Label21.HyperLink = Nothing
		Me.Label21.Left = 0!
		Me.Label21.Name = "Label21"
		Me.Label21.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
		Me.Label21.Text = "Label21"
		Me.Label21.Top = 0.3937007!
		Me.Label21.Width = 6.299212!
		'
		'Label23
		'
		Me.Label23.Height = 0.2362201!
		Me.Label23.HyperLink = Nothing
		Me.Label23.Left = 0.1574803!
		Me.Label23.Name = "Label23"
		Me.Label23.Style = "font-family: Microsoft Sans Serif; font-size: 14.25pt; font-weight: normal; text-align: center; ddo-char-set: 186"
		Me.Label23.Text = "Pamatlīdzekļu saņemšanas akts - rīkojums"
		Me.Label23.Top = 0.7086615!
		Me.Label23.Width = 5.905512!
		'
		'Label26
		'
		Me.Label26.Height = 0.2362205!
		Me.Label26.HyperLink = Nothing
		Me.Label26.Left = 0!
		Me.Label26.Name = "Label26"
		Me.Label26.Style = "font-family: Microsoft Sans Serif; font-size: 12pt; font-weight: normal; text-align: center; ddo-char-set: 186"
		Me.Label26.Text = "Label26"
		Me.Label26.Top = 0!
		Me.Label26.Width = 6.299212!
		'
		'Line4
		'
		Me.Line4.Height = 0!
		Me.Line4.Left = 5.196851!
		Me.Line4.LineWeight = 1.0!
		Me.Line4.Name = "Line4"
		Me.Line4.Top = 1.417323!
		Me.Line4.Width = 1.023622!
		Me.Line4.X1 = 5.196851!
		Me.Line4.X2 = 6.220473!
		Me.Line4.Y1 = 1.417323!
		Me.Line4.Y2 = 1.417323!
		'
		'Line44
		'
		Me.Line44.Height = 0!
		Me.Line44.Left = 0!
		Me.Line44.LineWeight = 1.0!
		Me.Line44.Name = "Line44"
		Me.Line44.Top = 0.5511817!
		Me.Line44.Width = 6.299213!
		Me.Line44.X1 = 0!
		Me.Line44.X2 = 6.299213!
		Me.Line44.Y1 = 0.5511817!
		Me.Line44.Y2 = 0.5511817!
		'
		'TextBox1
		'
		Me.TextBox1.Height = 0.15748!
		Me.TextBox1.Left = 0!
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
		Me.TextBox1.Text = "Par pamatlīdzekļu saņemšanu saimnieciskajai darbībai"
		Me.TextBox1.Top = 2.204725!
		Me.TextBox1.Width = 6.299213!
		'
		'Label30
		'
		Me.Label30.Height = 0.2362206!
		Me.Label30.HyperLink = Nothing
		Me.Label30.Left = 0!
		Me.Label30.Name = "Label30"
		Me.Label30.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
		Me.Label30.Text = "Sākotnējā vērtība:"
		Me.Label30.Top = 4.094489!
		Me.Label30.Width = 1.653543!
		'
		'Label32
		'
		Me.Label32.Height = 0.2362208!
		Me.Label32.HyperLink = Nothing
		Me.Label32.Left = 1.653543!
		Me.Label32.Name = "Label32"
		Me.Label32.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-align: left; ddo-char-set: 186"
		Me.Label32.Text = "Label32"
		Me.Label32.Top = 4.094489!
		Me.Label32.Width = 4.645669!
		'
		'Label1
		'
		Me.Label1.Height = 0.2362205!
		Me.Label1.HyperLink = Nothing
		Me.Label1.Left = 0!
		Me.Label1.Name = "Label1"
		Me.Label1.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; text-align: left; ddo-char-set: 186"
		Me.Label1.Text = "Vieta: "
		Me.Label1.Top = 1.259843!
		Me.Label1.Width = 0.7086618!
		'
		'Label2
		'
		Me.Label2.Height = 0.2362205!
		Me.Label2.HyperLink = Nothing
		Me.Label2.Left = 0.7086615!
		Me.Label2.Name = "Label2"
		Me.Label2.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; ddo-char-set: 186"
		Me.Label2.Text = "Label2"
		Me.Label2.Top = 1.259843!
		Me.Label2.Width = 3.700788!
		'
		'ReportFooter1
		'
		Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label109, Me.Label107, Me.Label108, Me.Label106, Me.Line89, Me.Label27, Me.Label4})
		Me.ReportFooter1.Height = 1.144882!
		Me.ReportFooter1.Name = "ReportFooter1"
		'
		'Label109
		'
		Me.Label109.Height = 0.1970252!
		Me.Label109.HyperLink = Nothing
		Me.Label109.Left = 4.96063!
		Me.Label109.Name = "Label109"
		Me.Label109.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label109.Text = "(vārds,uzvārds)"
		Me.Label109.Top = 0.6299213!
		Me.Label109.Width = 1.220144!
		'
		'Label107
		'
		Me.Label107.Height = 0.1574804!
		Me.Label107.HyperLink = Nothing
		Me.Label107.Left = 3.070868!
		Me.Label107.Name = "Label107"
		Me.Label107.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label107.Text = "(paraksts)"
		Me.Label107.Top = 0.6299213!
		Me.Label107.Width = 1.240316!
		'
		'Label108
		'
		Me.Label108.Height = 0.1574804!
		Me.Label108.HyperLink = Nothing
		Me.Label108.Left = 1.574804!
		Me.Label108.Name = "Label108"
		Me.Label108.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label108.Text = "(amats)"
		Me.Label108.Top = 0.6299213!
		Me.Label108.Width = 0.7875!
		'
		'Label106
		'
		Me.Label106.Height = 0.1965278!
		Me.Label106.HyperLink = Nothing
		Me.Label106.Left = 4.768372E-07!
		Me.Label106.Name = "Label106"
		Me.Label106.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
		Me.Label106.Text = "Firmas/organizācijas vadītājs:"
		Me.Label106.Top = 0.3937011!
		Me.Label106.Width = 1.889764!
		'
		'Line89
		'
		Me.Line89.Height = 2.980232E-07!
		Me.Line89.Left = 1.496064!
		Me.Line89.LineWeight = 1.0!
		Me.Line89.Name = "Line89"
		Me.Line89.Top = 0.6299213!
		Me.Line89.Width = 4.803149!
		Me.Line89.X1 = 1.496064!
		Me.Line89.X2 = 6.299213!
		Me.Line89.Y1 = 0.6299213!
		Me.Line89.Y2 = 0.6299216!
		'
		'Label27
		'
		Me.Label27.Height = 0.2!
		Me.Label27.HyperLink = Nothing
		Me.Label27.Left = 1.496064!
		Me.Label27.Name = "Label27"
		Me.Label27.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
		Me.Label27.Text = "Parakstīšanas datums: 20___.gada ___. ____________________"
		Me.Label27.Top = 0.9448823!
		Me.Label27.Width = 4.48819!
		'
		'Label4
		'
		Me.Label4.Height = 0.1970252!
		Me.Label4.HyperLink = Nothing
		Me.Label4.Left = 4.566929!
		Me.Label4.Name = "Label4"
		Me.Label4.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label4.Text = "Label4"
		Me.Label4.Top = 0.4724414!
		Me.Label4.Width = 1.732283!
		'
		'Label16
		'
		Me.Label16.Height = 0.1970251!
		Me.Label16.HyperLink = Nothing
		Me.Label16.Left = 4.488189!
		Me.Label16.Name = "Label16"
		Me.Label16.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label16.Text = "Label16"
		Me.Label16.Top = 5.433072!
		Me.Label16.Width = 1.732283!
		'
		'Label22
		'
		Me.Label22.Height = 0.1574803!
		Me.Label22.HyperLink = Nothing
		Me.Label22.Left = 2.992127!
		Me.Label22.Name = "Label22"
		Me.Label22.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label22.Text = "(paraksts)"
		Me.Label22.Top = 5.590551!
		Me.Label22.Width = 1.240316!
		'
		'Line5
		'
		Me.Line5.Height = 0!
		Me.Line5.Left = 1.417324!
		Me.Line5.LineWeight = 1.0!
		Me.Line5.Name = "Line5"
		Me.Line5.Top = 5.590551!
		Me.Line5.Width = 4.724409!
		Me.Line5.X1 = 1.417324!
		Me.Line5.X2 = 6.141733!
		Me.Line5.Y1 = 5.590551!
		Me.Line5.Y2 = 5.590551!
		'
		'Label24
		'
		Me.Label24.Height = 0.1574803!
		Me.Label24.HyperLink = Nothing
		Me.Label24.Left = 1.496064!
		Me.Label24.Name = "Label24"
		Me.Label24.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label24.Text = "(amats)"
		Me.Label24.Top = 5.590551!
		Me.Label24.Width = 0.7875!
		'
		'Label28
		'
		Me.Label28.Height = 0.2!
		Me.Label28.HyperLink = Nothing
		Me.Label28.Left = 1.417323!
		Me.Label28.Name = "Label28"
		Me.Label28.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
		Me.Label28.Text = "Parakstīšanas datums: 20___.gada ___. ____________________"
		Me.Label28.Top = 5.826772!
		Me.Label28.Width = 4.48819!
		'
		'Label29
		'
		Me.Label29.Height = 0.1970251!
		Me.Label29.HyperLink = Nothing
		Me.Label29.Left = 4.88189!
		Me.Label29.Name = "Label29"
		Me.Label29.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label29.Text = "(vārds,uzvārds)"
		Me.Label29.Top = 5.590551!
		Me.Label29.Width = 1.220144!
		'
		'Label5
		'
		Me.Label5.Height = 0.2!
		Me.Label5.HyperLink = Nothing
		Me.Label5.Left = 0!
		Me.Label5.Name = "Label5"
		Me.Label5.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
		Me.Label5.Text = "Minēto pamatlīdzekli pieņēma:"
		Me.Label5.Top = 5.196851!
		Me.Label5.Width = 2.125984!
		'
		'Label6
		'
		Me.Label6.Height = 0.2!
		Me.Label6.HyperLink = Nothing
		Me.Label6.Left = 0.1574803!
		Me.Label6.Name = "Label6"
		Me.Label6.Style = ""
		Me.Label6.Text = "Sakarā ar saimniecisko nepieciešamību ir saņemts pamatlīdzeklis:"
		Me.Label6.Top = 2.677166!
		Me.Label6.Width = 6.141733!
		'
		'Label7
		'
		Me.Label7.Height = 0.2362206!
		Me.Label7.HyperLink = Nothing
		Me.Label7.Left = 0!
		Me.Label7.Name = "Label7"
		Me.Label7.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
		Me.Label7.Text = "Pamatlīdzekļa nosaukums:"
		Me.Label7.Top = 3.307087!
		Me.Label7.Width = 1.653543!
		'
		'Label8
		'
		Me.Label8.Height = 0.3937008!
		Me.Label8.HyperLink = Nothing
		Me.Label8.Left = 1.653543!
		Me.Label8.Name = "Label8"
		Me.Label8.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-align: left; ddo-char-set: 186"
		Me.Label8.Text = "Label8"
		Me.Label8.Top = 3.307087!
		Me.Label8.Width = 4.645669!
		'
		'Label9
		'
		Me.Label9.Height = 0.2362206!
		Me.Label9.HyperLink = Nothing
		Me.Label9.Left = 0!
		Me.Label9.Name = "Label9"
		Me.Label9.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
		Me.Label9.Text = "Pamatdokuments:"
		Me.Label9.Top = 3.700788!
		Me.Label9.Width = 1.653543!
		'
		'Label10
		'
		Me.Label10.Height = 0.3937008!
		Me.Label10.HyperLink = Nothing
		Me.Label10.Left = 1.653543!
		Me.Label10.Name = "Label10"
		Me.Label10.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-align: left; ddo-char-set: 186"
		Me.Label10.Text = "Label10"
		Me.Label10.Top = 3.700788!
		Me.Label10.Width = 4.645669!
		'
		'Label11
		'
		Me.Label11.Height = 0.2362206!
		Me.Label11.HyperLink = Nothing
		Me.Label11.Left = 0!
		Me.Label11.Name = "Label11"
		Me.Label11.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
		Me.Label11.Text = "Likvidācijas vērtība:"
		Me.Label11.Top = 4.330709!
		Me.Label11.Width = 1.653544!
		'
		'Label12
		'
		Me.Label12.Height = 0.2362208!
		Me.Label12.HyperLink = Nothing
		Me.Label12.Left = 1.653543!
		Me.Label12.Name = "Label12"
		Me.Label12.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-align: left; ddo-char-set: 186"
		Me.Label12.Text = "Label12"
		Me.Label12.Top = 4.330709!
		Me.Label12.Width = 4.645669!
		'
		'Label13
		'
		Me.Label13.Height = 0.2362206!
		Me.Label13.HyperLink = Nothing
		Me.Label13.Left = 0!
		Me.Label13.Name = "Label13"
		Me.Label13.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
		Me.Label13.Text = "PL inventāra Nr."
		Me.Label13.Top = 3.070866!
		Me.Label13.Width = 1.653544!
		'
		'Label14
		'
		Me.Label14.Height = 0.2362208!
		Me.Label14.HyperLink = Nothing
		Me.Label14.Left = 1.653544!
		Me.Label14.Name = "Label14"
		Me.Label14.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-align: left; ddo-char-set: 186"
		Me.Label14.Text = "Label14"
		Me.Label14.Top = 3.070866!
		Me.Label14.Width = 4.645669!
		'
		'Label25
		'
		Me.Label25.Height = 0.2362206!
		Me.Label25.HyperLink = Nothing
		Me.Label25.Left = 0!
		Me.Label25.Name = "Label25"
		Me.Label25.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
		Me.Label25.Text = "Saņemts lietošanā:"
		Me.Label25.Top = 4.566929!
		Me.Label25.Width = 1.653544!
		'
		'Label31
		'
		Me.Label31.Height = 0.2362208!
		Me.Label31.HyperLink = Nothing
		Me.Label31.Left = 1.653544!
		Me.Label31.Name = "Label31"
		Me.Label31.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-align: left; ddo-char-set: 186"
		Me.Label31.Text = "Label31"
		Me.Label31.Top = 4.566929!
		Me.Label31.Width = 4.645669!
		'
		'Line1
		'
		Me.Line1.Height = 0!
		Me.Line1.Left = 0!
		Me.Line1.LineWeight = 1.0!
		Me.Line1.Name = "Line1"
		Me.Line1.Top = 5.196851!
		Me.Line1.Width = 6.299213!
		Me.Line1.X1 = 0!
		Me.Line1.X2 = 6.299213!
		Me.Line1.Y1 = 5.196851!
		Me.Line1.Y2 = 5.196851!
		'
		'Label33
		'
		Me.Label33.Height = 0.2362206!
		Me.Label33.HyperLink = Nothing
		Me.Label33.Left = 0!
		Me.Label33.Name = "Label33"
		Me.Label33.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
		Me.Label33.Text = "PL atrašanās vieta:"
		Me.Label33.Top = 4.80315!
		Me.Label33.Width = 1.653544!
		'
		'Label34
		'
		Me.Label34.Height = 0.2362208!
		Me.Label34.HyperLink = Nothing
		Me.Label34.Left = 1.653544!
		Me.Label34.Name = "Label34"
		Me.Label34.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-align: left; ddo-char-set: 186"
		Me.Label34.Text = "Label34"
		Me.Label34.Top = 4.80315!
		Me.Label34.Width = 4.645669!
		'
		'Line2
		'
		Me.Line2.Height = 0!
		Me.Line2.Left = 0!
		Me.Line2.LineWeight = 1.0!
		Me.Line2.Name = "Line2"
		Me.Line2.Top = 6.062993!
		Me.Line2.Width = 6.299213!
		Me.Line2.X1 = 0!
		Me.Line2.X2 = 6.299213!
		Me.Line2.Y1 = 6.062993!
		Me.Line2.Y2 = 6.062993!
		'
		'Line3
		'
		Me.Line3.Height = 0.8661418!
		Me.Line3.Left = 6.299213!
		Me.Line3.LineWeight = 1.0!
		Me.Line3.Name = "Line3"
		Me.Line3.Top = 5.196851!
		Me.Line3.Width = 0!
		Me.Line3.X1 = 6.299213!
		Me.Line3.X2 = 6.299213!
		Me.Line3.Y1 = 5.196851!
		Me.Line3.Y2 = 6.062993!
		'
		'Line7
		'
		Me.Line7.Height = 0.8661418!
		Me.Line7.Left = 0!
		Me.Line7.LineWeight = 1.0!
		Me.Line7.Name = "Line7"
		Me.Line7.Top = 5.196851!
		Me.Line7.Width = 0!
		Me.Line7.X1 = 0!
		Me.Line7.X2 = 0!
		Me.Line7.Y1 = 5.196851!
		Me.Line7.Y2 = 6.062993!
		'
		'arplsanemsanasakts
		'
		Me.MasterReport = False
		Me.PageSettings.Margins.Bottom = 0.5!
		Me.PageSettings.Margins.Right = 0.5!
		Me.PageSettings.Margins.Top = 0.5!
		Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
		Me.PageSettings.PaperHeight = 11.69!
		Me.PageSettings.PaperWidth = 8.27!
		Me.PrintWidth = 6.361713!
		Me.Sections.Add(Me.ReportHeader1)
		Me.Sections.Add(Me.PageHeader)
		Me.Sections.Add(Me.Detail)
		Me.Sections.Add(Me.PageFooter)
		Me.Sections.Add(Me.ReportFooter1)
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label109, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label107, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label108, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label106, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
	End Sub

	Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
	Private WithEvents Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
	Private WithEvents Label109 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label107 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label108 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label106 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Line89 As GrapeCity.ActiveReports.SectionReportModel.Line
	Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
	Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
	Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
	Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
	Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
	Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
	Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
	Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
	Private Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
End Class
