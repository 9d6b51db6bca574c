<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class aralgaAutorligumuIzmaksa
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aralgaAutorligumuIzmaksa))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field17 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field18 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field19 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field20 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Field41 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line38 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Field44 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field45 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field46 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field47 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field48 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field49 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field50 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field51 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line63 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field2, Me.Field5, Me.Field8, Me.Field11, Me.Field12, Me.Field13, Me.Field14, Me.Field17, Me.Field18, Me.Field19, Me.Field20, Me.Field1, Me.Line10, Me.Line15, Me.Line16, Me.Line17, Me.Line23})
        Me.Detail.Height = 0.4270833!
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
        Me.Field2.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
        Me.Field2.Text = "2"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 1.771976!
        '
        'Field5
        '
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.1576389!
        Me.Field5.Left = 0.1965278!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Field5.Text = "3"
        Me.Field5.Top = 0.2361111!
        Me.Field5.Width = 1.771976!
        '
        'Field8
        '
        Me.Field8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field8.DataField = "7"
        Me.Field8.Height = 0.3937008!
        Me.Field8.Left = 1.968504!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = resources.GetString("Field8.OutputFormat")
        Me.Field8.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field8.Text = "7"
        Me.Field8.Top = 0.0!
        Me.Field8.Width = 0.7874016!
        '
        'Field11
        '
        Me.Field11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field11.DataField = "10"
        Me.Field11.Height = 0.3937008!
        Me.Field11.Left = 2.755906!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field11.Text = "10"
        Me.Field11.Top = 0.0!
        Me.Field11.Width = 0.7874017!
        '
        'Field12
        '
        Me.Field12.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.DataField = "12"
        Me.Field12.Height = 0.3937008!
        Me.Field12.Left = 4.251969!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field12.Text = "12"
        Me.Field12.Top = 0.0!
        Me.Field12.Width = 0.7874017!
        '
        'Field13
        '
        Me.Field13.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field13.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field13.DataField = "11"
        Me.Field13.Height = 0.39375!
        Me.Field13.Left = 3.543307!
        Me.Field13.Name = "Field13"
        Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
        Me.Field13.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field13.Text = "11"
        Me.Field13.Top = 0.0!
        Me.Field13.Width = 0.7086616!
        '
        'Field14
        '
        Me.Field14.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field14.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field14.DataField = "13"
        Me.Field14.Height = 0.3937008!
        Me.Field14.Left = 5.039371!
        Me.Field14.Name = "Field14"
        Me.Field14.OutputFormat = resources.GetString("Field14.OutputFormat")
        Me.Field14.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field14.Text = "13"
        Me.Field14.Top = 0.0!
        Me.Field14.Width = 0.7480314!
        '
        'Field17
        '
        Me.Field17.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field17.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field17.DataField = "14"
        Me.Field17.Height = 0.3937008!
        Me.Field17.Left = 5.787402!
        Me.Field17.Name = "Field17"
        Me.Field17.OutputFormat = resources.GetString("Field17.OutputFormat")
        Me.Field17.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field17.Text = "14"
        Me.Field17.Top = 0.0!
        Me.Field17.Width = 0.7874017!
        '
        'Field18
        '
        Me.Field18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field18.DataField = "15"
        Me.Field18.Height = 0.3937008!
        Me.Field18.Left = 6.574804!
        Me.Field18.Name = "Field18"
        Me.Field18.OutputFormat = resources.GetString("Field18.OutputFormat")
        Me.Field18.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field18.Text = "15"
        Me.Field18.Top = 0.0!
        Me.Field18.Width = 0.7480311!
        '
        'Field19
        '
        Me.Field19.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field19.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field19.DataField = "16"
        Me.Field19.Height = 0.39375!
        Me.Field19.Left = 7.322835!
        Me.Field19.Name = "Field19"
        Me.Field19.OutputFormat = resources.GetString("Field19.OutputFormat")
        Me.Field19.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field19.Text = "16"
        Me.Field19.Top = 0.0!
        Me.Field19.Width = 0.7874023!
        '
        'Field20
        '
        Me.Field20.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field20.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field20.DataField = "17"
        Me.Field20.Height = 0.39375!
        Me.Field20.Left = 8.110237!
        Me.Field20.Name = "Field20"
        Me.Field20.OutputFormat = resources.GetString("Field20.OutputFormat")
        Me.Field20.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field20.Text = "17"
        Me.Field20.Top = 0.0!
        Me.Field20.Width = 0.7480319!
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.39375!
        Me.Field1.Left = 0.0!
        Me.Field1.Name = "Field1"
        Me.Field1.OutputFormat = resources.GetString("Field1.OutputFormat")
        Me.Field1.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 0.1965278!
        '
        'Line10
        '
        Me.Line10.Height = 0.0!
        Me.Line10.Left = 0.0!
        Me.Line10.LineWeight = 2.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.0!
        Me.Line10.Width = 10.62986!
        Me.Line10.X1 = 0.0!
        Me.Line10.X2 = 10.62986!
        Me.Line10.Y1 = 0.0!
        Me.Line10.Y2 = 0.0!
        '
        'Line15
        '
        Me.Line15.Height = 0.39375!
        Me.Line15.Left = 0.0!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 0.0!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 0.0!
        Me.Line15.X2 = 0.0!
        Me.Line15.Y1 = 0.0!
        Me.Line15.Y2 = 0.39375!
        '
        'Line16
        '
        Me.Line16.Height = 0.39375!
        Me.Line16.Left = 10.62986!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0.0!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 10.62986!
        Me.Line16.X2 = 10.62986!
        Me.Line16.Y1 = 0.0!
        Me.Line16.Y2 = 0.39375!
        '
        'Line17
        '
        Me.Line17.Height = 0.39375!
        Me.Line17.Left = 0.1965278!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 0.0!
        Me.Line17.Width = 0.0!
        Me.Line17.X1 = 0.1965278!
        Me.Line17.X2 = 0.1965278!
        Me.Line17.Y1 = 0.0!
        Me.Line17.Y2 = 0.39375!
        '
        'Line23
        '
        Me.Line23.Height = 0.39375!
        Me.Line23.Left = 8.858269!
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 0.0!
        Me.Line23.Width = 0.0!
        Me.Line23.X1 = 8.858269!
        Me.Line23.X2 = 8.858269!
        Me.Line23.Y1 = 0.0!
        Me.Line23.Y2 = 0.39375!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label23, Me.Label24, Me.Label27, Me.Label28, Me.Label29, Me.Label31, Me.Label26, Me.Label16})
        Me.ReportHeader.Height = 0.9895833!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label18
        '
        Me.Label18.Height = 0.1576389!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 0.0!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label18.Text = "Firmas, organizācijas nosaukums:"
        Me.Label18.Top = 0.0!
        Me.Label18.Width = 5.511806!
        '
        'Label19
        '
        Me.Label19.Height = 0.1576389!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0.0!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label19.Text = "Reģistrācijas nr."
        Me.Label19.Top = 0.1576389!
        Me.Label19.Width = 5.511806!
        '
        'Label20
        '
        Me.Label20.Height = 0.1576389!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 0.0!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0.4729167!
        Me.Label20.Width = 5.511806!
        '
        'Label21
        '
        Me.Label21.Height = 0.1576389!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 0.0!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label21.Text = "Nodokļu maks. reģ.nr."
        Me.Label21.Top = 0.3152778!
        Me.Label21.Width = 5.511806!
        '
        'Label23
        '
        Me.Label23.Height = 0.1972222!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 1.837!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 12pt; text-align: right; ddo-char-set: 186"
        Me.Label23.Text = "Izmaksu aprēķins pēc autorlīgumiem Nr."
        Me.Label23.Top = 0.6300001!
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
        Me.Label24.Top = 0.7874016!
        Me.Label24.Width = 4.251968!
        '
        'Label27
        '
        Me.Label27.Height = 0.1576389!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 6.004167!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label27.Text = "Atļauju izmaksat 0000 Ls (hghjyyy Ls 00 sant)"
        Me.Label27.Top = 0.0!
        Me.Label27.Width = 4.625694!
        '
        'Label28
        '
        Me.Label28.Height = 0.1576389!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 6.004167!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label28.Text = "un nosaku izmaksāšanas termiņu līdz 20____.g.____ ____________."
        Me.Label28.Top = 0.1763889!
        Me.Label28.Width = 4.625694!
        '
        'Label29
        '
        Me.Label29.Height = 0.1576389!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 6.004167!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label29.Text = "vadītāja parakts"
        Me.Label29.Top = 0.39375!
        Me.Label29.Width = 4.625694!
        '
        'Label31
        '
        Me.Label31.Height = 0.1972222!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 7.382!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label31.Text = "Datums: _____________________________________"
        Me.Label31.Top = 0.7690001!
        Me.Label31.Width = 3.247917!
        '
        'Label26
        '
        Me.Label26.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Height = 0.1972222!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 5.085!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 12pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label26.Text = "Label26"
        Me.Label26.Top = 0.61!
        Me.Label26.Width = 2.432!
        '
        'Label16
        '
        Me.Label16.Height = 0.1574803!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 7.402!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Arial\000020Unicode\000020MS; font-size: 8.25pt; text-align: right; ddo-" & _
            "char-set: 186"
        Me.Label16.Text = "Grāmatveža paraksts: ________________________________"
        Me.Label16.Top = 0.632!
        Me.Label16.Width = 3.247917!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label25, Me.Line37, Me.Label49, Me.Field41, Me.Line38, Me.Field44, Me.Field45, Me.Field46, Me.Field47, Me.Field48, Me.Field49, Me.Field50, Me.Field51, Me.Line63, Me.Label52, Me.Line44})
        Me.ReportFooter.Height = 1.09375!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label25
        '
        Me.Label25.Height = 0.1972222!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0.0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label25.Text = "Pēc šī saraksta izmaksāti _____________ Ls, neizmaksāti _______________ Ls."
        Me.Label25.Top = 0.5902778!
        Me.Label25.Width = 10.62986!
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
        'Label49
        '
        Me.Label49.Height = 0.39375!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 0.03937008!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-size: 8.5pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label49.Text = "Kopā"
        Me.Label49.Top = 0.0!
        Me.Label49.Width = 1.929134!
        '
        'Field41
        '
        Me.Field41.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field41.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field41.DataField = "7"
        Me.Field41.Height = 0.3937008!
        Me.Field41.Left = 1.968504!
        Me.Field41.Name = "Field41"
        Me.Field41.OutputFormat = resources.GetString("Field41.OutputFormat")
        Me.Field41.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field41.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field41.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field41.Text = "7"
        Me.Field41.Top = 0.0!
        Me.Field41.Width = 0.7874014!
        '
        'Line38
        '
        Me.Line38.Height = 0.39375!
        Me.Line38.Left = 0.0!
        Me.Line38.LineWeight = 1.0!
        Me.Line38.Name = "Line38"
        Me.Line38.Top = 0.0!
        Me.Line38.Width = 0.0!
        Me.Line38.X1 = 0.0!
        Me.Line38.X2 = 0.0!
        Me.Line38.Y1 = 0.0!
        Me.Line38.Y2 = 0.39375!
        '
        'Field44
        '
        Me.Field44.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field44.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field44.DataField = "10"
        Me.Field44.Height = 0.3937008!
        Me.Field44.Left = 2.755906!
        Me.Field44.Name = "Field44"
        Me.Field44.OutputFormat = resources.GetString("Field44.OutputFormat")
        Me.Field44.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field44.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field44.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field44.Text = "10"
        Me.Field44.Top = 0.0!
        Me.Field44.Width = 0.7874017!
        '
        'Field45
        '
        Me.Field45.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field45.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field45.DataField = "11"
        Me.Field45.Height = 0.39375!
        Me.Field45.Left = 3.543307!
        Me.Field45.Name = "Field45"
        Me.Field45.OutputFormat = resources.GetString("Field45.OutputFormat")
        Me.Field45.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field45.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field45.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field45.Text = "11"
        Me.Field45.Top = 0.0!
        Me.Field45.Width = 0.7086616!
        '
        'Field46
        '
        Me.Field46.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field46.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field46.DataField = "12"
        Me.Field46.Height = 0.3937008!
        Me.Field46.Left = 4.251969!
        Me.Field46.Name = "Field46"
        Me.Field46.OutputFormat = resources.GetString("Field46.OutputFormat")
        Me.Field46.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field46.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field46.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field46.Text = "12"
        Me.Field46.Top = 0.0!
        Me.Field46.Width = 0.7874015!
        '
        'Field47
        '
        Me.Field47.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field47.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field47.DataField = "13"
        Me.Field47.Height = 0.3937008!
        Me.Field47.Left = 5.039371!
        Me.Field47.Name = "Field47"
        Me.Field47.OutputFormat = resources.GetString("Field47.OutputFormat")
        Me.Field47.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field47.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field47.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field47.Text = "13"
        Me.Field47.Top = 0.0!
        Me.Field47.Width = 0.7480314!
        '
        'Field48
        '
        Me.Field48.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field48.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field48.DataField = "14"
        Me.Field48.Height = 0.3937008!
        Me.Field48.Left = 5.787402!
        Me.Field48.Name = "Field48"
        Me.Field48.OutputFormat = resources.GetString("Field48.OutputFormat")
        Me.Field48.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field48.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field48.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field48.Text = "14"
        Me.Field48.Top = 0.0!
        Me.Field48.Width = 0.7874015!
        '
        'Field49
        '
        Me.Field49.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field49.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field49.DataField = "15"
        Me.Field49.Height = 0.3937008!
        Me.Field49.Left = 6.574804!
        Me.Field49.Name = "Field49"
        Me.Field49.OutputFormat = resources.GetString("Field49.OutputFormat")
        Me.Field49.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field49.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field49.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field49.Text = "15"
        Me.Field49.Top = 0.0!
        Me.Field49.Width = 0.7480311!
        '
        'Field50
        '
        Me.Field50.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field50.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field50.DataField = "16"
        Me.Field50.Height = 0.39375!
        Me.Field50.Left = 7.322835!
        Me.Field50.Name = "Field50"
        Me.Field50.OutputFormat = resources.GetString("Field50.OutputFormat")
        Me.Field50.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field50.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field50.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field50.Text = "16"
        Me.Field50.Top = 0.0!
        Me.Field50.Width = 0.7874023!
        '
        'Field51
        '
        Me.Field51.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field51.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field51.DataField = "17"
        Me.Field51.Height = 0.39375!
        Me.Field51.Left = 8.110237!
        Me.Field51.Name = "Field51"
        Me.Field51.OutputFormat = resources.GetString("Field51.OutputFormat")
        Me.Field51.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field51.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field51.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field51.Text = "17"
        Me.Field51.Top = 0.0!
        Me.Field51.Width = 0.7480319!
        '
        'Line63
        '
        Me.Line63.Height = 0.39375!
        Me.Line63.Left = 10.62986!
        Me.Line63.LineWeight = 1.0!
        Me.Line63.Name = "Line63"
        Me.Line63.Top = 0.0!
        Me.Line63.Width = 0.0!
        Me.Line63.X1 = 10.62986!
        Me.Line63.X2 = 10.62986!
        Me.Line63.Y1 = 0.0!
        Me.Line63.Y2 = 0.39375!
        '
        'Label52
        '
        Me.Label52.Height = 0.1965278!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 0.0!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label52.Text = "Kasieris:_______________ /__________________/   Datums:_________________; iegrāmat" & _
            "ots kases grāmatā ar Nr.______"
        Me.Label52.Top = 0.8861111!
        Me.Label52.Width = 10.62986!
        '
        'Line44
        '
        Me.Line44.Height = 0.0!
        Me.Line44.Left = 0.0!
        Me.Line44.LineWeight = 1.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 0.39375!
        Me.Line44.Width = 10.62986!
        Me.Line44.X1 = 0.0!
        Me.Line44.X2 = 10.62986!
        Me.Line44.Y1 = 0.39375!
        Me.Line44.Y2 = 0.39375!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label10, Me.Label11, Me.Label12, Me.Label15, Me.Label33, Me.Label35, Me.Label36, Me.Label37, Me.Label42, Me.Label48})
        Me.PageHeader.Height = 0.5937502!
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
        Me.Label1.Height = 0.5905512!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "background-color: rgb(255,255,255); font-size: 9pt; text-align: center; ddo-char-" & _
            "set: 186"
        Me.Label1.Text = "Nr. p. k."
        Me.Label1.Top = 0.0!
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
        Me.Label2.Height = 0.5905512!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.1965278!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "background-color: rgb(255,255,255); font-size: 9pt; text-align: center; ddo-char-" & _
            "set: 186"
        Me.Label2.Text = "Darbinieks, personas kods"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 1.771976!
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
        Me.Label10.Height = 0.5905512!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 1.968504!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label10.Text = "Aprēķinātā summa, EUR"
        Me.Label10.Top = 0.0!
        Me.Label10.Width = 0.7874016!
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
        Me.Label11.Height = 0.5905512!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 2.755906!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label11.Text = "Attaisnoto izdevumu likme, %"
        Me.Label11.Top = 0.0!
        Me.Label11.Width = 0.7874017!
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
        Me.Label12.Height = 0.5905512!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 5.787402!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label12.Text = "Aprēķinā-tas darba devēja VSAOI"
        Me.Label12.Top = 0.0!
        Me.Label12.Width = 0.7874017!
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
        Me.Label15.Height = 0.5905512!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 8.858269!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label15.Text = "Paraksts par saņemšanu"
        Me.Label15.Top = 0.0!
        Me.Label15.Width = 1.771592!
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
        Me.Label33.Height = 0.5905512!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 3.543307!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-family: Arial\000020Narrow; font-size: 9pt; text-align: center; ddo-char-set: 1" & _
            "86"
        Me.Label33.Text = "Aprēķināti attaisno-jošie izdevumi"
        Me.Label33.Top = 0.0!
        Me.Label33.Width = 0.7086614!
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
        Me.Label35.Height = 0.5905512!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 4.251969!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label35.Text = "Neaplie-kamie minimumi"
        Me.Label35.Top = 0.0!
        Me.Label35.Width = 0.7874018!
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
        Me.Label36.Height = 0.5905512!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 5.039371!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label36.Text = "VSAOI likme, %"
        Me.Label36.Top = 0.0!
        Me.Label36.Width = 0.7480314!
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
        Me.Label37.Height = 0.5905512!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 6.574804!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label37.Text = "IIN likme, %"
        Me.Label37.Top = 0.0!
        Me.Label37.Width = 0.7480311!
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
        Me.Label42.Height = 0.5905512!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 7.322835!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label42.Text = "Aprēķi-nāts IIN"
        Me.Label42.Top = 0.0!
        Me.Label42.Width = 0.7874022!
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
        Me.Label48.Height = 0.5905512!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 8.110237!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label48.Text = "Izmaksa"
        Me.Label48.Top = 0.0!
        Me.Label48.Width = 0.7480316!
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
        'Field3
        '
        Me.Field3.Height = 0.1576389!
        Me.Field3.Left = 0.3152778!
        Me.Field3.Name = "Field3"
        Me.Field3.Style = "font-size: 8.5pt; ddo-char-set: 186"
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
        Me.Label5.Left = 0.5902778!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label5.Text = ",kopā:"
        Me.Label5.Top = 0.0!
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
        Me.Field4.Top = 0.0!
        Me.Field4.Width = 0.1972222!
        '
        'aralgaAutorligumuIzmaksa
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.0!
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon" & _
                    "t-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bol" & _
                    "d; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon" & _
                    "t-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field18 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field19 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field20 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line23 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line37 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field41 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line38 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field44 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field45 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field46 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field47 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field48 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field49 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field50 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field51 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line63 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field17 As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
