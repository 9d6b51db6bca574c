Imports System.ComponentModel
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Drawing

Partial Public Class ardarbatabele
        Inherits GrapeCity.ActiveReports.SectionReport

        'NOTE: The following procedure is required by the ActiveReports Designer
        'It can be modified using the ActiveReports Designer.
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ardarbatabele))
            Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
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
            Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line19 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line21 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line26 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line27 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line28 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line29 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line30 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line31 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line32 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line33 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line34 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line36 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Field38 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line38 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
            Me.Label181 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label191 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
            Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
            Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
            Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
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
            CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Field38, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label181, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label191, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
            '
            'Detail
            '
            Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field2, Me.Field5, Me.Field6, Me.Field8, Me.Field9, Me.Field10, Me.Field11, Me.Field12, Me.Field13, Me.Field14, Me.Field17, Me.Field18, Me.Field19, Me.Field20, Me.Field21, Me.Field22, Me.Field23, Me.Field24, Me.Field25, Me.Field26, Me.Field27, Me.Field28, Me.Field29, Me.Field30, Me.Field31, Me.Field32, Me.Field33, Me.Field34, Me.Field35, Me.Field36, Me.Field1, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Field7, Me.Line17, Me.Line18, Me.Line19, Me.Line20, Me.Line21, Me.Line22, Me.Line23, Me.Line24, Me.Line25, Me.Line26, Me.Line27, Me.Line28, Me.Line29, Me.Line30, Me.Line31, Me.Line32, Me.Line33, Me.Line34, Me.Line35, Me.Line36, Me.Field38, Me.Line1, Me.Line2, Me.Line3, Me.Line4, Me.Line5, Me.Line7, Me.TextBox1, Me.Line8, Me.Line9, Me.Line38})
            Me.Detail.Height = 0.1574803!
            Me.Detail.Name = "Detail"
            '
            'Field2
            '
            Me.Field2.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Field2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Field2.CanShrink = True
            Me.Field2.DataField = "D2"
            Me.Field2.Height = 0.1574803!
            Me.Field2.Left = 1.811024!
            Me.Field2.Name = "Field2"
            Me.Field2.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field2.Text = "D2"
            Me.Field2.Top = 0.0!
            Me.Field2.Width = 0.2362204!
            '
            'Field5
            '
            Me.Field5.DataField = "D3"
            Me.Field5.Height = 0.1574803!
            Me.Field5.Left = 2.047244!
            Me.Field5.Name = "Field5"
            Me.Field5.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field5.Text = "D3"
            Me.Field5.Top = 0.0!
            Me.Field5.Width = 0.2362206!
            '
            'Field6
            '
            Me.Field6.DataField = "D4"
            Me.Field6.Height = 0.1574803!
            Me.Field6.Left = 2.283465!
            Me.Field6.Name = "Field6"
            Me.Field6.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field6.Text = "D4"
            Me.Field6.Top = 0.0!
            Me.Field6.Width = 0.2362205!
            '
            'Field8
            '
            Me.Field8.DataField = "D7"
            Me.Field8.Height = 0.1574803!
            Me.Field8.Left = 2.992126!
            Me.Field8.Name = "Field8"
            Me.Field8.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field8.Text = "D7"
            Me.Field8.Top = 0.0!
            Me.Field8.Width = 0.2362204!
            '
            'Field9
            '
            Me.Field9.DataField = "D8"
            Me.Field9.Height = 0.1574803!
            Me.Field9.Left = 3.228347!
            Me.Field9.Name = "Field9"
            Me.Field9.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field9.Text = "D8"
            Me.Field9.Top = 0.0!
            Me.Field9.Width = 0.2362205!
            '
            'Field10
            '
            Me.Field10.DataField = "D9"
            Me.Field10.Height = 0.1574803!
            Me.Field10.Left = 3.464567!
            Me.Field10.Name = "Field10"
            Me.Field10.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field10.Text = "D9"
            Me.Field10.Top = 0.0!
            Me.Field10.Width = 0.2362203!
            '
            'Field11
            '
            Me.Field11.DataField = "D10"
            Me.Field11.Height = 0.1574803!
            Me.Field11.Left = 3.700788!
            Me.Field11.Name = "Field11"
            Me.Field11.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field11.Text = "D10"
            Me.Field11.Top = 0.0!
            Me.Field11.Width = 0.2362204!
            '
            'Field12
            '
            Me.Field12.DataField = "D12"
            Me.Field12.Height = 0.1574803!
            Me.Field12.Left = 4.173229!
            Me.Field12.Name = "Field12"
            Me.Field12.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field12.Text = "D12"
            Me.Field12.Top = 0.0!
            Me.Field12.Width = 0.2362204!
            '
            'Field13
            '
            Me.Field13.DataField = "D11"
            Me.Field13.Height = 0.1574803!
            Me.Field13.Left = 3.937008!
            Me.Field13.Name = "Field13"
            Me.Field13.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field13.Text = "D11"
            Me.Field13.Top = 0.0!
            Me.Field13.Width = 0.2362206!
            '
            'Field14
            '
            Me.Field14.DataField = "D13"
            Me.Field14.Height = 0.1574803!
            Me.Field14.Left = 4.409449!
            Me.Field14.Name = "Field14"
            Me.Field14.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field14.Text = "D13"
            Me.Field14.Top = 0.0!
            Me.Field14.Width = 0.2362205!
            '
            'Field17
            '
            Me.Field17.DataField = "D14"
            Me.Field17.Height = 0.1574803!
            Me.Field17.Left = 4.645669!
            Me.Field17.Name = "Field17"
            Me.Field17.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field17.Text = "D14"
            Me.Field17.Top = 0.0!
            Me.Field17.Width = 0.2362206!
            '
            'Field18
            '
            Me.Field18.DataField = "D15"
            Me.Field18.Height = 0.1574803!
            Me.Field18.Left = 4.88189!
            Me.Field18.Name = "Field18"
            Me.Field18.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field18.Text = "D15"
            Me.Field18.Top = 0.0!
            Me.Field18.Width = 0.2362204!
            '
            'Field19
            '
            Me.Field19.DataField = "D16"
            Me.Field19.Height = 0.1574803!
            Me.Field19.Left = 5.11811!
            Me.Field19.Name = "Field19"
            Me.Field19.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field19.Text = "D16"
            Me.Field19.Top = 0.0!
            Me.Field19.Width = 0.2362205!
            '
            'Field20
            '
            Me.Field20.DataField = "D17"
            Me.Field20.Height = 0.1574803!
            Me.Field20.Left = 5.354331!
            Me.Field20.Name = "Field20"
            Me.Field20.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field20.Text = "D17"
            Me.Field20.Top = 0.0!
            Me.Field20.Width = 0.2362206!
            '
            'Field21
            '
            Me.Field21.DataField = "D18"
            Me.Field21.Height = 0.1574803!
            Me.Field21.Left = 5.590551!
            Me.Field21.Name = "Field21"
            Me.Field21.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field21.Text = "D18"
            Me.Field21.Top = 0.0!
            Me.Field21.Width = 0.2362204!
            '
            'Field22
            '
            Me.Field22.DataField = "D19"
            Me.Field22.Height = 0.1574803!
            Me.Field22.Left = 5.826772!
            Me.Field22.Name = "Field22"
            Me.Field22.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field22.Text = "D19"
            Me.Field22.Top = 0.0!
            Me.Field22.Width = 0.2362202!
            '
            'Field23
            '
            Me.Field23.DataField = "D20"
            Me.Field23.Height = 0.1574803!
            Me.Field23.Left = 6.062992!
            Me.Field23.Name = "Field23"
            Me.Field23.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field23.Text = "D20"
            Me.Field23.Top = 0.0!
            Me.Field23.Width = 0.2362207!
            '
            'Field24
            '
            Me.Field24.DataField = "D21"
            Me.Field24.Height = 0.1574803!
            Me.Field24.Left = 6.299213!
            Me.Field24.Name = "Field24"
            Me.Field24.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field24.Text = "D21"
            Me.Field24.Top = 0.0!
            Me.Field24.Width = 0.2362205!
            '
            'Field25
            '
            Me.Field25.DataField = "D22"
            Me.Field25.Height = 0.1574803!
            Me.Field25.Left = 6.535433!
            Me.Field25.Name = "Field25"
            Me.Field25.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field25.Text = "D22"
            Me.Field25.Top = 0.0!
            Me.Field25.Width = 0.2362203!
            '
            'Field26
            '
            Me.Field26.DataField = "D23"
            Me.Field26.Height = 0.1574803!
            Me.Field26.Left = 6.771654!
            Me.Field26.Name = "Field26"
            Me.Field26.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field26.Text = "D23"
            Me.Field26.Top = 0.0!
            Me.Field26.Width = 0.2362207!
            '
            'Field27
            '
            Me.Field27.DataField = "D24"
            Me.Field27.Height = 0.1574803!
            Me.Field27.Left = 7.007874!
            Me.Field27.Name = "Field27"
            Me.Field27.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field27.Text = "D24"
            Me.Field27.Top = 0.0!
            Me.Field27.Width = 0.2362205!
            '
            'Field28
            '
            Me.Field28.DataField = "D25"
            Me.Field28.Height = 0.1574803!
            Me.Field28.Left = 7.244095!
            Me.Field28.Name = "Field28"
            Me.Field28.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field28.Text = "D25"
            Me.Field28.Top = 0.0!
            Me.Field28.Width = 0.2362203!
            '
            'Field29
            '
            Me.Field29.DataField = "D26"
            Me.Field29.Height = 0.1574803!
            Me.Field29.Left = 7.480315!
            Me.Field29.Name = "Field29"
            Me.Field29.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field29.Text = "D26"
            Me.Field29.Top = 0.0!
            Me.Field29.Width = 0.2362208!
            '
            'Field30
            '
            Me.Field30.DataField = "D27"
            Me.Field30.Height = 0.1574803!
            Me.Field30.Left = 7.716536!
            Me.Field30.Name = "Field30"
            Me.Field30.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field30.Text = "D27"
            Me.Field30.Top = 0.0!
            Me.Field30.Width = 0.2362206!
            '
            'Field31
            '
            Me.Field31.DataField = "D28"
            Me.Field31.Height = 0.1574803!
            Me.Field31.Left = 7.952756!
            Me.Field31.Name = "Field31"
            Me.Field31.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field31.Text = "D28"
            Me.Field31.Top = 0.0!
            Me.Field31.Width = 0.2362204!
            '
            'Field32
            '
            Me.Field32.DataField = "D29"
            Me.Field32.Height = 0.1574803!
            Me.Field32.Left = 8.188976!
            Me.Field32.Name = "Field32"
            Me.Field32.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 177"
            Me.Field32.Text = "D29"
            Me.Field32.Top = 0.0!
            Me.Field32.Width = 0.2362208!
            '
            'Field33
            '
            Me.Field33.DataField = "D30"
            Me.Field33.Height = 0.1574803!
            Me.Field33.Left = 8.425197!
            Me.Field33.Name = "Field33"
            Me.Field33.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field33.Text = "D30"
            Me.Field33.Top = 0.0!
            Me.Field33.Width = 0.2362206!
            '
            'Field34
            '
            Me.Field34.DataField = "D31"
            Me.Field34.Height = 0.1574803!
            Me.Field34.Left = 8.661418!
            Me.Field34.Name = "Field34"
            Me.Field34.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field34.Text = "D31"
            Me.Field34.Top = 0.0!
            Me.Field34.Width = 0.2362204!
            '
            'Field35
            '
            Me.Field35.DataField = "ST"
            Me.Field35.Height = 0.1574803!
            Me.Field35.Left = 8.897638!
            Me.Field35.Name = "Field35"
            Me.Field35.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field35.Text = "ST"
            Me.Field35.Top = 0.0!
            Me.Field35.Width = 0.7086611!
            '
            'Field36
            '
            Me.Field36.DataField = "DI"
            Me.Field36.Height = 0.1574803!
            Me.Field36.Left = 9.606299!
            Me.Field36.Name = "Field36"
            Me.Field36.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field36.Text = "DI"
            Me.Field36.Top = 0.0!
            Me.Field36.Width = 1.023622!
            '
            'Field1
            '
            Me.Field1.CanShrink = True
            Me.Field1.DataField = "Darbinieks"
            Me.Field1.Height = 0.1574803!
            Me.Field1.Left = 0.0!
            Me.Field1.Name = "Field1"
            Me.Field1.Style = "font-size: 9pt; ddo-char-set: 186"
            Me.Field1.Text = "Darbinieks"
            Me.Field1.Top = 0.0!
            Me.Field1.Width = 1.574803!
            '
            'Line10
            '
            Me.Line10.Height = 0.0!
            Me.Line10.Left = 0.0!
            Me.Line10.LineWeight = 2.0!
            Me.Line10.Name = "Line10"
            Me.Line10.Top = 0.0!
            Me.Line10.Width = 10.63!
            Me.Line10.X1 = 0.0!
            Me.Line10.X2 = 10.63!
            Me.Line10.Y1 = 0.0!
            Me.Line10.Y2 = 0.0!
            '
            'Line11
            '
            Me.Line11.Height = 0.1574803!
            Me.Line11.Left = 5.354331!
            Me.Line11.LineWeight = 1.0!
            Me.Line11.Name = "Line11"
            Me.Line11.Top = 0.0!
            Me.Line11.Width = 0.0!
            Me.Line11.X1 = 5.354331!
            Me.Line11.X2 = 5.354331!
            Me.Line11.Y1 = 0.1574803!
            Me.Line11.Y2 = 0.0!
            '
            'Line12
            '
            Me.Line12.Height = 0.1574803!
            Me.Line12.Left = 5.826772!
            Me.Line12.LineWeight = 1.0!
            Me.Line12.Name = "Line12"
            Me.Line12.Top = 0.0!
            Me.Line12.Width = 0.0!
            Me.Line12.X1 = 5.826772!
            Me.Line12.X2 = 5.826772!
            Me.Line12.Y1 = 0.1574803!
            Me.Line12.Y2 = 0.0!
            '
            'Line13
            '
            Me.Line13.Height = 0.1574803!
            Me.Line13.Left = 7.480315!
            Me.Line13.LineWeight = 1.0!
            Me.Line13.Name = "Line13"
            Me.Line13.Top = 0.0!
            Me.Line13.Width = 0.0!
            Me.Line13.X1 = 7.480315!
            Me.Line13.X2 = 7.480315!
            Me.Line13.Y1 = 0.1574803!
            Me.Line13.Y2 = 0.0!
            '
            'Line14
            '
            Me.Line14.Height = 0.1574803!
            Me.Line14.Left = 8.188976!
            Me.Line14.LineWeight = 1.0!
            Me.Line14.Name = "Line14"
            Me.Line14.Top = 0.0!
            Me.Line14.Width = 0.0!
            Me.Line14.X1 = 8.188976!
            Me.Line14.X2 = 8.188976!
            Me.Line14.Y1 = 0.1574803!
            Me.Line14.Y2 = 0.0!
            '
            'Line15
            '
            Me.Line15.Height = 0.1574803!
            Me.Line15.Left = 0.0!
            Me.Line15.LineWeight = 1.0!
            Me.Line15.Name = "Line15"
            Me.Line15.Top = 0.0!
            Me.Line15.Width = 0.0!
            Me.Line15.X1 = 0.0!
            Me.Line15.X2 = 0.0!
            Me.Line15.Y1 = 0.0!
            Me.Line15.Y2 = 0.1574803!
            '
            'Line16
            '
            Me.Line16.Height = 0.1574803!
            Me.Line16.Left = 10.62986!
            Me.Line16.LineWeight = 1.0!
            Me.Line16.Name = "Line16"
            Me.Line16.Top = 0.0!
            Me.Line16.Width = 6.008148E-05!
            Me.Line16.X1 = 10.62986!
            Me.Line16.X2 = 10.62992!
            Me.Line16.Y1 = 0.0!
            Me.Line16.Y2 = 0.1574803!
            '
            'Field7
            '
            Me.Field7.DataField = "D6"
            Me.Field7.Height = 0.1574803!
            Me.Field7.Left = 2.755905!
            Me.Field7.Name = "Field7"
            Me.Field7.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field7.Text = "D6"
            Me.Field7.Top = 0.0!
            Me.Field7.Width = 0.2362206!
            '
            'Line17
            '
            Me.Line17.Height = 0.1574803!
            Me.Line17.Left = 3.700788!
            Me.Line17.LineWeight = 1.0!
            Me.Line17.Name = "Line17"
            Me.Line17.Top = 0.0!
            Me.Line17.Width = 0.0!
            Me.Line17.X1 = 3.700788!
            Me.Line17.X2 = 3.700788!
            Me.Line17.Y1 = 0.0!
            Me.Line17.Y2 = 0.1574803!
            '
            'Line18
            '
            Me.Line18.Height = 0.1574803!
            Me.Line18.Left = 3.937008!
            Me.Line18.LineWeight = 1.0!
            Me.Line18.Name = "Line18"
            Me.Line18.Top = 0.0!
            Me.Line18.Width = 0.0!
            Me.Line18.X1 = 3.937008!
            Me.Line18.X2 = 3.937008!
            Me.Line18.Y1 = 0.0!
            Me.Line18.Y2 = 0.1574803!
            '
            'Line19
            '
            Me.Line19.Height = 0.1574803!
            Me.Line19.Left = 4.173229!
            Me.Line19.LineWeight = 1.0!
            Me.Line19.Name = "Line19"
            Me.Line19.Top = 0.0!
            Me.Line19.Width = 0.0!
            Me.Line19.X1 = 4.173229!
            Me.Line19.X2 = 4.173229!
            Me.Line19.Y1 = 0.0!
            Me.Line19.Y2 = 0.1574803!
            '
            'Line20
            '
            Me.Line20.Height = 0.1574803!
            Me.Line20.Left = 4.409449!
            Me.Line20.LineWeight = 1.0!
            Me.Line20.Name = "Line20"
            Me.Line20.Top = 0.0!
            Me.Line20.Width = 0.0!
            Me.Line20.X1 = 4.409449!
            Me.Line20.X2 = 4.409449!
            Me.Line20.Y1 = 0.0!
            Me.Line20.Y2 = 0.1574803!
            '
            'Line21
            '
            Me.Line21.Height = 0.1574803!
            Me.Line21.Left = 4.645669!
            Me.Line21.LineWeight = 1.0!
            Me.Line21.Name = "Line21"
            Me.Line21.Top = 0.0!
            Me.Line21.Width = 0.0!
            Me.Line21.X1 = 4.645669!
            Me.Line21.X2 = 4.645669!
            Me.Line21.Y1 = 0.0!
            Me.Line21.Y2 = 0.1574803!
            '
            'Line22
            '
            Me.Line22.Height = 0.1574803!
            Me.Line22.Left = 9.606299!
            Me.Line22.LineWeight = 1.0!
            Me.Line22.Name = "Line22"
            Me.Line22.Top = 0.0!
            Me.Line22.Width = 0.0!
            Me.Line22.X1 = 9.606299!
            Me.Line22.X2 = 9.606299!
            Me.Line22.Y1 = 0.0!
            Me.Line22.Y2 = 0.1574803!
            '
            'Line23
            '
            Me.Line23.Height = 0.1574803!
            Me.Line23.Left = 8.897638!
            Me.Line23.LineWeight = 1.0!
            Me.Line23.Name = "Line23"
            Me.Line23.Top = 0.0!
            Me.Line23.Width = 0.0!
            Me.Line23.X1 = 8.897638!
            Me.Line23.X2 = 8.897638!
            Me.Line23.Y1 = 0.0!
            Me.Line23.Y2 = 0.1574803!
            '
            'Line24
            '
            Me.Line24.Height = 0.1574803!
            Me.Line24.Left = 8.661418!
            Me.Line24.LineWeight = 1.0!
            Me.Line24.Name = "Line24"
            Me.Line24.Top = 0.0!
            Me.Line24.Width = 0.0!
            Me.Line24.X1 = 8.661418!
            Me.Line24.X2 = 8.661418!
            Me.Line24.Y1 = 0.0!
            Me.Line24.Y2 = 0.1574803!
            '
            'Line25
            '
            Me.Line25.Height = 0.1574803!
            Me.Line25.Left = 8.425197!
            Me.Line25.LineWeight = 1.0!
            Me.Line25.Name = "Line25"
            Me.Line25.Top = 0.0!
            Me.Line25.Width = 0.0!
            Me.Line25.X1 = 8.425197!
            Me.Line25.X2 = 8.425197!
            Me.Line25.Y1 = 0.1574803!
            Me.Line25.Y2 = 0.0!
            '
            'Line26
            '
            Me.Line26.Height = 0.1574803!
            Me.Line26.Left = 7.952756!
            Me.Line26.LineWeight = 1.0!
            Me.Line26.Name = "Line26"
            Me.Line26.Top = 0.0!
            Me.Line26.Width = 0.0!
            Me.Line26.X1 = 7.952756!
            Me.Line26.X2 = 7.952756!
            Me.Line26.Y1 = 0.0!
            Me.Line26.Y2 = 0.1574803!
            '
            'Line27
            '
            Me.Line27.Height = 0.1574803!
            Me.Line27.Left = 7.716536!
            Me.Line27.LineWeight = 1.0!
            Me.Line27.Name = "Line27"
            Me.Line27.Top = 0.0!
            Me.Line27.Width = 0.0!
            Me.Line27.X1 = 7.716536!
            Me.Line27.X2 = 7.716536!
            Me.Line27.Y1 = 0.0!
            Me.Line27.Y2 = 0.1574803!
            '
            'Line28
            '
            Me.Line28.Height = 0.1574803!
            Me.Line28.Left = 7.244095!
            Me.Line28.LineWeight = 1.0!
            Me.Line28.Name = "Line28"
            Me.Line28.Top = 0.0!
            Me.Line28.Width = 0.0!
            Me.Line28.X1 = 7.244095!
            Me.Line28.X2 = 7.244095!
            Me.Line28.Y1 = 0.0!
            Me.Line28.Y2 = 0.1574803!
            '
            'Line29
            '
            Me.Line29.Height = 0.1574803!
            Me.Line29.Left = 7.007874!
            Me.Line29.LineWeight = 1.0!
            Me.Line29.Name = "Line29"
            Me.Line29.Top = 0.0!
            Me.Line29.Width = 0.0!
            Me.Line29.X1 = 7.007874!
            Me.Line29.X2 = 7.007874!
            Me.Line29.Y1 = 0.0!
            Me.Line29.Y2 = 0.1574803!
            '
            'Line30
            '
            Me.Line30.Height = 0.1574803!
            Me.Line30.Left = 6.771654!
            Me.Line30.LineWeight = 1.0!
            Me.Line30.Name = "Line30"
            Me.Line30.Top = 0.0!
            Me.Line30.Width = 0.0!
            Me.Line30.X1 = 6.771654!
            Me.Line30.X2 = 6.771654!
            Me.Line30.Y1 = 0.0!
            Me.Line30.Y2 = 0.1574803!
            '
            'Line31
            '
            Me.Line31.Height = 0.1574803!
            Me.Line31.Left = 6.535433!
            Me.Line31.LineWeight = 1.0!
            Me.Line31.Name = "Line31"
            Me.Line31.Top = 0.0!
            Me.Line31.Width = 0.0!
            Me.Line31.X1 = 6.535433!
            Me.Line31.X2 = 6.535433!
            Me.Line31.Y1 = 0.0!
            Me.Line31.Y2 = 0.1574803!
            '
            'Line32
            '
            Me.Line32.Height = 0.1574803!
            Me.Line32.Left = 6.299213!
            Me.Line32.LineWeight = 1.0!
            Me.Line32.Name = "Line32"
            Me.Line32.Top = 0.0!
            Me.Line32.Width = 0.0!
            Me.Line32.X1 = 6.299213!
            Me.Line32.X2 = 6.299213!
            Me.Line32.Y1 = 0.0!
            Me.Line32.Y2 = 0.1574803!
            '
            'Line33
            '
            Me.Line33.Height = 0.1574803!
            Me.Line33.Left = 6.062992!
            Me.Line33.LineWeight = 1.0!
            Me.Line33.Name = "Line33"
            Me.Line33.Top = 0.0!
            Me.Line33.Width = 0.0!
            Me.Line33.X1 = 6.062992!
            Me.Line33.X2 = 6.062992!
            Me.Line33.Y1 = 0.0!
            Me.Line33.Y2 = 0.1574803!
            '
            'Line34
            '
            Me.Line34.Height = 0.1574803!
            Me.Line34.Left = 5.11811!
            Me.Line34.LineWeight = 1.0!
            Me.Line34.Name = "Line34"
            Me.Line34.Top = 0.0!
            Me.Line34.Width = 0.0!
            Me.Line34.X1 = 5.11811!
            Me.Line34.X2 = 5.11811!
            Me.Line34.Y1 = 0.0!
            Me.Line34.Y2 = 0.1574803!
            '
            'Line35
            '
            Me.Line35.Height = 0.1574803!
            Me.Line35.Left = 5.590551!
            Me.Line35.LineWeight = 1.0!
            Me.Line35.Name = "Line35"
            Me.Line35.Top = 0.0!
            Me.Line35.Width = 0.0!
            Me.Line35.X1 = 5.590551!
            Me.Line35.X2 = 5.590551!
            Me.Line35.Y1 = 0.0!
            Me.Line35.Y2 = 0.1574803!
            '
            'Line36
            '
            Me.Line36.Height = 0.1574803!
            Me.Line36.Left = 4.88189!
            Me.Line36.LineWeight = 1.0!
            Me.Line36.Name = "Line36"
            Me.Line36.Top = 0.0!
            Me.Line36.Width = 0.0!
            Me.Line36.X1 = 4.88189!
            Me.Line36.X2 = 4.88189!
            Me.Line36.Y1 = 0.0!
            Me.Line36.Y2 = 0.1574803!
            '
            'Field38
            '
            Me.Field38.DataField = "D5"
            Me.Field38.Height = 0.1574803!
            Me.Field38.Left = 2.519685!
            Me.Field38.Name = "Field38"
            Me.Field38.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Field38.Text = "D5"
            Me.Field38.Top = 0.0!
            Me.Field38.Width = 0.2362205!
            '
            'Line1
            '
            Me.Line1.Height = 0.1574803!
            Me.Line1.Left = 3.464567!
            Me.Line1.LineWeight = 1.0!
            Me.Line1.Name = "Line1"
            Me.Line1.Top = 0.0!
            Me.Line1.Width = 0.0!
            Me.Line1.X1 = 3.464567!
            Me.Line1.X2 = 3.464567!
            Me.Line1.Y1 = 0.1574803!
            Me.Line1.Y2 = 0.0!
            '
            'Line2
            '
            Me.Line2.Height = 0.1574803!
            Me.Line2.Left = 3.228347!
            Me.Line2.LineWeight = 1.0!
            Me.Line2.Name = "Line2"
            Me.Line2.Top = 0.0!
            Me.Line2.Width = 0.0!
            Me.Line2.X1 = 3.228347!
            Me.Line2.X2 = 3.228347!
            Me.Line2.Y1 = 0.1574803!
            Me.Line2.Y2 = 0.0!
            '
            'Line3
            '
            Me.Line3.Height = 0.1574803!
            Me.Line3.Left = 2.992126!
            Me.Line3.LineWeight = 1.0!
            Me.Line3.Name = "Line3"
            Me.Line3.Top = 0.0!
            Me.Line3.Width = 0.0!
            Me.Line3.X1 = 2.992126!
            Me.Line3.X2 = 2.992126!
            Me.Line3.Y1 = 0.1574803!
            Me.Line3.Y2 = 0.0!
            '
            'Line4
            '
            Me.Line4.Height = 0.1574803!
            Me.Line4.Left = 2.755905!
            Me.Line4.LineWeight = 1.0!
            Me.Line4.Name = "Line4"
            Me.Line4.Top = 0.0!
            Me.Line4.Width = 0.0!
            Me.Line4.X1 = 2.755905!
            Me.Line4.X2 = 2.755905!
            Me.Line4.Y1 = 0.1574803!
            Me.Line4.Y2 = 0.0!
            '
            'Line5
            '
            Me.Line5.Height = 0.1574803!
            Me.Line5.Left = 2.519685!
            Me.Line5.LineWeight = 1.0!
            Me.Line5.Name = "Line5"
            Me.Line5.Top = 0.0!
            Me.Line5.Width = 0.0!
            Me.Line5.X1 = 2.519685!
            Me.Line5.X2 = 2.519685!
            Me.Line5.Y1 = 0.1574803!
            Me.Line5.Y2 = 0.0!
            '
            'Line7
            '
            Me.Line7.Height = 0.1574803!
            Me.Line7.Left = 2.283465!
            Me.Line7.LineWeight = 1.0!
            Me.Line7.Name = "Line7"
            Me.Line7.Top = 0.0!
            Me.Line7.Width = 0.0!
            Me.Line7.X1 = 2.283465!
            Me.Line7.X2 = 2.283465!
            Me.Line7.Y1 = 0.1574803!
            Me.Line7.Y2 = 0.0!
            '
            'TextBox1
            '
            Me.TextBox1.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.TextBox1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.TextBox1.CanShrink = True
            Me.TextBox1.DataField = "D1"
            Me.TextBox1.Height = 0.1574803!
            Me.TextBox1.Left = 1.574803!
            Me.TextBox1.Name = "TextBox1"
            Me.TextBox1.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.TextBox1.Text = "D1"
            Me.TextBox1.Top = 0.0!
            Me.TextBox1.Width = 0.2362205!
            '
            'Line8
            '
            Me.Line8.Height = 0.1574803!
            Me.Line8.Left = 1.574803!
            Me.Line8.LineWeight = 1.0!
            Me.Line8.Name = "Line8"
            Me.Line8.Top = 0.0!
            Me.Line8.Width = 0.0!
            Me.Line8.X1 = 1.574803!
            Me.Line8.X2 = 1.574803!
            Me.Line8.Y1 = 0.0!
            Me.Line8.Y2 = 0.1574803!
            '
            'Line9
            '
            Me.Line9.Height = 0.1574803!
            Me.Line9.Left = 1.811024!
            Me.Line9.LineWeight = 1.0!
            Me.Line9.Name = "Line9"
            Me.Line9.Top = 0.0!
            Me.Line9.Width = 0.0!
            Me.Line9.X1 = 1.811024!
            Me.Line9.X2 = 1.811024!
            Me.Line9.Y1 = 0.0!
            Me.Line9.Y2 = 0.1574803!
            '
            'Line38
            '
            Me.Line38.Height = 0.1574803!
            Me.Line38.Left = 2.047244!
            Me.Line38.LineWeight = 1.0!
            Me.Line38.Name = "Line38"
            Me.Line38.Top = 0.0!
            Me.Line38.Width = 0.0!
            Me.Line38.X1 = 2.047244!
            Me.Line38.X2 = 2.047244!
            Me.Line38.Y1 = 0.1574803!
            Me.Line38.Y2 = 0.0!
            '
            'ReportHeader
            '
            Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label181, Me.Label191, Me.Label23, Me.Label24, Me.Label26, Me.Label27, Me.Label28, Me.Label5})
            Me.ReportHeader.Height = 0.8125!
            Me.ReportHeader.Name = "ReportHeader"
            '
            'Label181
            '
            Me.Label181.Height = 0.1576389!
            Me.Label181.HyperLink = Nothing
            Me.Label181.Left = 0.0!
            Me.Label181.Name = "Label181"
            Me.Label181.Style = "font-size: 8.5pt; ddo-char-set: 186"
            Me.Label181.Text = "Firmas, organizācijas nosaukums:"
            Me.Label181.Top = 0.0!
            Me.Label181.Width = 5.511806!
            '
            'Label191
            '
            Me.Label191.Height = 0.1576389!
            Me.Label191.HyperLink = Nothing
            Me.Label191.Left = 0.0!
            Me.Label191.Name = "Label191"
            Me.Label191.Style = "font-size: 8.5pt; ddo-char-set: 186"
            Me.Label191.Text = "Reģistrācijas nr."
            Me.Label191.Top = 0.1576389!
            Me.Label191.Width = 5.511806!
            '
            'Label23
            '
            Me.Label23.Height = 0.1972222!
            Me.Label23.HyperLink = Nothing
            Me.Label23.Left = 2.755905!
            Me.Label23.Name = "Label23"
            Me.Label23.Style = "font-size: 12pt; text-align: right; ddo-char-set: 186"
            Me.Label23.Text = "Darba laika uzskaites saraksts Nr."
            Me.Label23.Top = 0.3937008!
            Me.Label23.Width = 3.248611!
            '
            'Label24
            '
            Me.Label24.Height = 0.1965278!
            Me.Label24.HyperLink = Nothing
            Me.Label24.Left = 2.992126!
            Me.Label24.Name = "Label24"
            Me.Label24.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
            Me.Label24.Text = "par periodu: menesigadu"
            Me.Label24.Top = 0.6299213!
            Me.Label24.Width = 3.936805!
            '
            'Label26
            '
            Me.Label26.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label26.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
            Me.Label26.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label26.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
            Me.Label26.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label26.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
            Me.Label26.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label26.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
            Me.Label26.Height = 0.1972222!
            Me.Label26.HyperLink = Nothing
            Me.Label26.Left = 6.062992!
            Me.Label26.Name = "Label26"
            Me.Label26.Style = "font-size: 12pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
            Me.Label26.Text = "Label26"
            Me.Label26.Top = 0.3937008!
            Me.Label26.Width = 2.204725!
            '
            'Label27
            '
            Me.Label27.Height = 0.1574803!
            Me.Label27.HyperLink = Nothing
            Me.Label27.Left = 8.267716!
            Me.Label27.Name = "Label27"
            Me.Label27.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
            Me.Label27.Text = "Apstiprinu: ___________________"
            Me.Label27.Top = 0.0!
            Me.Label27.Width = 2.362205!
            '
            'Label28
            '
            Me.Label28.Height = 0.1576389!
            Me.Label28.HyperLink = Nothing
            Me.Label28.Left = 6.004167!
            Me.Label28.Name = "Label28"
            Me.Label28.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
            Me.Label28.Text = "Label28"
            Me.Label28.Top = 0.1763889!
            Me.Label28.Width = 4.625694!
            '
            'Label5
            '
            Me.Label5.Height = 0.1574803!
            Me.Label5.HyperLink = Nothing
            Me.Label5.Left = 7.952756!
            Me.Label5.Name = "Label5"
            Me.Label5.Style = "font-size: 9pt; ddo-char-set: 186"
            Me.Label5.Text = "Darba laika uzskaite-stundās"
            Me.Label5.Top = 0.6299213!
            Me.Label5.Width = 2.677165!
            '
            'ReportFooter
            '
            Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label25, Me.Label4, Me.TextBox2, Me.TextBox3, Me.Label32, Me.Line37, Me.Label35})
            Me.ReportFooter.Height = 0.7395833!
            Me.ReportFooter.Name = "ReportFooter"
            '
            'Label25
            '
            Me.Label25.Height = 0.2362205!
            Me.Label25.HyperLink = Nothing
            Me.Label25.Left = 0.0!
            Me.Label25.Name = "Label25"
            Me.Label25.Style = "font-size: 8.5pt; ddo-char-set: 186"
            Me.Label25.Text = "Atbildīgais darbinieks: _____________________"
            Me.Label25.Top = 0.393!
            Me.Label25.Width = 2.662!
            '
            'Label4
            '
            Me.Label4.Height = 0.5252599!
            Me.Label4.HyperLink = Nothing
            Me.Label4.Left = 2.661811!
            Me.Label4.Name = "Label4"
            Me.Label4.Style = "font-size: 9pt; ddo-char-set: 186"
            Me.Label4.Text = resources.GetString("Label4.Text")
            Me.Label4.Top = 0.214!
            Me.Label4.Width = 7.968111!
            '
            'TextBox2
            '
            Me.TextBox2.DataField = "ST"
            Me.TextBox2.Height = 0.2!
            Me.TextBox2.Left = 8.898001!
            Me.TextBox2.Name = "TextBox2"
            Me.TextBox2.Style = "font-size: 8.25pt; text-align: center; text-decoration: underline; ddo-char-set: " &
    "186"
            Me.TextBox2.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
            Me.TextBox2.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
            Me.TextBox2.Text = "ST"
            Me.TextBox2.Top = 0.0!
            Me.TextBox2.Width = 0.7080002!
            '
            'TextBox3
            '
            Me.TextBox3.DataField = "DI"
            Me.TextBox3.Height = 0.2004167!
            Me.TextBox3.Left = 9.606001!
            Me.TextBox3.Name = "TextBox3"
            Me.TextBox3.Style = "font-size: 8.25pt; text-align: center; text-decoration: underline; ddo-char-set: " &
    "186"
            Me.TextBox3.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
            Me.TextBox3.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
            Me.TextBox3.Text = "DI"
            Me.TextBox3.Top = 0.0!
            Me.TextBox3.Width = 1.023999!
            '
            'Label32
            '
            Me.Label32.Height = 0.2!
            Me.Label32.HyperLink = Nothing
            Me.Label32.Left = 8.047!
            Me.Label32.Name = "Label32"
            Me.Label32.Style = "font-size: 8.25pt; ddo-char-set: 186"
            Me.Label32.Text = "Kopā:"
            Me.Label32.Top = 0.0!
            Me.Label32.Width = 0.8510008!
            '
            'Line37
            '
            Me.Line37.Height = 0.0!
            Me.Line37.Left = 0.0!
            Me.Line37.LineWeight = 2.0!
            Me.Line37.Name = "Line37"
            Me.Line37.Top = 0.0!
            Me.Line37.Width = 10.62986!
            Me.Line37.X1 = 0.0!
            Me.Line37.X2 = 10.62986!
            Me.Line37.Y1 = 0.0!
            Me.Line37.Y2 = 0.0!
            '
            'Label35
            '
            Me.Label35.Height = 0.2!
            Me.Label35.HyperLink = Nothing
            Me.Label35.Left = 0.0!
            Me.Label35.Name = "Label35"
            Me.Label35.Style = "font-size: 8.25pt; ddo-char-set: 186"
            Me.Label35.Text = "Kopā:"
            Me.Label35.Top = 0.0!
            Me.Label35.Width = 1.574803!
            '
            'PageHeader
            '
            Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label19, Me.Label33, Me.Label34, Me.Label16, Me.Label17, Me.Label18, Me.Label20, Me.Label39, Me.Label40, Me.Label41, Me.Label42, Me.Label43, Me.Label44, Me.Label45, Me.Label46, Me.Label47, Me.Label48, Me.Label1, Me.Label6, Me.Label21, Me.Label22, Me.Label29, Me.Label30, Me.Label31})
            Me.PageHeader.Height = 0.2362205!
            Me.PageHeader.Name = "PageHeader"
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
            Me.Label2.Height = 0.2362205!
            Me.Label2.HyperLink = Nothing
            Me.Label2.Left = 0.0!
            Me.Label2.Name = "Label2"
            Me.Label2.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; text-align: center; ddo-char" &
    "-set: 186"
            Me.Label2.Text = "Vārds,uzvārds"
            Me.Label2.Top = 0.0!
            Me.Label2.Width = 1.574803!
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
            Me.Label7.Height = 0.2362205!
            Me.Label7.HyperLink = Nothing
            Me.Label7.Left = 1.574803!
            Me.Label7.Name = "Label7"
            Me.Label7.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label7.Text = "1"
            Me.Label7.Top = 0.0!
            Me.Label7.Width = 0.2362205!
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
            Me.Label8.Height = 0.2362205!
            Me.Label8.HyperLink = Nothing
            Me.Label8.Left = 1.811024!
            Me.Label8.Name = "Label8"
            Me.Label8.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label8.Text = "2"
            Me.Label8.Top = 0.0!
            Me.Label8.Width = 0.2362204!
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
            Me.Label9.Height = 0.2362205!
            Me.Label9.HyperLink = Nothing
            Me.Label9.Left = 2.047244!
            Me.Label9.Name = "Label9"
            Me.Label9.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label9.Text = "3"
            Me.Label9.Top = 0.0!
            Me.Label9.Width = 0.2362206!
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
            Me.Label10.Height = 0.2362205!
            Me.Label10.HyperLink = Nothing
            Me.Label10.Left = 2.283465!
            Me.Label10.Name = "Label10"
            Me.Label10.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label10.Text = "4"
            Me.Label10.Top = 0.0!
            Me.Label10.Width = 0.2362205!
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
            Me.Label11.Height = 0.2362205!
            Me.Label11.HyperLink = Nothing
            Me.Label11.Left = 2.519685!
            Me.Label11.Name = "Label11"
            Me.Label11.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label11.Text = "5"
            Me.Label11.Top = 0.0!
            Me.Label11.Width = 0.2362205!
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
            Me.Label12.Height = 0.2362205!
            Me.Label12.HyperLink = Nothing
            Me.Label12.Left = 2.755905!
            Me.Label12.Name = "Label12"
            Me.Label12.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label12.Text = "6"
            Me.Label12.Top = 0.0!
            Me.Label12.Width = 0.2362206!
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
            Me.Label13.Height = 0.2362205!
            Me.Label13.HyperLink = Nothing
            Me.Label13.Left = 2.992126!
            Me.Label13.Name = "Label13"
            Me.Label13.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label13.Text = "7"
            Me.Label13.Top = 0.0!
            Me.Label13.Width = 0.2362204!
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
            Me.Label14.Height = 0.2362205!
            Me.Label14.HyperLink = Nothing
            Me.Label14.Left = 3.228347!
            Me.Label14.Name = "Label14"
            Me.Label14.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label14.Text = "8"
            Me.Label14.Top = 0.0!
            Me.Label14.Width = 0.2362205!
            '
            'Label15
            '
            Me.Label15.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label15.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label15.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label15.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label15.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label15.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label15.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label15.Height = 0.2362205!
            Me.Label15.HyperLink = Nothing
            Me.Label15.Left = 3.464567!
            Me.Label15.Name = "Label15"
            Me.Label15.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label15.Text = "9"
            Me.Label15.Top = 0.0!
            Me.Label15.Width = 0.2362203!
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
            Me.Label19.Height = 0.2362205!
            Me.Label19.HyperLink = Nothing
            Me.Label19.Left = 4.409449!
            Me.Label19.Name = "Label19"
            Me.Label19.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label19.Text = "13"
            Me.Label19.Top = 0.0!
            Me.Label19.Width = 0.2362205!
            '
            'Label33
            '
            Me.Label33.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label33.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label33.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label33.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label33.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label33.Height = 0.2362205!
            Me.Label33.HyperLink = Nothing
            Me.Label33.Left = 6.299213!
            Me.Label33.Name = "Label33"
            Me.Label33.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label33.Text = "21"
            Me.Label33.Top = 0.0!
            Me.Label33.Width = 0.2362205!
            '
            'Label34
            '
            Me.Label34.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label34.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label34.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label34.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label34.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label34.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label34.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label34.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label34.Height = 0.2362205!
            Me.Label34.HyperLink = Nothing
            Me.Label34.Left = 6.535433!
            Me.Label34.Name = "Label34"
            Me.Label34.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label34.Text = "22"
            Me.Label34.Top = 0.0!
            Me.Label34.Width = 0.2362203!
            '
            'Label16
            '
            Me.Label16.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label16.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label16.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label16.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label16.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label16.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label16.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label16.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label16.Height = 0.2362205!
            Me.Label16.HyperLink = Nothing
            Me.Label16.Left = 3.700788!
            Me.Label16.Name = "Label16"
            Me.Label16.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label16.Text = "10"
            Me.Label16.Top = 0.0!
            Me.Label16.Width = 0.2362204!
            '
            'Label17
            '
            Me.Label17.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label17.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label17.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label17.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label17.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label17.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label17.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label17.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label17.Height = 0.2362205!
            Me.Label17.HyperLink = Nothing
            Me.Label17.Left = 3.937008!
            Me.Label17.Name = "Label17"
            Me.Label17.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label17.Text = "11"
            Me.Label17.Top = 0.0!
            Me.Label17.Width = 0.2362206!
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
            Me.Label18.Height = 0.2362205!
            Me.Label18.HyperLink = Nothing
            Me.Label18.Left = 4.173229!
            Me.Label18.Name = "Label18"
            Me.Label18.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label18.Text = "12"
            Me.Label18.Top = 0.0!
            Me.Label18.Width = 0.2362204!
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
            Me.Label20.Height = 0.2362205!
            Me.Label20.HyperLink = Nothing
            Me.Label20.Left = 4.645669!
            Me.Label20.Name = "Label20"
            Me.Label20.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label20.Text = "14"
            Me.Label20.Top = 0.0!
            Me.Label20.Width = 0.2362206!
            '
            'Label39
            '
            Me.Label39.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label39.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label39.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label39.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label39.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label39.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label39.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label39.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label39.Height = 0.2362205!
            Me.Label39.HyperLink = Nothing
            Me.Label39.Left = 4.88189!
            Me.Label39.Name = "Label39"
            Me.Label39.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label39.Text = "15"
            Me.Label39.Top = 0.0!
            Me.Label39.Width = 0.2362204!
            '
            'Label40
            '
            Me.Label40.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label40.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label40.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label40.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label40.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label40.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label40.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label40.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label40.Height = 0.2362205!
            Me.Label40.HyperLink = Nothing
            Me.Label40.Left = 5.11811!
            Me.Label40.Name = "Label40"
            Me.Label40.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label40.Text = "16"
            Me.Label40.Top = 0.0!
            Me.Label40.Width = 0.2362205!
            '
            'Label41
            '
            Me.Label41.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label41.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label41.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label41.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label41.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label41.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label41.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label41.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label41.Height = 0.2362205!
            Me.Label41.HyperLink = Nothing
            Me.Label41.Left = 5.354331!
            Me.Label41.Name = "Label41"
            Me.Label41.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label41.Text = "17"
            Me.Label41.Top = 0.0!
            Me.Label41.Width = 0.2362206!
            '
            'Label42
            '
            Me.Label42.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label42.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label42.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label42.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label42.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label42.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label42.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label42.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label42.Height = 0.2362205!
            Me.Label42.HyperLink = Nothing
            Me.Label42.Left = 5.590551!
            Me.Label42.Name = "Label42"
            Me.Label42.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label42.Text = "18"
            Me.Label42.Top = 0.0!
            Me.Label42.Width = 0.2362204!
            '
            'Label43
            '
            Me.Label43.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label43.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label43.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label43.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label43.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label43.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label43.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label43.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label43.Height = 0.2362205!
            Me.Label43.HyperLink = Nothing
            Me.Label43.Left = 5.826772!
            Me.Label43.Name = "Label43"
            Me.Label43.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label43.Text = "19"
            Me.Label43.Top = 0.0!
            Me.Label43.Width = 0.2362202!
            '
            'Label44
            '
            Me.Label44.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label44.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label44.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label44.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label44.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label44.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label44.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label44.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label44.Height = 0.2362205!
            Me.Label44.HyperLink = Nothing
            Me.Label44.Left = 6.062992!
            Me.Label44.Name = "Label44"
            Me.Label44.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label44.Text = "20"
            Me.Label44.Top = 0.0!
            Me.Label44.Width = 0.2362207!
            '
            'Label45
            '
            Me.Label45.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label45.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label45.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label45.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label45.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label45.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label45.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label45.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label45.Height = 0.2362205!
            Me.Label45.HyperLink = Nothing
            Me.Label45.Left = 6.771654!
            Me.Label45.Name = "Label45"
            Me.Label45.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label45.Text = "23"
            Me.Label45.Top = 0.0!
            Me.Label45.Width = 0.2362207!
            '
            'Label46
            '
            Me.Label46.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label46.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label46.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label46.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label46.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label46.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label46.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label46.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label46.Height = 0.2362205!
            Me.Label46.HyperLink = Nothing
            Me.Label46.Left = 7.007874!
            Me.Label46.Name = "Label46"
            Me.Label46.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label46.Text = "24"
            Me.Label46.Top = 0.0!
            Me.Label46.Width = 0.2362205!
            '
            'Label47
            '
            Me.Label47.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label47.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label47.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label47.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label47.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label47.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label47.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label47.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label47.Height = 0.2362205!
            Me.Label47.HyperLink = Nothing
            Me.Label47.Left = 7.244095!
            Me.Label47.Name = "Label47"
            Me.Label47.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label47.Text = "25"
            Me.Label47.Top = 0.0!
            Me.Label47.Width = 0.2362203!
            '
            'Label48
            '
            Me.Label48.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label48.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label48.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label48.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label48.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label48.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label48.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label48.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label48.Height = 0.2362205!
            Me.Label48.HyperLink = Nothing
            Me.Label48.Left = 7.480315!
            Me.Label48.Name = "Label48"
            Me.Label48.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label48.Text = "26"
            Me.Label48.Top = 0.0!
            Me.Label48.Width = 0.2362208!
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
            Me.Label1.Height = 0.2362205!
            Me.Label1.HyperLink = Nothing
            Me.Label1.Left = 8.425197!
            Me.Label1.Name = "Label1"
            Me.Label1.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label1.Text = "30"
            Me.Label1.Top = 0.0!
            Me.Label1.Width = 0.2362208!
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
            Me.Label6.Height = 0.2362205!
            Me.Label6.HyperLink = Nothing
            Me.Label6.Left = 8.661418!
            Me.Label6.Name = "Label6"
            Me.Label6.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label6.Text = "31"
            Me.Label6.Top = 0.0!
            Me.Label6.Width = 0.2362208!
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
            Me.Label21.Height = 0.2362205!
            Me.Label21.HyperLink = Nothing
            Me.Label21.Left = 8.188976!
            Me.Label21.Name = "Label21"
            Me.Label21.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label21.Text = "29"
            Me.Label21.Top = 0.0!
            Me.Label21.Width = 0.2362208!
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
            Me.Label22.Height = 0.2362205!
            Me.Label22.HyperLink = Nothing
            Me.Label22.Left = 7.952756!
            Me.Label22.Name = "Label22"
            Me.Label22.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label22.Text = "28"
            Me.Label22.Top = 0.0!
            Me.Label22.Width = 0.2362208!
            '
            'Label29
            '
            Me.Label29.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label29.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label29.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label29.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label29.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label29.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label29.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label29.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label29.Height = 0.2362205!
            Me.Label29.HyperLink = Nothing
            Me.Label29.Left = 7.716536!
            Me.Label29.Name = "Label29"
            Me.Label29.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label29.Text = "27"
            Me.Label29.Top = 0.0!
            Me.Label29.Width = 0.2362208!
            '
            'Label30
            '
            Me.Label30.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label30.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label30.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label30.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label30.Height = 0.2362205!
            Me.Label30.HyperLink = Nothing
            Me.Label30.Left = 9.606299!
            Me.Label30.Name = "Label30"
            Me.Label30.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label30.Text = "Kopā dienas"
            Me.Label30.Top = 0.0!
            Me.Label30.Width = 1.023622!
            '
            'Label31
            '
            Me.Label31.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label31.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label31.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label31.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Me.Label31.Height = 0.2362205!
            Me.Label31.HyperLink = Nothing
            Me.Label31.Left = 8.897638!
            Me.Label31.Name = "Label31"
            Me.Label31.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
            Me.Label31.Text = "Kopā st."
            Me.Label31.Top = 0.0!
            Me.Label31.Width = 0.7086611!
            '
            'PageFooter
            '
            Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6, Me.ReportInfo1})
            Me.PageFooter.Height = 0.1576389!
            Me.PageFooter.Name = "PageFooter"
            '
            'Label3
            '
            Me.Label3.Height = 0.1576389!
            Me.Label3.HyperLink = Nothing
            Me.Label3.Left = 6.299305!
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
            Me.Line6.Width = 10.62986!
            Me.Line6.X1 = 0.0!
            Me.Line6.X2 = 10.62986!
            Me.Line6.Y1 = 0.0!
            Me.Line6.Y2 = 0.0!
            '
            'ReportInfo1
            '
            Me.ReportInfo1.FormatString = "Lpp. {PageNumber}, kopā {PageCount}."
            Me.ReportInfo1.Height = 0.125!
            Me.ReportInfo1.Left = 0.0!
            Me.ReportInfo1.Name = "ReportInfo1"
            Me.ReportInfo1.Style = "font-size: 8.25pt; ddo-char-set: 186"
            Me.ReportInfo1.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
            Me.ReportInfo1.Top = 0.0!
            Me.ReportInfo1.Width = 1.375!
            '
            'ardarbatabele
            '
            Me.MasterReport = False
            Me.PageSettings.Margins.Bottom = 0.5!
            Me.PageSettings.Margins.Left = 0.5!
            Me.PageSettings.Margins.Right = 0.07874016!
            Me.PageSettings.Margins.Top = 0.5!
            Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
            Me.PageSettings.PaperHeight = 11.0!
            Me.PageSettings.PaperWidth = 8.5!
            Me.PrintWidth = 10.70833!
            Me.ScriptLanguage = "VB.NET"
            Me.Sections.Add(Me.ReportHeader)
            Me.Sections.Add(Me.PageHeader)
            Me.Sections.Add(Me.Detail)
            Me.Sections.Add(Me.PageFooter)
            Me.Sections.Add(Me.ReportFooter)
            Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
            Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bol" &
            "d; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
            Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-wei" &
            "ght: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "He" &
            "ading2", "Normal"))
            Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bol" &
            "d; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
            Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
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
            CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Field38, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label181, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label191, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

        End Sub

End Class
