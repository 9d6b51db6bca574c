Partial Class armun1
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(armun1))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line26 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line27 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line28 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line29 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line34 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line19 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line21 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line30 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line31 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line32 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line33 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line36 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line38 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line39 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line40 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line41 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line43 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line47 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label71 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Line49 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label388 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field12, Me.Line25, Me.Line26, Me.Line27, Me.Line28, Me.Line29, Me.TextBox5, Me.TextBox6, Me.Line1, Me.Line34})
        Me.Detail.Height = 0.2153872!
        Me.Detail.Name = "Detail"
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.2362205!
        Me.Field1.Left = 0.3937008!
        Me.Field1.MultiLine = False
        Me.Field1.Name = "Field1"
        Me.Field1.OutputFormat = resources.GetString("Field1.OutputFormat")
        Me.Field1.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0!
        Me.Field1.Width = 0.3149607!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "3"
        Me.Field2.Height = 0.2362205!
        Me.Field2.Left = 1.968504!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: left; ddo-char-set:" &
    " 186"
        Me.Field2.Text = "3"
        Me.Field2.Top = 0!
        Me.Field2.Width = 1.574804!
        '
        'Field5
        '
        Me.Field5.DataField = "4"
        Me.Field5.Height = 0.2362205!
        Me.Field5.Left = 3.543307!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Field5.Text = "4"
        Me.Field5.Top = 0!
        Me.Field5.Width = 1.338583!
        '
        'Field6
        '
        Me.Field6.DataField = "5"
        Me.Field6.Height = 0.2362205!
        Me.Field6.Left = 4.88189!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.Field6.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: right; ddo-char-set" &
    ": 186"
        Me.Field6.Text = "5"
        Me.Field6.Top = 0!
        Me.Field6.Width = 0.7086611!
        '
        'Field12
        '
        Me.Field12.DataField = "2"
        Me.Field12.Height = 0.2362205!
        Me.Field12.Left = 0.7086615!
        Me.Field12.Name = "Field12"
        Me.Field12.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Field12.Text = "2"
        Me.Field12.Top = 0!
        Me.Field12.Width = 1.259843!
        '
        'Line25
        '
        Me.Line25.Height = 0.2362205!
        Me.Line25.Left = 0!
        Me.Line25.LineWeight = 1.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 0!
        Me.Line25.Width = 0!
        Me.Line25.X1 = 0!
        Me.Line25.X2 = 0!
        Me.Line25.Y1 = 0!
        Me.Line25.Y2 = 0.2362205!
        '
        'Line26
        '
        Me.Line26.Height = 0.2362205!
        Me.Line26.Left = 0.3149607!
        Me.Line26.LineWeight = 1.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 0!
        Me.Line26.Width = 0!
        Me.Line26.X1 = 0.3149607!
        Me.Line26.X2 = 0.3149607!
        Me.Line26.Y1 = 0!
        Me.Line26.Y2 = 0.2362205!
        '
        'Line27
        '
        Me.Line27.Height = 0.2362205!
        Me.Line27.Left = 0.3937008!
        Me.Line27.LineWeight = 1.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 0!
        Me.Line27.Width = 0!
        Me.Line27.X1 = 0.3937008!
        Me.Line27.X2 = 0.3937008!
        Me.Line27.Y1 = 0!
        Me.Line27.Y2 = 0.2362205!
        '
        'Line28
        '
        Me.Line28.Height = 0.2362205!
        Me.Line28.Left = 7.007874!
        Me.Line28.LineWeight = 1.0!
        Me.Line28.Name = "Line28"
        Me.Line28.Top = 0!
        Me.Line28.Width = 0!
        Me.Line28.X1 = 7.007874!
        Me.Line28.X2 = 7.007874!
        Me.Line28.Y1 = 0!
        Me.Line28.Y2 = 0.2362205!
        '
        'Line29
        '
        Me.Line29.Height = 0.2362205!
        Me.Line29.Left = 7.086615!
        Me.Line29.LineWeight = 1.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 0!
        Me.Line29.Width = 0!
        Me.Line29.X1 = 7.086615!
        Me.Line29.X2 = 7.086615!
        Me.Line29.Y1 = 0!
        Me.Line29.Y2 = 0.2362205!
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "6"
        Me.TextBox5.Height = 0.2362205!
        Me.TextBox5.Left = 5.590551!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OutputFormat = resources.GetString("TextBox5.OutputFormat")
        Me.TextBox5.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: right; ddo-char-set" &
    ": 186"
        Me.TextBox5.Text = "6"
        Me.TextBox5.Top = 0!
        Me.TextBox5.Width = 0.7086616!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "7"
        Me.TextBox6.Height = 0.2362205!
        Me.TextBox6.Left = 6.299213!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.OutputFormat = resources.GetString("TextBox6.OutputFormat")
        Me.TextBox6.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: right; ddo-char-set" &
    ": 186"
        Me.TextBox6.Text = "7"
        Me.TextBox6.Top = 0!
        Me.TextBox6.Width = 0.708662!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0.3937008!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0!
        Me.Line1.Width = 6.614173!
        Me.Line1.X1 = 7.007874!
        Me.Line1.X2 = 0.3937008!
        Me.Line1.Y1 = 0!
        Me.Line1.Y2 = 0!
        '
        'Line34
        '
        Me.Line34.Height = 0.2362205!
        Me.Line34.Left = 7.007874!
        Me.Line34.LineWeight = 1.0!
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 0!
        Me.Line34.Width = 0!
        Me.Line34.X1 = 7.007874!
        Me.Line34.X2 = 7.007874!
        Me.Line34.Y1 = 0.2362205!
        Me.Line34.Y2 = 0!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label5, Me.Label19, Me.Label23, Me.Label22, Me.Label9, Me.Label4, Me.Label7, Me.Label6, Me.Label20, Me.Label17, Me.Label18, Me.Label16, Me.Label15, Me.Label13, Me.Label12, Me.Label3, Me.Label2, Me.Label25, Me.Label1, Me.Line2, Me.Line3, Me.Line4, Me.Line5, Me.Line6, Me.Line7, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.Label10, Me.Label11, Me.Label8, Me.Line9, Me.Line10, Me.Line11, Me.Label21, Me.Label14, Me.Line12, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line18, Me.Line19, Me.Line20, Me.Line21, Me.Line22, Me.Line23, Me.Line24})
        Me.ReportHeader.Height = 3.937009!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label5
        '
        Me.Label5.Height = 0.2!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.3149607!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: center; ddo-char-set: 186"
        Me.Label5.Text = "Label5"
        Me.Label5.Top = 2.047244!
        Me.Label5.Width = 6.692914!
        '
        'Label19
        '
        Me.Label19.Height = 0.2!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0.3149607!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: center; ddo-char-set: 186"
        Me.Label19.Text = "Par 1099.gada 5.ceturksni"
        Me.Label19.Top = 2.362206!
        Me.Label19.Width = 6.692914!
        '
        'Label23
        '
        Me.Label23.Height = 0.2362203!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 0.3149607!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-s" &
    "et: 186"
        Me.Label23.Text = "Informācija par mikrouzņēmuma darbiniekiem un to ienākumi no mikrouzņēmuma"
        Me.Label23.Top = 3.385828!
        Me.Label23.Width = 6.692914!
        '
        'Label22
        '
        Me.Label22.Height = 0.2!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 0!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label22.Text = "7."
        Me.Label22.Top = 3.307086!
        Me.Label22.Width = 0.3149607!
        '
        'Label9
        '
        Me.Label9.Height = 0.2!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.7086615!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label9.Text = "Saimnieciskās darbības veicējs, kas reģistrēts VID"
        Me.Label9.Top = 1.102362!
        Me.Label9.Width = 2.913386!
        '
        'Label4
        '
        Me.Label4.Height = 0.2!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.7086615!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label4.Text = "Individuālais komersants"
        Me.Label4.Top = 0.8661419!
        Me.Label4.Width = 2.913386!
        '
        'Label7
        '
        Me.Label7.Height = 0.2!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.3149607!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label7.Text = "Mikrouzņēmuma apgrozījuma daļa, kas no gada sākuma pārsniedz 70 000 latu gadā"
        Me.Label7.Top = 2.913386!
        Me.Label7.Width = 6.692914!
        '
        'Label6
        '
        Me.Label6.Height = 0.2!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label6.Text = "6."
        Me.Label6.Top = 2.913386!
        Me.Label6.Width = 0.3149607!
        '
        'Label20
        '
        Me.Label20.Height = 0.2!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 0.3149607!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label20.Text = "Mikrouzņēmuma apgrozījums ceturksnī, kas no gada sākuma nepārsniedz 70000 latu"
        Me.Label20.Top = 2.598425!
        Me.Label20.Width = 6.692914!
        '
        'Label17
        '
        Me.Label17.Height = 0.2!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 0!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label17.Text = "5."
        Me.Label17.Top = 2.598425!
        Me.Label17.Width = 0.3149607!
        '
        'Label18
        '
        Me.Label18.Height = 0.2!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 0!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label18.Text = "4."
        Me.Label18.Top = 2.283464!
        Me.Label18.Width = 0.3149607!
        '
        'Label16
        '
        Me.Label16.Height = 0.2!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0.3149607!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label16.Text = "Mikrouzņēmuma (arī individuālā komersanta) nosaukums vai fiziskās personas vārds," &
    " uzvārds (drukātiem burtiem)"
        Me.Label16.Top = 1.811023!
        Me.Label16.Width = 6.771654!
        '
        'Label15
        '
        Me.Label15.Height = 0.2!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 0!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label15.Text = "3."
        Me.Label15.Top = 1.811023!
        Me.Label15.Width = 0.3149607!
        '
        'Label13
        '
        Me.Label13.Height = 0.2!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 0.3149607!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label13.Text = "Mikrouzņēmuma reģistrācijas kods vai personas kods fiziskai personai (individuālaj" &
    "am komersantam - reģistrācijas kods)"
        Me.Label13.Top = 1.338582!
        Me.Label13.Width = 6.771654!
        '
        'Label12
        '
        Me.Label12.Height = 0.2!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label12.Text = "2."
        Me.Label12.Top = 1.338582!
        Me.Label12.Width = 0.3149607!
        '
        'Label3
        '
        Me.Label3.Height = 0.2!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.3149607!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label3.Text = "Mikrouzņēmuma juridiskā forma (vajadzīgo atzīmēt ar simbolu ""X"")"
        Me.Label3.Top = 0.6299213!
        Me.Label3.Width = 6.771654!
        '
        'Label2
        '
        Me.Label2.Height = 0.2!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label2.Text = "1."
        Me.Label2.Top = 0.6299213!
        Me.Label2.Width = 0.3149607!
        '
        'Label25
        '
        Me.Label25.Height = 0.2362206!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-family: Microsoft Sans Serif; font-size: 12pt; font-weight: bold; text-align" &
    ": center; ddo-char-set: 186"
        Me.Label25.Text = "Mikrouzņēmumu nodokļa deklarācija"
        Me.Label25.Top = 0.3149605!
        Me.Label25.Width = 7.086615!
        '
        'Label1
        '
        Me.Label1.Height = 0.3149607!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 4.72441!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right"
        Me.Label1.Text = "Pielikums MK 31.08.2010. noteik.Nr.819, ar 15.11.2011. not.Nr.871 grozījumiem"
        Me.Label1.Top = 0!
        Me.Label1.Width = 2.362205!
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.6299213!
        Me.Line2.Width = 7.086615!
        Me.Line2.X1 = 0!
        Me.Line2.X2 = 7.086615!
        Me.Line2.Y1 = 0.6299213!
        Me.Line2.Y2 = 0.6299213!
        '
        'Line3
        '
        Me.Line3.Height = 3.307086!
        Me.Line3.Left = 0!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.6299213!
        Me.Line3.Width = 0!
        Me.Line3.X1 = 0!
        Me.Line3.X2 = 0!
        Me.Line3.Y1 = 0.6299213!
        Me.Line3.Y2 = 3.937008!
        '
        'Line4
        '
        Me.Line4.Height = 3.307086!
        Me.Line4.Left = 7.086615!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.6299213!
        Me.Line4.Width = 0!
        Me.Line4.X1 = 7.086615!
        Me.Line4.X2 = 7.086615!
        Me.Line4.Y1 = 3.937008!
        Me.Line4.Y2 = 0.6299213!
        '
        'Line5
        '
        Me.Line5.Height = 0!
        Me.Line5.Left = 0!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 2.598425!
        Me.Line5.Width = 7.086615!
        Me.Line5.X1 = 0!
        Me.Line5.X2 = 7.086615!
        Me.Line5.Y1 = 2.598425!
        Me.Line5.Y2 = 2.598425!
        '
        'Line6
        '
        Me.Line6.Height = 3.307086!
        Me.Line6.Left = 0.3149607!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.6299213!
        Me.Line6.Width = 0!
        Me.Line6.X1 = 0.3149607!
        Me.Line6.X2 = 0.3149607!
        Me.Line6.Y1 = 0.6299213!
        Me.Line6.Y2 = 3.937008!
        '
        'Line7
        '
        Me.Line7.Height = 0!
        Me.Line7.Left = 0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 1.338582!
        Me.Line7.Width = 7.086615!
        Me.Line7.X1 = 0!
        Me.Line7.X2 = 7.086615!
        Me.Line7.Y1 = 1.338582!
        Me.Line7.Y2 = 1.338582!
        '
        'TextBox1
        '
        Me.TextBox1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox1.Height = 0.2!
        Me.TextBox1.Left = 0.3937008!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; text-align: center; ddo-char" &
    "-set: 186"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.8661419!
        Me.TextBox1.Width = 0.2362205!
        '
        'TextBox2
        '
        Me.TextBox2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox2.Height = 0.2!
        Me.TextBox2.Left = 0.3937008!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; text-align: center; ddo-char" &
    "-set: 186"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 1.102362!
        Me.TextBox2.Width = 0.2362205!
        '
        'TextBox3
        '
        Me.TextBox3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.Height = 0.2!
        Me.TextBox3.Left = 3.622047!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; text-align: center; ddo-char" &
    "-set: 186"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.8661419!
        Me.TextBox3.Width = 0.2362205!
        '
        'TextBox4
        '
        Me.TextBox4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox4.Height = 0.2!
        Me.TextBox4.Left = 3.622047!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; text-align: center; ddo-char" &
    "-set: 186"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 1.102362!
        Me.TextBox4.Width = 0.2362205!
        '
        'Label10
        '
        Me.Label10.Height = 0.2!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 3.937008!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label10.Text = "Individuālais  uzņēmums, t.sk. zemn. vai zvejn.saimniecība"
        Me.Label10.Top = 0.8661419!
        Me.Label10.Width = 3.070866!
        '
        'Label11
        '
        Me.Label11.Height = 0.2!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 3.937008!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label11.Text = "Sabiedrība ar ierobežotu atbildību"
        Me.Label11.Top = 1.102362!
        Me.Label11.Width = 3.070866!
        '
        'Label8
        '
        Me.Label8.Height = 0.2!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.3937008!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: center; ddo-char-set: 186"
        Me.Label8.Text = "Label8"
        Me.Label8.Top = 1.574803!
        Me.Label8.Width = 6.692914!
        '
        'Line9
        '
        Me.Line9.Height = 0!
        Me.Line9.Left = 0!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 1.811023!
        Me.Line9.Width = 7.086611!
        Me.Line9.X1 = 0!
        Me.Line9.X2 = 7.086611!
        Me.Line9.Y1 = 1.811023!
        Me.Line9.Y2 = 1.811023!
        '
        'Line10
        '
        Me.Line10.Height = 0!
        Me.Line10.Left = 0!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 2.283464!
        Me.Line10.Width = 7.086611!
        Me.Line10.X1 = 0!
        Me.Line10.X2 = 7.086611!
        Me.Line10.Y1 = 2.283464!
        Me.Line10.Y2 = 2.283464!
        '
        'Line11
        '
        Me.Line11.Height = 0!
        Me.Line11.Left = 0!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 2.913386!
        Me.Line11.Width = 7.086611!
        Me.Line11.X1 = 0!
        Me.Line11.X2 = 7.086611!
        Me.Line11.Y1 = 2.913386!
        Me.Line11.Y2 = 2.913386!
        '
        'Label21
        '
        Me.Label21.Height = 0.2!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 4.645669!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: right; ddo-char-set: 186"
        Me.Label21.Text = "Label21"
        Me.Label21.Top = 2.677166!
        Me.Label21.Width = 2.362205!
        '
        'Label14
        '
        Me.Label14.Height = 0.2!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 4.645669!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: right; ddo-char-set: 186"
        Me.Label14.Text = "Label14"
        Me.Label14.Top = 3.070867!
        Me.Label14.Width = 2.362205!
        '
        'Line12
        '
        Me.Line12.Height = 0!
        Me.Line12.Left = 0!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 3.307086!
        Me.Line12.Width = 7.086611!
        Me.Line12.X1 = 0!
        Me.Line12.X2 = 7.086611!
        Me.Line12.Y1 = 3.307086!
        Me.Line12.Y2 = 3.307086!
        '
        'Label26
        '
        Me.Label26.Height = 0.3149609!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.3937008!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label26.Text = "nr.p.k."
        Me.Label26.Top = 3.622047!
        Me.Label26.Width = 0.3149607!
        '
        'Label27
        '
        Me.Label27.Height = 0.3149609!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 0.7086615!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label27.Text = "vārds"
        Me.Label27.Top = 3.622047!
        Me.Label27.Width = 1.259843!
        '
        'Label28
        '
        Me.Label28.Height = 0.3149609!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 1.968504!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label28.Text = "uzvārds"
        Me.Label28.Top = 3.622047!
        Me.Label28.Width = 1.574803!
        '
        'Label29
        '
        Me.Label29.Height = 0.3149609!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 3.543307!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label29.Text = "personas kods vai reģistrācijas kods"
        Me.Label29.Top = 3.622047!
        Me.Label29.Width = 1.338583!
        '
        'Label30
        '
        Me.Label30.Height = 0.1574804!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 4.88189!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label30.Text = "mēneša ienākums"
        Me.Label30.Top = 3.622048!
        Me.Label30.Width = 2.125985!
        '
        'Label31
        '
        Me.Label31.Height = 0.1574807!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 4.88189!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label31.Text = "I"
        Me.Label31.Top = 3.779528!
        Me.Label31.Width = 0.7086611!
        '
        'Label32
        '
        Me.Label32.Height = 0.1574806!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 5.590551!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label32.Text = "II"
        Me.Label32.Top = 3.779528!
        Me.Label32.Width = 0.7086616!
        '
        'Label33
        '
        Me.Label33.Height = 0.1574806!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 6.299213!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label33.Text = "III"
        Me.Label33.Top = 3.779528!
        Me.Label33.Width = 0.708662!
        '
        'Line13
        '
        Me.Line13.Height = 0!
        Me.Line13.Left = 0.3937008!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 3.385828!
        Me.Line13.Width = 6.614173!
        Me.Line13.X1 = 0.3937008!
        Me.Line13.X2 = 7.007874!
        Me.Line13.Y1 = 3.385828!
        Me.Line13.Y2 = 3.385828!
        '
        'Line14
        '
        Me.Line14.Height = 0!
        Me.Line14.Left = 4.88189!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 3.779528!
        Me.Line14.Width = 2.125984!
        Me.Line14.X1 = 4.88189!
        Me.Line14.X2 = 7.007874!
        Me.Line14.Y1 = 3.779528!
        Me.Line14.Y2 = 3.779528!
        '
        'Line15
        '
        Me.Line15.Height = 9.536743E-07!
        Me.Line15.Left = 0.3937008!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 3.622047!
        Me.Line15.Width = 6.614173!
        Me.Line15.X1 = 0.3937008!
        Me.Line15.X2 = 7.007874!
        Me.Line15.Y1 = 3.622047!
        Me.Line15.Y2 = 3.622048!
        '
        'Line16
        '
        Me.Line16.Height = 0!
        Me.Line16.Left = 0.3937008!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 3.937008!
        Me.Line16.Width = 6.614173!
        Me.Line16.X1 = 0.3937008!
        Me.Line16.X2 = 7.007874!
        Me.Line16.Y1 = 3.937008!
        Me.Line16.Y2 = 3.937008!
        '
        'Line17
        '
        Me.Line17.Height = 0.5511811!
        Me.Line17.Left = 0.3937008!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 3.385828!
        Me.Line17.Width = 8.940697E-08!
        Me.Line17.X1 = 0.3937008!
        Me.Line17.X2 = 0.3937009!
        Me.Line17.Y1 = 3.385828!
        Me.Line17.Y2 = 3.937009!
        '
        'Line18
        '
        Me.Line18.Height = 0.314961!
        Me.Line18.Left = 0.7086614!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 3.622047!
        Me.Line18.Width = 1.192093E-07!
        Me.Line18.X1 = 0.7086615!
        Me.Line18.X2 = 0.7086614!
        Me.Line18.Y1 = 3.622047!
        Me.Line18.Y2 = 3.937008!
        '
        'Line19
        '
        Me.Line19.Height = 0.314961!
        Me.Line19.Left = 1.968504!
        Me.Line19.LineWeight = 1.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 3.622047!
        Me.Line19.Width = 0!
        Me.Line19.X1 = 1.968504!
        Me.Line19.X2 = 1.968504!
        Me.Line19.Y1 = 3.622047!
        Me.Line19.Y2 = 3.937008!
        '
        'Line20
        '
        Me.Line20.Height = 0.314961!
        Me.Line20.Left = 3.543307!
        Me.Line20.LineWeight = 1.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 3.622047!
        Me.Line20.Width = 0!
        Me.Line20.X1 = 3.543307!
        Me.Line20.X2 = 3.543307!
        Me.Line20.Y1 = 3.622047!
        Me.Line20.Y2 = 3.937008!
        '
        'Line21
        '
        Me.Line21.Height = 0.314961!
        Me.Line21.Left = 4.88189!
        Me.Line21.LineWeight = 1.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 3.622047!
        Me.Line21.Width = 0!
        Me.Line21.X1 = 4.88189!
        Me.Line21.X2 = 4.88189!
        Me.Line21.Y1 = 3.622047!
        Me.Line21.Y2 = 3.937008!
        '
        'Line22
        '
        Me.Line22.Height = 0.1574812!
        Me.Line22.Left = 5.590551!
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 3.779528!
        Me.Line22.Width = 0!
        Me.Line22.X1 = 5.590551!
        Me.Line22.X2 = 5.590551!
        Me.Line22.Y1 = 3.779528!
        Me.Line22.Y2 = 3.937009!
        '
        'Line23
        '
        Me.Line23.Height = 0.1574812!
        Me.Line23.Left = 6.299213!
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 3.779528!
        Me.Line23.Width = 0!
        Me.Line23.X1 = 6.299213!
        Me.Line23.X2 = 6.299213!
        Me.Line23.Y1 = 3.779528!
        Me.Line23.Y2 = 3.937009!
        '
        'Line24
        '
        Me.Line24.Height = 0.5511811!
        Me.Line24.Left = 7.007874!
        Me.Line24.LineWeight = 1.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 3.385828!
        Me.Line24.Width = 0!
        Me.Line24.X1 = 7.007874!
        Me.Line24.X2 = 7.007874!
        Me.Line24.Y1 = 3.937009!
        Me.Line24.Y2 = 3.385828!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label69, Me.Label70, Me.Label68, Me.Label56, Me.Label55, Me.Label53, Me.Label52, Me.Label51, Me.Label50, Me.Label49, Me.Label48, Me.Label46, Me.Label45, Me.Label43, Me.Label42, Me.Label40, Me.Label39, Me.Label37, Me.Label36, Me.Label34, Me.Label24, Me.Line8, Me.Line30, Me.Line31, Me.Line32, Me.Line33, Me.Label35, Me.Line35, Me.Label38, Me.Line36, Me.Label41, Me.Line37, Me.Label44, Me.Line38, Me.Line39, Me.Label47, Me.Line40, Me.Label54, Me.Line41, Me.Label59, Me.Line43, Me.Label66, Me.Label67, Me.Line46, Me.Line47, Me.Line48, Me.Label71})
        Me.ReportFooter.Height = 5.148787!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label69
        '
        Me.Label69.Height = 0.2!
        Me.Label69.HyperLink = Nothing
        Me.Label69.Left = 5.433071!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; ddo-char-set: 186"
        Me.Label69.Text = "(datums)"
        Me.Label69.Top = 4.72441!
        Me.Label69.Width = 1.0!
        '
        'Label70
        '
        Me.Label70.Height = 0.2!
        Me.Label70.HyperLink = Nothing
        Me.Label70.Left = 0.3937008!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt"
        Me.Label70.Text = "(paraksts)"
        Me.Label70.Top = 4.72441!
        Me.Label70.Width = 1.0!
        '
        'Label68
        '
        Me.Label68.Height = 0.2!
        Me.Label68.HyperLink = Nothing
        Me.Label68.Left = 2.677166!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; ddo-char-set: 186"
        Me.Label68.Text = "(vārds, uzvārds)"
        Me.Label68.Top = 4.409449!
        Me.Label68.Width = 1.259843!
        '
        'Label56
        '
        Me.Label56.Height = 0.2362204!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 0.3149607!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label56.Text = "Kopā aprēķinātais mikrouzņēmumu nodoklis (8.r. + 9.r. + 11.r. + 14.r.)"
        Me.Label56.Top = 3.070866!
        Me.Label56.Width = 6.771654!
        '
        'Label55
        '
        Me.Label55.Height = 0.2!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 0!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label55.Text = "15."
        Me.Label55.Top = 3.070866!
        Me.Label55.Width = 0.3149607!
        '
        'Label53
        '
        Me.Label53.Height = 0.3149608!
        Me.Label53.HyperLink = Nothing
        Me.Label53.Left = 0.3149607!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label53.Text = "Aprēķinātais mikrouzņēmumu nodoklis par darbinieka skaita pārsnieguma daļu, ja mi" &
    "krouzņēmumā ir vairāk par 5 darbiniekiem ceturksnī ((5.r.+6.r.) x 13.r.)"
        Me.Label53.Top = 2.598425!
        Me.Label53.Width = 6.771654!
        '
        'Label52
        '
        Me.Label52.Height = 0.2!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 0!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label52.Text = "14."
        Me.Label52.Top = 2.598425!
        Me.Label52.Width = 0.3149607!
        '
        'Label51
        '
        Me.Label51.Height = 0.2!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 4.645669!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: right; ddo-char-set: 186"
        Me.Label51.Text = "Label51"
        Me.Label51.Top = 2.362205!
        Me.Label51.Width = 2.362205!
        '
        'Label50
        '
        Me.Label50.Height = 0.3149608!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 0.3149607!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label50.Text = "Papildus piemērojamā mikrouzņēmumu nodokļa likme, ja mikrouzņēmumā ir vairāk par " &
    "pieciem darbiniekiem ceturksnī (12.r. x 2%)"
        Me.Label50.Top = 2.125984!
        Me.Label50.Width = 6.771654!
        '
        'Label49
        '
        Me.Label49.Height = 0.2!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 0!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label49.Text = "13."
        Me.Label49.Top = 2.125984!
        Me.Label49.Width = 0.3149607!
        '
        'Label48
        '
        Me.Label48.Height = 0.2362207!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 5.984252!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; ddo-char-" &
    "set: 186"
        Me.Label48.Text = "darbinieks/(-i)"
        Me.Label48.Top = 1.889764!
        Me.Label48.Width = 1.102362!
        '
        'Label46
        '
        Me.Label46.Height = 0.2362204!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 0.3149607!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label46.Text = "Mikrouzņēmuma darbinieku skaits, kas pārsniedz 5 darbiniekus ceturksnī"
        Me.Label46.Top = 1.732284!
        Me.Label46.Width = 6.771654!
        '
        'Label45
        '
        Me.Label45.Height = 0.2!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 0!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label45.Text = "12."
        Me.Label45.Top = 1.732284!
        Me.Label45.Width = 0.3149607!
        '
        'Label43
        '
        Me.Label43.Height = 0.2362204!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 0.3149607!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label43.Text = "Aprēķinātais mikrouzņēmuma nodoklis par darbinieku ienākuma pārsnieguma daļu (10." &
    "r. x 20%)"
        Me.Label43.Top = 1.338583!
        Me.Label43.Width = 6.771654!
        '
        'Label42
        '
        Me.Label42.Height = 0.2!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 0!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label42.Text = "11."
        Me.Label42.Top = 1.338583!
        Me.Label42.Width = 0.3149607!
        '
        'Label40
        '
        Me.Label40.Height = 0.2362204!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 0.3149607!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label40.Text = "Mikrouzņēmuma darbinieku ienākumu pārsnieguma daļa, kas pārsniedz 500 latu mēnesī"
        Me.Label40.Top = 0.944882!
        Me.Label40.Width = 6.771654!
        '
        'Label39
        '
        Me.Label39.Height = 0.2!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 0!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label39.Text = "10."
        Me.Label39.Top = 0.944882!
        Me.Label39.Width = 0.3149607!
        '
        'Label37
        '
        Me.Label37.Height = 0.2362204!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 0.3149607!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label37.Text = "Aprēķinātais mikrouzņēmumu nodoklis no mikrouzņēmuma apgrozījuma pārsnieguma daļa" &
    "s (6.r. x 20%)"
        Me.Label37.Top = 0.5511811!
        Me.Label37.Width = 6.771654!
        '
        'Label36
        '
        Me.Label36.Height = 0.2!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 0!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label36.Text = "9."
        Me.Label36.Top = 0.5511811!
        Me.Label36.Width = 0.3149607!
        '
        'Label34
        '
        Me.Label34.Height = 0.3149606!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 0.3149607!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label34.Text = "Aprēķinātais mikrouzņēmumu nodoklis 9% apmērā no apgrozījuma, kas no gada sākuma " &
    "nepārsniedz 70000 latu (5.r. x 9%)"
        Me.Label34.Top = 0.07874016!
        Me.Label34.Width = 6.771654!
        '
        'Label24
        '
        Me.Label24.Height = 0.2!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 0!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label24.Text = "8."
        Me.Label24.Top = 0.07874016!
        Me.Label24.Width = 0.3149607!
        '
        'Line8
        '
        Me.Line8.Height = 0!
        Me.Line8.Left = 0.3937008!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0!
        Me.Line8.Width = 6.614173!
        Me.Line8.X1 = 0.3937008!
        Me.Line8.X2 = 7.007874!
        Me.Line8.Y1 = 0!
        Me.Line8.Y2 = 0!
        '
        'Line30
        '
        Me.Line30.Height = 3.543307!
        Me.Line30.Left = 0.3149607!
        Me.Line30.LineWeight = 1.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 0!
        Me.Line30.Width = 2.980232E-08!
        Me.Line30.X1 = 0.3149607!
        Me.Line30.X2 = 0.3149607!
        Me.Line30.Y1 = 0!
        Me.Line30.Y2 = 3.543307!
        '
        'Line31
        '
        Me.Line31.Height = 3.543307!
        Me.Line31.Left = 0!
        Me.Line31.LineWeight = 1.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 0!
        Me.Line31.Width = 0!
        Me.Line31.X1 = 0!
        Me.Line31.X2 = 0!
        Me.Line31.Y1 = 0!
        Me.Line31.Y2 = 3.543307!
        '
        'Line32
        '
        Me.Line32.Height = 3.543307!
        Me.Line32.Left = 7.086615!
        Me.Line32.LineWeight = 1.0!
        Me.Line32.Name = "Line32"
        Me.Line32.Top = 0!
        Me.Line32.Width = 4.768372E-07!
        Me.Line32.X1 = 7.086615!
        Me.Line32.X2 = 7.086615!
        Me.Line32.Y1 = 3.543307!
        Me.Line32.Y2 = 0!
        '
        'Line33
        '
        Me.Line33.Height = 0!
        Me.Line33.Left = 0!
        Me.Line33.LineWeight = 1.0!
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 0.07874016!
        Me.Line33.Width = 7.086615!
        Me.Line33.X1 = 0!
        Me.Line33.X2 = 7.086615!
        Me.Line33.Y1 = 0.07874016!
        Me.Line33.Y2 = 0.07874016!
        '
        'Label35
        '
        Me.Label35.Height = 0.2!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 4.645669!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: right; ddo-char-set: 186"
        Me.Label35.Text = "Label35"
        Me.Label35.Top = 0.3149607!
        Me.Label35.Width = 2.362205!
        '
        'Line35
        '
        Me.Line35.Height = 0!
        Me.Line35.Left = 0!
        Me.Line35.LineWeight = 1.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 0.5511811!
        Me.Line35.Width = 7.086618!
        Me.Line35.X1 = 0!
        Me.Line35.X2 = 7.086618!
        Me.Line35.Y1 = 0.5511811!
        Me.Line35.Y2 = 0.5511811!
        '
        'Label38
        '
        Me.Label38.Height = 0.2!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 4.645669!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: right; ddo-char-set: 186"
        Me.Label38.Text = "Label38"
        Me.Label38.Top = 0.7086615!
        Me.Label38.Width = 2.362205!
        '
        'Line36
        '
        Me.Line36.Height = 0!
        Me.Line36.Left = 0!
        Me.Line36.LineWeight = 1.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 0.944882!
        Me.Line36.Width = 7.086618!
        Me.Line36.X1 = 0!
        Me.Line36.X2 = 7.086618!
        Me.Line36.Y1 = 0.944882!
        Me.Line36.Y2 = 0.944882!
        '
        'Label41
        '
        Me.Label41.Height = 0.2!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 4.645669!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: right; ddo-char-set: 186"
        Me.Label41.Text = "Label41"
        Me.Label41.Top = 1.102362!
        Me.Label41.Width = 2.362205!
        '
        'Line37
        '
        Me.Line37.Height = 0!
        Me.Line37.Left = 0!
        Me.Line37.LineWeight = 1.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 1.338583!
        Me.Line37.Width = 7.086618!
        Me.Line37.X1 = 0!
        Me.Line37.X2 = 7.086618!
        Me.Line37.Y1 = 1.338583!
        Me.Line37.Y2 = 1.338583!
        '
        'Label44
        '
        Me.Label44.Height = 0.2!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 4.645669!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: right; ddo-char-set: 186"
        Me.Label44.Text = "Label44"
        Me.Label44.Top = 1.496063!
        Me.Label44.Width = 2.362205!
        '
        'Line38
        '
        Me.Line38.Height = 0!
        Me.Line38.Left = 0!
        Me.Line38.LineWeight = 1.0!
        Me.Line38.Name = "Line38"
        Me.Line38.Top = 1.732284!
        Me.Line38.Width = 7.086618!
        Me.Line38.X1 = 0!
        Me.Line38.X2 = 7.086618!
        Me.Line38.Y1 = 1.732284!
        Me.Line38.Y2 = 1.732284!
        '
        'Line39
        '
        Me.Line39.Height = 0!
        Me.Line39.Left = 0!
        Me.Line39.LineWeight = 1.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 2.125984!
        Me.Line39.Width = 7.086618!
        Me.Line39.X1 = 0!
        Me.Line39.X2 = 7.086618!
        Me.Line39.Y1 = 2.125984!
        Me.Line39.Y2 = 2.125984!
        '
        'Label47
        '
        Me.Label47.Height = 0.2!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 3.543307!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: right; ddo-char-set: 186"
        Me.Label47.Text = "Label47"
        Me.Label47.Top = 1.889764!
        Me.Label47.Width = 2.362205!
        '
        'Line40
        '
        Me.Line40.Height = 0!
        Me.Line40.Left = 0!
        Me.Line40.LineWeight = 1.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 2.598425!
        Me.Line40.Width = 7.086618!
        Me.Line40.X1 = 0!
        Me.Line40.X2 = 7.086618!
        Me.Line40.Y1 = 2.598425!
        Me.Line40.Y2 = 2.598425!
        '
        'Label54
        '
        Me.Label54.Height = 0.2!
        Me.Label54.HyperLink = Nothing
        Me.Label54.Left = 4.72441!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: right; ddo-char-set: 186"
        Me.Label54.Text = "Label54"
        Me.Label54.Top = 2.834646!
        Me.Label54.Width = 2.362205!
        '
        'Line41
        '
        Me.Line41.Height = 0!
        Me.Line41.Left = 0!
        Me.Line41.LineWeight = 1.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 3.070866!
        Me.Line41.Width = 7.086618!
        Me.Line41.X1 = 0!
        Me.Line41.X2 = 7.086618!
        Me.Line41.Y1 = 3.070866!
        Me.Line41.Y2 = 3.070866!
        '
        'Label59
        '
        Me.Label59.Height = 0.2!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 4.72441!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-alig" &
    "n: right; ddo-char-set: 186"
        Me.Label59.Text = "Label59"
        Me.Label59.Top = 3.307087!
        Me.Label59.Width = 2.362205!
        '
        'Line43
        '
        Me.Line43.Height = 0!
        Me.Line43.Left = 0!
        Me.Line43.LineWeight = 1.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 3.543307!
        Me.Line43.Width = 7.086618!
        Me.Line43.X1 = 0!
        Me.Line43.X2 = 7.086618!
        Me.Line43.Y1 = 3.543307!
        Me.Line43.Y2 = 3.543307!
        '
        'Label66
        '
        Me.Label66.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Height = 0.3149606!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 0!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label66.Text = "Apliecinu, ka visa sniegtā informācija ir pilnīga un patiesa." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Apzinos, ka par nepatiesu ziņu s" &
    "niegšanu mani var saukt pie likumos noteiktās atbildības."
        Me.Label66.Top = 3.700788!
        Me.Label66.Width = 7.086615!
        '
        'Label67
        '
        Me.Label67.Height = 0.2362204!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 0!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label67.Text = "Atbildīgā persona"
        Me.Label67.Top = 4.094488!
        Me.Label67.Width = 1.338583!
        '
        'Line46
        '
        Me.Line46.Height = 0!
        Me.Line46.Left = 0!
        Me.Line46.LineWeight = 1.0!
        Me.Line46.Name = "Line46"
        Me.Line46.Top = 4.409449!
        Me.Line46.Width = 7.086615!
        Me.Line46.X1 = 0!
        Me.Line46.X2 = 7.086615!
        Me.Line46.Y1 = 4.409449!
        Me.Line46.Y2 = 4.409449!
        '
        'Line47
        '
        Me.Line47.Height = 0!
        Me.Line47.Left = 0!
        Me.Line47.LineWeight = 1.0!
        Me.Line47.Name = "Line47"
        Me.Line47.Top = 4.72441!
        Me.Line47.Width = 2.047244!
        Me.Line47.X1 = 0!
        Me.Line47.X2 = 2.047244!
        Me.Line47.Y1 = 4.72441!
        Me.Line47.Y2 = 4.72441!
        '
        'Line48
        '
        Me.Line48.Height = 0!
        Me.Line48.Left = 4.88189!
        Me.Line48.LineWeight = 1.0!
        Me.Line48.Name = "Line48"
        Me.Line48.Top = 4.72441!
        Me.Line48.Width = 2.204725!
        Me.Line48.X1 = 4.88189!
        Me.Line48.X2 = 7.086615!
        Me.Line48.Y1 = 4.72441!
        Me.Line48.Y2 = 4.72441!
        '
        'Label71
        '
        Me.Label71.Height = 0.236221!
        Me.Label71.HyperLink = Nothing
        Me.Label71.Left = 0!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt"
        Me.Label71.Text = "Piezīme. Dokumenta rekvizītus ""datums"" un ""paraksts"" neaizpilda, ja elektroniskai" &
    "s dokuments ir sagatavots atbilstoši normatīvajiem aktiem par elektronisko doku" &
    "mentu noformēšanu."
        Me.Label71.Top = 4.88189!
        Me.Label71.Width = 7.086615!
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0.0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line49, Me.Label388, Me.ReportInfo1})
        Me.PageFooter1.Height = 0.1770833!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Line49
        '
        Me.Line49.Height = 0.0!
        Me.Line49.Left = 0.0!
        Me.Line49.LineWeight = 1.0!
        Me.Line49.Name = "Line49"
        Me.Line49.Top = 0.0!
        Me.Line49.Width = 7.086618!
        Me.Line49.X1 = 0.0!
        Me.Line49.X2 = 7.086618!
        Me.Line49.Y1 = 0.0!
        Me.Line49.Y2 = 0.0!
        '
        'Label388
        '
        Me.Label388.Height = 0.1574803!
        Me.Label388.HyperLink = Nothing
        Me.Label388.Left = 2.755905!
        Me.Label388.Name = "Label388"
        Me.Label388.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: right; white-spa" &
    "ce: nowrap; ddo-char-set: 186"
        Me.Label388.Text = "Label388"
        Me.Label388.Top = 0.0!
        Me.Label388.Width = 4.330709!
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Lpp. {PageNumber} , kopā: {PageCount}"
        Me.ReportInfo1.Height = 0.1574803!
        Me.ReportInfo1.Left = 0.0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; ddo-char-set: 186"
        Me.ReportInfo1.Top = 0.0!
        Me.ReportInfo1.Width = 1.417323!
        '
        'armun1
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.144525!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon" &
            "t-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold;" &
            " font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon" &
            "t-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
