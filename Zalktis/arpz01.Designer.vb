<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class arpz01
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpz01))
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
        Me.Field15 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field16 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field17 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field18 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field19 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field20 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field21 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field22 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field23 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field24 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field25 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field26 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field27 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field28 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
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
        Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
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
        CType(Me.Field15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field8, Me.Field9, Me.Field10, Me.Field11, Me.Field12, Me.Field15, Me.Field16, Me.Field17, Me.Field18, Me.Field19})
        Me.Detail.Height = 0.1979167!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Field1
        '
        Me.Field1.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field1.DataField = "2"
        Me.Field1.Height = 0.1965278!
        Me.Field1.Left = 0.6888889!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field1.Text = "2"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 1.575!
        '
        'Field2
        '
        Me.Field2.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field2.DataField = "3"
        Me.Field2.Height = 0.1965278!
        Me.Field2.Left = 2.263889!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field2.Text = "3"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 0.4923611!
        '
        'Field5
        '
        Me.Field5.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field5.DataField = "4"
        Me.Field5.Height = 0.1965278!
        Me.Field5.Left = 2.75625!
        Me.Field5.Name = "Field5"
        Me.Field5.OutputFormat = resources.GetString("Field5.OutputFormat")
        Me.Field5.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field5.Text = "4"
        Me.Field5.Top = 0.0!
        Me.Field5.Width = 0.5902778!
        '
        'Field6
        '
        Me.Field6.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field6.DataField = "5"
        Me.Field6.Height = 0.1965278!
        Me.Field6.Left = 3.346528!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.Field6.Style = "font-size: 8.5pt; text-align: left; vertical-align: top; ddo-char-set: 186"
        Me.Field6.Text = "5"
        Me.Field6.Top = 0.0!
        Me.Field6.Width = 0.4923611!
        '
        'Field7
        '
        Me.Field7.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field7.DataField = "6"
        Me.Field7.Height = 0.1965278!
        Me.Field7.Left = 3.838889!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field7.Text = "6"
        Me.Field7.Top = 0.0!
        Me.Field7.Width = 0.7868056!
        '
        'Field8
        '
        Me.Field8.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field8.DataField = "7"
        Me.Field8.Height = 0.1965278!
        Me.Field8.Left = 4.625694!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = resources.GetString("Field8.OutputFormat")
        Me.Field8.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field8.Text = "7"
        Me.Field8.Top = 0.0!
        Me.Field8.Width = 0.5909722!
        '
        'Field9
        '
        Me.Field9.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field9.DataField = "10"
        Me.Field9.Height = 0.1965278!
        Me.Field9.Left = 6.495833!
        Me.Field9.Name = "Field9"
        Me.Field9.OutputFormat = resources.GetString("Field9.OutputFormat")
        Me.Field9.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field9.Text = "10"
        Me.Field9.Top = 0.0!
        Me.Field9.Width = 0.5909722!
        '
        'Field10
        '
        Me.Field10.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.DataField = "1"
        Me.Field10.Height = 0.1965278!
        Me.Field10.Left = 0.0!
        Me.Field10.Name = "Field10"
        Me.Field10.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field10.Text = "1"
        Me.Field10.Top = 0.0!
        Me.Field10.Width = 0.6888889!
        '
        'Field11
        '
        Me.Field11.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field11.DataField = "8"
        Me.Field11.Height = 0.1965278!
        Me.Field11.Left = 5.216667!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
        Me.Field11.Text = "8"
        Me.Field11.Top = 0.0!
        Me.Field11.Width = 0.4916667!
        '
        'Field12
        '
        Me.Field12.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field12.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.DataField = "9"
        Me.Field12.Height = 0.1965278!
        Me.Field12.Left = 5.708333!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field12.Text = "9"
        Me.Field12.Top = 0.0!
        Me.Field12.Width = 0.7875!
        '
        'Field15
        '
        Me.Field15.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field15.DataField = "11"
        Me.Field15.Height = 0.1965278!
        Me.Field15.Left = 7.086805!
        Me.Field15.Name = "Field15"
        Me.Field15.OutputFormat = resources.GetString("Field15.OutputFormat")
        Me.Field15.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
        Me.Field15.Text = "11"
        Me.Field15.Top = 0.0!
        Me.Field15.Width = 0.4916667!
        '
        'Field16
        '
        Me.Field16.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field16.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field16.DataField = "12"
        Me.Field16.Height = 0.1965278!
        Me.Field16.Left = 7.578472!
        Me.Field16.Name = "Field16"
        Me.Field16.OutputFormat = resources.GetString("Field16.OutputFormat")
        Me.Field16.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field16.Text = "12"
        Me.Field16.Top = 0.0!
        Me.Field16.Width = 0.7875!
        '
        'Field17
        '
        Me.Field17.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field17.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field17.DataField = "13"
        Me.Field17.Height = 0.1965278!
        Me.Field17.Left = 8.365973!
        Me.Field17.Name = "Field17"
        Me.Field17.OutputFormat = resources.GetString("Field17.OutputFormat")
        Me.Field17.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field17.Text = "13"
        Me.Field17.Top = 0.0!
        Me.Field17.Width = 0.5909722!
        '
        'Field18
        '
        Me.Field18.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field18.DataField = "14"
        Me.Field18.Height = 0.1965278!
        Me.Field18.Left = 8.956944!
        Me.Field18.Name = "Field18"
        Me.Field18.OutputFormat = resources.GetString("Field18.OutputFormat")
        Me.Field18.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
        Me.Field18.Text = "14"
        Me.Field18.Top = 0.0!
        Me.Field18.Width = 0.4916667!
        '
        'Field19
        '
        Me.Field19.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field19.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field19.DataField = "15"
        Me.Field19.Height = 0.1965278!
        Me.Field19.Left = 9.448611!
        Me.Field19.Name = "Field19"
        Me.Field19.OutputFormat = resources.GetString("Field19.OutputFormat")
        Me.Field19.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field19.Text = "15"
        Me.Field19.Top = 0.0!
        Me.Field19.Width = 0.7875!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.Label7, Me.Label9, Me.Label10, Me.Label12, Me.Label31, Me.Label32})
        Me.ReportHeader.Height = 0.9791667!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label6
        '
        Me.Label6.Height = 0.1576389!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label6.Text = "Firmas, organizācijas nosaukums:"
        Me.Label6.Top = 0.0!
        Me.Label6.Width = 1.889583!
        '
        'Label7
        '
        Me.Label7.Height = 0.1576389!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label7.Text = "Reģistrācijas nr."
        Me.Label7.Top = 0.1576389!
        Me.Label7.Width = 1.889583!
        '
        'Label9
        '
        Me.Label9.Height = 0.1576389!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 1.889583!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label9.Text = "Label9"
        Me.Label9.Top = 0.0!
        Me.Label9.Width = 4.803472!
        '
        'Label10
        '
        Me.Label10.Height = 0.1576389!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 1.889583!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label10.Text = "Label10"
        Me.Label10.Top = 0.1576389!
        Me.Label10.Width = 4.803472!
        '
        'Label12
        '
        Me.Label12.Height = 0.1965278!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0.7875!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label12.Text = "Preču apgrozījumu pārskats"
        Me.Label12.Top = 0.39375!
        Me.Label12.Width = 8.267361!
        '
        'Label31
        '
        Me.Label31.Height = 0.2951389!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 0.0!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label31.Text = "Atlases nosacījumi:"
        Me.Label31.Top = 0.6888889!
        Me.Label31.Width = 1.18125!
        '
        'Label32
        '
        Me.Label32.Height = 0.2951389!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 1.18125!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label32.Text = "Label32"
        Me.Label32.Top = 0.6888889!
        Me.Label32.Width = 8.661111!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label26, Me.Line7, Me.Label42, Me.Field20, Me.Field21, Me.Field22, Me.Field23, Me.Field24, Me.Field25, Me.Field26, Me.Field27, Me.Field28, Me.Label43, Me.Line8, Me.Line9, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line18, Me.Line19, Me.Line20, Me.Line21, Me.Line22, Me.Line23, Me.Line24, Me.Line25})
        Me.ReportFooter.Height = 0.4895833!
        Me.ReportFooter.KeepTogether = True
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label26
        '
        Me.Label26.Height = 0.1972222!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.09861111!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 8.5pt; vertical-align: top; ddo-char-set: 186"
        Me.Label26.Text = "Grāmatvedis: ______________________"
        Me.Label26.Top = 0.2951389!
        Me.Label26.Width = 3.247917!
        '
        'Line7
        '
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 0.0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.0!
        Me.Line7.Width = 10.23611!
        Me.Line7.X1 = 0.0!
        Me.Line7.X2 = 10.23611!
        Me.Line7.Y1 = 0.0!
        Me.Line7.Y2 = 0.0!
        '
        'Label42
        '
        Me.Label42.Height = 0.1965278!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 0.0!
        Me.Label42.MultiLine = False
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 8.5pt; vertical-align: top; ddo-char-set: 186"
        Me.Label42.Text = "Ierakstu daudzums:"
        Me.Label42.Top = 0.0!
        Me.Label42.Width = 1.18125!
        '
        'Field20
        '
        Me.Field20.DataField = "1"
        Me.Field20.Height = 0.1965278!
        Me.Field20.Left = 1.18125!
        Me.Field20.Name = "Field20"
        Me.Field20.Style = "font-size: 8.5pt; text-align: center; vertical-align: top; ddo-char-set: 186"
        Me.Field20.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
        Me.Field20.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field20.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field20.Text = "1"
        Me.Field20.Top = 0.0!
        Me.Field20.Width = 0.39375!
        '
        'Field21
        '
        Me.Field21.DataField = "4"
        Me.Field21.Height = 0.1965278!
        Me.Field21.Left = 2.75625!
        Me.Field21.Name = "Field21"
        Me.Field21.OutputFormat = resources.GetString("Field21.OutputFormat")
        Me.Field21.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field21.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field21.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field21.Text = "4"
        Me.Field21.Top = 0.0!
        Me.Field21.Width = 0.5902778!
        '
        'Field22
        '
        Me.Field22.DataField = "6"
        Me.Field22.Height = 0.1965278!
        Me.Field22.Left = 3.838889!
        Me.Field22.Name = "Field22"
        Me.Field22.OutputFormat = resources.GetString("Field22.OutputFormat")
        Me.Field22.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field22.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field22.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field22.Text = "6"
        Me.Field22.Top = 0.0!
        Me.Field22.Width = 0.7868056!
        '
        'Field23
        '
        Me.Field23.DataField = "7"
        Me.Field23.Height = 0.1965278!
        Me.Field23.Left = 4.625694!
        Me.Field23.Name = "Field23"
        Me.Field23.OutputFormat = resources.GetString("Field23.OutputFormat")
        Me.Field23.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field23.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field23.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field23.Text = "7"
        Me.Field23.Top = 0.0!
        Me.Field23.Width = 0.5909722!
        '
        'Field24
        '
        Me.Field24.DataField = "9"
        Me.Field24.Height = 0.1965278!
        Me.Field24.Left = 5.708333!
        Me.Field24.Name = "Field24"
        Me.Field24.OutputFormat = resources.GetString("Field24.OutputFormat")
        Me.Field24.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field24.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field24.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field24.Text = "9"
        Me.Field24.Top = 0.0!
        Me.Field24.Width = 0.7875!
        '
        'Field25
        '
        Me.Field25.DataField = "10"
        Me.Field25.Height = 0.1965278!
        Me.Field25.Left = 6.495833!
        Me.Field25.Name = "Field25"
        Me.Field25.OutputFormat = resources.GetString("Field25.OutputFormat")
        Me.Field25.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field25.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field25.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field25.Text = "10"
        Me.Field25.Top = 0.0!
        Me.Field25.Width = 0.5909722!
        '
        'Field26
        '
        Me.Field26.DataField = "12"
        Me.Field26.Height = 0.1965278!
        Me.Field26.Left = 7.578472!
        Me.Field26.Name = "Field26"
        Me.Field26.OutputFormat = resources.GetString("Field26.OutputFormat")
        Me.Field26.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field26.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field26.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field26.Text = "12"
        Me.Field26.Top = 0.0!
        Me.Field26.Width = 0.7875!
        '
        'Field27
        '
        Me.Field27.DataField = "13"
        Me.Field27.Height = 0.1965278!
        Me.Field27.Left = 8.365973!
        Me.Field27.Name = "Field27"
        Me.Field27.OutputFormat = resources.GetString("Field27.OutputFormat")
        Me.Field27.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field27.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field27.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field27.Text = "13"
        Me.Field27.Top = 0.0!
        Me.Field27.Width = 0.5909722!
        '
        'Field28
        '
        Me.Field28.DataField = "15"
        Me.Field28.Height = 0.1965278!
        Me.Field28.Left = 9.448611!
        Me.Field28.Name = "Field28"
        Me.Field28.OutputFormat = resources.GetString("Field28.OutputFormat")
        Me.Field28.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field28.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field28.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field28.Text = "15"
        Me.Field28.Top = 0.0!
        Me.Field28.Width = 0.7875!
        '
        'Label43
        '
        Me.Label43.Height = 0.1965278!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 1.96875!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-size: 8.5pt; vertical-align: top; ddo-char-set: 186"
        Me.Label43.Text = "Kopā:"
        Me.Label43.Top = 0.0!
        Me.Label43.Width = 0.7875!
        '
        'Line8
        '
        Me.Line8.Height = 0.0!
        Me.Line8.Left = 0.0!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.1965278!
        Me.Line8.Width = 10.23611!
        Me.Line8.X1 = 0.0!
        Me.Line8.X2 = 10.23611!
        Me.Line8.Y1 = 0.1965278!
        Me.Line8.Y2 = 0.1965278!
        '
        'Line9
        '
        Me.Line9.Height = 0.1965278!
        Me.Line9.Left = 1.96875!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0.0!
        Me.Line9.Width = 0.0!
        Me.Line9.X1 = 1.96875!
        Me.Line9.X2 = 1.96875!
        Me.Line9.Y1 = 0.1965278!
        Me.Line9.Y2 = 0.0!
        '
        'Line10
        '
        Me.Line10.Height = 0.1965278!
        Me.Line10.Left = 2.75625!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.0!
        Me.Line10.Width = 0.0!
        Me.Line10.X1 = 2.75625!
        Me.Line10.X2 = 2.75625!
        Me.Line10.Y1 = 0.0!
        Me.Line10.Y2 = 0.1965278!
        '
        'Line11
        '
        Me.Line11.Height = 0.1965278!
        Me.Line11.Left = 3.346528!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0.0!
        Me.Line11.Width = 0.0!
        Me.Line11.X1 = 3.346528!
        Me.Line11.X2 = 3.346528!
        Me.Line11.Y1 = 0.0!
        Me.Line11.Y2 = 0.1965278!
        '
        'Line12
        '
        Me.Line12.Height = 0.1965278!
        Me.Line12.Left = 3.838889!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0.0!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 3.838889!
        Me.Line12.X2 = 3.838889!
        Me.Line12.Y1 = 0.0!
        Me.Line12.Y2 = 0.1965278!
        '
        'Line13
        '
        Me.Line13.Height = 0.1965278!
        Me.Line13.Left = 4.625694!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0.0!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 4.625694!
        Me.Line13.X2 = 4.625694!
        Me.Line13.Y1 = 0.0!
        Me.Line13.Y2 = 0.1965278!
        '
        'Line14
        '
        Me.Line14.Height = 0.1965278!
        Me.Line14.Left = 5.216667!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 0.0!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 5.216667!
        Me.Line14.X2 = 5.216667!
        Me.Line14.Y1 = 0.0!
        Me.Line14.Y2 = 0.1965278!
        '
        'Line15
        '
        Me.Line15.Height = 0.1965278!
        Me.Line15.Left = 5.708333!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 0.0!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 5.708333!
        Me.Line15.X2 = 5.708333!
        Me.Line15.Y1 = 0.0!
        Me.Line15.Y2 = 0.1965278!
        '
        'Line16
        '
        Me.Line16.Height = 0.1965278!
        Me.Line16.Left = 6.495833!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0.0!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 6.495833!
        Me.Line16.X2 = 6.495833!
        Me.Line16.Y1 = 0.0!
        Me.Line16.Y2 = 0.1965278!
        '
        'Line17
        '
        Me.Line17.Height = 0.1965278!
        Me.Line17.Left = 7.086805!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 0.0!
        Me.Line17.Width = 0.0!
        Me.Line17.X1 = 7.086805!
        Me.Line17.X2 = 7.086805!
        Me.Line17.Y1 = 0.0!
        Me.Line17.Y2 = 0.1965278!
        '
        'Line18
        '
        Me.Line18.Height = 0.1965278!
        Me.Line18.Left = 7.578472!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 0.0!
        Me.Line18.Width = 0.0!
        Me.Line18.X1 = 7.578472!
        Me.Line18.X2 = 7.578472!
        Me.Line18.Y1 = 0.0!
        Me.Line18.Y2 = 0.1965278!
        '
        'Line19
        '
        Me.Line19.Height = 0.1965278!
        Me.Line19.Left = 8.365973!
        Me.Line19.LineWeight = 1.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 0.0!
        Me.Line19.Width = 0.0!
        Me.Line19.X1 = 8.365973!
        Me.Line19.X2 = 8.365973!
        Me.Line19.Y1 = 0.0!
        Me.Line19.Y2 = 0.1965278!
        '
        'Line20
        '
        Me.Line20.Height = 0.1965278!
        Me.Line20.Left = 8.956944!
        Me.Line20.LineWeight = 1.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 0.0!
        Me.Line20.Width = 0.0!
        Me.Line20.X1 = 8.956944!
        Me.Line20.X2 = 8.956944!
        Me.Line20.Y1 = 0.0!
        Me.Line20.Y2 = 0.1965278!
        '
        'Line21
        '
        Me.Line21.Height = 0.1965278!
        Me.Line21.Left = 9.448611!
        Me.Line21.LineWeight = 1.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 0.0!
        Me.Line21.Width = 0.0!
        Me.Line21.X1 = 9.448611!
        Me.Line21.X2 = 9.448611!
        Me.Line21.Y1 = 0.0!
        Me.Line21.Y2 = 0.1965278!
        '
        'Line22
        '
        Me.Line22.Height = 0.1965278!
        Me.Line22.Left = 10.23611!
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 0.0!
        Me.Line22.Width = 0.0!
        Me.Line22.X1 = 10.23611!
        Me.Line22.X2 = 10.23611!
        Me.Line22.Y1 = 0.0!
        Me.Line22.Y2 = 0.1965278!
        '
        'Line23
        '
        Me.Line23.Height = 0.1965278!
        Me.Line23.Left = 1.575!
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 0.0!
        Me.Line23.Width = 0.0!
        Me.Line23.X1 = 1.575!
        Me.Line23.X2 = 1.575!
        Me.Line23.Y1 = 0.1965278!
        Me.Line23.Y2 = 0.0!
        '
        'Line24
        '
        Me.Line24.Height = 0.1965278!
        Me.Line24.Left = 1.18125!
        Me.Line24.LineWeight = 1.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 0.0!
        Me.Line24.Width = 0.0!
        Me.Line24.X1 = 1.18125!
        Me.Line24.X2 = 1.18125!
        Me.Line24.Y1 = 0.1965278!
        Me.Line24.Y2 = 0.0!
        '
        'Line25
        '
        Me.Line25.Height = 0.1965278!
        Me.Line25.Left = 0.0!
        Me.Line25.LineWeight = 1.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 0.0!
        Me.Line25.Width = 0.0!
        Me.Line25.X1 = 0.0!
        Me.Line25.X2 = 0.0!
        Me.Line25.Y1 = 0.1965278!
        Me.Line25.Y2 = 0.0!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label33, Me.Label34, Me.Label35, Me.Label36, Me.Label37, Me.Label38, Me.Label39, Me.Label40, Me.Label41})
        Me.PageHeader.Height = 0.3958333!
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
        Me.Label1.Height = 0.39375!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.6888889!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label1.Text = "Preču un pakalpojumu nosaukums"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 1.575!
        '
        'Label2
        '
        Me.Label2.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Height = 0.39375!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 2.263889!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label2.Text = "Mēr- vienība"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 0.4923611!
        '
        'Label15
        '
        Me.Label15.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Height = 0.1965278!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 2.75625!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label15.Text = "Sākuma atlikums"
        Me.Label15.Top = 0.0!
        Me.Label15.Width = 1.869444!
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
        Me.Label16.Height = 0.1972222!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 2.75625!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label16.Text = "Daudz."
        Me.Label16.Top = 0.1965278!
        Me.Label16.Width = 0.5902778!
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
        Me.Label17.Height = 0.1972222!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 3.838889!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label17.Text = "Summa, Ls"
        Me.Label17.Top = 0.1965278!
        Me.Label17.Width = 0.7868056!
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
        Me.Label18.Height = 0.1972222!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 3.346528!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label18.Text = "Cena"
        Me.Label18.Top = 0.1965278!
        Me.Label18.Width = 0.4923611!
        '
        'Label27
        '
        Me.Label27.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Height = 0.39375!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 0.0!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label27.Text = "Preču kods"
        Me.Label27.Top = 0.0!
        Me.Label27.Width = 0.6888889!
        '
        'Label28
        '
        Me.Label28.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.1972222!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 9.448611!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label28.Text = "Summa, Ls"
        Me.Label28.Top = 0.1965278!
        Me.Label28.Width = 0.7875!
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
        Me.Label29.Height = 0.1972222!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 8.365973!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label29.Text = "Daudz."
        Me.Label29.Top = 0.1965278!
        Me.Label29.Width = 0.5909722!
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
        Me.Label30.Height = 0.1972222!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 8.956944!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label30.Text = "Cena"
        Me.Label30.Top = 0.1965278!
        Me.Label30.Width = 0.4916667!
        '
        'Label33
        '
        Me.Label33.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Height = 0.1965278!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 8.365973!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label33.Text = "Beigu atlikums"
        Me.Label33.Top = 0.0!
        Me.Label33.Width = 1.870139!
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
        Me.Label34.Height = 0.1972222!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 7.578472!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label34.Text = "Summa, Ls"
        Me.Label34.Top = 0.1965278!
        Me.Label34.Width = 0.7875!
        '
        'Label35
        '
        Me.Label35.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Height = 0.1972222!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 7.086805!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label35.Text = "Cena"
        Me.Label35.Top = 0.1965278!
        Me.Label35.Width = 0.4916667!
        '
        'Label36
        '
        Me.Label36.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Height = 0.1972222!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 6.495833!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label36.Text = "Daudz."
        Me.Label36.Top = 0.1965278!
        Me.Label36.Width = 0.5909722!
        '
        'Label37
        '
        Me.Label37.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Height = 0.1965278!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 6.495833!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label37.Text = "I  z  s  n  i  e  g  t  s"
        Me.Label37.Top = 0.0!
        Me.Label37.Width = 1.870139!
        '
        'Label38
        '
        Me.Label38.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Height = 0.1965278!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 4.625694!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label38.Text = "S  a  ņ  e  m  t  s"
        Me.Label38.Top = 0.0!
        Me.Label38.Width = 1.870139!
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
        Me.Label39.Height = 0.1972222!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 4.625694!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label39.Text = "Daudz."
        Me.Label39.Top = 0.1965278!
        Me.Label39.Width = 0.5909722!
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
        Me.Label40.Height = 0.1972222!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 5.216667!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label40.Text = "Cena"
        Me.Label40.Top = 0.1965278!
        Me.Label40.Width = 0.4916667!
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
        Me.Label41.Height = 0.1972222!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 5.708333!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label41.Text = "Summa, Ls"
        Me.Label41.Top = 0.1965278!
        Me.Label41.Width = 0.7875!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6, Me.Field3, Me.Label4, Me.Label5, Me.Field4})
        Me.PageFooter.Height = 0.15625!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.1965278!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 5.118055!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 5.118055!
        '
        'Line6
        '
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.0!
        Me.Line6.Width = 10.23611!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 10.23611!
        Me.Line6.Y1 = 0.0!
        Me.Line6.Y2 = 0.0!
        '
        'Field3
        '
        Me.Field3.Height = 0.1576389!
        Me.Field3.Left = 0.3152778!
        Me.Field3.Name = "Field3"
        Me.Field3.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Field3.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
        Me.Field3.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field3.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field3.Text = "Lpp."
        Me.Field3.Top = 0.0!
        Me.Field3.Width = 0.3145833!
        '
        'Label4
        '
        Me.Label4.Height = 0.1576389!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label4.Text = "Lpp."
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 0.39375!
        '
        'Label5
        '
        Me.Label5.Height = 0.1576389!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.6298611!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label5.Text = ",kopā:"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 0.4722222!
        '
        'Field4
        '
        Me.Field4.Height = 0.1576389!
        Me.Field4.Left = 1.102083!
        Me.Field4.Name = "Field4"
        Me.Field4.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Field4.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
        Me.Field4.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field4.Text = "Field4"
        Me.Field4.Top = 0.0!
        Me.Field4.Width = 0.2368056!
        '
        'arpz01
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 10.28125!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon" &
            "t-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bol" &
            "d; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon" &
            "t-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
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
        CType(Me.Field15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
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
    Private WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field15 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field16 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field17 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field18 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field19 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Field20 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field21 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field22 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field23 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field24 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field25 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field26 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field27 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field28 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line19 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line20 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line21 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line22 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line23 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line24 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line25 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
