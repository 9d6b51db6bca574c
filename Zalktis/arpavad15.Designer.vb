Partial Class arpavad15
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the Visual Report Designer for ActiveReports.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpavad15))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label95 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Image1 = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.Label93 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label74 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label83 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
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
        Me.Label84 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label85 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line28 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line29 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label86 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line36 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line39 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line40 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label73 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line31 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line41 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line42 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label89 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label90 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line38 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line30 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line43 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label91 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label92 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label95, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox3, Me.TextBox2, Me.Field5, Me.Field4, Me.Field3, Me.Field6, Me.Field1, Me.Field2, Me.Field7, Me.Line2})
        Me.Detail.Height = 0.1574803!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "Atlaide"
        Me.TextBox3.Height = 0.1574803!
        Me.TextBox3.Left = 5.905512!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = "0"
        Me.TextBox3.Style = "font-size: 9pt; font-weight: normal; text-align: center; ddo-char-set: 186"
        Me.TextBox3.Text = "Atlaide"
        Me.TextBox3.Top = 0.0!
        Me.TextBox3.Width = 0.3149607!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "Suma"
        Me.TextBox2.Height = 0.1574803!
        Me.TextBox2.Left = 5.354331!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = "0.00##"
        Me.TextBox2.Style = "font-size: 9pt; font-weight: normal; text-align: right; ddo-char-set: 186"
        Me.TextBox2.Text = "Suma"
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 0.5511811!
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
        'Field4
        '
        Me.Field4.DataField = "5"
        Me.Field4.Height = 0.1574803!
        Me.Field4.Left = 4.645669!
        Me.Field4.Name = "Field4"
        Me.Field4.OutputFormat = "0.00####"
        Me.Field4.Style = "font-size: 9pt; font-weight: normal; text-align: center; ddo-char-set: 186"
        Me.Field4.Text = "5"
        Me.Field4.Top = 0.0!
        Me.Field4.Width = 0.7086617!
        '
        'Field3
        '
        Me.Field3.DataField = "4"
        Me.Field3.Height = 0.1574803!
        Me.Field3.Left = 4.015749!
        Me.Field3.Name = "Field3"
        Me.Field3.OutputFormat = "0.####"
        Me.Field3.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Field3.Text = "4"
        Me.Field3.Top = 0.0!
        Me.Field3.Width = 0.6299211!
        '
        'Field6
        '
        Me.Field6.DataField = "2"
        Me.Field6.Height = 0.1574803!
        Me.Field6.Left = 0.0!
        Me.Field6.Name = "Field6"
        Me.Field6.Style = "font-size: 9pt; font-weight: normal; ddo-char-set: 186"
        Me.Field6.Text = "2"
        Me.Field6.Top = 0.0!
        Me.Field6.Width = 2.283465!
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "8"
        Me.Field1.Height = 0.1574803!
        Me.Field1.Left = 2.913386!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field1.Text = "8"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 0.551181!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "3"
        Me.Field2.Height = 0.1574803!
        Me.Field2.Left = 3.464567!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-size: 9pt; font-weight: normal; text-align: center; ddo-char-set: 186"
        Me.Field2.Text = "3"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 0.5511814!
        '
        'Field7
        '
        Me.Field7.DataField = "7"
        Me.Field7.Height = 0.1574803!
        Me.Field7.Left = 2.283465!
        Me.Field7.Name = "Field7"
        Me.Field7.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field7.Text = "7"
        Me.Field7.Top = 0.0!
        Me.Field7.Width = 0.6299217!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.1574803!
        Me.Line2.Width = 7.086805!
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 7.086805!
        Me.Line2.Y1 = 0.1574803!
        Me.Line2.Y2 = 0.1574803!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label4, Me.Label6, Me.Label95, Me.Label1, Me.Label2, Me.Label3, Me.Label5, Me.Line3, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label20, Me.Label21, Me.Label22, Me.Label23, Me.Label24, Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Label34, Me.Label35, Me.Label36, Me.Label38, Me.Label39, Me.Label40, Me.Label41, Me.Label53, Me.Label54, Me.Label56, Me.Label37, Me.Label19, Me.Label55, Me.Label57, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line24, Me.Line7, Me.Line6, Me.Line4, Me.Line5, Me.Line44, Me.Image1, Me.Label93, Me.Label74, Me.Label83, Me.Label42, Me.Line1, Me.Line8, Me.Line10, Me.TextBox5})
        Me.ReportHeader.Height = 4.028248!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label4
        '
        Me.Label4.Height = 0.2951389!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 5.354331!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; text-align: center"
        Me.Label4.Text = "Summa"
        Me.Label4.Top = 3.700788!
        Me.Label4.Width = 0.5511811!
        '
        'Label6
        '
        Me.Label6.Height = 0.1972222!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 9pt; text-decoration: underline; ddo-char-set: 186"
        Me.Label6.Text = "Ziņas par preču piegādātāju:"
        Me.Label6.Top = 0.5510826!
        Me.Label6.Width = 7.086805!
        '
        'Label95
        '
        Me.Label95.Height = 0.2951389!
        Me.Label95.HyperLink = Nothing
        Me.Label95.Left = 2.283465!
        Me.Label95.Name = "Label95"
        Me.Label95.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label95.Text = "Derīguma termiņš"
        Me.Label95.Top = 3.700788!
        Me.Label95.Width = 0.6299217!
        '
        'Label1
        '
        Me.Label1.Height = 0.2951389!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 16pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label1.Text = "Pavadzīme"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 7.086805!
        '
        'Label2
        '
        Me.Label2.Height = 0.1972222!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 10pt; ddo-char-set: 186"
        Me.Label2.Text = "Pavadzīmes izrakstīšanas datums"
        Me.Label2.Top = 0.2951389!
        Me.Label2.Width = 2.165278!
        '
        'Label3
        '
        Me.Label3.Height = 0.1972222!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 2.165278!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.2952756!
        Me.Label3.Width = 4.921528!
        '
        'Label5
        '
        Me.Label5.Height = 0.1965278!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.409449!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 11.25pt; font-weight: bold; ddo-char-set: 186"
        Me.Label5.Text = "Label5"
        Me.Label5.Top = 0.07874015!
        Me.Label5.Width = 2.677357!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.0!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.7086615!
        Me.Line3.Width = 7.086805!
        Me.Line3.X1 = 0.0!
        Me.Line3.X2 = 7.086805!
        Me.Line3.Y1 = 0.7086615!
        Me.Line3.Y2 = 0.7086615!
        '
        'Label7
        '
        Me.Label7.Height = 0.1965278!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label7.Text = "Nosaukums"
        Me.Label7.Top = 0.7483048!
        Me.Label7.Width = 0.7875!
        '
        'Label8
        '
        Me.Label8.Height = 0.1972222!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label8.Text = "Nodokļu maksātāja reģ.kods"
        Me.Label8.Top = 0.9448327!
        Me.Label8.Width = 1.672917!
        '
        'Label9
        '
        Me.Label9.Height = 0.1972222!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 2.559028!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label9.Text = "PVN maks.reģ.nr."
        Me.Label9.Top = 0.9448327!
        Me.Label9.Width = 1.18125!
        '
        'Label10
        '
        Me.Label10.Height = 0.1965278!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label10.Text = "Juridiskā adrese"
        Me.Label10.Top = 1.142055!
        Me.Label10.Width = 0.9840278!
        '
        'Label11
        '
        Me.Label11.Height = 0.2951389!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0.0!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label11.Text = "Preču izsniegš.vietas adrese"
        Me.Label11.Top = 1.338583!
        Me.Label11.Width = 1.672917!
        '
        'Label12
        '
        Me.Label12.Height = 0.1972222!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 4.724306!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label12.Text = "Bankas konta rekvizīti:"
        Me.Label12.Top = 0.8462215!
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
        Me.Label13.Top = 1.043444!
        Me.Label13.Width = 0.7875!
        '
        'Label14
        '
        Me.Label14.Height = 0.1388889!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 4.724306!
        Me.Label14.MultiLine = False
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label14.Text = "Bankas kods"
        Me.Label14.Top = 1.338583!
        Me.Label14.Width = 0.7875!
        '
        'Label15
        '
        Me.Label15.Height = 0.1972222!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 4.724306!
        Me.Label15.MultiLine = False
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label15.Text = "Konta nr."
        Me.Label15.Top = 1.477472!
        Me.Label15.Width = 0.5909722!
        '
        'Label16
        '
        Me.Label16.Height = 0.2951389!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 5.511806!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label16.Text = "Label16"
        Me.Label16.Top = 1.043444!
        Me.Label16.Width = 1.575!
        '
        'Label17
        '
        Me.Label17.Height = 0.1388889!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 5.511806!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label17.Text = "Label17"
        Me.Label17.Top = 1.338583!
        Me.Label17.Width = 1.575!
        '
        'Label18
        '
        Me.Label18.Height = 0.1972222!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 5.315278!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label18.Text = "Label18"
        Me.Label18.Top = 1.477472!
        Me.Label18.Width = 1.771528!
        '
        'Label20
        '
        Me.Label20.Height = 0.1972222!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 1.672917!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0.9448327!
        Me.Label20.Width = 0.9847222!
        '
        'Label21
        '
        Me.Label21.Height = 0.1972222!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 3.701!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label21.Text = "Label21"
        Me.Label21.Top = 0.9448327!
        Me.Label21.Width = 1.023305!
        '
        'Label22
        '
        Me.Label22.Height = 0.1965278!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 0.9840278!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label22.Text = "Label22"
        Me.Label22.Top = 1.142055!
        Me.Label22.Width = 3.740278!
        '
        'Label23
        '
        Me.Label23.Height = 0.2951389!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 1.672917!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label23.Text = "Label23"
        Me.Label23.Top = 1.338583!
        Me.Label23.Width = 3.051389!
        '
        'Label24
        '
        Me.Label24.Height = 0.1972222!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 0.0!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 9pt; text-decoration: underline; ddo-char-set: 186"
        Me.Label24.Text = "Ziņas par preču saņēmēju:"
        Me.Label24.Top = 1.633722!
        Me.Label24.Width = 7.086805!
        '
        'Label25
        '
        Me.Label25.Height = 0.1965278!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0.0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label25.Text = "Nosaukums"
        Me.Label25.Top = 1.830944!
        Me.Label25.Width = 0.7875!
        '
        'Label26
        '
        Me.Label26.Height = 0.1972222!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.0!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label26.Text = "Nodokļu maksātāja reģ.kods"
        Me.Label26.Top = 2.027472!
        Me.Label26.Width = 1.672917!
        '
        'Label27
        '
        Me.Label27.Height = 0.1972222!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 2.559028!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label27.Text = "PVN maks.reģ.nr."
        Me.Label27.Top = 2.027472!
        Me.Label27.Width = 1.18125!
        '
        'Label28
        '
        Me.Label28.Height = 0.2951389!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 0.0!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label28.Text = "Juridiskā adrese"
        Me.Label28.Top = 2.224694!
        Me.Label28.Width = 0.9840278!
        '
        'Label29
        '
        Me.Label29.Height = 0.2951389!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 0.0!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label29.Text = "Preču saņemš.vietas adrese"
        Me.Label29.Top = 2.519833!
        Me.Label29.Width = 1.672917!
        '
        'Label30
        '
        Me.Label30.Height = 0.1972222!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 4.724306!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label30.Text = "Bankas konta rekvizīti:"
        Me.Label30.Top = 2.027472!
        Me.Label30.Width = 2.3625!
        '
        'Label31
        '
        Me.Label31.Height = 0.2951389!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 4.724306!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label31.Text = "Bankas nosaukums"
        Me.Label31.Top = 2.224694!
        Me.Label31.Width = 0.7875!
        '
        'Label32
        '
        Me.Label32.Height = 0.1388889!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 4.724306!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label32.Text = "Bankas kods"
        Me.Label32.Top = 2.519833!
        Me.Label32.Width = 0.7875!
        '
        'Label33
        '
        Me.Label33.Height = 0.1972222!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 4.724306!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label33.Text = "Konta nr."
        Me.Label33.Top = 2.658027!
        Me.Label33.Width = 0.5909722!
        '
        'Label34
        '
        Me.Label34.Height = 0.2951389!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 5.511806!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label34.Text = "Label34"
        Me.Label34.Top = 2.224694!
        Me.Label34.Width = 1.575!
        '
        'Label35
        '
        Me.Label35.Height = 0.1388889!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 5.511806!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label35.Text = "Label35"
        Me.Label35.Top = 2.519833!
        Me.Label35.Width = 1.575!
        '
        'Label36
        '
        Me.Label36.Height = 0.1972222!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 5.315278!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label36.Text = "Label36"
        Me.Label36.Top = 2.658027!
        Me.Label36.Width = 1.771528!
        '
        'Label38
        '
        Me.Label38.Height = 0.1972222!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 1.636221!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label38.Text = "Label38"
        Me.Label38.Top = 2.027559!
        Me.Label38.Width = 1.040945!
        '
        'Label39
        '
        Me.Label39.Height = 0.1972222!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 3.649!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label39.Text = "Label39"
        Me.Label39.Top = 2.027472!
        Me.Label39.Width = 1.075306!
        '
        'Label40
        '
        Me.Label40.Height = 0.2951389!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 0.9840278!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label40.Text = "Label40"
        Me.Label40.Top = 2.224694!
        Me.Label40.Width = 3.740278!
        '
        'Label41
        '
        Me.Label41.Height = 0.2951389!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 1.672917!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label41.Text = "Label41"
        Me.Label41.Top = 2.519833!
        Me.Label41.Width = 3.051389!
        '
        'Label53
        '
        Me.Label53.Height = 0.1972222!
        Me.Label53.HyperLink = Nothing
        Me.Label53.Left = 0.0!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label53.Text = "Saimnieciskā darījuma apraksts"
        Me.Label53.Top = 2.77558!
        Me.Label53.Width = 1.96875!
        '
        'Label54
        '
        Me.Label54.Height = 0.1972222!
        Me.Label54.HyperLink = Nothing
        Me.Label54.Left = 1.968504!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-size: 8.25pt; font-weight: bold; ddo-char-set: 186"
        Me.Label54.Text = "Label54"
        Me.Label54.Top = 2.77558!
        Me.Label54.Width = 5.118055!
        '
        'Label56
        '
        Me.Label56.Height = 0.1965278!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 0.0!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 9pt; text-decoration: underline; ddo-char-set: 186"
        Me.Label56.Text = "Informācija par precēm:"
        Me.Label56.Top = 3.504261!
        Me.Label56.Width = 1.96875!
        '
        'Label37
        '
        Me.Label37.Height = 0.1965278!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 0.7875!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label37.Text = "Label37"
        Me.Label37.Top = 1.830944!
        Me.Label37.Width = 6.299305!
        '
        'Label19
        '
        Me.Label19.Height = 0.1965278!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0.7875!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label19.Text = "Label19"
        Me.Label19.Top = 0.7483048!
        Me.Label19.Width = 6.299305!
        '
        'Label55
        '
        Me.Label55.Height = 0.2951389!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 0.0!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label55.Text = "Nosaukums"
        Me.Label55.Top = 3.700788!
        Me.Label55.Width = 2.283465!
        '
        'Label57
        '
        Me.Label57.Height = 0.2951389!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 3.464567!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label57.Text = "Mēr- vienība"
        Me.Label57.Top = 3.700788!
        Me.Label57.Width = 0.5511814!
        '
        'Label58
        '
        Me.Label58.Height = 0.2951389!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 4.015749!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label58.Text = "Daudzums"
        Me.Label58.Top = 3.700788!
        Me.Label58.Width = 0.6299211!
        '
        'Label59
        '
        Me.Label59.Height = 0.2951389!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 4.645669!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 9pt; text-align: center"
        Me.Label59.Text = "Cena"
        Me.Label59.Top = 3.700788!
        Me.Label59.Width = 0.7086617!
        '
        'Label60
        '
        Me.Label60.Height = 0.2951389!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 6.200695!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label60.Text = "Summa  ar atlaidi, Ls"
        Me.Label60.Top = 3.700788!
        Me.Label60.Width = 0.8861111!
        '
        'Label61
        '
        Me.Label61.Height = 0.2951389!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 2.913386!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 9pt; text-align: center"
        Me.Label61.Text = "Uzglab. temp. °C"
        Me.Label61.Top = 3.700788!
        Me.Label61.Width = 0.551181!
        '
        'Line11
        '
        Me.Line11.Height = 0.0!
        Me.Line11.Left = 0.0!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 4.015749!
        Me.Line11.Width = 7.086805!
        Me.Line11.X1 = 0.0!
        Me.Line11.X2 = 7.086805!
        Me.Line11.Y1 = 4.015749!
        Me.Line11.Y2 = 4.015749!
        '
        'Line12
        '
        Me.Line12.Height = 0.2951391!
        Me.Line12.Left = 3.464567!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 3.72061!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 3.464567!
        Me.Line12.X2 = 3.464567!
        Me.Line12.Y1 = 4.015749!
        Me.Line12.Y2 = 3.72061!
        '
        'Line13
        '
        Me.Line13.Height = 0.2951391!
        Me.Line13.Left = 4.015749!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 3.72061!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 4.015749!
        Me.Line13.X2 = 4.015749!
        Me.Line13.Y1 = 4.015749!
        Me.Line13.Y2 = 3.72061!
        '
        'Line14
        '
        Me.Line14.Height = 0.2951391!
        Me.Line14.Left = 4.645669!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 3.72061!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 4.645669!
        Me.Line14.X2 = 4.645669!
        Me.Line14.Y1 = 4.015749!
        Me.Line14.Y2 = 3.72061!
        '
        'Line15
        '
        Me.Line15.Height = 0.2951391!
        Me.Line15.Left = 5.354331!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 3.72061!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 5.354331!
        Me.Line15.X2 = 5.354331!
        Me.Line15.Y1 = 4.015749!
        Me.Line15.Y2 = 3.72061!
        '
        'Line16
        '
        Me.Line16.Height = 0.2951379!
        Me.Line16.Left = 7.086805!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 3.700788!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 7.086805!
        Me.Line16.X2 = 7.086805!
        Me.Line16.Y1 = 3.995926!
        Me.Line16.Y2 = 3.700788!
        '
        'Line17
        '
        Me.Line17.Height = 0.2951391!
        Me.Line17.Left = 0.0!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 3.72061!
        Me.Line17.Width = 0.0!
        Me.Line17.X1 = 0.0!
        Me.Line17.X2 = 0.0!
        Me.Line17.Y1 = 4.015749!
        Me.Line17.Y2 = 3.72061!
        '
        'Line24
        '
        Me.Line24.Height = 0.2951379!
        Me.Line24.Left = 2.913386!
        Me.Line24.LineWeight = 1.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 3.700788!
        Me.Line24.Width = 0.0!
        Me.Line24.X1 = 2.913386!
        Me.Line24.X2 = 2.913386!
        Me.Line24.Y1 = 3.700788!
        Me.Line24.Y2 = 3.995926!
        '
        'Line7
        '
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 0.0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 2.795276!
        Me.Line7.Width = 7.086615!
        Me.Line7.X1 = 0.0!
        Me.Line7.X2 = 7.086615!
        Me.Line7.Y1 = 2.795276!
        Me.Line7.Y2 = 2.795276!
        '
        'Line6
        '
        Me.Line6.Height = 0.7874999!
        Me.Line6.Left = 4.724306!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 2.027472!
        Me.Line6.Width = 0.0!
        Me.Line6.X1 = 4.724306!
        Me.Line6.X2 = 4.724306!
        Me.Line6.Y1 = 2.027472!
        Me.Line6.Y2 = 2.814972!
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 0.0!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.633722!
        Me.Line4.Width = 7.086805!
        Me.Line4.X1 = 0.0!
        Me.Line4.X2 = 7.086805!
        Me.Line4.Y1 = 1.633722!
        Me.Line4.Y2 = 1.633722!
        '
        'Line5
        '
        Me.Line5.Height = 0.7875004!
        Me.Line5.Left = 4.724306!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.8462215!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 4.724306!
        Me.Line5.X2 = 4.724306!
        Me.Line5.Y1 = 0.8462215!
        Me.Line5.Y2 = 1.633722!
        '
        'Line44
        '
        Me.Line44.Height = 0.29514!
        Me.Line44.Left = 2.283465!
        Me.Line44.LineWeight = 1.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 3.720609!
        Me.Line44.Width = 0.0!
        Me.Line44.X1 = 2.283465!
        Me.Line44.X2 = 2.283465!
        Me.Line44.Y1 = 4.015749!
        Me.Line44.Y2 = 3.720609!
        '
        'Image1
        '
        Me.Image1.Height = 0.5905512!
        Me.Image1.HyperLink = Nothing
        Me.Image1.ImageBytes = Nothing
        Me.Image1.Left = 0.0!
        Me.Image1.LineWeight = 1.0!
        Me.Image1.Name = "Image1"
        Me.Image1.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Image1.Top = 0.0!
        Me.Image1.Width = 7.086615!
        '
        'Label93
        '
        Me.Label93.Height = 0.1972222!
        Me.Label93.HyperLink = Nothing
        Me.Label93.Left = 0.0!
        Me.Label93.Name = "Label93"
        Me.Label93.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label93.Text = "Piezīmes"
        Me.Label93.Top = 2.93306!
        Me.Label93.Width = 0.5902778!
        '
        'Label74
        '
        Me.Label74.Height = 0.2958333!
        Me.Label74.HyperLink = Nothing
        Me.Label74.Left = 0.0!
        Me.Label74.Name = "Label74"
        Me.Label74.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label74.Text = "Samaksas noteikumi"
        Me.Label74.Top = 3.228199!
        Me.Label74.Width = 0.5902778!
        '
        'Label83
        '
        Me.Label83.Height = 0.2958333!
        Me.Label83.HyperLink = Nothing
        Me.Label83.Left = 0.5902778!
        Me.Label83.Name = "Label83"
        Me.Label83.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label83.Text = "Label83"
        Me.Label83.Top = 3.228199!
        Me.Label83.Width = 6.496528!
        '
        'Label42
        '
        Me.Label42.Height = 0.2951389!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 5.905512!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label42.Text = "Atlai-de,%"
        Me.Label42.Top = 3.700788!
        Me.Label42.Width = 0.3149605!
        '
        'Line1
        '
        Me.Line1.Height = 0.29514!
        Me.Line1.Left = 5.905512!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 3.720609!
        Me.Line1.Width = 0.0!
        Me.Line1.X1 = 5.905512!
        Me.Line1.X2 = 5.905512!
        Me.Line1.Y1 = 4.015749!
        Me.Line1.Y2 = 3.720609!
        '
        'Line8
        '
        Me.Line8.Height = 0.2951391!
        Me.Line8.Left = 6.220473!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 3.72061!
        Me.Line8.Width = 0.0!
        Me.Line8.X1 = 6.220473!
        Me.Line8.X2 = 6.220473!
        Me.Line8.Y1 = 4.015749!
        Me.Line8.Y2 = 3.72061!
        '
        'Line10
        '
        Me.Line10.Height = 0.0!
        Me.Line10.Left = 0.0!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 3.700788!
        Me.Line10.Width = 7.086805!
        Me.Line10.X1 = 0.0!
        Me.Line10.X2 = 7.086805!
        Me.Line10.Y1 = 3.700788!
        Me.Line10.Y2 = 3.700788!
        '
        'TextBox5
        '
        Me.TextBox5.Height = 0.2!
        Me.TextBox5.Left = 0.5511811!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-size: 8.25pt; font-weight: bold; ddo-char-set: 186"
        Me.TextBox5.Text = "TextBox5"
        Me.TextBox5.Top = 2.992126!
        Me.TextBox5.Width = 6.535434!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1, Me.Label66, Me.Label67, Me.Label68, Me.Label69, Me.Label70, Me.Label71, Me.Label72, Me.Label75, Me.Label76, Me.Label77, Me.Label78, Me.Label79, Me.Label80, Me.Label81, Me.Label82, Me.Line26, Me.Line27, Me.Label84, Me.Label85, Me.Line28, Me.Line29, Me.Label86, Me.Line35, Me.Line36, Me.Line37, Me.Line39, Me.Line40, Me.Label73, Me.Line31, Me.Line41, Me.Line42, Me.Label89, Me.Label90, Me.Line38, Me.Line30, Me.Line43, Me.TextBox4, Me.Label43, Me.Label44})
        Me.ReportFooter.Height = 2.124306!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "4"
        Me.TextBox1.Height = 0.1574802!
        Me.TextBox1.Left = 4.015749!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = "0.######"
        Me.TextBox1.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.TextBox1.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox1.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox1.Text = "4"
        Me.TextBox1.Top = 0.1968504!
        Me.TextBox1.Width = 0.6299211!
        '
        'Label66
        '
        Me.Label66.Height = 0.1972222!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 3.366455!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label66.Text = "Summa"
        Me.Label66.Top = 0.196577!
        Me.Label66.Width = 1.279167!
        '
        'Label67
        '
        Me.Label67.Height = 0.1972222!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 6.220622!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label67.Text = "Label67"
        Me.Label67.Top = 0.196577!
        Me.Label67.Width = 0.8861111!
        '
        'Label68
        '
        Me.Label68.Height = 0.1965278!
        Me.Label68.HyperLink = Nothing
        Me.Label68.Left = 3.366455!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label68.Text = "Pievienotās vērtības nodoklis, 18 % PVN likme"
        Me.Label68.Top = 0.3937992!
        Me.Label68.Width = 2.854167!
        '
        'Label69
        '
        Me.Label69.Height = 0.1965278!
        Me.Label69.HyperLink = Nothing
        Me.Label69.Left = 6.220622!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label69.Text = "Label69"
        Me.Label69.Top = 0.3937992!
        Me.Label69.Width = 0.8861111!
        '
        'Label70
        '
        Me.Label70.Height = 0.1972222!
        Me.Label70.HyperLink = Nothing
        Me.Label70.Left = 3.366455!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label70.Text = "Kopējā summa"
        Me.Label70.Top = 0.590327!
        Me.Label70.Width = 2.854167!
        '
        'Label71
        '
        Me.Label71.Height = 0.1972222!
        Me.Label71.HyperLink = Nothing
        Me.Label71.Left = 6.220622!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label71.Text = "Label71"
        Me.Label71.Top = 0.590327!
        Me.Label71.Width = 0.8861111!
        '
        'Label72
        '
        Me.Label72.Height = 0.1965278!
        Me.Label72.HyperLink = Nothing
        Me.Label72.Left = 1.862645E-09!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label72.Text = "Kopējā summa (ar vārdiem)"
        Me.Label72.Top = 0.0!
        Me.Label72.Width = 1.575!
        '
        'Label75
        '
        Me.Label75.Height = 0.1972222!
        Me.Label75.HyperLink = Nothing
        Me.Label75.Left = 0.01992655!
        Me.Label75.Name = "Label75"
        Me.Label75.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label75.Text = "Pavadzīmi noformēja un preces izsniedza:"
        Me.Label75.Top = 0.9840772!
        Me.Label75.Width = 3.149306!
        '
        'Label76
        '
        Me.Label76.Height = 0.1972222!
        Me.Label76.HyperLink = Nothing
        Me.Label76.Left = 3.562983!
        Me.Label76.Name = "Label76"
        Me.Label76.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label76.Text = "Preces saņēma:"
        Me.Label76.Top = 0.9840772!
        Me.Label76.Width = 3.54375!
        '
        'Label77
        '
        Me.Label77.Height = 0.1965278!
        Me.Label77.HyperLink = Nothing
        Me.Label77.Left = 0.01992655!
        Me.Label77.Name = "Label77"
        Me.Label77.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label77.Text = "Vārds un uzvārds"
        Me.Label77.Top = 1.082688!
        Me.Label77.Width = 0.9840278!
        '
        'Label78
        '
        Me.Label78.Height = 0.1972222!
        Me.Label78.HyperLink = Nothing
        Me.Label78.Left = 0.0002508182!
        Me.Label78.Name = "Label78"
        Me.Label78.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label78.Text = "Atbildīgās personas paraksts"
        Me.Label78.Top = 1.417323!
        Me.Label78.Width = 1.672917!
        '
        'Label79
        '
        Me.Label79.Height = 0.1965278!
        Me.Label79.HyperLink = Nothing
        Me.Label79.Left = 0.01967371!
        Me.Label79.Name = "Label79"
        Me.Label79.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label79.Text = "Preču izsniegšanas datums"
        Me.Label79.Top = 1.732284!
        Me.Label79.Width = 1.575!
        '
        'Label80
        '
        Me.Label80.Height = 0.1965278!
        Me.Label80.HyperLink = Nothing
        Me.Label80.Left = 3.562983!
        Me.Label80.Name = "Label80"
        Me.Label80.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label80.Text = "Vārds un uzvārds"
        Me.Label80.Top = 1.082688!
        Me.Label80.Width = 1.378472!
        '
        'Label81
        '
        Me.Label81.Height = 0.1972222!
        Me.Label81.HyperLink = Nothing
        Me.Label81.Left = 3.543307!
        Me.Label81.Name = "Label81"
        Me.Label81.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label81.Text = "Atbildīgās personas paraksts"
        Me.Label81.Top = 1.417323!
        Me.Label81.Width = 1.575!
        '
        'Label82
        '
        Me.Label82.Height = 0.1965278!
        Me.Label82.HyperLink = Nothing
        Me.Label82.Left = 3.543307!
        Me.Label82.Name = "Label82"
        Me.Label82.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label82.Text = "Preču saņemšanas datums"
        Me.Label82.Top = 1.732284!
        Me.Label82.Width = 1.575!
        '
        'Line26
        '
        Me.Line26.Height = 0.0!
        Me.Line26.Left = 1.575251!
        Me.Line26.LineWeight = 1.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 1.614545!
        Me.Line26.Width = 1.870138!
        Me.Line26.X1 = 1.575251!
        Me.Line26.X2 = 3.445389!
        Me.Line26.Y1 = 1.614545!
        Me.Line26.Y2 = 1.614545!
        '
        'Line27
        '
        Me.Line27.Height = 0.0!
        Me.Line27.Left = 5.118305!
        Me.Line27.LineWeight = 1.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 1.614545!
        Me.Line27.Width = 1.96875!
        Me.Line27.X1 = 5.118305!
        Me.Line27.X2 = 7.087055!
        Me.Line27.Y1 = 1.614545!
        Me.Line27.Y2 = 1.614545!
        '
        'Label84
        '
        Me.Label84.Height = 0.1965278!
        Me.Label84.HyperLink = Nothing
        Me.Label84.Left = 1.003954!
        Me.Label84.Name = "Label84"
        Me.Label84.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label84.Text = "Label84"
        Me.Label84.Top = 1.082688!
        Me.Label84.Width = 2.461111!
        '
        'Label85
        '
        Me.Label85.Height = 0.1965278!
        Me.Label85.HyperLink = Nothing
        Me.Label85.Left = 1.496063!
        Me.Label85.Name = "Label85"
        Me.Label85.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label85.Text = "201__.gada __ __________________"
        Me.Label85.Top = 1.732284!
        Me.Label85.Width = 1.96875!
        '
        'Line28
        '
        Me.Line28.Height = 0.0!
        Me.Line28.Left = 1.003954!
        Me.Line28.LineWeight = 1.0!
        Me.Line28.Name = "Line28"
        Me.Line28.Top = 1.279216!
        Me.Line28.Width = 2.461111!
        Me.Line28.X1 = 3.465065!
        Me.Line28.X2 = 1.003954!
        Me.Line28.Y1 = 1.279216!
        Me.Line28.Y2 = 1.279216!
        '
        'Line29
        '
        Me.Line29.Height = 0.0!
        Me.Line29.Left = 4.547705!
        Me.Line29.LineWeight = 1.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 1.279216!
        Me.Line29.Width = 2.559026!
        Me.Line29.X1 = 4.547705!
        Me.Line29.X2 = 7.106731!
        Me.Line29.Y1 = 1.279216!
        Me.Line29.Y2 = 1.279216!
        '
        'Label86
        '
        Me.Label86.Height = 0.1965278!
        Me.Label86.HyperLink = Nothing
        Me.Label86.Left = 5.039371!
        Me.Label86.Name = "Label86"
        Me.Label86.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label86.Text = "20___.gada __ ________________"
        Me.Label86.Top = 1.732284!
        Me.Label86.Width = 2.047686!
        '
        'Line35
        '
        Me.Line35.Height = 0.7875491!
        Me.Line35.Left = 7.106541!
        Me.Line35.LineWeight = 1.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 0.0!
        Me.Line35.Width = 0.0001897812!
        Me.Line35.X1 = 7.106731!
        Me.Line35.X2 = 7.106541!
        Me.Line35.Y1 = 0.7875491!
        Me.Line35.Y2 = 0.0!
        '
        'Line36
        '
        Me.Line36.Height = 0.1968504!
        Me.Line36.Left = 4.015749!
        Me.Line36.LineWeight = 1.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 0.1968504!
        Me.Line36.Width = 0.0!
        Me.Line36.X1 = 4.015749!
        Me.Line36.X2 = 4.015749!
        Me.Line36.Y1 = 0.1968504!
        Me.Line36.Y2 = 0.3937008!
        '
        'Line37
        '
        Me.Line37.Height = 0.1968504!
        Me.Line37.Left = 4.645669!
        Me.Line37.LineWeight = 1.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 0.1968504!
        Me.Line37.Width = 0.0!
        Me.Line37.X1 = 4.645669!
        Me.Line37.X2 = 4.645669!
        Me.Line37.Y1 = 0.1968504!
        Me.Line37.Y2 = 0.3937008!
        '
        'Line39
        '
        Me.Line39.Height = 0.0!
        Me.Line39.Left = 3.366455!
        Me.Line39.LineWeight = 1.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 0.3937992!
        Me.Line39.Width = 3.740276!
        Me.Line39.X1 = 3.366455!
        Me.Line39.X2 = 7.106731!
        Me.Line39.Y1 = 0.3937992!
        Me.Line39.Y2 = 0.3937992!
        '
        'Line40
        '
        Me.Line40.Height = 0.0!
        Me.Line40.Left = 3.366455!
        Me.Line40.LineWeight = 1.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 0.590327!
        Me.Line40.Width = 3.740276!
        Me.Line40.X1 = 3.366455!
        Me.Line40.X2 = 7.106731!
        Me.Line40.Y1 = 0.590327!
        Me.Line40.Y2 = 0.590327!
        '
        'Label73
        '
        Me.Label73.Height = 0.7874017!
        Me.Label73.HyperLink = Nothing
        Me.Label73.Left = 0.0!
        Me.Label73.Name = "Label73"
        Me.Label73.Style = "background-color: rgb(224,224,224); font-size: 8.25pt; font-weight: normal; ddo-c" &
    "har-set: 186"
        Me.Label73.Text = "Label73"
        Me.Label73.Top = 0.1574803!
        Me.Label73.Width = 3.385827!
        '
        'Line31
        '
        Me.Line31.Height = 0.0!
        Me.Line31.Left = 3.366455!
        Me.Line31.LineWeight = 1.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 0.7875491!
        Me.Line31.Width = 3.740276!
        Me.Line31.X1 = 3.366455!
        Me.Line31.X2 = 7.106731!
        Me.Line31.Y1 = 0.7875491!
        Me.Line31.Y2 = 0.7875491!
        '
        'Line41
        '
        Me.Line41.Height = 0.0!
        Me.Line41.Left = 0.01992655!
        Me.Line41.LineWeight = 1.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 0.9840772!
        Me.Line41.Width = 7.086804!
        Me.Line41.X1 = 0.01992655!
        Me.Line41.X2 = 7.106731!
        Me.Line41.Y1 = 0.9840772!
        Me.Line41.Y2 = 0.9840772!
        '
        'Line42
        '
        Me.Line42.Height = 1.023622!
        Me.Line42.Left = 3.543307!
        Me.Line42.LineWeight = 1.0!
        Me.Line42.Name = "Line42"
        Me.Line42.Top = 0.944882!
        Me.Line42.Width = 0.0!
        Me.Line42.X1 = 3.543307!
        Me.Line42.X2 = 3.543307!
        Me.Line42.Y1 = 0.944882!
        Me.Line42.Y2 = 1.968504!
        '
        'Label89
        '
        Me.Label89.Height = 0.1965278!
        Me.Label89.HyperLink = Nothing
        Me.Label89.Left = 3.366455!
        Me.Label89.Name = "Label89"
        Me.Label89.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label89.Text = "Uzcenoj./Atlaide(+/-)"
        Me.Label89.Top = 4.920363E-05!
        Me.Label89.Width = 1.279167!
        '
        'Label90
        '
        Me.Label90.Height = 0.1965278!
        Me.Label90.HyperLink = Nothing
        Me.Label90.Left = 6.220622!
        Me.Label90.Name = "Label90"
        Me.Label90.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label90.Text = "Label90"
        Me.Label90.Top = 4.920363E-05!
        Me.Label90.Width = 0.8861111!
        '
        'Line38
        '
        Me.Line38.Height = 0.7874999!
        Me.Line38.Left = 6.220622!
        Me.Line38.LineWeight = 1.0!
        Me.Line38.Name = "Line38"
        Me.Line38.Top = 4.920363E-05!
        Me.Line38.Width = 0.0!
        Me.Line38.X1 = 6.220622!
        Me.Line38.X2 = 6.220622!
        Me.Line38.Y1 = 4.920363E-05!
        Me.Line38.Y2 = 0.7875491!
        '
        'Line30
        '
        Me.Line30.Height = 0.7874999!
        Me.Line30.Left = 3.366455!
        Me.Line30.LineWeight = 1.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 4.920363E-05!
        Me.Line30.Width = 0.0!
        Me.Line30.X1 = 3.366455!
        Me.Line30.X2 = 3.366455!
        Me.Line30.Y1 = 4.920363E-05!
        Me.Line30.Y2 = 0.7875491!
        '
        'Line43
        '
        Me.Line43.Height = 0.0!
        Me.Line43.Left = 3.366455!
        Me.Line43.LineWeight = 1.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 0.196577!
        Me.Line43.Width = 3.740276!
        Me.Line43.X1 = 3.366455!
        Me.Line43.X2 = 7.106731!
        Me.Line43.Y1 = 0.196577!
        Me.Line43.Y2 = 0.196577!
        '
        'TextBox4
        '
        Me.TextBox4.Height = 0.1212599!
        Me.TextBox4.Left = 0.0!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox4.Text = "TextBox4"
        Me.TextBox4.Top = 1.968504!
        Me.TextBox4.Width = 7.086615!
        '
        'Label43
        '
        Me.Label43.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Height = 0.1972222!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 3.366535!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-size: 9pt; font-style: italic; ddo-char-set: 186"
        Me.Label43.Text = "Label43"
        Me.Label43.Top = 0.7874016!
        Me.Label43.Width = 2.854167!
        '
        'Label44
        '
        Me.Label44.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Height = 0.1972222!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 6.220473!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-size: 9pt; font-style: italic; font-weight: normal; text-align: right; ddo-" &
    "char-set: 186"
        Me.Label44.Text = "Label44"
        Me.Label44.Top = 0.7874016!
        Me.Label44.Width = 0.8861111!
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
        Me.Label92.Top = 0.0!
        Me.Label92.Width = 0.7875!
        '
        'arpavad15
        '
        Me.PageSettings.Margins.Bottom = 0.253937!
        Me.PageSettings.Margins.Left = 0.5905512!
        Me.PageSettings.Margins.Right = 0.0!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.126105!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-wei" &
            "ght: bold; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; fon" &
            "t-weight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-wei" &
            "ght: bold; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label95, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label95 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line24 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Image1 As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
