<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class arpvn33
    Inherits GrapeCity.ActiveReports.SectionReport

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpvn33))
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
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field8, Me.Field9, Me.Field10, Me.Field11})
        Me.Detail.Height = 0.1979167!
        Me.Detail.Name = "Detail"
        '
        'Field1
        '
        Me.Field1.Border.BottomColor = System.Drawing.Color.Black
        Me.Field1.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field1.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field1.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field1.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field1.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field1.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field1.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.1965278!
        Me.Field1.Left = 0.0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "ddo-char-set: 186; text-align: center; font-size: 10pt; "
        Me.Field1.Text = "1"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 0.39375!
        '
        'Field2
        '
        Me.Field2.Border.BottomColor = System.Drawing.Color.Black
        Me.Field2.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field2.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field2.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field2.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field2.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field2.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field2.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.1965278!
        Me.Field2.Left = 0.39375!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field2.Text = "2"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 2.460417!
        '
        'Field5
        '
        Me.Field5.Border.BottomColor = System.Drawing.Color.Black
        Me.Field5.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field5.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field5.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field5.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field5.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field5.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field5.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.1965278!
        Me.Field5.Left = 2.854167!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field5.Text = "3"
        Me.Field5.Top = 0.0!
        Me.Field5.Width = 1.18125!
        '
        'Field6
        '
        Me.Field6.Border.BottomColor = System.Drawing.Color.Black
        Me.Field6.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field6.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field6.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field6.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field6.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field6.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field6.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field6.DataField = "4"
        Me.Field6.Height = 0.1965278!
        Me.Field6.Left = 4.035417!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.Field6.Style = "ddo-char-set: 186; text-align: right; font-size: 10pt; "
        Me.Field6.Text = "4"
        Me.Field6.Top = 0.0!
        Me.Field6.Width = 0.9840278!
        '
        'Field7
        '
        Me.Field7.Border.BottomColor = System.Drawing.Color.Black
        Me.Field7.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field7.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field7.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field7.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field7.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field7.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field7.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field7.DataField = "5"
        Me.Field7.Height = 0.1965278!
        Me.Field7.Left = 5.019444!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "ddo-char-set: 186; text-align: right; font-size: 10pt; "
        Me.Field7.Text = "5"
        Me.Field7.Top = 0.0!
        Me.Field7.Width = 0.8861111!
        '
        'Field8
        '
        Me.Field8.Border.BottomColor = System.Drawing.Color.Black
        Me.Field8.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field8.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field8.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field8.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field8.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field8.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field8.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field8.DataField = "6"
        Me.Field8.Height = 0.1965278!
        Me.Field8.Left = 5.905556!
        Me.Field8.Name = "Field8"
        Me.Field8.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field8.Text = "6"
        Me.Field8.Top = 0.0!
        Me.Field8.Width = 1.575!
        '
        'Field9
        '
        Me.Field9.Border.BottomColor = System.Drawing.Color.Black
        Me.Field9.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field9.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field9.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field9.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field9.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field9.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field9.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field9.DataField = "7"
        Me.Field9.Height = 0.1965278!
        Me.Field9.Left = 7.480556!
        Me.Field9.Name = "Field9"
        Me.Field9.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field9.Text = "7"
        Me.Field9.Top = 0.0!
        Me.Field9.Width = 0.5902778!
        '
        'Field10
        '
        Me.Field10.Border.BottomColor = System.Drawing.Color.Black
        Me.Field10.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field10.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field10.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field10.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field10.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field10.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field10.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field10.DataField = "8"
        Me.Field10.Height = 0.1965278!
        Me.Field10.Left = 8.070833!
        Me.Field10.Name = "Field10"
        Me.Field10.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field10.Text = "8"
        Me.Field10.Top = 0.0!
        Me.Field10.Width = 0.9840278!
        '
        'Field11
        '
        Me.Field11.Border.BottomColor = System.Drawing.Color.Black
        Me.Field11.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field11.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field11.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field11.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field11.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field11.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field11.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field11.DataField = "9"
        Me.Field11.Height = 0.1965278!
        Me.Field11.Left = 9.054861!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field11.Text = "9"
        Me.Field11.Top = 0.0!
        Me.Field11.Width = 0.7875!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label12, Me.Label13, Me.Label14, Me.Label10, Me.Label11, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label22, Me.Label23, Me.Label24})
        Me.ReportHeader.Height = 2.364583!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label6
        '
        Me.Label6.Border.BottomColor = System.Drawing.Color.Black
        Me.Label6.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label6.Border.LeftColor = System.Drawing.Color.Black
        Me.Label6.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label6.Border.RightColor = System.Drawing.Color.Black
        Me.Label6.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label6.Border.TopColor = System.Drawing.Color.Black
        Me.Label6.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label6.Height = 0.1965278!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 9.054861!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "ddo-char-set: 186; text-align: right; font-weight: bold; "
        Me.Label6.Text = "PVN 1"
        Me.Label6.Top = 0.0!
        Me.Label6.Width = 0.7875!
        '
        'Label7
        '
        Me.Label7.Border.BottomColor = System.Drawing.Color.Black
        Me.Label7.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label7.Border.LeftColor = System.Drawing.Color.Black
        Me.Label7.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label7.Border.RightColor = System.Drawing.Color.Black
        Me.Label7.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label7.Border.TopColor = System.Drawing.Color.Black
        Me.Label7.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label7.Height = 0.1972222!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.7875!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label7.Text = "Pārskats par priekšnodokļa summām, kas iekļautas pievienotās vērtības nodokļa de" & _
    "klarācijā par"
        Me.Label7.Top = 0.1965278!
        Me.Label7.Width = 8.267361!
        '
        'Label8
        '
        Me.Label8.Border.BottomColor = System.Drawing.Color.Black
        Me.Label8.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label8.Border.LeftColor = System.Drawing.Color.Black
        Me.Label8.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label8.Border.RightColor = System.Drawing.Color.Black
        Me.Label8.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label8.Border.TopColor = System.Drawing.Color.Black
        Me.Label8.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label8.Height = 0.1965278!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.7875!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label8.Text = "2000.gada 425454"
        Me.Label8.Top = 0.39375!
        Me.Label8.Width = 8.267361!
        '
        'Label9
        '
        Me.Label9.Border.BottomColor = System.Drawing.Color.Black
        Me.Label9.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label9.Border.LeftColor = System.Drawing.Color.Black
        Me.Label9.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label9.Border.RightColor = System.Drawing.Color.Black
        Me.Label9.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label9.Border.TopColor = System.Drawing.Color.Black
        Me.Label9.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label9.Height = 0.1972222!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 5.413195!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label9.Text = "(taksācijas periods)"
        Me.Label9.Top = 0.5902778!
        Me.Label9.Width = 1.476389!
        '
        'Label12
        '
        Me.Label12.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label12.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label12.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label12.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label12.Height = 0.1965278!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 2.3625!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "ddo-char-set: 186; "
        Me.Label12.Text = "Label12"
        Me.Label12.Top = 0.7875!
        Me.Label12.Width = 7.479861!
        '
        'Label13
        '
        Me.Label13.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label13.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label13.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label13.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label13.Height = 0.1972222!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 2.75625!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "ddo-char-set: 186; "
        Me.Label13.Text = "Label13"
        Me.Label13.Top = 0.9840278!
        Me.Label13.Width = 7.086111!
        '
        'Label14
        '
        Me.Label14.Border.BottomColor = System.Drawing.Color.Black
        Me.Label14.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label14.Border.LeftColor = System.Drawing.Color.Black
        Me.Label14.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label14.Border.RightColor = System.Drawing.Color.Black
        Me.Label14.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label14.Border.TopColor = System.Drawing.Color.Black
        Me.Label14.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label14.Height = 0.1965278!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0.7875!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label14.Text = "I. Par iekšzemē iegādātajām precēm un saņemtajiem pakalpojumiem"
        Me.Label14.Top = 1.279861!
        Me.Label14.Width = 8.267361!
        '
        'Label10
        '
        Me.Label10.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label10.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label10.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label10.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label10.Height = 0.1965278!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "ddo-char-set: 186; "
        Me.Label10.Text = "Apliekamās personas nosaukums"
        Me.Label10.Top = 0.7875!
        Me.Label10.Width = 2.3625!
        '
        'Label11
        '
        Me.Label11.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label11.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label11.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label11.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label11.Height = 0.1972222!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0.0!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "ddo-char-set: 186; background-color: rgb(255,255,255); "
        Me.Label11.Text = "Apliekamās personas reģistrācijas numurs"
        Me.Label11.Top = 0.9840278!
        Me.Label11.Width = 2.75625!
        '
        'Label15
        '
        Me.Label15.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label15.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label15.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label15.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label15.Height = 0.7875!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 0.0!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label15.Text = "Nr. P.K."
        Me.Label15.Top = 1.575!
        Me.Label15.Width = 0.39375!
        '
        'Label16
        '
        Me.Label16.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label16.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label16.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label16.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label16.Height = 0.7875!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0.39375!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label16.Text = "Darījuma partnera nosaukums"
        Me.Label16.Top = 1.575!
        Me.Label16.Width = 2.460417!
        '
        'Label17
        '
        Me.Label17.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label17.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label17.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label17.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label17.Height = 0.7875!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 2.854167!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label17.Text = "Darījuma partnera ar PVN apliekamās personas reģistrācijas numurs"
        Me.Label17.Top = 1.575!
        Me.Label17.Width = 1.18125!
        '
        'Label18
        '
        Me.Label18.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label18.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label18.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label18.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label18.Height = 0.7875!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 4.035417!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label18.Text = "Preču vai pakalpojumu vērtība bez PVN (latos)"
        Me.Label18.Top = 1.575!
        Me.Label18.Width = 0.9840278!
        '
        'Label19
        '
        Me.Label19.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label19.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label19.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label19.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label19.Height = 0.7875!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 5.019444!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label19.Text = "Pievienotās vērtības nodoklis (latos)"
        Me.Label19.Top = 1.575!
        Me.Label19.Width = 0.8861111!
        '
        'Label20
        '
        Me.Label20.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label20.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label20.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label20.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label20.Height = 0.1965278!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 5.905556!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label20.Text = "Attaisnojuma dokuments"
        Me.Label20.Top = 1.575!
        Me.Label20.Width = 3.936805!
        '
        'Label21
        '
        Me.Label21.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label21.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label21.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label21.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label21.Height = 0.5909722!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 9.054861!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label21.Text = "datums"
        Me.Label21.Top = 1.771528!
        Me.Label21.Width = 0.7875!
        '
        'Label22
        '
        Me.Label22.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label22.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label22.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label22.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label22.Height = 0.5909722!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 8.070833!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label22.Text = "numurs"
        Me.Label22.Top = 1.771528!
        Me.Label22.Width = 0.9840278!
        '
        'Label23
        '
        Me.Label23.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label23.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label23.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label23.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label23.Height = 0.5909722!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 7.480556!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label23.Text = "sērija"
        Me.Label23.Top = 1.771528!
        Me.Label23.Width = 0.5902778!
        '
        'Label24
        '
        Me.Label24.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label24.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label24.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label24.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label24.Height = 0.5909722!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 5.905556!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label24.Text = "nosaukums"
        Me.Label24.Top = 1.771528!
        Me.Label24.Width = 1.575!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label34, Me.Label35, Me.Field12, Me.Field13, Me.Label36})
        Me.ReportFooter.Height = 0.2083333!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label34
        '
        Me.Label34.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label34.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label34.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label34.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label34.Height = 0.1965278!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 0.0!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "ddo-char-set: 186; font-size: 9pt; vertical-align: middle; "
        Me.Label34.Text = "Kopā:"
        Me.Label34.Top = 0.0!
        Me.Label34.Width = 0.39375!
        '
        'Label35
        '
        Me.Label35.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label35.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label35.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label35.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label35.Height = 0.1965278!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 0.39375!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = ""
        Me.Label35.Text = Nothing
        Me.Label35.Top = 0.0!
        Me.Label35.Width = 3.641667!
        '
        'Field12
        '
        Me.Field12.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field12.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field12.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field12.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field12.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field12.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field12.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field12.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field12.DataField = "4"
        Me.Field12.Height = 0.1965278!
        Me.Field12.Left = 4.035417!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "ddo-char-set: 186; text-align: right; font-size: 9pt; vertical-align: middle; "
        Me.Field12.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field12.Text = "4"
        Me.Field12.Top = 0.0!
        Me.Field12.Width = 0.9840278!
        '
        'Field13
        '
        Me.Field13.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field13.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field13.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field13.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field13.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field13.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field13.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field13.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field13.DataField = "5"
        Me.Field13.Height = 0.1965278!
        Me.Field13.Left = 5.019444!
        Me.Field13.Name = "Field13"
        Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
        Me.Field13.Style = "ddo-char-set: 186; text-align: right; font-size: 9pt; vertical-align: middle; "
        Me.Field13.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field13.Text = "5"
        Me.Field13.Top = 0.0!
        Me.Field13.Width = 0.8861111!
        '
        'Label36
        '
        Me.Label36.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label36.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label36.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label36.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label36.Height = 0.1965278!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 5.905556!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label36.Text = Nothing
        Me.Label36.Top = 0.0!
        Me.Label36.Width = 3.936805!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33})
        Me.PageHeader.Height = 0.1979167!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label25
        '
        Me.Label25.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label25.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label25.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label25.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label25.Height = 0.1965278!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0.0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label25.Text = "1"
        Me.Label25.Top = 0.0!
        Me.Label25.Width = 0.39375!
        '
        'Label26
        '
        Me.Label26.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label26.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label26.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label26.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label26.Height = 0.1965278!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.39375!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label26.Text = "2"
        Me.Label26.Top = 0.0!
        Me.Label26.Width = 2.460417!
        '
        'Label27
        '
        Me.Label27.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label27.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label27.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label27.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label27.Height = 0.1965278!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 2.854167!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label27.Text = "3"
        Me.Label27.Top = 0.0!
        Me.Label27.Width = 1.18125!
        '
        'Label28
        '
        Me.Label28.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label28.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label28.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label28.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label28.Height = 0.1965278!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 4.035417!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label28.Text = "4"
        Me.Label28.Top = 0.0!
        Me.Label28.Width = 0.9840278!
        '
        'Label29
        '
        Me.Label29.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label29.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label29.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label29.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label29.Height = 0.1965278!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 5.019444!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label29.Text = "5"
        Me.Label29.Top = 0.0!
        Me.Label29.Width = 0.8861111!
        '
        'Label30
        '
        Me.Label30.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label30.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label30.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label30.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label30.Height = 0.1965278!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 5.905556!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label30.Text = "6"
        Me.Label30.Top = 0.0!
        Me.Label30.Width = 1.575!
        '
        'Label31
        '
        Me.Label31.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label31.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label31.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label31.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label31.Height = 0.1965278!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 7.480556!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label31.Text = "7"
        Me.Label31.Top = 0.0!
        Me.Label31.Width = 0.5902778!
        '
        'Label32
        '
        Me.Label32.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label32.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label32.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label32.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label32.Height = 0.1965278!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 8.070833!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label32.Text = "8"
        Me.Label32.Top = 0.0!
        Me.Label32.Width = 0.9840278!
        '
        'Label33
        '
        Me.Label33.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Border.BottomStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label33.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Border.LeftStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label33.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Border.RightStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label33.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Border.TopStyle = CType(1, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label33.Height = 0.1965278!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 9.054861!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label33.Text = "9"
        Me.Label33.Top = 0.0!
        Me.Label33.Width = 0.7875!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line6, Me.Field3, Me.Label4, Me.Label5, Me.Field4, Me.Line7})
        Me.PageFooter.Height = 0.2291667!
        Me.PageFooter.Name = "PageFooter"
        '
        'Line6
        '
        Me.Line6.Border.BottomColor = System.Drawing.Color.Black
        Me.Line6.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Line6.Border.LeftColor = System.Drawing.Color.Black
        Me.Line6.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Line6.Border.RightColor = System.Drawing.Color.Black
        Me.Line6.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Line6.Border.TopColor = System.Drawing.Color.Black
        Me.Line6.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.0!
        Me.Line6.Width = 9.842361!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 9.842361!
        Me.Line6.Y1 = 0.0!
        Me.Line6.Y2 = 0.0!
        '
        'Field3
        '
        Me.Field3.Border.BottomColor = System.Drawing.Color.Black
        Me.Field3.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field3.Border.LeftColor = System.Drawing.Color.Black
        Me.Field3.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field3.Border.RightColor = System.Drawing.Color.Black
        Me.Field3.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field3.Border.TopColor = System.Drawing.Color.Black
        Me.Field3.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field3.CanGrow = False
        Me.Field3.Height = 0.1965278!
        Me.Field3.Left = 8.956944!
        Me.Field3.Name = "Field3"
        Me.Field3.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Field3.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field3.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field3.Text = "Lpp."
        Me.Field3.Top = 0.0!
        Me.Field3.Width = 0.2951389!
        '
        'Label4
        '
        Me.Label4.Border.BottomColor = System.Drawing.Color.Black
        Me.Label4.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label4.Border.LeftColor = System.Drawing.Color.Black
        Me.Label4.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label4.Border.RightColor = System.Drawing.Color.Black
        Me.Label4.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label4.Border.TopColor = System.Drawing.Color.Black
        Me.Label4.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label4.Height = 0.1965278!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 8.563194!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label4.Text = "Lapa"
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 0.39375!
        '
        'Label5
        '
        Me.Label5.Border.BottomColor = System.Drawing.Color.Black
        Me.Label5.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label5.Border.LeftColor = System.Drawing.Color.Black
        Me.Label5.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label5.Border.RightColor = System.Drawing.Color.Black
        Me.Label5.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label5.Border.TopColor = System.Drawing.Color.Black
        Me.Label5.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Label5.Height = 0.1965278!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 9.252084!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9pt; "
        Me.Label5.Text = "/"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 0.1965278!
        '
        'Field4
        '
        Me.Field4.Border.BottomColor = System.Drawing.Color.Black
        Me.Field4.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field4.Border.LeftColor = System.Drawing.Color.Black
        Me.Field4.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field4.Border.RightColor = System.Drawing.Color.Black
        Me.Field4.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field4.Border.TopColor = System.Drawing.Color.Black
        Me.Field4.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Field4.CanGrow = False
        Me.Field4.Height = 0.1965278!
        Me.Field4.Left = 9.448611!
        Me.Field4.Name = "Field4"
        Me.Field4.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Field4.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.None
        Me.Field4.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field4.Text = "Field4"
        Me.Field4.Top = 0.0!
        Me.Field4.Width = 0.2951389!
        '
        'Line7
        '
        Me.Line7.Border.BottomColor = System.Drawing.Color.Black
        Me.Line7.Border.BottomStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Line7.Border.LeftColor = System.Drawing.Color.Black
        Me.Line7.Border.LeftStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Line7.Border.RightColor = System.Drawing.Color.Black
        Me.Line7.Border.RightStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Line7.Border.TopColor = System.Drawing.Color.Black
        Me.Line7.Border.TopStyle = CType(0, GrapeCity.ActiveReports.BorderLineStyle)
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 8.956944!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.1965278!
        Me.Line7.Width = 0.7868052!
        Me.Line7.X1 = 8.956944!
        Me.Line7.X2 = 9.74375!
        Me.Line7.Y1 = 0.1965278!
        Me.Line7.Y2 = 0.1965278!
        '
        'arpvn33
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 9.864583!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bo" & _
                    "ld; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weig" & _
                    "ht: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bo" & _
                    "ld; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading3", "Normal"))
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
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
End Class
