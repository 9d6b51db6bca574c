<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arkontapgr
  Inherits GrapeCity.ActiveReports.SectionReport

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  'SectionReport overrides Dispose to clean up the component list.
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arkontapgr))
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
		Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
		Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
		Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Field16 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Field15 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
		Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
		Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
		Me.ReportInfo2 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
		Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field16, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ReportInfo2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
		'
		'Detail
		'
		Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field8, Me.Field9, Me.Field10, Me.Field11, Me.Field12, Me.Field13})
		Me.Detail.Height = 0.1576389!
		Me.Detail.KeepTogether = True
		Me.Detail.Name = "Detail"
		'
		'Field1
		'
		Me.Field1.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field1.CanShrink = True
		Me.Field1.DataField = "1"
		Me.Field1.Height = 0.1576389!
		Me.Field1.Left = 0!
		Me.Field1.Name = "Field1"
		Me.Field1.OutputFormat = resources.GetString("Field1.OutputFormat")
		Me.Field1.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Field1.Text = "1"
		Me.Field1.Top = 0!
		Me.Field1.Width = 0.6298611!
		'
		'Field2
		'
		Me.Field2.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field2.CanShrink = True
		Me.Field2.DataField = "3"
		Me.Field2.Height = 0.1574803!
		Me.Field2.Left = 1.259843!
		Me.Field2.Name = "Field2"
		Me.Field2.OutputFormat = resources.GetString("Field2.OutputFormat")
		Me.Field2.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Field2.Text = "3"
		Me.Field2.Top = 0!
		Me.Field2.Width = 0.7086614!
		'
		'Field5
		'
		Me.Field5.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field5.DataField = "2"
		Me.Field5.Height = 0.1574803!
		Me.Field5.Left = 0.6299213!
		Me.Field5.Name = "Field5"
		Me.Field5.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Field5.Text = "2"
		Me.Field5.Top = 0!
		Me.Field5.Width = 0.6299213!
		'
		'Field6
		'
		Me.Field6.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field6.DataField = "4"
		Me.Field6.Height = 0.1574803!
		Me.Field6.Left = 1.968504!
		Me.Field6.Name = "Field6"
		Me.Field6.Style = "font-size: 8.5pt; ddo-char-set: 186"
		Me.Field6.Text = "4"
		Me.Field6.Top = 0!
		Me.Field6.Width = 1.653543!
		'
		'Field7
		'
		Me.Field7.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field7.DataField = "5"
		Me.Field7.Height = 0.1574803!
		Me.Field7.Left = 3.622047!
		Me.Field7.Name = "Field7"
		Me.Field7.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Field7.Text = "5"
		Me.Field7.Top = 0!
		Me.Field7.Width = 1.338583!
		'
		'Field8
		'
		Me.Field8.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field8.DataField = "6"
		Me.Field8.Height = 0.1574803!
		Me.Field8.Left = 4.96063!
		Me.Field8.Name = "Field8"
		Me.Field8.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Field8.Text = "6"
		Me.Field8.Top = 0!
		Me.Field8.Width = 0.7874015!
		'
		'Field9
		'
		Me.Field9.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field9.DataField = "7"
		Me.Field9.Height = 0.1574803!
		Me.Field9.Left = 5.748032!
		Me.Field9.Name = "Field9"
		Me.Field9.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Field9.Text = "7"
		Me.Field9.Top = 0!
		Me.Field9.Width = 1.889764!
		'
		'Field10
		'
		Me.Field10.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field10.DataField = "8"
		Me.Field10.Height = 0.1576389!
		Me.Field10.Left = 7.637796!
		Me.Field10.Name = "Field10"
		Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
		Me.Field10.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
		Me.Field10.Text = "8"
		Me.Field10.Top = 0!
		Me.Field10.Width = 0.7090278!
		'
		'Field11
		'
		Me.Field11.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field11.DataField = "9"
		Me.Field11.Height = 0.1574803!
		Me.Field11.Left = 8.346457!
		Me.Field11.Name = "Field11"
		Me.Field11.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
		Me.Field11.Text = "9"
		Me.Field11.Top = 0!
		Me.Field11.Width = 0.7086613!
		'
		'Field12
		'
		Me.Field12.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field12.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field12.DataField = "11"
		Me.Field12.Height = 0.1574803!
		Me.Field12.Left = 9.842521!
		Me.Field12.Name = "Field12"
		Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
		Me.Field12.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Field12.Text = "11"
		Me.Field12.Top = 0!
		Me.Field12.Width = 0.7874015!
		'
		'Field13
		'
		Me.Field13.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Field13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Field13.DataField = "10"
		Me.Field13.Height = 0.1576389!
		Me.Field13.Left = 9.055119!
		Me.Field13.Name = "Field13"
		Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
		Me.Field13.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Field13.Text = "10"
		Me.Field13.Top = 0!
		Me.Field13.Width = 0.7874025!
		'
		'ReportHeader
		'
		Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label23, Me.Label24})
		Me.ReportHeader.Height = 0.8854167!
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
		Me.Label23.Height = 0.1968504!
		Me.Label23.HyperLink = Nothing
		Me.Label23.Left = 0.7874016!
		Me.Label23.Name = "Label23"
		Me.Label23.Style = "font-size: 12pt; font-weight: bold; text-align: center; ddo-char-set: 186"
		Me.Label23.Text = "Konta apgrozījuma pārskats"
		Me.Label23.Top = 0.3149606!
		Me.Label23.Width = 9.055119!
		'
		'Label24
		'
		Me.Label24.Height = 0.3149606!
		Me.Label24.HyperLink = Nothing
		Me.Label24.Left = 0!
		Me.Label24.Name = "Label24"
		Me.Label24.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label24.Text = "Label24"
		Me.Label24.Top = 0.5511811!
		Me.Label24.Width = 10.62992!
		'
		'Label17
		'
		Me.Label17.Height = 0.1574803!
		Me.Label17.HyperLink = Nothing
		Me.Label17.Left = 9.842521!
		Me.Label17.Name = "Label17"
		Me.Label17.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Label17.Text = "Label17"
		Me.Label17.Top = 0!
		Me.Label17.Width = 0.7874012!
		'
		'Label22
		'
		Me.Label22.Height = 0.1574803!
		Me.Label22.HyperLink = Nothing
		Me.Label22.Left = 9.055119!
		Me.Label22.Name = "Label22"
		Me.Label22.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Label22.Text = "Label22"
		Me.Label22.Top = 0!
		Me.Label22.Width = 0.7874012!
		'
		'Label26
		'
		Me.Label26.Height = 0.1574803!
		Me.Label26.HyperLink = Nothing
		Me.Label26.Left = 7.401575!
		Me.Label26.Name = "Label26"
		Me.Label26.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
		Me.Label26.Text = "Sākuma saldo, Ls"
		Me.Label26.Top = 0!
		Me.Label26.Width = 1.653544!
		'
		'Line2
		'
		Me.Line2.Height = 0.472441!
		Me.Line2.Left = 7.401575!
		Me.Line2.LineWeight = 1.0!
		Me.Line2.Name = "Line2"
		Me.Line2.Top = 0!
		Me.Line2.Width = 0!
		Me.Line2.X1 = 7.401575!
		Me.Line2.X2 = 7.401575!
		Me.Line2.Y1 = 0.472441!
		Me.Line2.Y2 = 0!
		'
		'Line3
		'
		Me.Line3.Height = 0.472441!
		Me.Line3.Left = 9.055119!
		Me.Line3.LineWeight = 1.0!
		Me.Line3.Name = "Line3"
		Me.Line3.Top = 0!
		Me.Line3.Width = 0!
		Me.Line3.X1 = 9.055119!
		Me.Line3.X2 = 9.055119!
		Me.Line3.Y1 = 0.472441!
		Me.Line3.Y2 = 0!
		'
		'Line4
		'
		Me.Line4.Height = 0.1574803!
		Me.Line4.Left = 10.62992!
		Me.Line4.LineWeight = 1.0!
		Me.Line4.Name = "Line4"
		Me.Line4.Top = 0!
		Me.Line4.Width = 0!
		Me.Line4.X1 = 10.62992!
		Me.Line4.X2 = 10.62992!
		Me.Line4.Y1 = 0.1574803!
		Me.Line4.Y2 = 0!
		'
		'ReportFooter
		'
		Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label17, Me.Label22, Me.Label26, Me.Label28, Me.Field16, Me.Label27, Me.Label16, Me.Label29, Me.Field15, Me.Line7, Me.Line8, Me.Line9, Me.Label25, Me.Line5, Me.Line11, Me.Line12, Me.Line2, Me.Line4, Me.Line3, Me.Line1})
		Me.ReportFooter.Height = 0.5104167!
		Me.ReportFooter.KeepTogether = True
		Me.ReportFooter.Name = "ReportFooter"
		'
		'Label28
		'
		Me.Label28.Height = 0.1574803!
		Me.Label28.HyperLink = Nothing
		Me.Label28.Left = 9.055119!
		Me.Label28.Name = "Label28"
		Me.Label28.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Label28.Text = "Label28"
		Me.Label28.Top = 0.3149607!
		Me.Label28.Width = 0.7874024!
		'
		'Field16
		'
		Me.Field16.DataField = "11"
		Me.Field16.Height = 0.1574803!
		Me.Field16.Left = 9.842521!
		Me.Field16.Name = "Field16"
		Me.Field16.OutputFormat = resources.GetString("Field16.OutputFormat")
		Me.Field16.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Field16.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
		Me.Field16.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
		Me.Field16.Text = "11"
		Me.Field16.Top = 0.1574803!
		Me.Field16.Width = 0.7874002!
		'
		'Label27
		'
		Me.Label27.Height = 0.1574803!
		Me.Label27.HyperLink = Nothing
		Me.Label27.Left = 9.842521!
		Me.Label27.Name = "Label27"
		Me.Label27.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Label27.Text = "Label27"
		Me.Label27.Top = 0.3149606!
		Me.Label27.Width = 0.7874002!
		'
		'Label16
		'
		Me.Label16.Height = 0.1574803!
		Me.Label16.HyperLink = Nothing
		Me.Label16.Left = 7.401575!
		Me.Label16.Name = "Label16"
		Me.Label16.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
		Me.Label16.Text = "Apgrozījuma summa, Ls"
		Me.Label16.Top = 0.1574803!
		Me.Label16.Width = 1.653543!
		'
		'Label29
		'
		Me.Label29.Height = 0.1574803!
		Me.Label29.HyperLink = Nothing
		Me.Label29.Left = 7.401575!
		Me.Label29.Name = "Label29"
		Me.Label29.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
		Me.Label29.Text = "Beigu saldo, Ls"
		Me.Label29.Top = 0.3149607!
		Me.Label29.Width = 1.653544!
		'
		'Field15
		'
		Me.Field15.DataField = "10"
		Me.Field15.Height = 0.1574803!
		Me.Field15.Left = 9.055119!
		Me.Field15.Name = "Field15"
		Me.Field15.OutputFormat = resources.GetString("Field15.OutputFormat")
		Me.Field15.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Field15.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
		Me.Field15.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
		Me.Field15.Text = "10"
		Me.Field15.Top = 0.1574803!
		Me.Field15.Width = 0.7874022!
		'
		'Line7
		'
		Me.Line7.Height = 0!
		Me.Line7.Left = 0!
		Me.Line7.LineWeight = 1.0!
		Me.Line7.Name = "Line7"
		Me.Line7.Top = 0!
		Me.Line7.Width = 10.62992!
		Me.Line7.X1 = 0!
		Me.Line7.X2 = 10.62992!
		Me.Line7.Y1 = 0!
		Me.Line7.Y2 = 0!
		'
		'Line8
		'
		Me.Line8.Height = 0!
		Me.Line8.Left = 7.874016!
		Me.Line8.LineWeight = 1.0!
		Me.Line8.Name = "Line8"
		Me.Line8.Top = 0.1574803!
		Me.Line8.Width = 2.755904!
		Me.Line8.X1 = 7.874016!
		Me.Line8.X2 = 10.62992!
		Me.Line8.Y1 = 0.1574803!
		Me.Line8.Y2 = 0.1574803!
		'
		'Line9
		'
		Me.Line9.Height = 0!
		Me.Line9.Left = 7.401575!
		Me.Line9.LineWeight = 1.0!
		Me.Line9.Name = "Line9"
		Me.Line9.Top = 0.1574803!
		Me.Line9.Width = 3.228345!
		Me.Line9.X1 = 7.401575!
		Me.Line9.X2 = 10.62992!
		Me.Line9.Y1 = 0.1574803!
		Me.Line9.Y2 = 0.1574803!
		'
		'Label25
		'
		Me.Label25.Height = 0.1972222!
		Me.Label25.HyperLink = Nothing
		Me.Label25.Left = 0!
		Me.Label25.Name = "Label25"
		Me.Label25.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label25.Text = "Paraksts: __________________"
		Me.Label25.Top = 0.07874016!
		Me.Label25.Width = 2.854167!
		'
		'Line5
		'
		Me.Line5.Height = 0!
		Me.Line5.Left = 7.401575!
		Me.Line5.LineWeight = 1.0!
		Me.Line5.Name = "Line5"
		Me.Line5.Top = 0.472441!
		Me.Line5.Width = 3.228345!
		Me.Line5.X1 = 10.62992!
		Me.Line5.X2 = 7.401575!
		Me.Line5.Y1 = 0.472441!
		Me.Line5.Y2 = 0.472441!
		'
		'Line11
		'
		Me.Line11.Height = 0.472441!
		Me.Line11.Left = 9.842521!
		Me.Line11.LineWeight = 1.0!
		Me.Line11.Name = "Line11"
		Me.Line11.Top = 0!
		Me.Line11.Width = 0!
		Me.Line11.X1 = 9.842521!
		Me.Line11.X2 = 9.842521!
		Me.Line11.Y1 = 0.472441!
		Me.Line11.Y2 = 0!
		'
		'Line12
		'
		Me.Line12.Height = 0.472441!
		Me.Line12.Left = 10.62992!
		Me.Line12.LineWeight = 1.0!
		Me.Line12.Name = "Line12"
		Me.Line12.Top = 0!
		Me.Line12.Width = 0!
		Me.Line12.X1 = 10.62992!
		Me.Line12.X2 = 10.62992!
		Me.Line12.Y1 = 0.472441!
		Me.Line12.Y2 = 0!
		'
		'Line1
		'
		Me.Line1.Height = 8.940697E-08!
		Me.Line1.Left = 7.401575!
		Me.Line1.LineWeight = 1.0!
		Me.Line1.Name = "Line1"
		Me.Line1.Top = 0.3149606!
		Me.Line1.Width = 3.228345!
		Me.Line1.X1 = 10.62992!
		Me.Line1.X2 = 7.401575!
		Me.Line1.Y1 = 0.3149606!
		Me.Line1.Y2 = 0.3149607!
		'
		'PageHeader
		'
		Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14})
		Me.PageHeader.Height = 0.1576389!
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
		Me.Label1.Height = 0.1576389!
		Me.Label1.HyperLink = Nothing
		Me.Label1.Left = 0!
		Me.Label1.Name = "Label1"
		Me.Label1.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; text-align: center; ddo-cha" &
    "r-set: 186"
		Me.Label1.Text = "Unik.k.Nr."
		Me.Label1.Top = 0!
		Me.Label1.Width = 0.6298611!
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
		Me.Label2.Height = 0.1574803!
		Me.Label2.HyperLink = Nothing
		Me.Label2.Left = 1.259843!
		Me.Label2.Name = "Label2"
		Me.Label2.Style = "background-color: rgb(255,255,255); font-size: 9pt; text-align: center; ddo-char-" &
    "set: 186"
		Me.Label2.Text = "Datums"
		Me.Label2.Top = 0!
		Me.Label2.Width = 0.7086614!
		'
		'Label6
		'
		Me.Label6.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label6.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label6.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label6.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label6.Height = 0.1574803!
		Me.Label6.HyperLink = Nothing
		Me.Label6.Left = 0.6299213!
		Me.Label6.Name = "Label6"
		Me.Label6.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label6.Text = "Gada k.nr."
		Me.Label6.Top = 0!
		Me.Label6.Width = 0.6299213!
		'
		'Label7
		'
		Me.Label7.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label7.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label7.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label7.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label7.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label7.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label7.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label7.Height = 0.1574803!
		Me.Label7.HyperLink = Nothing
		Me.Label7.Left = 1.968504!
		Me.Label7.Name = "Label7"
		Me.Label7.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label7.Text = "Klients"
		Me.Label7.Top = 0!
		Me.Label7.Width = 1.653543!
		'
		'Label8
		'
		Me.Label8.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label8.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label8.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label8.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label8.Height = 0.1574803!
		Me.Label8.HyperLink = Nothing
		Me.Label8.Left = 3.622047!
		Me.Label8.Name = "Label8"
		Me.Label8.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label8.Text = "Dokuments"
		Me.Label8.Top = 0!
		Me.Label8.Width = 1.338583!
		'
		'Label9
		'
		Me.Label9.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label9.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label9.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label9.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label9.Height = 0.1574803!
		Me.Label9.HyperLink = Nothing
		Me.Label9.Left = 4.96063!
		Me.Label9.Name = "Label9"
		Me.Label9.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label9.Text = "Dok. nr."
		Me.Label9.Top = 0!
		Me.Label9.Width = 0.7874015!
		'
		'Label10
		'
		Me.Label10.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label10.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label10.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label10.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label10.Height = 0.1574803!
		Me.Label10.HyperLink = Nothing
		Me.Label10.Left = 5.748032!
		Me.Label10.Name = "Label10"
		Me.Label10.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label10.Text = "Pamatojums"
		Me.Label10.Top = 0!
		Me.Label10.Width = 1.889764!
		'
		'Label11
		'
		Me.Label11.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label11.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label11.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label11.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label11.Height = 0.1576389!
		Me.Label11.HyperLink = Nothing
		Me.Label11.Left = 7.637796!
		Me.Label11.Name = "Label11"
		Me.Label11.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label11.Text = "Deb.konts"
		Me.Label11.Top = 0!
		Me.Label11.Width = 0.7090278!
		'
		'Label12
		'
		Me.Label12.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label12.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label12.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label12.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label12.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label12.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label12.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label12.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label12.Height = 0.1574803!
		Me.Label12.HyperLink = Nothing
		Me.Label12.Left = 8.346457!
		Me.Label12.Name = "Label12"
		Me.Label12.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label12.Text = "Kred.konts"
		Me.Label12.Top = 0!
		Me.Label12.Width = 0.7086613!
		'
		'Label13
		'
		Me.Label13.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label13.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label13.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label13.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label13.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label13.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label13.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label13.Height = 0.1576389!
		Me.Label13.HyperLink = Nothing
		Me.Label13.Left = 9.055119!
		Me.Label13.Name = "Label13"
		Me.Label13.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label13.Text = "Deb.summa"
		Me.Label13.Top = 0!
		Me.Label13.Width = 0.7874022!
		'
		'Label14
		'
		Me.Label14.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label14.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label14.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label14.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label14.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label14.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label14.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label14.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label14.Height = 0.1574803!
		Me.Label14.HyperLink = Nothing
		Me.Label14.Left = 9.842521!
		Me.Label14.Name = "Label14"
		Me.Label14.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label14.Text = "Kr.summa"
		Me.Label14.Top = 0!
		Me.Label14.Width = 0.7874012!
		'
		'PageFooter
		'
		Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ReportInfo1, Me.ReportInfo2, Me.Label3, Me.Line6})
		Me.PageFooter.Height = 0.1576389!
		Me.PageFooter.Name = "PageFooter"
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
		'ReportInfo2
		'
		Me.ReportInfo2.FormatString = "Izdrukas laiks: {RunDateTime:dd.MM.yyyy HH:mm}"
		Me.ReportInfo2.Height = 0.1574803!
		Me.ReportInfo2.Left = 4.171217!
		Me.ReportInfo2.Name = "ReportInfo2"
		Me.ReportInfo2.Style = "font-size: 8.25pt; ddo-char-set: 186"
		Me.ReportInfo2.Top = 0!
		Me.ReportInfo2.Width = 2.334646!
		'
		'Label3
		'
		Me.Label3.Height = 0.1576389!
		Me.Label3.HyperLink = Nothing
		Me.Label3.Left = 6.692914!
		Me.Label3.Name = "Label3"
		Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
		Me.Label3.Text = "Label3"
		Me.Label3.Top = 0!
		Me.Label3.Width = 3.936946!
		'
		'Line6
		'
		Me.Line6.Height = 0!
		Me.Line6.Left = 0!
		Me.Line6.LineWeight = 1.0!
		Me.Line6.Name = "Line6"
		Me.Line6.Top = 0!
		Me.Line6.Width = 10.62986!
		Me.Line6.X1 = 0!
		Me.Line6.X2 = 10.62986!
		Me.Line6.Y1 = 0!
		Me.Line6.Y2 = 0!
		'
		'arkontapgr
		'
		Me.MasterReport = False
		Me.PageSettings.Margins.Bottom = 0.5!
		Me.PageSettings.Margins.Left = 0.5!
		Me.PageSettings.Margins.Right = 0.07874016!
		Me.PageSettings.Margins.Top = 0.75!
		Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
		Me.PageSettings.PaperHeight = 11.0!
		Me.PageSettings.PaperWidth = 8.5!
		Me.PrintWidth = 10.67708!
		Me.ScriptLanguage = "VB.NET"
		Me.Sections.Add(Me.ReportHeader)
		Me.Sections.Add(Me.PageHeader)
		Me.Sections.Add(Me.Detail)
		Me.Sections.Add(Me.PageFooter)
		Me.Sections.Add(Me.ReportFooter)
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight" &
            ": bold; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-w" &
            "eight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight" &
            ": bold; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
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
		CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ReportInfo2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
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
		Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
		Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
		Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
		Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
		Friend WithEvents Field15 As GrapeCity.ActiveReports.SectionReportModel.TextBox
		Friend WithEvents Field16 As GrapeCity.ActiveReports.SectionReportModel.TextBox
		Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
		Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
		Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
		Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
		Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
		Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
		Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
		Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
		Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
		Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
		Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
		Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
		Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
		Friend WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
		Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
		Private WithEvents ReportInfo2 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
	End Class
