<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class arVirsgramata2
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(arVirsgramata2))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field15 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field16 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.ReportInfo2 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label30, Me.Label1, Me.Label31, Me.Label32, Me.Label33, Me.Label16, Me.Label15, Me.Label2, Me.Label28, Me.Label29, Me.Label18, Me.Label4, Me.Label5, Me.Label8})
        Me.PageHeader1.Height = 0.4131944!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label30
        '
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 0.39375!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 0.6888889!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; vertical-al" &
    "ign: middle; ddo-char-set: 186"
        Me.Label30.Text = "Konta nosaukums"
        Me.Label30.Top = 0!
        Me.Label30.Width = 1.870139!
        '
        'Label1
        '
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Height = 0.39375!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; vertical-al" &
    "ign: middle; ddo-char-set: 186"
        Me.Label1.Text = "Konts"
        Me.Label1.Top = 0!
        Me.Label1.Width = 0.6888889!
        '
        'Label31
        '
        Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Height = 0.1965278!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 2.559028!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label31.Text = "Sākuma Saldo"
        Me.Label31.Top = 0!
        Me.Label31.Width = 1.377778!
        '
        'Label32
        '
        Me.Label32.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Height = 0.1965278!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 3.936805!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label32.Text = "Apgrozījums"
        Me.Label32.Top = 0!
        Me.Label32.Width = 1.378472!
        '
        'Label33
        '
        Me.Label33.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Height = 0.1965278!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 5.315!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label33.Text = "Beigu Saldo"
        Me.Label33.Top = 0!
        Me.Label33.Width = 1.377778!
        '
        'Label16
        '
        Me.Label16.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Height = 0.1972222!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 5.315278!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label16.Text = "Debets"
        Me.Label16.Top = 0.1965278!
        Me.Label16.Width = 0.6888889!
        '
        'Label15
        '
        Me.Label15.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Height = 0.1972222!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 4.625694!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label15.Text = "Kredīts"
        Me.Label15.Top = 0.1965278!
        Me.Label15.Width = 0.6895834!
        '
        'Label2
        '
        Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Height = 0.1972222!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 3.936805!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "background-color: rgb(255,255,255); font-family: Microsoft Sans Serif; font-size: " &
    "9pt; text-align: center; ddo-char-set: 186"
        Me.Label2.Text = "Debets"
        Me.Label2.Top = 0.1965278!
        Me.Label2.Width = 0.6888889!
        '
        'Label28
        '
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.1972222!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 3.247917!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label28.Text = "Kredīts"
        Me.Label28.Top = 0.1965278!
        Me.Label28.Width = 0.6888889!
        '
        'Label29
        '
        Me.Label29.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Height = 0.1972222!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 2.559028!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label29.Text = "Debets"
        Me.Label29.Top = 0.1965278!
        Me.Label29.Width = 0.6888889!
        '
        'Label18
        '
        Me.Label18.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Height = 0.1972222!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 6.004168!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label18.Text = "Kredīts"
        Me.Label18.Top = 0.1965278!
        Me.Label18.Width = 0.6888889!
        '
        'Label4
        '
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Height = 0.1965278!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 6.693!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label4.Text = "Beigu Saldo"
        Me.Label4.Top = 0!
        Me.Label4.Width = 1.377778!
        '
        'Label5
        '
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Height = 0.1972222!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 6.693278!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label5.Text = "Debets"
        Me.Label5.Top = 0.1965278!
        Me.Label5.Width = 0.6888889!
        '
        'Label8
        '
        Me.Label8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Height = 0.1972222!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 7.382168!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label8.Text = "Kredīts"
        Me.Label8.Top = 0.1965278!
        Me.Label8.Width = 0.6888889!
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Line7, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field14, Me.Field15, Me.Field16, Me.TextBox1, Me.TextBox2})
        Me.Detail1.Height = 0.2083334!
        Me.Detail1.Name = "Detail1"
        '
        'Field1
        '
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.1965278!
        Me.Field1.Left = 0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: left; ddo-char-" &
    "set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0!
        Me.Field1.Width = 0.6888889!
        '
        'Line7
        '
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 0.0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.0!
        Me.Line7.Width = 8.071!
        Me.Line7.X1 = 0.0!
        Me.Line7.X2 = 8.071!
        Me.Line7.Y1 = 0.0!
        Me.Line7.Y2 = 0.0!
        '
        'Field2
        '
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.1965278!
        Me.Field2.Left = 0.6888889!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: left; ddo-char-" &
    "set: 186"
        Me.Field2.Text = "2"
        Me.Field2.Top = 0!
        Me.Field2.Width = 1.870139!
        '
        'Field5
        '
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.1965278!
        Me.Field5.Left = 2.559028!
        Me.Field5.Name = "Field5"
        Me.Field5.OutputFormat = resources.GetString("Field5.OutputFormat")
        Me.Field5.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field5.Text = "3"
        Me.Field5.Top = 0!
        Me.Field5.Width = 0.6888889!
        '
        'Field6
        '
        Me.Field6.DataField = "4"
        Me.Field6.Height = 0.1965278!
        Me.Field6.Left = 3.247917!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.Field6.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field6.Text = "4"
        Me.Field6.Top = 0!
        Me.Field6.Width = 0.6888889!
        '
        'Field7
        '
        Me.Field7.DataField = "5"
        Me.Field7.Height = 0.1965278!
        Me.Field7.Left = 3.936805!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field7.Text = "5"
        Me.Field7.Top = 0!
        Me.Field7.Width = 0.6888889!
        '
        'Field14
        '
        Me.Field14.DataField = "6"
        Me.Field14.Height = 0.1965278!
        Me.Field14.Left = 4.625694!
        Me.Field14.Name = "Field14"
        Me.Field14.OutputFormat = resources.GetString("Field14.OutputFormat")
        Me.Field14.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field14.Text = "6"
        Me.Field14.Top = 0!
        Me.Field14.Width = 0.6895834!
        '
        'Field15
        '
        Me.Field15.DataField = "7"
        Me.Field15.Height = 0.1965278!
        Me.Field15.Left = 5.315278!
        Me.Field15.Name = "Field15"
        Me.Field15.OutputFormat = resources.GetString("Field15.OutputFormat")
        Me.Field15.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field15.Text = "7"
        Me.Field15.Top = 0!
        Me.Field15.Width = 0.6888889!
        '
        'Field16
        '
        Me.Field16.DataField = "8"
        Me.Field16.Height = 0.1965278!
        Me.Field16.Left = 6.004168!
        Me.Field16.Name = "Field16"
        Me.Field16.OutputFormat = resources.GetString("Field16.OutputFormat")
        Me.Field16.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field16.Text = "8"
        Me.Field16.Top = 0!
        Me.Field16.Width = 0.6888889!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "ValutasAileD"
        Me.TextBox1.Height = 0.1965278!
        Me.TextBox1.Left = 6.69311!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.TextBox1.Text = "ValutasAileD"
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 0.6888889!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "ValutasAileK"
        Me.TextBox2.Height = 0.1965278!
        Me.TextBox2.Left = 7.382!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.TextBox2.Text = "ValutasAileK"
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 0.6888889!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ReportInfo2, Me.Label3, Me.ReportInfo1, Me.Line6})
        Me.PageFooter1.Height = 0.1576389!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'ReportInfo2
        '
        Me.ReportInfo2.FormatString = "Izdrukas laiks: {RunDateTime:dd.MM.yyyy HH:mm}"
        Me.ReportInfo2.Height = 0.1574803!
        Me.ReportInfo2.Left = 2.889969!
        Me.ReportInfo2.Name = "ReportInfo2"
        Me.ReportInfo2.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.ReportInfo2.Top = 7.928163E-05!
        Me.ReportInfo2.Width = 2.334646!
        '
        'Label3
        '
        Me.Label3.Height = 0.1576389!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 5.171654!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0!
        Me.Label3.Width = 2.899261!
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Lpp. {PageNumber} , kopā: {PageCount}"
        Me.ReportInfo1.Height = 0.1574803!
        Me.ReportInfo1.Left = 0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.ReportInfo1.Top = 0!
        Me.ReportInfo1.Width = 1.417323!
        '
        'Line6
        '
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.0!
        Me.Line6.Width = 8.071!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 8.071!
        Me.Line6.Y1 = 0.0!
        Me.Line6.Y2 = 0.0!
        '
        'Label6
        '
        Me.Label6.Height = 0.1576389!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label6.Text = "Firmas, organizācijas nosaukums:"
        Me.Label6.Top = 0!
        Me.Label6.Width = 1.889583!
        '
        'Label7
        '
        Me.Label7.Height = 0.1576389!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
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
        Me.Label9.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label9.Text = "Label9"
        Me.Label9.Top = 0!
        Me.Label9.Width = 4.803472!
        '
        'Label10
        '
        Me.Label10.Height = 0.1576389!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 1.889583!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label10.Text = "Label10"
        Me.Label10.Top = 0.1576389!
        Me.Label10.Width = 4.803472!
        '
        'Label12
        '
        Me.Label12.Height = 0.1965278!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0.1574803!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Microsoft Sans Serif; font-size: 12pt; font-weight: normal; text-ali" &
    "gn: center; ddo-char-set: 186"
        Me.Label12.Text = "Virsgrāmata laikā no 25.85.2007 līdz 26.85.2007"
        Me.Label12.Top = 0.39375!
        Me.Label12.Width = 6.299212!
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label7, Me.Label6, Me.Label9, Me.Label10, Me.Label12})
        Me.ReportHeader1.Height = 0.5902778!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label27, Me.Field9, Me.Field10, Me.Field11, Me.Field12, Me.Field13, Me.Field8, Me.Label26, Me.Line1, Me.TextBox3, Me.TextBox4})
        Me.ReportFooter1.Height = 0.3547025!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'Label27
        '
        Me.Label27.Height = 0.1965278!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 1.96875!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: center; ddo-char-se" &
    "t: 186"
        Me.Label27.Text = "Kopā:"
        Me.Label27.Top = 0!
        Me.Label27.Width = 0.5902778!
        '
        'Field9
        '
        Me.Field9.DataField = "3"
        Me.Field9.Height = 0.1965278!
        Me.Field9.Left = 2.559028!
        Me.Field9.Name = "Field9"
        Me.Field9.OutputFormat = resources.GetString("Field9.OutputFormat")
        Me.Field9.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field9.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field9.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.Field9.Text = "3"
        Me.Field9.Top = 0!
        Me.Field9.Width = 0.6888889!
        '
        'Field10
        '
        Me.Field10.DataField = "4"
        Me.Field10.Height = 0.1965278!
        Me.Field10.Left = 3.247917!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
        Me.Field10.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field10.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field10.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.Field10.Text = "4"
        Me.Field10.Top = 0!
        Me.Field10.Width = 0.6888889!
        '
        'Field11
        '
        Me.Field11.DataField = "5"
        Me.Field11.Height = 0.1965278!
        Me.Field11.Left = 3.936805!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field11.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field11.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.Field11.Text = "5"
        Me.Field11.Top = 0!
        Me.Field11.Width = 0.6888889!
        '
        'Field12
        '
        Me.Field12.DataField = "6"
        Me.Field12.Height = 0.1965278!
        Me.Field12.Left = 4.625694!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field12.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field12.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.Field12.Text = "6"
        Me.Field12.Top = 0!
        Me.Field12.Width = 0.6895834!
        '
        'Field13
        '
        Me.Field13.DataField = "7"
        Me.Field13.Height = 0.1965278!
        Me.Field13.Left = 5.315278!
        Me.Field13.Name = "Field13"
        Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
        Me.Field13.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field13.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field13.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.Field13.Text = "7"
        Me.Field13.Top = 0!
        Me.Field13.Width = 0.6888889!
        '
        'Field8
        '
        Me.Field8.DataField = "8"
        Me.Field8.Height = 0.1965278!
        Me.Field8.Left = 6.004168!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = resources.GetString("Field8.OutputFormat")
        Me.Field8.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Field8.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field8.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.Field8.Text = "8"
        Me.Field8.Top = 0!
        Me.Field8.Width = 0.6888889!
        '
        'Label26
        '
        Me.Label26.Height = 0.1972222!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label26.Text = "Grāmatvedis: ______________________"
        Me.Label26.Top = 0.1574803!
        Me.Label26.Width = 3.149306!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Width = 8.071!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 8.071!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "ValutasAileD"
        Me.TextBox3.Height = 0.1965278!
        Me.TextBox3.Left = 6.69311!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = resources.GetString("TextBox3.OutputFormat")
        Me.TextBox3.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.TextBox3.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox3.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox3.Text = "ValutasAileD"
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 0.6888889!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "ValutasAileK"
        Me.TextBox4.Height = 0.1965278!
        Me.TextBox4.Left = 7.382!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.OutputFormat = resources.GetString("TextBox4.OutputFormat")
        Me.TextBox4.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.TextBox4.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox4.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox4.Text = "ValutasAileK"
        Me.TextBox4.Top = 0!
        Me.TextBox4.Width = 0.6888889!
        '
        'arVirsgramata2
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.3937008!
        Me.PageSettings.Margins.Left = 0.7874016!
        Me.PageSettings.Margins.Right = 0!
        Me.PageSettings.Margins.Top = 0.3937008!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = GrapeCity.ActiveReports.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 8.114583!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" &
                    "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ital" &
                    "ic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field15 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field16 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Private WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Field9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents ReportInfo2 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
End Class
