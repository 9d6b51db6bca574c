Imports DDCssLib
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.ComponentModel
Imports System.Drawing

Partial Public Class arkvits
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(arkvits))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line87 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Label99 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label94 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label95 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line60 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line61 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line62 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line63 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line64 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line65 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line66 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line67 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line68 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line59 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line69 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label104 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line88 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label105 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Shape3 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label71 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label72 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label73 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label90 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label96 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line47 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line49 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line50 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line51 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line52 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line54 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line82 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label100 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label101 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label102 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label103 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line53 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line56 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line57 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line58 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line55 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line83 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line84 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line85 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line86 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label106 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line89 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label107 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label108 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line90 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label109 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label91 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label92 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Field6, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label99, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label94, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label95, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label104, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label105, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label71, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label72, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label73, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label90, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field9, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label96, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field13, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label100, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label101, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label102, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label103, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label106, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label107, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label108, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label109, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label91, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label92, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field6, Me.Field1, Me.Field2, Me.Field3, Me.Field4, Me.Field5, Me.Field7, Me.Field8, Me.Field12, Me.Line2, Me.Line87})
        Me.Detail.Height = 0.1979167!
        Me.Detail.Name = "Detail"
        '
        'Field6
        '
        Me.Field6.DataField = "Nosaukums"
        Me.Field6.Height = 0.1965278!
        Me.Field6.Left = 0.2951389!
        Me.Field6.Name = "Field6"
        Me.Field6.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Field6.Text = "Nosaukums"
        Me.Field6.Top = 0.0!
        Me.Field6.Width = 2.657639!
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "nr"
        Me.Field1.Height = 0.1965278!
        Me.Field1.Left = 0.0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Field1.Text = "nr"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 0.2951389!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "Vieniba"
        Me.Field2.Height = 0.1965278!
        Me.Field2.Left = 2.952778!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Field2.Text = "Vieniba"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 0.4923611!
        '
        'Field3
        '
        Me.Field3.DataField = "Daudzums"
        Me.Field3.Height = 0.1965278!
        Me.Field3.Left = 3.445139!
        Me.Field3.Name = "Field3"
        Me.Field3.OutputFormat = resources.GetString("Field3.OutputFormat")
        Me.Field3.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Field3.Text = "Daudzums"
        Me.Field3.Top = 0.0!
        Me.Field3.Width = 0.5902778!
        '
        'Field4
        '
        Me.Field4.DataField = "Cena"
        Me.Field4.Height = 0.1965278!
        Me.Field4.Left = 4.035417!
        Me.Field4.Name = "Field4"
        Me.Field4.OutputFormat = resources.GetString("Field4.OutputFormat")
        Me.Field4.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Field4.Text = "Cena"
        Me.Field4.Top = 0.0!
        Me.Field4.Width = 0.5902778!
        '
        'Field5
        '
        Me.Field5.DataField = "Summa"
        Me.Field5.Height = 0.1965278!
        Me.Field5.Left = 4.625694!
        Me.Field5.Name = "Field5"
        Me.Field5.OutputFormat = resources.GetString("Field5.OutputFormat")
        Me.Field5.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Field5.Text = "Summa"
        Me.Field5.Top = 0.0!
        Me.Field5.Width = 0.6895834!
        '
        'Field7
        '
        Me.Field7.DataField = "Atlaide"
        Me.Field7.Height = 0.1965278!
        Me.Field7.Left = 5.315278!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Field7.Text = "Atlaide"
        Me.Field7.Top = 0.0!
        Me.Field7.Width = 0.4916667!
        '
        'Field8
        '
        Me.Field8.DataField = "Summaa"
        Me.Field8.Height = 0.1965278!
        Me.Field8.Left = 5.806944!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = resources.GetString("Field8.OutputFormat")
        Me.Field8.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Field8.Text = "Summaa"
        Me.Field8.Top = 0.0!
        Me.Field8.Width = 0.6888889!
        '
        'Field12
        '
        Me.Field12.Height = 0.1965278!
        Me.Field12.Left = 6.495833!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "font-size: 8.5pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Field12.Text = Nothing
        Me.Field12.Top = 0.0!
        Me.Field12.Width = 0.5909722!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 6.495833!
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 6.495833!
        Me.Line2.Y1 = 0.0!
        Me.Line2.Y2 = 0.0!
        '
        'Line87
        '
        Me.Line87.Height = 0.0!
        Me.Line87.Left = 6.495833!
        Me.Line87.LineWeight = 1.0!
        Me.Line87.Name = "Line87"
        Me.Line87.Top = 0.0!
        Me.Line87.Visible = False
        Me.Line87.Width = 0.5909719!
        Me.Line87.X1 = 7.086805!
        Me.Line87.X2 = 6.495833!
        Me.Line87.Y1 = 0.0!
        Me.Line87.Y2 = 0.0!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label37, Me.Shape1, Me.Label99, Me.Label1, Me.Label2, Me.Label3, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label20, Me.Label21, Me.Label22, Me.Label24, Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label38, Me.Label39, Me.Label40, Me.Label54, Me.Label56, Me.Label19, Me.Label55, Me.Label57, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Line4, Me.Line5, Me.Line44, Me.Label94, Me.Label95, Me.Line60, Me.Line61, Me.Line62, Me.Line63, Me.Line64, Me.Line65, Me.Line66, Me.Line67, Me.Line68, Me.Line59, Me.Line69, Me.Label104, Me.Line88, Me.Label105})
        Me.ReportHeader.Height = 2.260417!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label37
        '
        Me.Label37.Height = 0.2958333!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 4.330555!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label37.Text = "Label37"
        Me.Label37.Top = 0.5902778!
        Me.Label37.Width = 2.75625!
        '
        'Shape1
        '
        Me.Shape1.Height = 0.2951389!
        Me.Shape1.Left = 6.495833!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(CType(9.999999!, Single))
        Me.Shape1.Top = 1.96875!
        Me.Shape1.Visible = False
        Me.Shape1.Width = 0.5909722!
        '
        'Label99
        '
        Me.Label99.Height = 0.2951389!
        Me.Label99.HyperLink = Nothing
        Me.Label99.Left = 6.495833!
        Me.Label99.Name = "Label99"
        Me.Label99.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label99.Text = Nothing
        Me.Label99.Top = 1.96875!
        Me.Label99.Width = 0.5909722!
        '
        'Label1
        '
        Me.Label1.Height = 0.1965278!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 12pt; text-align: right; ddo-char-set: 186"
        Me.Label1.Text = "Kvīts Nr."
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 1.18125!
        '
        'Label2
        '
        Me.Label2.Height = 0.1965278!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 2.75625!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 12pt; text-align: center; ddo-char-set: 186"
        Me.Label2.Text = "Datums"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 0.8854167!
        '
        'Label3
        '
        Me.Label3.Height = 0.1965278!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.641667!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 12pt; font-weight: bold; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 3.445139!
        '
        'Label5
        '
        Me.Label5.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
        Me.Label5.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
        Me.Label5.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
        Me.Label5.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
        Me.Label5.Height = 0.1965278!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 1.18125!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 12pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label5.Text = "Label5"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 1.575!
        '
        'Label6
        '
        Me.Label6.Height = 0.1965278!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 9pt; font-weight: bold; text-decoration: underline; ddo-char-set: 186" &
    ""
        Me.Label6.Text = "Pārdevējs:"
        Me.Label6.Top = 0.39375!
        Me.Label6.Width = 1.18125!
        '
        'Label7
        '
        Me.Label7.Height = 0.1972222!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label7.Text = "Nosaukums"
        Me.Label7.Top = 0.5902778!
        Me.Label7.Width = 0.7875!
        '
        'Label8
        '
        Me.Label8.Height = 0.1965278!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label8.Text = "Nodokļu maksātāja reģ.kods"
        Me.Label8.Top = 0.8861111!
        Me.Label8.Width = 1.672917!
        '
        'Label9
        '
        Me.Label9.Height = 0.1972222!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.0!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label9.Text = "PVN maksātāja reģ.numurs"
        Me.Label9.Top = 1.082639!
        Me.Label9.Width = 1.672917!
        '
        'Label10
        '
        Me.Label10.Height = 0.3930556!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label10.Text = "Juridiskā/deklar. adrese"
        Me.Label10.Top = 1.279861!
        Me.Label10.Width = 0.9840278!
        '
        'Label20
        '
        Me.Label20.Height = 0.1965278!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 1.672917!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0.8861111!
        Me.Label20.Width = 1.870139!
        '
        'Label21
        '
        Me.Label21.Height = 0.1972222!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 1.672917!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label21.Text = "Label21"
        Me.Label21.Top = 1.082639!
        Me.Label21.Width = 1.870139!
        '
        'Label22
        '
        Me.Label22.Height = 0.3930556!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 0.9840278!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label22.Text = "Label22"
        Me.Label22.Top = 1.279861!
        Me.Label22.Width = 2.559028!
        '
        'Label24
        '
        Me.Label24.Height = 0.1965278!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 3.543056!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 9pt; font-weight: bold; text-decoration: underline; ddo-char-set: 186" &
    ""
        Me.Label24.Text = "Pircējs:"
        Me.Label24.Top = 0.39375!
        Me.Label24.Width = 1.18125!
        '
        'Label25
        '
        Me.Label25.Height = 0.1972222!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 3.543056!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label25.Text = "Nosaukums"
        Me.Label25.Top = 0.5902778!
        Me.Label25.Width = 0.7875!
        '
        'Label26
        '
        Me.Label26.Height = 0.1965278!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 3.543056!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label26.Text = "Nodokļu maksātāja reģ.kods"
        Me.Label26.Top = 0.8861111!
        Me.Label26.Width = 1.673611!
        '
        'Label27
        '
        Me.Label27.Height = 0.1972222!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 3.543056!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label27.Text = "PVN maksātāja reģ.numurs"
        Me.Label27.Top = 1.082639!
        Me.Label27.Width = 1.673611!
        '
        'Label28
        '
        Me.Label28.Height = 0.3930556!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 3.543056!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label28.Text = "Juridiskā/deklar. adrese"
        Me.Label28.Top = 1.279861!
        Me.Label28.Width = 0.9847222!
        '
        'Label38
        '
        Me.Label38.Height = 0.1972222!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 5.216667!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label38.Text = "Label38"
        Me.Label38.Top = 1.082639!
        Me.Label38.Width = 1.870139!
        '
        'Label39
        '
        Me.Label39.Height = 0.1965278!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 5.216667!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label39.Text = "Label39"
        Me.Label39.Top = 0.8861111!
        Me.Label39.Width = 1.870139!
        '
        'Label40
        '
        Me.Label40.Height = 0.3930556!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 4.527778!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label40.Text = "Label40"
        Me.Label40.Top = 1.279861!
        Me.Label40.Width = 2.559028!
        '
        'Label54
        '
        Me.Label54.Height = 0.2958333!
        Me.Label54.HyperLink = Nothing
        Me.Label54.Left = 0.6888889!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label54.Text = "Label54"
        Me.Label54.Top = 1.672917!
        Me.Label54.Width = 6.397917!
        '
        'Label56
        '
        Me.Label56.Height = 0.1972222!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 0.0!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label56.Text = "Piezīmes:"
        Me.Label56.Top = 1.672917!
        Me.Label56.Width = 0.6888889!
        '
        'Label19
        '
        Me.Label19.Height = 0.2958333!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0.7875!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label19.Text = "Label19"
        Me.Label19.Top = 0.5902778!
        Me.Label19.Width = 2.755556!
        '
        'Label55
        '
        Me.Label55.Height = 0.2951389!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 0.2951389!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label55.Text = "Pakalpojumu un preces nosaukums"
        Me.Label55.Top = 1.96875!
        Me.Label55.Width = 2.657639!
        '
        'Label57
        '
        Me.Label57.Height = 0.2951389!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 2.952778!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label57.Text = "Mēr- vienība"
        Me.Label57.Top = 1.96875!
        Me.Label57.Width = 0.4923611!
        '
        'Label58
        '
        Me.Label58.Height = 0.2951389!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 3.445139!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label58.Text = "Daud- zums"
        Me.Label58.Top = 1.96875!
        Me.Label58.Width = 0.5902778!
        '
        'Label59
        '
        Me.Label59.Height = 0.2951389!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 4.035417!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label59.Text = "Cena"
        Me.Label59.Top = 1.96875!
        Me.Label59.Width = 0.5902778!
        '
        'Label60
        '
        Me.Label60.Height = 0.2951389!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 5.806944!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label60.Text = "Summa, Ls"
        Me.Label60.Top = 1.96875!
        Me.Label60.Width = 0.6888889!
        '
        'Label61
        '
        Me.Label61.Height = 0.2951389!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 0.0!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 9pt; text-align: center"
        Me.Label61.Text = "Nr. P.K."
        Me.Label61.Top = 1.96875!
        Me.Label61.Width = 0.2951389!
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 0.0!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.672917!
        Me.Line4.Width = 7.086805!
        Me.Line4.X1 = 0.0!
        Me.Line4.X2 = 7.086805!
        Me.Line4.Y1 = 1.672917!
        Me.Line4.Y2 = 1.672917!
        '
        'Line5
        '
        Me.Line5.Height = 1.279167!
        Me.Line5.Left = 3.543056!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.39375!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 3.543056!
        Me.Line5.X2 = 3.543056!
        Me.Line5.Y1 = 0.39375!
        Me.Line5.Y2 = 1.672917!
        '
        'Line44
        '
        Me.Line44.Height = 0.0!
        Me.Line44.Left = 0.0!
        Me.Line44.LineWeight = 1.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 0.1965278!
        Me.Line44.Width = 7.086805!
        Me.Line44.X1 = 0.0!
        Me.Line44.X2 = 7.086805!
        Me.Line44.Y1 = 0.1965278!
        Me.Line44.Y2 = 0.1965278!
        '
        'Label94
        '
        Me.Label94.Height = 0.2951389!
        Me.Label94.HyperLink = Nothing
        Me.Label94.Left = 4.625694!
        Me.Label94.Name = "Label94"
        Me.Label94.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label94.Text = "Summa, Ls"
        Me.Label94.Top = 1.96875!
        Me.Label94.Width = 0.6895834!
        '
        'Label95
        '
        Me.Label95.Height = 0.2951389!
        Me.Label95.HyperLink = Nothing
        Me.Label95.Left = 5.315278!
        Me.Label95.Name = "Label95"
        Me.Label95.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label95.Text = "Atlaide, %"
        Me.Label95.Top = 1.96875!
        Me.Label95.Width = 0.4916667!
        '
        'Line60
        '
        Me.Line60.Height = 0.0!
        Me.Line60.Left = 0.0!
        Me.Line60.LineWeight = 1.0!
        Me.Line60.Name = "Line60"
        Me.Line60.Top = 2.263889!
        Me.Line60.Width = 6.495833!
        Me.Line60.X1 = 0.0!
        Me.Line60.X2 = 6.495833!
        Me.Line60.Y1 = 2.263889!
        Me.Line60.Y2 = 2.263889!
        '
        'Line61
        '
        Me.Line61.Height = 0.2951391!
        Me.Line61.Left = 0.0!
        Me.Line61.LineWeight = 1.0!
        Me.Line61.Name = "Line61"
        Me.Line61.Top = 1.96875!
        Me.Line61.Width = 0.0!
        Me.Line61.X1 = 0.0!
        Me.Line61.X2 = 0.0!
        Me.Line61.Y1 = 1.96875!
        Me.Line61.Y2 = 2.263889!
        '
        'Line62
        '
        Me.Line62.Height = 0.2951391!
        Me.Line62.Left = 0.2951389!
        Me.Line62.LineWeight = 1.0!
        Me.Line62.Name = "Line62"
        Me.Line62.Top = 1.96875!
        Me.Line62.Width = 0.0!
        Me.Line62.X1 = 0.2951389!
        Me.Line62.X2 = 0.2951389!
        Me.Line62.Y1 = 1.96875!
        Me.Line62.Y2 = 2.263889!
        '
        'Line63
        '
        Me.Line63.Height = 0.2951391!
        Me.Line63.Left = 2.952778!
        Me.Line63.LineWeight = 1.0!
        Me.Line63.Name = "Line63"
        Me.Line63.Top = 1.96875!
        Me.Line63.Width = 0.0!
        Me.Line63.X1 = 2.952778!
        Me.Line63.X2 = 2.952778!
        Me.Line63.Y1 = 1.96875!
        Me.Line63.Y2 = 2.263889!
        '
        'Line64
        '
        Me.Line64.Height = 0.2951391!
        Me.Line64.Left = 3.445139!
        Me.Line64.LineWeight = 1.0!
        Me.Line64.Name = "Line64"
        Me.Line64.Top = 1.96875!
        Me.Line64.Width = 0.0!
        Me.Line64.X1 = 3.445139!
        Me.Line64.X2 = 3.445139!
        Me.Line64.Y1 = 1.96875!
        Me.Line64.Y2 = 2.263889!
        '
        'Line65
        '
        Me.Line65.Height = 0.2951391!
        Me.Line65.Left = 4.035417!
        Me.Line65.LineWeight = 1.0!
        Me.Line65.Name = "Line65"
        Me.Line65.Top = 1.96875!
        Me.Line65.Width = 0.0!
        Me.Line65.X1 = 4.035417!
        Me.Line65.X2 = 4.035417!
        Me.Line65.Y1 = 1.96875!
        Me.Line65.Y2 = 2.263889!
        '
        'Line66
        '
        Me.Line66.Height = 0.2951391!
        Me.Line66.Left = 4.625694!
        Me.Line66.LineWeight = 1.0!
        Me.Line66.Name = "Line66"
        Me.Line66.Top = 1.96875!
        Me.Line66.Width = 0.0!
        Me.Line66.X1 = 4.625694!
        Me.Line66.X2 = 4.625694!
        Me.Line66.Y1 = 1.96875!
        Me.Line66.Y2 = 2.263889!
        '
        'Line67
        '
        Me.Line67.Height = 0.2951391!
        Me.Line67.Left = 5.315278!
        Me.Line67.LineWeight = 1.0!
        Me.Line67.Name = "Line67"
        Me.Line67.Top = 1.96875!
        Me.Line67.Width = 0.0!
        Me.Line67.X1 = 5.315278!
        Me.Line67.X2 = 5.315278!
        Me.Line67.Y1 = 1.96875!
        Me.Line67.Y2 = 2.263889!
        '
        'Line68
        '
        Me.Line68.Height = 0.2951391!
        Me.Line68.Left = 5.806944!
        Me.Line68.LineWeight = 1.0!
        Me.Line68.Name = "Line68"
        Me.Line68.Top = 1.96875!
        Me.Line68.Width = 0.0!
        Me.Line68.X1 = 5.806944!
        Me.Line68.X2 = 5.806944!
        Me.Line68.Y1 = 1.96875!
        Me.Line68.Y2 = 2.263889!
        '
        'Line59
        '
        Me.Line59.Height = 0.0!
        Me.Line59.Left = 0.0!
        Me.Line59.LineWeight = 1.0!
        Me.Line59.Name = "Line59"
        Me.Line59.Top = 1.96875!
        Me.Line59.Width = 6.495833!
        Me.Line59.X1 = 0.0!
        Me.Line59.X2 = 6.495833!
        Me.Line59.Y1 = 1.96875!
        Me.Line59.Y2 = 1.96875!
        '
        'Line69
        '
        Me.Line69.Height = 0.2951391!
        Me.Line69.Left = 6.495833!
        Me.Line69.LineWeight = 1.0!
        Me.Line69.Name = "Line69"
        Me.Line69.Top = 1.96875!
        Me.Line69.Width = 0.0!
        Me.Line69.X1 = 6.495833!
        Me.Line69.X2 = 6.495833!
        Me.Line69.Y1 = 1.96875!
        Me.Line69.Y2 = 2.263889!
        '
        'Label104
        '
        Me.Label104.Height = 0.1972222!
        Me.Label104.HyperLink = Nothing
        Me.Label104.Left = 0.0!
        Me.Label104.Name = "Label104"
        Me.Label104.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label104.Text = "Kvīts numura reģ.datums valsts ieņēmumu dienestā::"
        Me.Label104.Top = 0.1965278!
        Me.Label104.Width = 3.149306!
        '
        'Line88
        '
        Me.Line88.Height = 0.0!
        Me.Line88.Left = 0.0!
        Me.Line88.LineWeight = 1.0!
        Me.Line88.Name = "Line88"
        Me.Line88.Top = 0.39375!
        Me.Line88.Width = 7.086805!
        Me.Line88.X1 = 0.0!
        Me.Line88.X2 = 7.086805!
        Me.Line88.Y1 = 0.39375!
        Me.Line88.Y2 = 0.39375!
        '
        'Label105
        '
        Me.Label105.Height = 0.1972222!
        Me.Label105.HyperLink = Nothing
        Me.Label105.Left = 3.149306!
        Me.Label105.Name = "Label105"
        Me.Label105.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label105.Text = "Label105"
        Me.Label105.Top = 0.1965278!
        Me.Label105.Width = 3.9375!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Shape3, Me.Label65, Me.Label66, Me.Label67, Me.Label68, Me.Label69, Me.Label70, Me.Label71, Me.Label72, Me.Label73, Me.Label90, Me.Field9, Me.Field10, Me.Field11, Me.Label96, Me.Line46, Me.Line47, Me.Line49, Me.Line50, Me.Line51, Me.Line52, Me.Line54, Me.Line82, Me.Field13, Me.Label100, Me.Label101, Me.Label102, Me.Label103, Me.Line53, Me.Line48, Me.Line56, Me.Line57, Me.Line58, Me.Line55, Me.Line83, Me.Line84, Me.Line85, Me.Line86, Me.Label106, Me.Line89, Me.Label107, Me.Label108, Me.Line90, Me.Label109, Me.Label4, Me.Label11})
        Me.ReportFooter.Height = 1.625!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Shape3
        '
        Me.Shape3.Height = 0.9840278!
        Me.Shape3.Left = 6.495833!
        Me.Shape3.Name = "Shape3"
        Me.Shape3.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(CType(9.999999!, Single))
        Me.Shape3.Top = 0.0!
        Me.Shape3.Visible = False
        Me.Shape3.Width = 0.5909722!
        '
        'Label65
        '
        Me.Label65.Height = 0.1965278!
        Me.Label65.HyperLink = Nothing
        Me.Label65.Left = 2.75625!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label65.Text = "Kopā:"
        Me.Label65.Top = 0.0!
        Me.Label65.Width = 0.4916667!
        '
        'Label66
        '
        Me.Label66.Height = 0.1965278!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 3.149306!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label66.Text = "Summa bez PVN"
        Me.Label66.Top = 0.39375!
        Me.Label66.Width = 2.657639!
        '
        'Label67
        '
        Me.Label67.Height = 0.1965278!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 5.806944!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label67.Text = "Label67"
        Me.Label67.Top = 0.39375!
        Me.Label67.Width = 0.6888889!
        '
        'Label68
        '
        Me.Label68.Height = 0.1972222!
        Me.Label68.HyperLink = Nothing
        Me.Label68.Left = 3.149306!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label68.Text = "Pievienotās vērtības nodoklis, 18 % PVN likme"
        Me.Label68.Top = 0.5902778!
        Me.Label68.Width = 2.657639!
        '
        'Label69
        '
        Me.Label69.Height = 0.1972222!
        Me.Label69.HyperLink = Nothing
        Me.Label69.Left = 5.806944!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label69.Text = "Label69"
        Me.Label69.Top = 0.5902778!
        Me.Label69.Width = 0.6888889!
        '
        'Label70
        '
        Me.Label70.Height = 0.1965278!
        Me.Label70.HyperLink = Nothing
        Me.Label70.Left = 3.149306!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label70.Text = "Kopējā summa"
        Me.Label70.Top = 0.7875!
        Me.Label70.Width = 2.657639!
        '
        'Label71
        '
        Me.Label71.Height = 0.1965278!
        Me.Label71.HyperLink = Nothing
        Me.Label71.Left = 5.806944!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label71.Text = "Label71"
        Me.Label71.Top = 0.7875!
        Me.Label71.Width = 0.6888889!
        '
        'Label72
        '
        Me.Label72.Height = 0.1965278!
        Me.Label72.HyperLink = Nothing
        Me.Label72.Left = 0.0!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label72.Text = "Kopējā summa (ar vārdiem):"
        Me.Label72.Top = 0.09861111!
        Me.Label72.Width = 1.672917!
        '
        'Label73
        '
        Me.Label73.Height = 0.8072234!
        Me.Label73.HyperLink = Nothing
        Me.Label73.Left = 0.0!
        Me.Label73.Name = "Label73"
        Me.Label73.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; ddo-char-set: 186"
        Me.Label73.Text = "Label73"
        Me.Label73.Top = 0.2951389!
        Me.Label73.Width = 3.149306!
        '
        'Label90
        '
        Me.Label90.Height = 0.1972222!
        Me.Label90.HyperLink = Nothing
        Me.Label90.Left = 5.806944!
        Me.Label90.Name = "Label90"
        Me.Label90.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label90.Text = "Label90"
        Me.Label90.Top = 0.1965278!
        Me.Label90.Width = 0.6888889!
        '
        'Field9
        '
        Me.Field9.DataField = "Daudzums"
        Me.Field9.Height = 0.1965278!
        Me.Field9.Left = 3.445139!
        Me.Field9.Name = "Field9"
        Me.Field9.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Field9.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field9.Text = "Daudzums"
        Me.Field9.Top = 0.0!
        Me.Field9.Width = 0.5902778!
        '
        'Field10
        '
        Me.Field10.DataField = "Summa"
        Me.Field10.Height = 0.1965278!
        Me.Field10.Left = 4.625694!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
        Me.Field10.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field10.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field10.Text = "Summa"
        Me.Field10.Top = 0.0!
        Me.Field10.Width = 0.6895834!
        '
        'Field11
        '
        Me.Field11.DataField = "Summaa"
        Me.Field11.Height = 0.1965278!
        Me.Field11.Left = 5.806944!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field11.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field11.Text = "Summaa"
        Me.Field11.Top = 0.0!
        Me.Field11.Width = 0.6888889!
        '
        'Label96
        '
        Me.Label96.Height = 0.1972222!
        Me.Label96.HyperLink = Nothing
        Me.Label96.Left = 3.149306!
        Me.Label96.Name = "Label96"
        Me.Label96.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label96.Text = "Uzcenojums/atlaide (+/-)"
        Me.Label96.Top = 0.1965278!
        Me.Label96.Width = 2.657639!
        '
        'Line46
        '
        Me.Line46.Height = 0.0!
        Me.Line46.Left = 0.0!
        Me.Line46.LineWeight = 1.0!
        Me.Line46.Name = "Line46"
        Me.Line46.Top = 0.0!
        Me.Line46.Width = 6.495833!
        Me.Line46.X1 = 0.0!
        Me.Line46.X2 = 6.495833!
        Me.Line46.Y1 = 0.0!
        Me.Line46.Y2 = 0.0!
        '
        'Line47
        '
        Me.Line47.Height = 0.1965278!
        Me.Line47.Left = 2.75625!
        Me.Line47.LineWeight = 1.0!
        Me.Line47.Name = "Line47"
        Me.Line47.Top = 0.0!
        Me.Line47.Width = 0.0!
        Me.Line47.X1 = 2.75625!
        Me.Line47.X2 = 2.75625!
        Me.Line47.Y1 = 0.1965278!
        Me.Line47.Y2 = 0.0!
        '
        'Line49
        '
        Me.Line49.Height = 0.7875!
        Me.Line49.Left = 3.149306!
        Me.Line49.LineWeight = 1.0!
        Me.Line49.Name = "Line49"
        Me.Line49.Top = 0.1965278!
        Me.Line49.Width = 0.0!
        Me.Line49.X1 = 3.149306!
        Me.Line49.X2 = 3.149306!
        Me.Line49.Y1 = 0.1965278!
        Me.Line49.Y2 = 0.9840278!
        '
        'Line50
        '
        Me.Line50.Height = 0.1965278!
        Me.Line50.Left = 4.035417!
        Me.Line50.LineWeight = 1.0!
        Me.Line50.Name = "Line50"
        Me.Line50.Top = 0.0!
        Me.Line50.Width = 0.0!
        Me.Line50.X1 = 4.035417!
        Me.Line50.X2 = 4.035417!
        Me.Line50.Y1 = 0.0!
        Me.Line50.Y2 = 0.1965278!
        '
        'Line51
        '
        Me.Line51.Height = 0.1965278!
        Me.Line51.Left = 4.625694!
        Me.Line51.LineWeight = 1.0!
        Me.Line51.Name = "Line51"
        Me.Line51.Top = 0.0!
        Me.Line51.Width = 0.0!
        Me.Line51.X1 = 4.625694!
        Me.Line51.X2 = 4.625694!
        Me.Line51.Y1 = 0.0!
        Me.Line51.Y2 = 0.1965278!
        '
        'Line52
        '
        Me.Line52.Height = 0.1965278!
        Me.Line52.Left = 5.315278!
        Me.Line52.LineWeight = 1.0!
        Me.Line52.Name = "Line52"
        Me.Line52.Top = 0.0!
        Me.Line52.Width = 0.0!
        Me.Line52.X1 = 5.315278!
        Me.Line52.X2 = 5.315278!
        Me.Line52.Y1 = 0.0!
        Me.Line52.Y2 = 0.1965278!
        '
        'Line54
        '
        Me.Line54.Height = 0.9840278!
        Me.Line54.Left = 5.806944!
        Me.Line54.LineWeight = 1.0!
        Me.Line54.Name = "Line54"
        Me.Line54.Top = 0.0!
        Me.Line54.Width = 0.0!
        Me.Line54.X1 = 5.806944!
        Me.Line54.X2 = 5.806944!
        Me.Line54.Y1 = 0.0!
        Me.Line54.Y2 = 0.9840278!
        '
        'Line82
        '
        Me.Line82.Height = 0.1965278!
        Me.Line82.Left = 3.445139!
        Me.Line82.LineWeight = 1.0!
        Me.Line82.Name = "Line82"
        Me.Line82.Top = 0.0!
        Me.Line82.Width = 0.0!
        Me.Line82.X1 = 3.445139!
        Me.Line82.X2 = 3.445139!
        Me.Line82.Y1 = 0.0!
        Me.Line82.Y2 = 0.1965278!
        '
        'Field13
        '
        Me.Field13.DataField = "9"
        Me.Field13.Height = 0.1965278!
        Me.Field13.Left = 6.495833!
        Me.Field13.Name = "Field13"
        Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
        Me.Field13.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field13.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field13.Text = Nothing
        Me.Field13.Top = 0.0!
        Me.Field13.Width = 0.5909722!
        '
        'Label100
        '
        Me.Label100.Height = 0.1972222!
        Me.Label100.HyperLink = Nothing
        Me.Label100.Left = 6.495833!
        Me.Label100.Name = "Label100"
        Me.Label100.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label100.Text = Nothing
        Me.Label100.Top = 0.1965278!
        Me.Label100.Width = 0.5909722!
        '
        'Label101
        '
        Me.Label101.Height = 0.1965278!
        Me.Label101.HyperLink = Nothing
        Me.Label101.Left = 6.495833!
        Me.Label101.Name = "Label101"
        Me.Label101.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label101.Text = Nothing
        Me.Label101.Top = 0.39375!
        Me.Label101.Width = 0.5909722!
        '
        'Label102
        '
        Me.Label102.Height = 0.1972222!
        Me.Label102.HyperLink = Nothing
        Me.Label102.Left = 6.495833!
        Me.Label102.Name = "Label102"
        Me.Label102.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label102.Text = Nothing
        Me.Label102.Top = 0.5902778!
        Me.Label102.Width = 0.5909722!
        '
        'Label103
        '
        Me.Label103.Height = 0.1965278!
        Me.Label103.HyperLink = Nothing
        Me.Label103.Left = 6.495833!
        Me.Label103.Name = "Label103"
        Me.Label103.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label103.Text = Nothing
        Me.Label103.Top = 0.7875!
        Me.Label103.Width = 0.5909722!
        '
        'Line53
        '
        Me.Line53.Height = 0.9840278!
        Me.Line53.Left = 6.495833!
        Me.Line53.LineWeight = 1.0!
        Me.Line53.Name = "Line53"
        Me.Line53.Top = 0.0!
        Me.Line53.Width = 0.0!
        Me.Line53.X1 = 6.495833!
        Me.Line53.X2 = 6.495833!
        Me.Line53.Y1 = 0.0!
        Me.Line53.Y2 = 0.9840278!
        '
        'Line48
        '
        Me.Line48.Height = 0.0!
        Me.Line48.Left = 2.75625!
        Me.Line48.LineWeight = 1.0!
        Me.Line48.Name = "Line48"
        Me.Line48.Top = 0.1965278!
        Me.Line48.Width = 3.739583!
        Me.Line48.X1 = 2.75625!
        Me.Line48.X2 = 6.495833!
        Me.Line48.Y1 = 0.1965278!
        Me.Line48.Y2 = 0.1965278!
        '
        'Line56
        '
        Me.Line56.Height = 0.0!
        Me.Line56.Left = 3.149306!
        Me.Line56.LineWeight = 1.0!
        Me.Line56.Name = "Line56"
        Me.Line56.Top = 0.39375!
        Me.Line56.Width = 3.346527!
        Me.Line56.X1 = 3.149306!
        Me.Line56.X2 = 6.495833!
        Me.Line56.Y1 = 0.39375!
        Me.Line56.Y2 = 0.39375!
        '
        'Line57
        '
        Me.Line57.Height = 0.0!
        Me.Line57.Left = 3.149306!
        Me.Line57.LineWeight = 1.0!
        Me.Line57.Name = "Line57"
        Me.Line57.Top = 0.5902778!
        Me.Line57.Width = 3.346527!
        Me.Line57.X1 = 3.149306!
        Me.Line57.X2 = 6.495833!
        Me.Line57.Y1 = 0.5902778!
        Me.Line57.Y2 = 0.5902778!
        '
        'Line58
        '
        Me.Line58.Height = 0.0!
        Me.Line58.Left = 3.149306!
        Me.Line58.LineWeight = 1.0!
        Me.Line58.Name = "Line58"
        Me.Line58.Top = 0.7875!
        Me.Line58.Width = 3.346527!
        Me.Line58.X1 = 3.149306!
        Me.Line58.X2 = 6.495833!
        Me.Line58.Y1 = 0.7875!
        Me.Line58.Y2 = 0.7875!
        '
        'Line55
        '
        Me.Line55.Height = 0.0!
        Me.Line55.Left = 3.149306!
        Me.Line55.LineWeight = 1.0!
        Me.Line55.Name = "Line55"
        Me.Line55.Top = 0.9840278!
        Me.Line55.Width = 3.346527!
        Me.Line55.X1 = 3.149306!
        Me.Line55.X2 = 6.495833!
        Me.Line55.Y1 = 0.9840278!
        Me.Line55.Y2 = 0.9840278!
        '
        'Line83
        '
        Me.Line83.Height = 0.0!
        Me.Line83.Left = 6.495833!
        Me.Line83.LineWeight = 1.0!
        Me.Line83.Name = "Line83"
        Me.Line83.Top = 0.1965278!
        Me.Line83.Visible = False
        Me.Line83.Width = 0.5909719!
        Me.Line83.X1 = 6.495833!
        Me.Line83.X2 = 7.086805!
        Me.Line83.Y1 = 0.1965278!
        Me.Line83.Y2 = 0.1965278!
        '
        'Line84
        '
        Me.Line84.Height = 0.0!
        Me.Line84.Left = 6.495833!
        Me.Line84.LineWeight = 1.0!
        Me.Line84.Name = "Line84"
        Me.Line84.Top = 0.39375!
        Me.Line84.Visible = False
        Me.Line84.Width = 0.5909719!
        Me.Line84.X1 = 6.495833!
        Me.Line84.X2 = 7.086805!
        Me.Line84.Y1 = 0.39375!
        Me.Line84.Y2 = 0.39375!
        '
        'Line85
        '
        Me.Line85.Height = 0.0!
        Me.Line85.Left = 6.495833!
        Me.Line85.LineWeight = 1.0!
        Me.Line85.Name = "Line85"
        Me.Line85.Top = 0.5902778!
        Me.Line85.Visible = False
        Me.Line85.Width = 0.5909719!
        Me.Line85.X1 = 6.495833!
        Me.Line85.X2 = 7.086805!
        Me.Line85.Y1 = 0.5902778!
        Me.Line85.Y2 = 0.5902778!
        '
        'Line86
        '
        Me.Line86.Height = 0.0!
        Me.Line86.Left = 6.495833!
        Me.Line86.LineWeight = 1.0!
        Me.Line86.Name = "Line86"
        Me.Line86.Top = 0.7875!
        Me.Line86.Visible = False
        Me.Line86.Width = 0.5909719!
        Me.Line86.X1 = 6.495833!
        Me.Line86.X2 = 7.086805!
        Me.Line86.Y1 = 0.7875!
        Me.Line86.Y2 = 0.7875!
        '
        'Label106
        '
        Me.Label106.Height = 0.1965278!
        Me.Label106.HyperLink = Nothing
        Me.Label106.Left = 0.0!
        Me.Label106.Name = "Label106"
        Me.Label106.Style = "ddo-char-set: 186"
        Me.Label106.Text = "Izsniedza:"
        Me.Label106.Top = 1.18125!
        Me.Label106.Width = 0.7875!
        '
        'Line89
        '
        Me.Line89.Height = 0.0!
        Me.Line89.Left = 0.6888889!
        Me.Line89.LineWeight = 1.0!
        Me.Line89.Name = "Line89"
        Me.Line89.Top = 1.377778!
        Me.Line89.Width = 2.067361!
        Me.Line89.X1 = 0.6888889!
        Me.Line89.X2 = 2.75625!
        Me.Line89.Y1 = 1.377778!
        Me.Line89.Y2 = 1.377778!
        '
        'Label107
        '
        Me.Label107.Height = 0.1972222!
        Me.Label107.HyperLink = Nothing
        Me.Label107.Left = 0.7875!
        Me.Label107.Name = "Label107"
        Me.Label107.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label107.Text = "(paraksts)"
        Me.Label107.Top = 1.377778!
        Me.Label107.Width = 1.870139!
        '
        'Label108
        '
        Me.Label108.Height = 0.1965278!
        Me.Label108.HyperLink = Nothing
        Me.Label108.Left = 3.149306!
        Me.Label108.Name = "Label108"
        Me.Label108.Style = "ddo-char-set: 186"
        Me.Label108.Text = "Saņēma:"
        Me.Label108.Top = 1.18125!
        Me.Label108.Width = 0.7875!
        '
        'Line90
        '
        Me.Line90.Height = 0.0!
        Me.Line90.Left = 3.838889!
        Me.Line90.LineWeight = 1.0!
        Me.Line90.Name = "Line90"
        Me.Line90.Top = 1.377778!
        Me.Line90.Width = 2.066667!
        Me.Line90.X1 = 5.905556!
        Me.Line90.X2 = 3.838889!
        Me.Line90.Y1 = 1.377778!
        Me.Line90.Y2 = 1.377778!
        '
        'Label109
        '
        Me.Label109.Height = 0.1972222!
        Me.Label109.HyperLink = Nothing
        Me.Label109.Left = 3.936805!
        Me.Label109.Name = "Label109"
        Me.Label109.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label109.Text = "(paraksts)"
        Me.Label109.Top = 1.377778!
        Me.Label109.Width = 1.771528!
        '
        'Label4
        '
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Height = 0.1964567!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.149213!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; font-style: italic; ddo-char-set: 186"
        Me.Label4.Text = "Label4"
        Me.Label4.Top = 0.9838583!
        Me.Label4.Width = 2.65748!
        '
        'Label11
        '
        Me.Label11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Height = 0.1965278!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 5.806693!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9pt; font-style: italic; text-align: right; ddo-char-set: 186"
        Me.Label11.Text = "Label11"
        Me.Label11.Top = 0.9838583!
        Me.Label11.Width = 0.688889!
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
        'arkvits
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.75!
        Me.PageSettings.Margins.Right = 0.0!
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon" &
            "t-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold;" &
            " font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon" &
            "t-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field6, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field7, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field8, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label99, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label94, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label95, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label104, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label105, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label72, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label73, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label90, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field9, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field10, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field11, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label96, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field13, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label100, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label101, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label102, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label103, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label106, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label107, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label108, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label109, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label91, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label92, ComponentModel.ISupportInitialize).EndInit()
        CType(Me, ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
