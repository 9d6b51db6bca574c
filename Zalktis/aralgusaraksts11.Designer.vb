Partial Public Class aralgusaraksts11
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aralgusaraksts11))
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
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Field45 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field37 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field39 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field40 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field41 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field42 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line38 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line39 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line40 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field43 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field44 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line41 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line42 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line43 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line45 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field46 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field47 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field48 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field49 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field50 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field51 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field52 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field53 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field54 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field55 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field56 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field57 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field58 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field59 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field60 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field61 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field62 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field63 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field64 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field65 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field66 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field67 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line47 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line49 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line50 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line51 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line52 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line53 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line54 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line55 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line57 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line58 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line59 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line60 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line61 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line62 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line63 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line()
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
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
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
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field67, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field2, Me.Field5, Me.Field6, Me.Field8, Me.Field9, Me.Field10, Me.Field11, Me.Field12, Me.Field13, Me.Field14, Me.Field17, Me.Field18, Me.Field19, Me.Field20, Me.Field21, Me.Field22, Me.Field23, Me.Field24, Me.Field25, Me.Field26, Me.Field27, Me.Field28, Me.Field29, Me.Field30, Me.Field31, Me.Field32, Me.Field33, Me.Field34, Me.Field35, Me.Field36, Me.Field1, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Field7, Me.Line17, Me.Line18, Me.Line19, Me.Line20, Me.Line21, Me.Line22, Me.Line23, Me.Line25, Me.Line26, Me.Line27, Me.Line28, Me.Line29, Me.Line30, Me.Line31, Me.Line32, Me.Line33, Me.Line34, Me.Line35, Me.Line36, Me.Field38, Me.Label50})
        Me.Detail.Height = 0.3958333!
        Me.Detail.Name = "Detail"
        '
        'Field2
        '
        Me.Field2.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.1965278!
        Me.Field2.Left = 0.1965278!
        Me.Field2.Name = "Field2"
        Me.Field2.OutputFormat = resources.GetString("Field2.OutputFormat")
        Me.Field2.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: left; ddo-char-set: 186"
        Me.Field2.Text = "2"
        Me.Field2.Top = 0!
        Me.Field2.Width = 0.9847222!
        '
        'Field5
        '
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.1576389!
        Me.Field5.Left = 0.1965278!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 186"
        Me.Field5.Text = "3"
        Me.Field5.Top = 0.2361111!
        Me.Field5.Width = 0.9847222!
        '
        'Field6
        '
        Me.Field6.DataField = "4"
        Me.Field6.Height = 0.1965278!
        Me.Field6.Left = 1.18125!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.Field6.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Field6.Text = "4"
        Me.Field6.Top = 0!
        Me.Field6.Width = 0.1965278!
        '
        'Field8
        '
        Me.Field8.DataField = "7"
        Me.Field8.Height = 0.1965278!
        Me.Field8.Left = 1.672917!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = resources.GetString("Field8.OutputFormat")
        Me.Field8.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field8.Text = "7"
        Me.Field8.Top = 0!
        Me.Field8.Width = 0.5909722!
        '
        'Field9
        '
        Me.Field9.DataField = "8"
        Me.Field9.Height = 0.1972222!
        Me.Field9.Left = 1.672917!
        Me.Field9.Name = "Field9"
        Me.Field9.OutputFormat = resources.GetString("Field9.OutputFormat")
        Me.Field9.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field9.Text = "8"
        Me.Field9.Top = 0.1965278!
        Me.Field9.Width = 0.5909722!
        '
        'Field10
        '
        Me.Field10.DataField = "9"
        Me.Field10.Height = 0.1965278!
        Me.Field10.Left = 2.263889!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
        Me.Field10.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field10.Text = "9"
        Me.Field10.Top = 0!
        Me.Field10.Width = 0.5391112!
        '
        'Field11
        '
        Me.Field11.DataField = "10"
        Me.Field11.Height = 0.1972222!
        Me.Field11.Left = 2.263889!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field11.Text = "10"
        Me.Field11.Top = 0.1965278!
        Me.Field11.Width = 0.5391112!
        '
        'Field12
        '
        Me.Field12.DataField = "12"
        Me.Field12.Height = 0.1965278!
        Me.Field12.Left = 3.311!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field12.Text = "12"
        Me.Field12.Top = 0!
        Me.Field12.Width = 0.4557502!
        '
        'Field13
        '
        Me.Field13.DataField = "11"
        Me.Field13.Height = 0.39375!
        Me.Field13.Left = 2.803!
        Me.Field13.Name = "Field13"
        Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
        Me.Field13.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field13.Text = "11"
        Me.Field13.Top = 0!
        Me.Field13.Width = 0.508!
        '
        'Field14
        '
        Me.Field14.DataField = "13"
        Me.Field14.Height = 0.1972222!
        Me.Field14.Left = 3.311!
        Me.Field14.Name = "Field14"
        Me.Field14.OutputFormat = resources.GetString("Field14.OutputFormat")
        Me.Field14.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field14.Text = "13"
        Me.Field14.Top = 0.1965278!
        Me.Field14.Width = 0.4557502!
        '
        'Field17
        '
        Me.Field17.DataField = "14"
        Me.Field17.Height = 0.1965278!
        Me.Field17.Left = 3.767!
        Me.Field17.Name = "Field17"
        Me.Field17.OutputFormat = resources.GetString("Field17.OutputFormat")
        Me.Field17.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field17.Text = "14"
        Me.Field17.Top = 0!
        Me.Field17.Width = 0.4977503!
        '
        'Field18
        '
        Me.Field18.DataField = "15"
        Me.Field18.Height = 0.1972222!
        Me.Field18.Left = 3.767!
        Me.Field18.Name = "Field18"
        Me.Field18.OutputFormat = resources.GetString("Field18.OutputFormat")
        Me.Field18.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field18.Text = "15"
        Me.Field18.Top = 0.1965278!
        Me.Field18.Width = 0.4977503!
        '
        'Field19
        '
        Me.Field19.DataField = "16"
        Me.Field19.Height = 0.39375!
        Me.Field19.Left = 4.265!
        Me.Field19.Name = "Field19"
        Me.Field19.OutputFormat = resources.GetString("Field19.OutputFormat")
        Me.Field19.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field19.Text = "16"
        Me.Field19.Top = 0!
        Me.Field19.Width = 0.5330001!
        '
        'Field20
        '
        Me.Field20.DataField = "17"
        Me.Field20.Height = 0.39375!
        Me.Field20.Left = 4.798!
        Me.Field20.Name = "Field20"
        Me.Field20.OutputFormat = resources.GetString("Field20.OutputFormat")
        Me.Field20.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field20.Text = "17"
        Me.Field20.Top = 0!
        Me.Field20.Width = 0.5909722!
        '
        'Field21
        '
        Me.Field21.DataField = "18"
        Me.Field21.Height = 0.1965278!
        Me.Field21.Left = 5.389!
        Me.Field21.Name = "Field21"
        Me.Field21.OutputFormat = resources.GetString("Field21.OutputFormat")
        Me.Field21.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field21.Text = "18"
        Me.Field21.Top = 0!
        Me.Field21.Width = 0.4923611!
        '
        'Field22
        '
        Me.Field22.DataField = "19"
        Me.Field22.Height = 0.1972222!
        Me.Field22.Left = 5.389!
        Me.Field22.Name = "Field22"
        Me.Field22.OutputFormat = resources.GetString("Field22.OutputFormat")
        Me.Field22.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field22.Text = "19"
        Me.Field22.Top = 0.1965278!
        Me.Field22.Width = 0.4923611!
        '
        'Field23
        '
        Me.Field23.DataField = "20"
        Me.Field23.Height = 0.1965278!
        Me.Field23.Left = 5.881!
        Me.Field23.Name = "Field23"
        Me.Field23.OutputFormat = resources.GetString("Field23.OutputFormat")
        Me.Field23.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field23.Text = "20"
        Me.Field23.Top = 0!
        Me.Field23.Width = 0.4916667!
        '
        'Field24
        '
        Me.Field24.DataField = "21"
        Me.Field24.Height = 0.1972222!
        Me.Field24.Left = 5.881!
        Me.Field24.Name = "Field24"
        Me.Field24.OutputFormat = resources.GetString("Field24.OutputFormat")
        Me.Field24.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field24.Text = "21"
        Me.Field24.Top = 0.1965278!
        Me.Field24.Width = 0.4916667!
        '
        'Field25
        '
        Me.Field25.DataField = "22"
        Me.Field25.Height = 0.1965278!
        Me.Field25.Left = 6.373!
        Me.Field25.Name = "Field25"
        Me.Field25.OutputFormat = resources.GetString("Field25.OutputFormat")
        Me.Field25.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field25.Text = "22"
        Me.Field25.Top = 0!
        Me.Field25.Width = 0.39375!
        '
        'Field26
        '
        Me.Field26.DataField = "23"
        Me.Field26.Height = 0.1972222!
        Me.Field26.Left = 6.373!
        Me.Field26.Name = "Field26"
        Me.Field26.OutputFormat = resources.GetString("Field26.OutputFormat")
        Me.Field26.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field26.Text = "23"
        Me.Field26.Top = 0.1965278!
        Me.Field26.Width = 0.39375!
        '
        'Field27
        '
        Me.Field27.DataField = "24"
        Me.Field27.Height = 0.1965278!
        Me.Field27.Left = 6.767!
        Me.Field27.Name = "Field27"
        Me.Field27.OutputFormat = resources.GetString("Field27.OutputFormat")
        Me.Field27.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field27.Text = "24"
        Me.Field27.Top = 0!
        Me.Field27.Width = 0.39375!
        '
        'Field28
        '
        Me.Field28.DataField = "25"
        Me.Field28.Height = 0.1972222!
        Me.Field28.Left = 6.767!
        Me.Field28.Name = "Field28"
        Me.Field28.OutputFormat = resources.GetString("Field28.OutputFormat")
        Me.Field28.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field28.Text = "25"
        Me.Field28.Top = 0.1965278!
        Me.Field28.Width = 0.39375!
        '
        'Field29
        '
        Me.Field29.DataField = "26"
        Me.Field29.Height = 0.39375!
        Me.Field29.Left = 7.161!
        Me.Field29.Name = "Field29"
        Me.Field29.OutputFormat = resources.GetString("Field29.OutputFormat")
        Me.Field29.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field29.Text = "26"
        Me.Field29.Top = 0!
        Me.Field29.Width = 0.39375!
        '
        'Field30
        '
        Me.Field30.DataField = "27"
        Me.Field30.Height = 0.1965278!
        Me.Field30.Left = 7.555!
        Me.Field30.Name = "Field30"
        Me.Field30.OutputFormat = resources.GetString("Field30.OutputFormat")
        Me.Field30.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field30.Text = "27"
        Me.Field30.Top = 0!
        Me.Field30.Width = 0.5902778!
        '
        'Field31
        '
        Me.Field31.DataField = "28"
        Me.Field31.Height = 0.1972222!
        Me.Field31.Left = 7.555!
        Me.Field31.Name = "Field31"
        Me.Field31.OutputFormat = resources.GetString("Field31.OutputFormat")
        Me.Field31.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field31.Text = "28"
        Me.Field31.Top = 0.1965278!
        Me.Field31.Width = 0.5902778!
        '
        'Field32
        '
        Me.Field32.DataField = "29"
        Me.Field32.Height = 0.1965278!
        Me.Field32.Left = 8.145!
        Me.Field32.Name = "Field32"
        Me.Field32.OutputFormat = resources.GetString("Field32.OutputFormat")
        Me.Field32.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field32.Text = "29"
        Me.Field32.Top = 0!
        Me.Field32.Width = 0.5092495!
        '
        'Field33
        '
        Me.Field33.DataField = "30"
        Me.Field33.Height = 0.1972222!
        Me.Field33.Left = 8.145!
        Me.Field33.Name = "Field33"
        Me.Field33.OutputFormat = resources.GetString("Field33.OutputFormat")
        Me.Field33.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field33.Text = "30"
        Me.Field33.Top = 0.1965278!
        Me.Field33.Width = 0.5092495!
        '
        'Field34
        '
        Me.Field34.DataField = "31"
        Me.Field34.Height = 0.39375!
        Me.Field34.Left = 8.654!
        Me.Field34.Name = "Field34"
        Me.Field34.OutputFormat = resources.GetString("Field34.OutputFormat")
        Me.Field34.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field34.Text = "31"
        Me.Field34.Top = 0!
        Me.Field34.Width = 0.4923611!
        '
        'Field35
        '
        Me.Field35.DataField = "32"
        Me.Field35.Height = 0.39375!
        Me.Field35.Left = 9.146001!
        Me.Field35.Name = "Field35"
        Me.Field35.OutputFormat = resources.GetString("Field35.OutputFormat")
        Me.Field35.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field35.Text = "32"
        Me.Field35.Top = 0!
        Me.Field35.Width = 0.5902778!
        '
        'Field36
        '
        Me.Field36.DataField = "33"
        Me.Field36.Height = 0.39375!
        Me.Field36.Left = 9.736361!
        Me.Field36.Name = "Field36"
        Me.Field36.OutputFormat = resources.GetString("Field36.OutputFormat")
        Me.Field36.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field36.Text = "33"
        Me.Field36.Top = 0!
        Me.Field36.Width = 0.5909722!
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.39375!
        Me.Field1.Left = 0!
        Me.Field1.Name = "Field1"
        Me.Field1.OutputFormat = resources.GetString("Field1.OutputFormat")
        Me.Field1.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0!
        Me.Field1.Width = 0.1965278!
        '
        'Line10
        '
        Me.Line10.Height = 0!
        Me.Line10.Left = 0!
        Me.Line10.LineWeight = 2.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0!
        Me.Line10.Width = 10.327!
        Me.Line10.X1 = 0!
        Me.Line10.X2 = 10.327!
        Me.Line10.Y1 = 0!
        Me.Line10.Y2 = 0!
        '
        'Line11
        '
        Me.Line11.Height = 0.0004722029!
        Me.Line11.Left = 1.18125!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0.1965278!
        Me.Line11.Width = 1.62175!
        Me.Line11.X1 = 1.18125!
        Me.Line11.X2 = 2.803!
        Me.Line11.Y1 = 0.1965278!
        Me.Line11.Y2 = 0.197!
        '
        'Line12
        '
        Me.Line12.Height = 0!
        Me.Line12.Left = 3.311!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0.197!
        Me.Line12.Width = 0.9535!
        Me.Line12.X1 = 3.311!
        Me.Line12.X2 = 4.2645!
        Me.Line12.Y1 = 0.197!
        Me.Line12.Y2 = 0.197!
        '
        'Line13
        '
        Me.Line13.Height = 0!
        Me.Line13.Left = 5.389!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0.197!
        Me.Line13.Width = 1.771528!
        Me.Line13.X1 = 5.389!
        Me.Line13.X2 = 7.160528!
        Me.Line13.Y1 = 0.197!
        Me.Line13.Y2 = 0.197!
        '
        'Line14
        '
        Me.Line14.Height = 0!
        Me.Line14.Left = 7.555!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 0.197!
        Me.Line14.Width = 1.099001!
        Me.Line14.X1 = 7.555!
        Me.Line14.X2 = 8.654001!
        Me.Line14.Y1 = 0.197!
        Me.Line14.Y2 = 0.197!
        '
        'Line15
        '
        Me.Line15.Height = 0.39375!
        Me.Line15.Left = 0!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 0!
        Me.Line15.Width = 0!
        Me.Line15.X1 = 0!
        Me.Line15.X2 = 0!
        Me.Line15.Y1 = 0!
        Me.Line15.Y2 = 0.39375!
        '
        'Line16
        '
        Me.Line16.Height = 0.39375!
        Me.Line16.Left = 10.327!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0!
        Me.Line16.Width = 0!
        Me.Line16.X1 = 10.327!
        Me.Line16.X2 = 10.327!
        Me.Line16.Y1 = 0!
        Me.Line16.Y2 = 0.39375!
        '
        'Field7
        '
        Me.Field7.DataField = "6"
        Me.Field7.Height = 0.1972222!
        Me.Field7.Left = 1.18125!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Field7.Text = "6"
        Me.Field7.Top = 0.1965278!
        Me.Field7.Width = 0.4916667!
        '
        'Line17
        '
        Me.Line17.Height = 0.39375!
        Me.Line17.Left = 0.1965278!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 0!
        Me.Line17.Width = 0!
        Me.Line17.X1 = 0.1965278!
        Me.Line17.X2 = 0.1965278!
        Me.Line17.Y1 = 0!
        Me.Line17.Y2 = 0.39375!
        '
        'Line18
        '
        Me.Line18.Height = 0.39375!
        Me.Line18.Left = 1.18125!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 0!
        Me.Line18.Width = 0!
        Me.Line18.X1 = 1.18125!
        Me.Line18.X2 = 1.18125!
        Me.Line18.Y1 = 0!
        Me.Line18.Y2 = 0.39375!
        '
        'Line19
        '
        Me.Line19.Height = 0.39375!
        Me.Line19.Left = 1.672917!
        Me.Line19.LineWeight = 1.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 0!
        Me.Line19.Width = 0!
        Me.Line19.X1 = 1.672917!
        Me.Line19.X2 = 1.672917!
        Me.Line19.Y1 = 0!
        Me.Line19.Y2 = 0.39375!
        '
        'Line20
        '
        Me.Line20.Height = 0.39375!
        Me.Line20.Left = 2.263889!
        Me.Line20.LineWeight = 1.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 0!
        Me.Line20.Width = 0!
        Me.Line20.X1 = 2.263889!
        Me.Line20.X2 = 2.263889!
        Me.Line20.Y1 = 0!
        Me.Line20.Y2 = 0.39375!
        '
        'Line21
        '
        Me.Line21.Height = 0.39375!
        Me.Line21.Left = 2.803!
        Me.Line21.LineWeight = 1.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 0!
        Me.Line21.Width = 0!
        Me.Line21.X1 = 2.803!
        Me.Line21.X2 = 2.803!
        Me.Line21.Y1 = 0!
        Me.Line21.Y2 = 0.39375!
        '
        'Line22
        '
        Me.Line22.Height = 0.39375!
        Me.Line22.Left = 9.736!
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 0!
        Me.Line22.Width = 0!
        Me.Line22.X1 = 9.736!
        Me.Line22.X2 = 9.736!
        Me.Line22.Y1 = 0!
        Me.Line22.Y2 = 0.39375!
        '
        'Line23
        '
        Me.Line23.Height = 0.39375!
        Me.Line23.Left = 9.146001!
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 0!
        Me.Line23.Width = 0!
        Me.Line23.X1 = 9.146001!
        Me.Line23.X2 = 9.146001!
        Me.Line23.Y1 = 0!
        Me.Line23.Y2 = 0.39375!
        '
        'Line25
        '
        Me.Line25.Height = 0.39375!
        Me.Line25.Left = 8.654!
        Me.Line25.LineWeight = 1.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 0.0002500117!
        Me.Line25.Width = 0!
        Me.Line25.X1 = 8.654!
        Me.Line25.X2 = 8.654!
        Me.Line25.Y1 = 0.394!
        Me.Line25.Y2 = 0.0002500117!
        '
        'Line26
        '
        Me.Line26.Height = 0.39375!
        Me.Line26.Left = 8.145!
        Me.Line26.LineWeight = 1.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 0.002!
        Me.Line26.Width = 0!
        Me.Line26.X1 = 8.145!
        Me.Line26.X2 = 8.145!
        Me.Line26.Y1 = 0.002!
        Me.Line26.Y2 = 0.39575!
        '
        'Line27
        '
        Me.Line27.Height = 0.39375!
        Me.Line27.Left = 7.555!
        Me.Line27.LineWeight = 1.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 0!
        Me.Line27.Width = 0!
        Me.Line27.X1 = 7.555!
        Me.Line27.X2 = 7.555!
        Me.Line27.Y1 = 0!
        Me.Line27.Y2 = 0.39375!
        '
        'Line28
        '
        Me.Line28.Height = 0.39375!
        Me.Line28.Left = 7.161!
        Me.Line28.LineWeight = 1.0!
        Me.Line28.Name = "Line28"
        Me.Line28.Top = 0.002!
        Me.Line28.Width = 0!
        Me.Line28.X1 = 7.161!
        Me.Line28.X2 = 7.161!
        Me.Line28.Y1 = 0.002!
        Me.Line28.Y2 = 0.39575!
        '
        'Line29
        '
        Me.Line29.Height = 0.39375!
        Me.Line29.Left = 6.767!
        Me.Line29.LineWeight = 1.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 0!
        Me.Line29.Width = 0!
        Me.Line29.X1 = 6.767!
        Me.Line29.X2 = 6.767!
        Me.Line29.Y1 = 0!
        Me.Line29.Y2 = 0.39375!
        '
        'Line30
        '
        Me.Line30.Height = 0.39375!
        Me.Line30.Left = 6.373!
        Me.Line30.LineWeight = 1.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 0!
        Me.Line30.Width = 0!
        Me.Line30.X1 = 6.373!
        Me.Line30.X2 = 6.373!
        Me.Line30.Y1 = 0!
        Me.Line30.Y2 = 0.39375!
        '
        'Line31
        '
        Me.Line31.Height = 0.39375!
        Me.Line31.Left = 5.881!
        Me.Line31.LineWeight = 1.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 0!
        Me.Line31.Width = 0!
        Me.Line31.X1 = 5.881!
        Me.Line31.X2 = 5.881!
        Me.Line31.Y1 = 0!
        Me.Line31.Y2 = 0.39375!
        '
        'Line32
        '
        Me.Line32.Height = 0.39375!
        Me.Line32.Left = 5.389!
        Me.Line32.LineWeight = 1.0!
        Me.Line32.Name = "Line32"
        Me.Line32.Top = -2.328306E-10!
        Me.Line32.Width = 0!
        Me.Line32.X1 = 5.389!
        Me.Line32.X2 = 5.389!
        Me.Line32.Y1 = -2.328306E-10!
        Me.Line32.Y2 = 0.39375!
        '
        'Line33
        '
        Me.Line33.Height = 0.39375!
        Me.Line33.Left = 4.798!
        Me.Line33.LineWeight = 1.0!
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 0!
        Me.Line33.Width = 0!
        Me.Line33.X1 = 4.798!
        Me.Line33.X2 = 4.798!
        Me.Line33.Y1 = 0!
        Me.Line33.Y2 = 0.39375!
        '
        'Line34
        '
        Me.Line34.Height = 0.39375!
        Me.Line34.Left = 4.265!
        Me.Line34.LineWeight = 1.0!
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 0!
        Me.Line34.Width = 0!
        Me.Line34.X1 = 4.265!
        Me.Line34.X2 = 4.265!
        Me.Line34.Y1 = 0!
        Me.Line34.Y2 = 0.39375!
        '
        'Line35
        '
        Me.Line35.Height = 0.39375!
        Me.Line35.Left = 3.767!
        Me.Line35.LineWeight = 1.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 0!
        Me.Line35.Width = 0!
        Me.Line35.X1 = 3.767!
        Me.Line35.X2 = 3.767!
        Me.Line35.Y1 = 0!
        Me.Line35.Y2 = 0.39375!
        '
        'Line36
        '
        Me.Line36.Height = 0.39375!
        Me.Line36.Left = 3.311!
        Me.Line36.LineWeight = 1.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 0!
        Me.Line36.Width = 0!
        Me.Line36.X1 = 3.311!
        Me.Line36.X2 = 3.311!
        Me.Line36.Y1 = 0!
        Me.Line36.Y2 = 0.39375!
        '
        'Field38
        '
        Me.Field38.DataField = "5"
        Me.Field38.Height = 0.1965278!
        Me.Field38.Left = 1.377778!
        Me.Field38.Name = "Field38"
        Me.Field38.OutputFormat = resources.GetString("Field38.OutputFormat")
        Me.Field38.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Field38.Text = "5"
        Me.Field38.Top = 0!
        Me.Field38.Width = 0.2951389!
        '
        'Label50
        '
        Me.Label50.Height = 0.1965278!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 1.377778!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label50.Text = "/"
        Me.Label50.Top = 0!
        Me.Label50.Width = 0.06944445!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label23, Me.Label24, Me.Label27, Me.Label29, Me.Label31, Me.Label26, Me.Label16})
        Me.ReportHeader.Height = 0.9895833!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label18
        '
        Me.Label18.Height = 0.1576389!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 0!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label18.Text = "Firmas, organizācijas nosaukums:"
        Me.Label18.Top = 0!
        Me.Label18.Width = 5.511806!
        '
        'Label19
        '
        Me.Label19.Height = 0.1576389!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label19.Text = "Reģistrācijas nr."
        Me.Label19.Top = 0.1576389!
        Me.Label19.Width = 5.511806!
        '
        'Label20
        '
        Me.Label20.Height = 0.1576389!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 0!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0.4729167!
        Me.Label20.Width = 5.511806!
        '
        'Label21
        '
        Me.Label21.Height = 0.1576389!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 0!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label21.Text = "Nodokļu maks. reģ.nr."
        Me.Label21.Top = 0.3152778!
        Me.Label21.Width = 5.511806!
        '
        'Label23
        '
        Me.Label23.Height = 0.1972222!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 1.722!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label23.Text = "Algu aprēķinu un izmaksu saraksts Nr."
        Me.Label23.Top = 0.6100001!
        Me.Label23.Width = 3.248611!
        '
        'Label24
        '
        Me.Label24.Height = 0.1965278!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 3.051126!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label24.Text = "par periodu: menesigadu"
        Me.Label24.Top = 0.7674015!
        Me.Label24.Width = 4.251968!
        '
        'Label27
        '
        Me.Label27.Height = 0.1576389!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 6.004167!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label27.Text = "Atļauju izmaksat 0000 Ls (hghjyyy Ls 00 sant)"
        Me.Label27.Top = 0!
        Me.Label27.Width = 4.625694!
        '
        'Label29
        '
        Me.Label29.Height = 0.1576389!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 6.004168!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label29.Text = "vadītāja parakts"
        Me.Label29.Top = 0.23475!
        Me.Label29.Width = 4.625694!
        '
        'Label31
        '
        Me.Label31.Height = 0.1972222!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 7.402!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label31.Text = "Datums: _____________________________________"
        Me.Label31.Top = 0.767!
        Me.Label31.Width = 3.227917!
        '
        'Label26
        '
        Me.Label26.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Height = 0.1972222!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 4.97!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-family: Tahoma; font-size: 12pt; text-align: center; vertical-align: middle" &
    "; ddo-char-set: 186"
        Me.Label26.Text = "Label26"
        Me.Label26.Top = 0.59!
        Me.Label26.Width = 2.432!
        '
        'Label16
        '
        Me.Label16.Height = 0.1574803!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 7.402!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label16.Text = "Grāmatveža paraksts: ________________________________"
        Me.Label16.Top = 0.473!
        Me.Label16.Width = 3.247917!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field45, Me.Line37, Me.Label49, Me.Field37, Me.Label51, Me.Field39, Me.Field40, Me.Field41, Me.Field42, Me.Line38, Me.Line39, Me.Line40, Me.Field43, Me.Field44, Me.Line41, Me.Line42, Me.Line43, Me.Line45, Me.Field46, Me.Field47, Me.Field48, Me.Field49, Me.Field50, Me.Field51, Me.Field52, Me.Field53, Me.Field54, Me.Field55, Me.Field56, Me.Field57, Me.Field58, Me.Field59, Me.Field60, Me.Field61, Me.Field62, Me.Field63, Me.Field64, Me.Field65, Me.Field66, Me.Field67, Me.Line46, Me.Line47, Me.Line48, Me.Line49, Me.Line50, Me.Line51, Me.Line52, Me.Line53, Me.Line54, Me.Line55, Me.Line57, Me.Line58, Me.Line59, Me.Line60, Me.Line61, Me.Line62, Me.Line63, Me.Line44})
        Me.ReportFooter.Height = 0.4479167!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Field45
        '
        Me.Field45.DataField = "11"
        Me.Field45.Height = 0.39375!
        Me.Field45.Left = 2.803!
        Me.Field45.Name = "Field45"
        Me.Field45.OutputFormat = resources.GetString("Field45.OutputFormat")
        Me.Field45.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field45.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field45.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field45.Text = "11"
        Me.Field45.Top = 0!
        Me.Field45.Width = 0.508!
        '
        'Line37
        '
        Me.Line37.Height = 0!
        Me.Line37.Left = 0!
        Me.Line37.LineWeight = 2.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 0!
        Me.Line37.Width = 10.327!
        Me.Line37.X1 = 0!
        Me.Line37.X2 = 10.327!
        Me.Line37.Y1 = 0!
        Me.Line37.Y2 = 0!
        '
        'Label49
        '
        Me.Label49.Height = 0.39375!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 0!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: middle" &
    "; ddo-char-set: 186"
        Me.Label49.Text = "Kopā"
        Me.Label49.Top = 0!
        Me.Label49.Width = 1.18125!
        '
        'Field37
        '
        Me.Field37.DataField = "4"
        Me.Field37.Height = 0.1965278!
        Me.Field37.Left = 1.082639!
        Me.Field37.Name = "Field37"
        Me.Field37.OutputFormat = resources.GetString("Field37.OutputFormat")
        Me.Field37.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field37.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field37.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field37.Text = "4"
        Me.Field37.Top = 0!
        Me.Field37.Width = 0.2951389!
        '
        'Label51
        '
        Me.Label51.Height = 0.1965278!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 1.377778!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
        Me.Label51.Text = "/"
        Me.Label51.Top = 0!
        Me.Label51.Width = 0.09861111!
        '
        'Field39
        '
        Me.Field39.DataField = "5"
        Me.Field39.Height = 0.1965278!
        Me.Field39.Left = 1.377778!
        Me.Field39.Name = "Field39"
        Me.Field39.OutputFormat = resources.GetString("Field39.OutputFormat")
        Me.Field39.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field39.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field39.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field39.Text = "5"
        Me.Field39.Top = 0!
        Me.Field39.Width = 0.2951389!
        '
        'Field40
        '
        Me.Field40.DataField = "6"
        Me.Field40.Height = 0.1972222!
        Me.Field40.Left = 1.18125!
        Me.Field40.Name = "Field40"
        Me.Field40.OutputFormat = resources.GetString("Field40.OutputFormat")
        Me.Field40.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Field40.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field40.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field40.Text = "6"
        Me.Field40.Top = 0.1965278!
        Me.Field40.Width = 0.4916667!
        '
        'Field41
        '
        Me.Field41.DataField = "7"
        Me.Field41.Height = 0.1965278!
        Me.Field41.Left = 1.672917!
        Me.Field41.Name = "Field41"
        Me.Field41.OutputFormat = resources.GetString("Field41.OutputFormat")
        Me.Field41.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field41.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field41.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field41.Text = "7"
        Me.Field41.Top = 0!
        Me.Field41.Width = 0.5909722!
        '
        'Field42
        '
        Me.Field42.DataField = "8"
        Me.Field42.Height = 0.1972222!
        Me.Field42.Left = 1.672917!
        Me.Field42.Name = "Field42"
        Me.Field42.OutputFormat = resources.GetString("Field42.OutputFormat")
        Me.Field42.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field42.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field42.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field42.Text = "8"
        Me.Field42.Top = 0.1965278!
        Me.Field42.Width = 0.5909722!
        '
        'Line38
        '
        Me.Line38.Height = 0.39375!
        Me.Line38.Left = 0!
        Me.Line38.LineWeight = 1.0!
        Me.Line38.Name = "Line38"
        Me.Line38.Top = 0!
        Me.Line38.Width = 0!
        Me.Line38.X1 = 0!
        Me.Line38.X2 = 0!
        Me.Line38.Y1 = 0!
        Me.Line38.Y2 = 0.39375!
        '
        'Line39
        '
        Me.Line39.Height = 0.39375!
        Me.Line39.Left = 1.18125!
        Me.Line39.LineWeight = 1.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 0!
        Me.Line39.Width = 0!
        Me.Line39.X1 = 1.18125!
        Me.Line39.X2 = 1.18125!
        Me.Line39.Y1 = 0!
        Me.Line39.Y2 = 0.39375!
        '
        'Line40
        '
        Me.Line40.Height = 0.39375!
        Me.Line40.Left = 1.672917!
        Me.Line40.LineWeight = 1.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 0!
        Me.Line40.Width = 0!
        Me.Line40.X1 = 1.672917!
        Me.Line40.X2 = 1.672917!
        Me.Line40.Y1 = 0!
        Me.Line40.Y2 = 0.39375!
        '
        'Field43
        '
        Me.Field43.DataField = "9"
        Me.Field43.Height = 0.1965278!
        Me.Field43.Left = 2.263889!
        Me.Field43.Name = "Field43"
        Me.Field43.OutputFormat = resources.GetString("Field43.OutputFormat")
        Me.Field43.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field43.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field43.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field43.Text = "9"
        Me.Field43.Top = 0!
        Me.Field43.Width = 0.5391112!
        '
        'Field44
        '
        Me.Field44.DataField = "10"
        Me.Field44.Height = 0.1972222!
        Me.Field44.Left = 2.263889!
        Me.Field44.Name = "Field44"
        Me.Field44.OutputFormat = resources.GetString("Field44.OutputFormat")
        Me.Field44.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field44.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field44.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field44.Text = "10"
        Me.Field44.Top = 0.1965278!
        Me.Field44.Width = 0.5391112!
        '
        'Line41
        '
        Me.Line41.Height = 0.0004722029!
        Me.Line41.Left = 1.18125!
        Me.Line41.LineWeight = 1.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 0.1965278!
        Me.Line41.Width = 1.62175!
        Me.Line41.X1 = 1.18125!
        Me.Line41.X2 = 2.803!
        Me.Line41.Y1 = 0.1965278!
        Me.Line41.Y2 = 0.197!
        '
        'Line42
        '
        Me.Line42.Height = 0.39375!
        Me.Line42.Left = 2.263889!
        Me.Line42.LineWeight = 1.0!
        Me.Line42.Name = "Line42"
        Me.Line42.Top = 0!
        Me.Line42.Width = 0!
        Me.Line42.X1 = 2.263889!
        Me.Line42.X2 = 2.263889!
        Me.Line42.Y1 = 0!
        Me.Line42.Y2 = 0.39375!
        '
        'Line43
        '
        Me.Line43.Height = 0.39375!
        Me.Line43.Left = 2.803!
        Me.Line43.LineWeight = 1.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 0!
        Me.Line43.Width = 0!
        Me.Line43.X1 = 2.803!
        Me.Line43.X2 = 2.803!
        Me.Line43.Y1 = 0!
        Me.Line43.Y2 = 0.39375!
        '
        'Line45
        '
        Me.Line45.Height = 0.39375!
        Me.Line45.Left = 3.311!
        Me.Line45.LineWeight = 1.0!
        Me.Line45.Name = "Line45"
        Me.Line45.Top = 0!
        Me.Line45.Width = 0!
        Me.Line45.X1 = 3.311!
        Me.Line45.X2 = 3.311!
        Me.Line45.Y1 = 0!
        Me.Line45.Y2 = 0.39375!
        '
        'Field46
        '
        Me.Field46.DataField = "12"
        Me.Field46.Height = 0.1965278!
        Me.Field46.Left = 3.311!
        Me.Field46.Name = "Field46"
        Me.Field46.OutputFormat = resources.GetString("Field46.OutputFormat")
        Me.Field46.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field46.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field46.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field46.Text = "12"
        Me.Field46.Top = 0!
        Me.Field46.Width = 0.4557502!
        '
        'Field47
        '
        Me.Field47.DataField = "13"
        Me.Field47.Height = 0.1972222!
        Me.Field47.Left = 3.311!
        Me.Field47.Name = "Field47"
        Me.Field47.OutputFormat = resources.GetString("Field47.OutputFormat")
        Me.Field47.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field47.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field47.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field47.Text = "13"
        Me.Field47.Top = 0.1965278!
        Me.Field47.Width = 0.4557502!
        '
        'Field48
        '
        Me.Field48.DataField = "14"
        Me.Field48.Height = 0.1965278!
        Me.Field48.Left = 3.767!
        Me.Field48.Name = "Field48"
        Me.Field48.OutputFormat = resources.GetString("Field48.OutputFormat")
        Me.Field48.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field48.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field48.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field48.Text = "14"
        Me.Field48.Top = 0!
        Me.Field48.Width = 0.4977503!
        '
        'Field49
        '
        Me.Field49.DataField = "15"
        Me.Field49.Height = 0.1972222!
        Me.Field49.Left = 3.767!
        Me.Field49.Name = "Field49"
        Me.Field49.OutputFormat = resources.GetString("Field49.OutputFormat")
        Me.Field49.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field49.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field49.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field49.Text = "15"
        Me.Field49.Top = 0.1965278!
        Me.Field49.Width = 0.4977503!
        '
        'Field50
        '
        Me.Field50.DataField = "16"
        Me.Field50.Height = 0.39375!
        Me.Field50.Left = 4.265!
        Me.Field50.Name = "Field50"
        Me.Field50.OutputFormat = resources.GetString("Field50.OutputFormat")
        Me.Field50.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field50.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field50.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field50.Text = "16"
        Me.Field50.Top = 0!
        Me.Field50.Width = 0.5330001!
        '
        'Field51
        '
        Me.Field51.DataField = "17"
        Me.Field51.Height = 0.39375!
        Me.Field51.Left = 4.798!
        Me.Field51.Name = "Field51"
        Me.Field51.OutputFormat = resources.GetString("Field51.OutputFormat")
        Me.Field51.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field51.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field51.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field51.Text = "17"
        Me.Field51.Top = 0!
        Me.Field51.Width = 0.5909722!
        '
        'Field52
        '
        Me.Field52.DataField = "18"
        Me.Field52.Height = 0.1965278!
        Me.Field52.Left = 5.389!
        Me.Field52.Name = "Field52"
        Me.Field52.OutputFormat = resources.GetString("Field52.OutputFormat")
        Me.Field52.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field52.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field52.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field52.Text = "18"
        Me.Field52.Top = 0!
        Me.Field52.Width = 0.4923611!
        '
        'Field53
        '
        Me.Field53.DataField = "19"
        Me.Field53.Height = 0.1972222!
        Me.Field53.Left = 5.389!
        Me.Field53.Name = "Field53"
        Me.Field53.OutputFormat = resources.GetString("Field53.OutputFormat")
        Me.Field53.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field53.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field53.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field53.Text = "19"
        Me.Field53.Top = 0.1965278!
        Me.Field53.Width = 0.4923611!
        '
        'Field54
        '
        Me.Field54.DataField = "20"
        Me.Field54.Height = 0.1965278!
        Me.Field54.Left = 5.881!
        Me.Field54.Name = "Field54"
        Me.Field54.OutputFormat = resources.GetString("Field54.OutputFormat")
        Me.Field54.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field54.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field54.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field54.Text = "20"
        Me.Field54.Top = 0!
        Me.Field54.Width = 0.4916667!
        '
        'Field55
        '
        Me.Field55.DataField = "21"
        Me.Field55.Height = 0.1972222!
        Me.Field55.Left = 5.881!
        Me.Field55.Name = "Field55"
        Me.Field55.OutputFormat = resources.GetString("Field55.OutputFormat")
        Me.Field55.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field55.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field55.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field55.Text = "21"
        Me.Field55.Top = 0.1965278!
        Me.Field55.Width = 0.4916667!
        '
        'Field56
        '
        Me.Field56.DataField = "22"
        Me.Field56.Height = 0.1965278!
        Me.Field56.Left = 6.373!
        Me.Field56.Name = "Field56"
        Me.Field56.OutputFormat = resources.GetString("Field56.OutputFormat")
        Me.Field56.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field56.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field56.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field56.Text = "22"
        Me.Field56.Top = 0!
        Me.Field56.Width = 0.39375!
        '
        'Field57
        '
        Me.Field57.DataField = "23"
        Me.Field57.Height = 0.1972222!
        Me.Field57.Left = 6.373!
        Me.Field57.Name = "Field57"
        Me.Field57.OutputFormat = resources.GetString("Field57.OutputFormat")
        Me.Field57.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field57.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field57.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field57.Text = "23"
        Me.Field57.Top = 0.1965278!
        Me.Field57.Width = 0.39375!
        '
        'Field58
        '
        Me.Field58.DataField = "24"
        Me.Field58.Height = 0.1965278!
        Me.Field58.Left = 6.767!
        Me.Field58.Name = "Field58"
        Me.Field58.OutputFormat = resources.GetString("Field58.OutputFormat")
        Me.Field58.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field58.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field58.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field58.Text = "24"
        Me.Field58.Top = 0!
        Me.Field58.Width = 0.39375!
        '
        'Field59
        '
        Me.Field59.DataField = "25"
        Me.Field59.Height = 0.1972222!
        Me.Field59.Left = 6.767!
        Me.Field59.Name = "Field59"
        Me.Field59.OutputFormat = resources.GetString("Field59.OutputFormat")
        Me.Field59.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field59.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field59.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field59.Text = "25"
        Me.Field59.Top = 0.1965278!
        Me.Field59.Width = 0.39375!
        '
        'Field60
        '
        Me.Field60.DataField = "26"
        Me.Field60.Height = 0.39375!
        Me.Field60.Left = 7.161!
        Me.Field60.Name = "Field60"
        Me.Field60.OutputFormat = resources.GetString("Field60.OutputFormat")
        Me.Field60.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field60.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field60.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field60.Text = "26"
        Me.Field60.Top = 0!
        Me.Field60.Width = 0.39375!
        '
        'Field61
        '
        Me.Field61.DataField = "27"
        Me.Field61.Height = 0.1965278!
        Me.Field61.Left = 7.555!
        Me.Field61.Name = "Field61"
        Me.Field61.OutputFormat = resources.GetString("Field61.OutputFormat")
        Me.Field61.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field61.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field61.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field61.Text = "27"
        Me.Field61.Top = 0!
        Me.Field61.Width = 0.5902778!
        '
        'Field62
        '
        Me.Field62.DataField = "28"
        Me.Field62.Height = 0.1972222!
        Me.Field62.Left = 7.555!
        Me.Field62.Name = "Field62"
        Me.Field62.OutputFormat = resources.GetString("Field62.OutputFormat")
        Me.Field62.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field62.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field62.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field62.Text = "28"
        Me.Field62.Top = 0.197!
        Me.Field62.Width = 0.5902778!
        '
        'Field63
        '
        Me.Field63.DataField = "29"
        Me.Field63.Height = 0.1965278!
        Me.Field63.Left = 8.145!
        Me.Field63.Name = "Field63"
        Me.Field63.OutputFormat = resources.GetString("Field63.OutputFormat")
        Me.Field63.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field63.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field63.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field63.Text = "29"
        Me.Field63.Top = 0!
        Me.Field63.Width = 0.5092495!
        '
        'Field64
        '
        Me.Field64.DataField = "30"
        Me.Field64.Height = 0.1972222!
        Me.Field64.Left = 8.145!
        Me.Field64.Name = "Field64"
        Me.Field64.OutputFormat = resources.GetString("Field64.OutputFormat")
        Me.Field64.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field64.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field64.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field64.Text = "30"
        Me.Field64.Top = 0.197!
        Me.Field64.Width = 0.5092495!
        '
        'Field65
        '
        Me.Field65.DataField = "31"
        Me.Field65.Height = 0.39375!
        Me.Field65.Left = 8.654!
        Me.Field65.Name = "Field65"
        Me.Field65.OutputFormat = resources.GetString("Field65.OutputFormat")
        Me.Field65.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field65.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field65.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field65.Text = "31"
        Me.Field65.Top = 0!
        Me.Field65.Width = 0.4923611!
        '
        'Field66
        '
        Me.Field66.DataField = "32"
        Me.Field66.Height = 0.39375!
        Me.Field66.Left = 9.146001!
        Me.Field66.Name = "Field66"
        Me.Field66.OutputFormat = resources.GetString("Field66.OutputFormat")
        Me.Field66.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field66.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field66.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field66.Text = "32"
        Me.Field66.Top = 0!
        Me.Field66.Width = 0.5902778!
        '
        'Field67
        '
        Me.Field67.DataField = "33"
        Me.Field67.Height = 0.39375!
        Me.Field67.Left = 9.75736!
        Me.Field67.Name = "Field67"
        Me.Field67.OutputFormat = resources.GetString("Field67.OutputFormat")
        Me.Field67.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field67.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field67.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field67.Text = "33"
        Me.Field67.Top = 0!
        Me.Field67.Width = 0.5696403!
        '
        'Line46
        '
        Me.Line46.Height = 0.39375!
        Me.Line46.Left = 4.265!
        Me.Line46.LineWeight = 1.0!
        Me.Line46.Name = "Line46"
        Me.Line46.Top = 0!
        Me.Line46.Width = 0!
        Me.Line46.X1 = 4.265!
        Me.Line46.X2 = 4.265!
        Me.Line46.Y1 = 0!
        Me.Line46.Y2 = 0.39375!
        '
        'Line47
        '
        Me.Line47.Height = 0.39375!
        Me.Line47.Left = 3.767!
        Me.Line47.LineWeight = 1.0!
        Me.Line47.Name = "Line47"
        Me.Line47.Top = 0!
        Me.Line47.Width = 0!
        Me.Line47.X1 = 3.767!
        Me.Line47.X2 = 3.767!
        Me.Line47.Y1 = 0!
        Me.Line47.Y2 = 0.39375!
        '
        'Line48
        '
        Me.Line48.Height = 0!
        Me.Line48.Left = 3.311!
        Me.Line48.LineWeight = 1.0!
        Me.Line48.Name = "Line48"
        Me.Line48.Top = 0.197!
        Me.Line48.Width = 0.9535!
        Me.Line48.X1 = 3.311!
        Me.Line48.X2 = 4.2645!
        Me.Line48.Y1 = 0.197!
        Me.Line48.Y2 = 0.197!
        '
        'Line49
        '
        Me.Line49.Height = 0.39375!
        Me.Line49.Left = 4.798!
        Me.Line49.LineWeight = 1.0!
        Me.Line49.Name = "Line49"
        Me.Line49.Top = 0!
        Me.Line49.Width = 0!
        Me.Line49.X1 = 4.798!
        Me.Line49.X2 = 4.798!
        Me.Line49.Y1 = 0!
        Me.Line49.Y2 = 0.39375!
        '
        'Line50
        '
        Me.Line50.Height = 0.39375!
        Me.Line50.Left = 5.389!
        Me.Line50.LineWeight = 1.0!
        Me.Line50.Name = "Line50"
        Me.Line50.Top = 0!
        Me.Line50.Width = 0!
        Me.Line50.X1 = 5.389!
        Me.Line50.X2 = 5.389!
        Me.Line50.Y1 = 0!
        Me.Line50.Y2 = 0.39375!
        '
        'Line51
        '
        Me.Line51.Height = 0!
        Me.Line51.Left = 5.389!
        Me.Line51.LineWeight = 1.0!
        Me.Line51.Name = "Line51"
        Me.Line51.Top = 0.197!
        Me.Line51.Width = 1.771528!
        Me.Line51.X1 = 5.389!
        Me.Line51.X2 = 7.160528!
        Me.Line51.Y1 = 0.197!
        Me.Line51.Y2 = 0.197!
        '
        'Line52
        '
        Me.Line52.Height = 0.39375!
        Me.Line52.Left = 5.881!
        Me.Line52.LineWeight = 1.0!
        Me.Line52.Name = "Line52"
        Me.Line52.Top = 0!
        Me.Line52.Width = 0!
        Me.Line52.X1 = 5.881!
        Me.Line52.X2 = 5.881!
        Me.Line52.Y1 = 0!
        Me.Line52.Y2 = 0.39375!
        '
        'Line53
        '
        Me.Line53.Height = 0.39375!
        Me.Line53.Left = 6.373!
        Me.Line53.LineWeight = 1.0!
        Me.Line53.Name = "Line53"
        Me.Line53.Top = 0!
        Me.Line53.Width = 0!
        Me.Line53.X1 = 6.373!
        Me.Line53.X2 = 6.373!
        Me.Line53.Y1 = 0!
        Me.Line53.Y2 = 0.39375!
        '
        'Line54
        '
        Me.Line54.Height = 0.39375!
        Me.Line54.Left = 6.767!
        Me.Line54.LineWeight = 1.0!
        Me.Line54.Name = "Line54"
        Me.Line54.Top = 0!
        Me.Line54.Width = 0!
        Me.Line54.X1 = 6.767!
        Me.Line54.X2 = 6.767!
        Me.Line54.Y1 = 0!
        Me.Line54.Y2 = 0.39375!
        '
        'Line55
        '
        Me.Line55.Height = 0.39375!
        Me.Line55.Left = 7.161!
        Me.Line55.LineWeight = 1.0!
        Me.Line55.Name = "Line55"
        Me.Line55.Top = 0!
        Me.Line55.Width = 0!
        Me.Line55.X1 = 7.161!
        Me.Line55.X2 = 7.161!
        Me.Line55.Y1 = 0!
        Me.Line55.Y2 = 0.39375!
        '
        'Line57
        '
        Me.Line57.Height = 0!
        Me.Line57.Left = 7.555!
        Me.Line57.LineWeight = 1.0!
        Me.Line57.Name = "Line57"
        Me.Line57.Top = 0.197!
        Me.Line57.Width = 1.099001!
        Me.Line57.X1 = 7.555!
        Me.Line57.X2 = 8.654001!
        Me.Line57.Y1 = 0.197!
        Me.Line57.Y2 = 0.197!
        '
        'Line58
        '
        Me.Line58.Height = 0.39375!
        Me.Line58.Left = 7.555!
        Me.Line58.LineWeight = 1.0!
        Me.Line58.Name = "Line58"
        Me.Line58.Top = 0!
        Me.Line58.Width = 0!
        Me.Line58.X1 = 7.555!
        Me.Line58.X2 = 7.555!
        Me.Line58.Y1 = 0!
        Me.Line58.Y2 = 0.39375!
        '
        'Line59
        '
        Me.Line59.Height = 0.39375!
        Me.Line59.Left = 8.145!
        Me.Line59.LineWeight = 1.0!
        Me.Line59.Name = "Line59"
        Me.Line59.Top = 0.0002500117!
        Me.Line59.Width = 0!
        Me.Line59.X1 = 8.145!
        Me.Line59.X2 = 8.145!
        Me.Line59.Y1 = 0.394!
        Me.Line59.Y2 = 0.0002500117!
        '
        'Line60
        '
        Me.Line60.Height = 0.39375!
        Me.Line60.Left = 8.654!
        Me.Line60.LineWeight = 1.0!
        Me.Line60.Name = "Line60"
        Me.Line60.Top = 0!
        Me.Line60.Width = 0!
        Me.Line60.X1 = 8.654!
        Me.Line60.X2 = 8.654!
        Me.Line60.Y1 = 0!
        Me.Line60.Y2 = 0.39375!
        '
        'Line61
        '
        Me.Line61.Height = 0.39375!
        Me.Line61.Left = 9.146001!
        Me.Line61.LineWeight = 1.0!
        Me.Line61.Name = "Line61"
        Me.Line61.Top = 0!
        Me.Line61.Width = 0!
        Me.Line61.X1 = 9.146001!
        Me.Line61.X2 = 9.146001!
        Me.Line61.Y1 = 0!
        Me.Line61.Y2 = 0.39375!
        '
        'Line62
        '
        Me.Line62.Height = 0.39375!
        Me.Line62.Left = 9.737!
        Me.Line62.LineWeight = 1.0!
        Me.Line62.Name = "Line62"
        Me.Line62.Top = 0!
        Me.Line62.Width = 0!
        Me.Line62.X1 = 9.737!
        Me.Line62.X2 = 9.737!
        Me.Line62.Y1 = 0!
        Me.Line62.Y2 = 0.39375!
        '
        'Line63
        '
        Me.Line63.Height = 0.39375!
        Me.Line63.Left = 10.327!
        Me.Line63.LineWeight = 1.0!
        Me.Line63.Name = "Line63"
        Me.Line63.Top = 0!
        Me.Line63.Width = 0!
        Me.Line63.X1 = 10.327!
        Me.Line63.X2 = 10.327!
        Me.Line63.Y1 = 0!
        Me.Line63.Y2 = 0.39375!
        '
        'Line44
        '
        Me.Line44.Height = 0!
        Me.Line44.Left = 0!
        Me.Line44.LineWeight = 1.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 0.394!
        Me.Line44.Width = 10.328!
        Me.Line44.X1 = 0!
        Me.Line44.X2 = 10.328!
        Me.Line44.Y1 = 0.394!
        Me.Line44.Y2 = 0.394!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label32, Me.Label33, Me.Label34, Me.Label35, Me.Label36, Me.Label37, Me.Label38, Me.Label39, Me.Label40, Me.Label41, Me.Label42, Me.Label43, Me.Label44, Me.Label45, Me.Label46, Me.Label47, Me.Label48})
        Me.PageHeader.Height = 0.8750001!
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
        Me.Label1.Height = 0.8750001!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "background-color: rgb(255,255,255); font-family: Tahoma; font-size: 8.25pt; text-" &
    "align: center; ddo-char-set: 186"
        Me.Label1.Text = "Nr. p. k."
        Me.Label1.Top = 0!
        Me.Label1.Width = 0.1965278!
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
        Me.Label2.Height = 0.8750001!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.1965278!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "background-color: rgb(255,255,255); font-family: Tahoma; font-size: 8.25pt; text-" &
    "align: center; ddo-char-set: 186"
        Me.Label2.Text = "Darbinieks, personas kods"
        Me.Label2.Top = 0!
        Me.Label2.Width = 0.9847222!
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
        Me.Label6.Height = 0.8750001!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 1.18125!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label6.Text = "Fakt./ plānotās dienas vai stundas"
        Me.Label6.Top = 0!
        Me.Label6.Width = 0.4916667!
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
        Me.Label7.Height = 0.8750001!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 1.672917!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label7.Text = "Aprēķinātā alga par dienām vai stundām"
        Me.Label7.Top = 0!
        Me.Label7.Width = 0.5909722!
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
        Me.Label8.Height = 0.39375!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 2.263889!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label8.Text = "Pie- maksa"
        Me.Label8.Top = 0!
        Me.Label8.Width = 0.5391112!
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
        Me.Label9.Height = 0.48125!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 2.263889!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label9.Text = "Slimības apmaksa"
        Me.Label9.Top = 0.39375!
        Me.Label9.Width = 0.5391112!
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
        Me.Label10.Height = 0.8750001!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 2.803!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label10.Text = "Atva- ļinā- juma ap- maksa"
        Me.Label10.Top = 0!
        Me.Label10.Width = 0.508!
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
        Me.Label11.Height = 0.437!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 3.311!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label11.Text = "Virsst. ap- maksa"
        Me.Label11.Top = 0!
        Me.Label11.Width = 0.4557502!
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
        Me.Label12.Height = 0.8750001!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 5.389!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label12.Text = "Darba ņēmēja un devēja VSAOI"
        Me.Label12.Top = 0!
        Me.Label12.Width = 0.4923611!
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
        Me.Label13.Height = 0.39375!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 6.767!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Tahoma; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
        Me.Label13.Text = "Neapl. minim. invalīd."
        Me.Label13.Top = 0!
        Me.Label13.Width = 0.39375!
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
        Me.Label14.Height = 0.437!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 7.555!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label14.Text = "ienāk., no kura ietur IIN"
        Me.Label14.Top = 0!
        Me.Label14.Width = 0.5902778!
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
        Me.Label32.Height = 0.4380001!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 3.310611!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label32.Text = "Naktss. ap- maksa"
        Me.Label32.Top = 0.437!
        Me.Label32.Width = 0.4560003!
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
        Me.Label33.Height = 0.39375!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 3.767!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-family: Tahoma; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
        Me.Label33.Text = "Iemaksas pensiju fondā"
        Me.Label33.Top = 0!
        Me.Label33.Width = 0.4977503!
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
        Me.Label34.Height = 0.48125!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 3.767!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label34.Text = "Citi ienā- kumi"
        Me.Label34.Top = 0.39375!
        Me.Label34.Width = 0.4977503!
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
        Me.Label35.Height = 0.8750001!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 4.265!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label35.Text = "Ne- aplie- kamie ienā- kumi"
        Me.Label35.Top = 0!
        Me.Label35.Width = 0.5330001!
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
        Me.Label36.Height = 0.8750001!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 4.798!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label36.Text = "Bruto, kopā"
        Me.Label36.Top = 0!
        Me.Label36.Width = 0.5909722!
        '
        'Label37
        '
        Me.Label37.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Height = 0.437!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 5.881!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label37.Text = "Ne- apliek. minim."
        Me.Label37.Top = 0!
        Me.Label37.Width = 0.4916667!
        '
        'Label38
        '
        Me.Label38.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Height = 0.4380001!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 5.881!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label38.Text = "Neapl. min.par apgād."
        Me.Label38.Top = 0.437!
        Me.Label38.Width = 0.4919987!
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
        Me.Label39.Height = 0.39375!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 6.373!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-family: Tahoma; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
        Me.Label39.Text = "Neapl. m.polit.repr.p."
        Me.Label39.Top = 0!
        Me.Label39.Width = 0.39375!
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
        Me.Label40.Height = 0.48125!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 6.373!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-family: Tahoma; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
        Me.Label40.Text = "Neapl. m.nac.pret.k.d."
        Me.Label40.Top = 0.39375!
        Me.Label40.Width = 0.39375!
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
        Me.Label41.Height = 0.48125!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 6.767!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-family: Tahoma; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
        Me.Label41.Text = "Attaisno-tie izdevu-mi"
        Me.Label41.Top = 0.39375!
        Me.Label41.Width = 0.39375!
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
        Me.Label42.Height = 0.8750001!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 7.161!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label42.Text = "Neapl. iemak. pen-siju fondā"
        Me.Label42.Top = 0!
        Me.Label42.Width = 0.39375!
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
        Me.Label43.Height = 0.4380001!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 7.554807!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label43.Text = "Iedzīv. ienāk. nodoklis"
        Me.Label43.Top = 0.437!
        Me.Label43.Width = 0.5902778!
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
        Me.Label44.Height = 0.39375!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 8.145!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-family: Tahoma; font-size: 6.75pt; text-align: center; ddo-char-set: 186"
        Me.Label44.Text = "Iemaksas pens. fondā"
        Me.Label44.Top = 0!
        Me.Label44.Width = 0.5089998!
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
        Me.Label45.Height = 0.48125!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 8.145!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label45.Text = "Atvilku-mi"
        Me.Label45.Top = 0.39375!
        Me.Label45.Width = 0.5089998!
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
        Me.Label46.Height = 0.8750001!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 8.654!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label46.Text = "Avanss"
        Me.Label46.Top = 0!
        Me.Label46.Width = 0.4923611!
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
        Me.Label47.Height = 0.8750001!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 9.146001!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label47.Text = "Ieturēju- mi, kopā"
        Me.Label47.Top = 0!
        Me.Label47.Width = 0.5902778!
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
        Me.Label48.Height = 0.8750001!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 9.737!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label48.Text = "Izmaksa"
        Me.Label48.Top = 0!
        Me.Label48.Width = 0.5909722!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6, Me.Field3, Me.Label4, Me.Label5, Me.Field4})
        Me.PageFooter.Height = 0.1354167!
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
        Me.Label3.Top = 0!
        Me.Label3.Width = 4.330555!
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
        'Field3
        '
        Me.Field3.Height = 0.1576389!
        Me.Field3.Left = 0.3152778!
        Me.Field3.Name = "Field3"
        Me.Field3.Style = "font-size: 8.5pt; ddo-char-set: 186"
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
        Me.Label4.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label4.Text = "Lpp."
        Me.Label4.Top = 0!
        Me.Label4.Width = 0.39375!
        '
        'Label5
        '
        Me.Label5.Height = 0.1576389!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.5902778!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label5.Text = ",kopā:"
        Me.Label5.Top = 0!
        Me.Label5.Width = 0.39375!
        '
        'Field4
        '
        Me.Field4.Height = 0.1576389!
        Me.Field4.Left = 0.9840278!
        Me.Field4.Name = "Field4"
        Me.Field4.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Field4.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field4.Text = "Field4"
        Me.Field4.Top = 0!
        Me.Field4.Width = 0.1972222!
        '
        'aralgusaraksts11
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 10.66667!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fo" &
            "nt-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bo" &
            "ld; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon" &
            "t-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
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
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field67, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
