<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class aravans
    Inherits GrapeCity.ActiveReports.SectionReport

    'Report overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aravans))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field8, Me.Field9})
        Me.Detail.Height = 0.1583333!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Field8
        '
        Me.Field8.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field8.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field8.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field8.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field8.DataField = "8"
        Me.Field8.Height = 0.1576389!
        Me.Field8.Left = 5.118055!
        Me.Field8.Name = "Field8"
        Me.Field8.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Field8.Text = "8"
        Me.Field8.Top = 0!
        Me.Field8.Width = 0.9840278!
        '
        'Field9
        '
        Me.Field9.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field9.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field9.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field9.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field9.DataField = "9"
        Me.Field9.Height = 0.1576389!
        Me.Field9.Left = 6.102083!
        Me.Field9.Name = "Field9"
        Me.Field9.OutputFormat = "0.00"
        Me.Field9.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field9.Text = "9"
        Me.Field9.Top = 0!
        Me.Field9.Width = 0.9847222!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.Label8, Me.Label9, Me.Label10, Me.Label12, Me.Label15, Me.Label16, Me.Label17, Me.Label11, Me.Label32, Me.Label33, Me.Label40, Me.Label41, Me.Label42, Me.Label45, Me.Label46, Me.Label47, Me.Label48, Me.Label49, Me.Label50, Me.Label51, Me.Label52, Me.Label53, Me.Label54, Me.Label55, Me.Label56, Me.Label57, Me.Label5, Me.TextBox2, Me.TextBox3})
        Me.ReportHeader.Height = 3.135417!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label6
        '
        Me.Label6.Height = 0.1972222!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.3937008!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 11.5pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label6.Text = "Avansa norēķinu pārskats Nr."
        Me.Label6.Top = 0.8334646!
        Me.Label6.Width = 2.3625!
        '
        'Label8
        '
        Me.Label8.Height = 0.2362205!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label8.Text = "Organizācija:"
        Me.Label8.Top = 0!
        Me.Label8.Width = 0.7874016!
        '
        'Label9
        '
        Me.Label9.Height = 0.2362205!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label9.Text = "Adrese:"
        Me.Label9.Top = 0.288189!
        Me.Label9.Width = 0.472441!
        '
        'Label10
        '
        Me.Label10.Height = 0.2362205!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label10.Text = "Nodokļu maks. reģ. Nr."
        Me.Label10.Top = 0.5511811!
        Me.Label10.Width = 1.575!
        '
        'Label12
        '
        Me.Label12.Height = 0.1972222!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 4.625694!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
        Me.Label12.Text = "Datums: 20___.gada ____._____________"
        Me.Label12.Top = 0.1965278!
        Me.Label12.Width = 2.461111!
        '
        'Label15
        '
        Me.Label15.Height = 0.288189!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 0.7086615!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label15.Text = "Label15"
        Me.Label15.Top = 0!
        Me.Label15.Width = 3.917033!
        '
        'Label16
        '
        Me.Label16.Height = 0.2362205!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0.472441!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label16.Text = "Label16"
        Me.Label16.Top = 0.288189!
        Me.Label16.Width = 4.173228!
        '
        'Label17
        '
        Me.Label17.Height = 0.2165354!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 1.575!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label17.Text = "Label17"
        Me.Label17.Top = 0.5511811!
        Me.Label17.Width = 2.755556!
        '
        'Label11
        '
        Me.Label11.Height = 0.1965278!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 4.625694!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
        Me.Label11.Text = "Apstiprinu: __________________________"
        Me.Label11.Top = 0!
        Me.Label11.Width = 2.461111!
        '
        'Label32
        '
        Me.Label32.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
        Me.Label32.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
        Me.Label32.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
        Me.Label32.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Dot
        Me.Label32.Height = 0.1972222!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 2.755906!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 11.5pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label32.Text = "Label32"
        Me.Label32.Top = 0.8334646!
        Me.Label32.Width = 1.574649!
        '
        'Label33
        '
        Me.Label33.Height = 0.1972222!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 0.472441!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label33.Text = "Label33"
        Me.Label33.Top = 1.065354!
        Me.Label33.Width = 3.858114!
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
        Me.Label40.Height = 0.1965278!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 4.429167!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 9pt; font-weight: bold; text-align: center; text-decoration: underline" & _
            "; ddo-char-set: 186"
        Me.Label40.Text = "Label40"
        Me.Label40.Top = 0.39375!
        Me.Label40.Width = 2.657639!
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
        Me.Label41.Left = 4.429167!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label41.Text = "Kontējumu kopsavilkums"
        Me.Label41.Top = 0.5902778!
        Me.Label41.Width = 1.870139!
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
        Me.Label42.Height = 0.1972222!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 6.299305!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label42.Text = "Summa, Ls"
        Me.Label42.Top = 0.5902778!
        Me.Label42.Width = 0.7875!
        '
        'Label45
        '
        Me.Label45.Height = 0.1972222!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 0!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label45.Text = "Atbildīgais darbinieks:"
        Me.Label45.Top = 1.377778!
        Me.Label45.Width = 1.575!
        '
        'Label46
        '
        Me.Label46.Height = 0.1972222!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 1.575!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label46.Text = "Label46"
        Me.Label46.Top = 1.377778!
        Me.Label46.Width = 2.656945!
        '
        'Label47
        '
        Me.Label47.Height = 0.1965278!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 0!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label47.Text = "Atbild.darb. personas kods:"
        Me.Label47.Top = 1.575!
        Me.Label47.Width = 1.575!
        '
        'Label48
        '
        Me.Label48.Height = 0.1965278!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 1.575!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label48.Text = "Label48"
        Me.Label48.Top = 1.575!
        Me.Label48.Width = 2.656945!
        '
        'Label49
        '
        Me.Label49.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label49.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label49.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label49.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label49.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Height = 0.1972222!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 0!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label49.Text = "Avansa sākuma atlikums(+) vai pārtēriņš(-), Ls:"
        Me.Label49.Top = 1.771528!
        Me.Label49.Width = 3.445139!
        '
        'Label50
        '
        Me.Label50.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label50.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label50.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label50.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label50.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Height = 0.1965278!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 0!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label50.Text = "Saņemti avansi no uzņēmuma, Ls:"
        Me.Label50.Top = 1.96875!
        Me.Label50.Width = 3.445139!
        '
        'Label51
        '
        Me.Label51.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label51.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label51.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label51.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label51.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Height = 0.1972222!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 0!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label51.Text = "Izlietots pēc šī avansa norēķinu pārskata, Ls:"
        Me.Label51.Top = 2.165278!
        Me.Label51.Width = 3.445139!
        '
        'Label52
        '
        Me.Label52.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Height = 0.1965278!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 0!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label52.Text = "Avansa beigu atlikums(+) vai pārtēriņš(-), Ls:"
        Me.Label52.Top = 2.3625!
        Me.Label52.Width = 3.445139!
        '
        'Label53
        '
        Me.Label53.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label53.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label53.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label53.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label53.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Height = 0.1972222!
        Me.Label53.HyperLink = Nothing
        Me.Label53.Left = 3.445139!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label53.Text = "Label53"
        Me.Label53.Top = 1.771528!
        Me.Label53.Width = 0.7868056!
        '
        'Label54
        '
        Me.Label54.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label54.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label54.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label54.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label54.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Height = 0.1965278!
        Me.Label54.HyperLink = Nothing
        Me.Label54.Left = 3.445139!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label54.Text = "Label54"
        Me.Label54.Top = 1.96875!
        Me.Label54.Width = 0.7868056!
        '
        'Label55
        '
        Me.Label55.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Height = 0.1972222!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 3.445139!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label55.Text = "Label55"
        Me.Label55.Top = 2.165278!
        Me.Label55.Width = 0.7868056!
        '
        'Label56
        '
        Me.Label56.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label56.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label56.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label56.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label56.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Height = 0.1965278!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 3.445139!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label56.Text = "Label56"
        Me.Label56.Top = 2.3625!
        Me.Label56.Width = 0.7868056!
        '
        'Label57
        '
        Me.Label57.Height = 0.1965278!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 0!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label57.Text = "Attaisnojuma dokumentu saraksts par izlietotām summām:"
        Me.Label57.Top = 2.926!
        Me.Label57.Width = 7.041!
        '
        'Label5
        '
        Me.Label5.Height = 0.1055118!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 5.479134!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Arial; font-size: 5.25pt; ddo-char-set: 186"
        Me.Label5.Text = "(vadītāja paraksts)"
        Me.Label5.Top = 0.1307087!
        Me.Label5.Width = 0.7413387!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line7, Me.Label25, Me.Field10, Me.Label34, Me.Label35, Me.Label36, Me.Label37})
        Me.ReportFooter.Height = 0.875!
        Me.ReportFooter.KeepTogether = True
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Line7
        '
        Me.Line7.Height = 0!
        Me.Line7.Left = 0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0!
        Me.Line7.Width = 7.086805!
        Me.Line7.X1 = 0!
        Me.Line7.X2 = 7.086805!
        Me.Line7.Y1 = 0!
        Me.Line7.Y2 = 0!
        '
        'Label25
        '
        Me.Label25.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Height = 0.1965278!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 5.118055!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label25.Text = "Pavisam kopā:"
        Me.Label25.Top = 0!
        Me.Label25.Width = 0.9840278!
        '
        'Field10
        '
        Me.Field10.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.DataField = "9"
        Me.Field10.Height = 0.1965278!
        Me.Field10.Left = 6.102083!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = "0.00"
        Me.Field10.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field10.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.Field10.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field10.Text = "9"
        Me.Field10.Top = 0!
        Me.Field10.Width = 0.9847222!
        '
        'Label34
        '
        Me.Label34.Height = 0.2951389!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 0!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label34.Text = "Apņemos avansa atlikumu izlietot uzņēmuma saimnieciskām vajadzībām vai atmaksāt uz" & _
            "ņēmumam pēc pirmā pieprasījuma."
        Me.Label34.Top = 0!
        Me.Label34.Width = 4.330555!
        '
        'Label35
        '
        Me.Label35.Height = 0.1965278!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 0!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label35.Text = "Atbildīgā darbinieka paraksts:_______________"
        Me.Label35.Top = 0.39375!
        Me.Label35.Width = 2.75625!
        '
        'Label36
        '
        Me.Label36.Height = 0.1965278!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 2.952778!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label36.Text = "Label36"
        Me.Label36.Top = 0.39375!
        Me.Label36.Width = 2.755556!
        '
        'Label37
        '
        Me.Label37.Height = 0.1972222!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 0!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label37.Text = "Avansa norēķinu pārskatu pārbaudīja - grāmatveža paraksts: _________________"
        Me.Label37.Top = 0.6888889!
        Me.Label37.Width = 5.511806!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label22, Me.Label38, Me.Label4})
        Me.PageHeader.Height = 0.1979167!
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
        Me.Label1.Height = 0.1965278!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "background-color: rgb(255,255,255); font-size: 6.75pt; text-align: center; ddo-cha" & _
            "r-set: 186"
        Me.Label1.Text = "NPK"
        Me.Label1.Top = 0!
        Me.Label1.Width = 0.2362205!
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
        Me.Label2.Height = 0.1965278!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.7086615!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "background-color: rgb(255,255,255); font-size: 9pt; text-align: center; ddo-char-s" & _
            "et: 186"
        Me.Label2.Text = "Datums"
        Me.Label2.Top = 0!
        Me.Label2.Width = 0.7086616!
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
        Me.Label18.Height = 0.1965278!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 1.417323!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label18.Text = "Piegādātājs"
        Me.Label18.Top = 0!
        Me.Label18.Width = 1.181102!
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
        Me.Label19.Height = 0.1965278!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 2.598425!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label19.Text = "Dokuments"
        Me.Label19.Top = 0!
        Me.Label19.Width = 0.8661419!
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
        Me.Label20.Height = 0.1965278!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 6.102083!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label20.Text = "Summa, Ls"
        Me.Label20.Top = 0!
        Me.Label20.Width = 0.9847222!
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
        Me.Label21.Height = 0.1965278!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 5.118055!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label21.Text = "Konts"
        Me.Label21.Top = 0!
        Me.Label21.Width = 0.9840278!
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
        Me.Label22.Height = 0.1965278!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 4.173229!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label22.Text = "Piezīmes"
        Me.Label22.Top = 0!
        Me.Label22.Width = 0.9448276!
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
        Me.Label38.Height = 0.1965278!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 3.464567!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label38.Text = "Dok. nr."
        Me.Label38.Top = 0!
        Me.Label38.Width = 0.7086614!
        '
        'Label4
        '
        Me.Label4.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Height = 0.1965278!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.2362206!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "background-color: rgb(255,255,255); font-size: 8.25pt; text-align: center; ddo-cha" & _
            "r-set: 186"
        Me.Label4.Text = "Unik.k.nr."
        Me.Label4.Top = 0!
        Me.Label4.Width = 0.4724409!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.ReportInfo1, Me.Line6})
        Me.PageFooter.Height = 0.1236111!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.1574803!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.96875!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0!
        Me.Label3.Width = 5.118055!
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Lpp. {PageNumber}, kopā {PageCount}."
        Me.ReportInfo1.Height = 0.125!
        Me.ReportInfo1.Left = 0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.ReportInfo1.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.ReportInfo1.Top = 0!
        Me.ReportInfo1.Width = 1.375!
        '
        'Line6
        '
        Me.Line6.Height = 0!
        Me.Line6.Left = 0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 7.086805!
        Me.Line6.X1 = 0!
        Me.Line6.X2 = 7.086805!
        Me.Line6.Y1 = 0!
        Me.Line6.Y2 = 0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1, Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field11, Me.Line10})
        Me.GroupHeader1.DataField = "N2"
        Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.All
        Me.GroupHeader1.Height = 0.1972222!
        Me.GroupHeader1.KeepTogether = True
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'TextBox1
        '
        Me.TextBox1.CanShrink = True
        Me.TextBox1.DataField = "2"
        Me.TextBox1.Height = 0.1965278!
        Me.TextBox1.Left = 0.2362206!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = ""
        Me.TextBox1.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.TextBox1.Text = "2"
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 0.4724409!
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.1965278!
        Me.Field1.Left = 0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0!
        Me.Field1.Width = 0.2362205!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "3"
        Me.Field2.Height = 0.1965278!
        Me.Field2.Left = 0.7086615!
        Me.Field2.Name = "Field2"
        Me.Field2.OutputFormat = "dd.MM.yyyy"
        Me.Field2.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field2.Text = "3"
        Me.Field2.Top = 0!
        Me.Field2.Width = 0.7086616!
        '
        'Field5
        '
        Me.Field5.DataField = "4"
        Me.Field5.Height = 0.1965278!
        Me.Field5.Left = 1.417323!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
        Me.Field5.Text = "4"
        Me.Field5.Top = 0!
        Me.Field5.Width = 1.181102!
        '
        'Field6
        '
        Me.Field6.DataField = "5"
        Me.Field6.Height = 0.1965278!
        Me.Field6.Left = 2.598425!
        Me.Field6.Name = "Field6"
        Me.Field6.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field6.Text = "5"
        Me.Field6.Top = 0!
        Me.Field6.Width = 0.8661419!
        '
        'Field7
        '
        Me.Field7.DataField = "6"
        Me.Field7.Height = 0.1965278!
        Me.Field7.Left = 3.464567!
        Me.Field7.Name = "Field7"
        Me.Field7.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Field7.Text = "6"
        Me.Field7.Top = 0!
        Me.Field7.Width = 0.7086614!
        '
        'Field11
        '
        Me.Field11.DataField = "7"
        Me.Field11.Height = 0.1965278!
        Me.Field11.Left = 4.173229!
        Me.Field11.Name = "Field11"
        Me.Field11.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Field11.Text = "7"
        Me.Field11.Top = 0!
        Me.Field11.Width = 2.913578!
        '
        'Line10
        '
        Me.Line10.Height = 0!
        Me.Line10.Left = 0!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0!
        Me.Line10.Width = 7.086805!
        Me.Line10.X1 = 0!
        Me.Line10.X2 = 7.086805!
        Me.Line10.Y1 = 0!
        Me.Line10.Y2 = 0!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field12, Me.Label39})
        Me.GroupFooter1.Height = 0.2083333!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Field12
        '
        Me.Field12.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field12.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field12.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field12.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field12.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.DataField = "9"
        Me.Field12.Height = 0.1576389!
        Me.Field12.Left = 6.102083!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = "0.00"
        Me.Field12.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field12.SummaryGroup = "GroupHeader1"
        Me.Field12.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.Field12.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.Field12.Text = "9"
        Me.Field12.Top = 0!
        Me.Field12.Width = 0.9847222!
        '
        'Label39
        '
        Me.Label39.Height = 0.1576389!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 5.118055!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label39.Text = "Kopā:"
        Me.Label39.Top = 0!
        Me.Label39.Width = 0.9840278!
        '
        'TextBox2
        '
        Me.TextBox2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox2.Height = 2.085!
        Me.TextBox2.Left = 4.429!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-size: 8.25pt"
        Me.TextBox2.Text = "TextBox2"
        Me.TextBox2.Top = 0.788!
        Me.TextBox2.Width = 1.87!
        '
        'TextBox3
        '
        Me.TextBox3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.Height = 2.105!
        Me.TextBox3.Left = 6.299!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-size: 8.25pt"
        Me.TextBox3.Text = "TextBox3"
        Me.TextBox3.Top = 0.7679999!
        Me.TextBox3.Width = 0.7880001!
        '
        'aravans
        '
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.125!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; " & _
                    "font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight" & _
                    ": bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; " & _
                    "font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
