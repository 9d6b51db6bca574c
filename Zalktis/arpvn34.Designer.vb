<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class arpvn34
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New
        'This call is required by the ActiveReports designer
        InitializeComponent

    End Sub

    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpvn34))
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
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field8, Me.Field9, Me.Field10, Me.Field11})
        Me.Detail.Height = 0.1979167!
        Me.Detail.Name = "Detail"
        '
        'Field1
        '
        Me.Field1.Border.BottomColor = System.Drawing.Color.Black
        Me.Field1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field1.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field1.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field1.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.1965278!
        Me.Field1.Left = 0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "ddo-char-set: 186; text-align: center; font-size: 10pt; "
        Me.Field1.Text = "1"
        Me.Field1.Top = 0!
        Me.Field1.Width = 0.39375!
        '
        'Field2
        '
        Me.Field2.Border.BottomColor = System.Drawing.Color.Black
        Me.Field2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field2.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field2.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field2.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.1965278!
        Me.Field2.Left = 0.39375!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field2.Text = "2"
        Me.Field2.Top = 0!
        Me.Field2.Width = 2.460417!
        '
        'Field5
        '
        Me.Field5.Border.BottomColor = System.Drawing.Color.Black
        Me.Field5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field5.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field5.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field5.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.1965278!
        Me.Field5.Left = 2.854167!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field5.Text = "3"
        Me.Field5.Top = 0!
        Me.Field5.Width = 1.18125!
        '
        'Field6
        '
        Me.Field6.Border.BottomColor = System.Drawing.Color.Black
        Me.Field6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field6.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field6.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field6.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field6.DataField = "4"
        Me.Field6.Height = 0.1965278!
        Me.Field6.Left = 4.035417!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.Field6.Style = "ddo-char-set: 186; text-align: right; font-size: 10pt; "
        Me.Field6.Text = "4"
        Me.Field6.Top = 0!
        Me.Field6.Width = 0.9840278!
        '
        'Field7
        '
        Me.Field7.Border.BottomColor = System.Drawing.Color.Black
        Me.Field7.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field7.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field7.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field7.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field7.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field7.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field7.DataField = "5"
        Me.Field7.Height = 0.1965278!
        Me.Field7.Left = 5.019444!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "ddo-char-set: 186; text-align: right; font-size: 10pt; "
        Me.Field7.Text = "5"
        Me.Field7.Top = 0!
        Me.Field7.Width = 0.8861111!
        '
        'Field8
        '
        Me.Field8.Border.BottomColor = System.Drawing.Color.Black
        Me.Field8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field8.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field8.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field8.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field8.DataField = "6"
        Me.Field8.Height = 0.1965278!
        Me.Field8.Left = 5.905556!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = resources.GetString("Field8.OutputFormat")
        Me.Field8.Style = "ddo-char-set: 186; text-align: right; font-size: 10pt; "
        Me.Field8.Text = "6"
        Me.Field8.Top = 0!
        Me.Field8.Width = 1.476389!
        '
        'Field9
        '
        Me.Field9.Border.BottomColor = System.Drawing.Color.Black
        Me.Field9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field9.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field9.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field9.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field9.DataField = "7"
        Me.Field9.Height = 0.1965278!
        Me.Field9.Left = 7.381945!
        Me.Field9.Name = "Field9"
        Me.Field9.Style = "ddo-char-set: 186; text-align: center; font-size: 10pt; "
        Me.Field9.Text = "7"
        Me.Field9.Top = 0!
        Me.Field9.Width = 0.5902778!
        '
        'Field10
        '
        Me.Field10.Border.BottomColor = System.Drawing.Color.Black
        Me.Field10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field10.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.DataField = "8"
        Me.Field10.Height = 0.1965278!
        Me.Field10.Left = 7.972222!
        Me.Field10.Name = "Field10"
        Me.Field10.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field10.Text = "8"
        Me.Field10.Top = 0!
        Me.Field10.Width = 1.082639!
        '
        'Field11
        '
        Me.Field11.Border.BottomColor = System.Drawing.Color.Black
        Me.Field11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Field11.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field11.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field11.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field11.DataField = "9"
        Me.Field11.Height = 0.1965278!
        Me.Field11.Left = 9.054861!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "ddo-char-set: 186; font-size: 10pt; "
        Me.Field11.Text = "9"
        Me.Field11.Top = 0!
        Me.Field11.Width = 0.7875!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label22, Me.Label23, Me.Label24, Me.Label37})
        Me.ReportHeader.Height = 1.083333!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label14
        '
        Me.Label14.Border.BottomColor = System.Drawing.Color.Black
        Me.Label14.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label14.Border.LeftColor = System.Drawing.Color.Black
        Me.Label14.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label14.Border.RightColor = System.Drawing.Color.Black
        Me.Label14.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label14.Border.TopColor = System.Drawing.Color.Black
        Me.Label14.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label14.Height = 0.1965278!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0.7875!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label14.Text = "II. Par precēm, kas saņemtas no Eiropas Savienības dalībvalstīm"
        Me.Label14.Top = 0!
        Me.Label14.Width = 8.267361!
        '
        'Label15
        '
        Me.Label15.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label15.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label15.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label15.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Height = 0.7875!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 0!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label15.Text = "Nr. P.K."
        Me.Label15.Top = 0.2951389!
        Me.Label15.Width = 0.39375!
        '
        'Label16
        '
        Me.Label16.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label16.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label16.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label16.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label16.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label16.Height = 0.7875!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0.39375!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label16.Text = "Darījuma partnera nosaukums"
        Me.Label16.Top = 0.2951389!
        Me.Label16.Width = 2.460417!
        '
        'Label17
        '
        Me.Label17.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label17.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label17.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label17.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label17.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Height = 0.7875!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 2.854167!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label17.Text = "Darījuma partnera ar PVN apliekamās personas reģistrācijas numurs"
        Me.Label17.Top = 0.2951389!
        Me.Label17.Width = 1.18125!
        '
        'Label18
        '
        Me.Label18.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label18.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Height = 0.7875!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 4.035417!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label18.Text = "Preču vai pakalpojumu vērtība bez PVN (latos)"
        Me.Label18.Top = 0.2951389!
        Me.Label18.Width = 0.9840278!
        '
        'Label19
        '
        Me.Label19.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label19.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label19.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label19.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label19.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Height = 0.7875!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 5.019444!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label19.Text = "Pievienotās vārtības nodoklis (latos)"
        Me.Label19.Top = 0.2951389!
        Me.Label19.Width = 0.8861111!
        '
        'Label20
        '
        Me.Label20.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label20.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label20.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label20.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label20.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Height = 0.2951389!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 7.972222!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label20.Text = "No darījuma partnera saņemtais rēķins"
        Me.Label20.Top = 0.2951389!
        Me.Label20.Width = 1.870139!
        '
        'Label21
        '
        Me.Label21.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label21.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label21.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label21.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label21.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Height = 0.4923611!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 9.054861!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label21.Text = "datums"
        Me.Label21.Top = 0.5902778!
        Me.Label21.Width = 0.7875!
        '
        'Label22
        '
        Me.Label22.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label22.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label22.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label22.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label22.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Height = 0.4923611!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 7.972222!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label22.Text = "numurs"
        Me.Label22.Top = 0.5902778!
        Me.Label22.Width = 1.082639!
        '
        'Label23
        '
        Me.Label23.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label23.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Height = 0.4923611!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 7.381945!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label23.Text = "valūtas kods"
        Me.Label23.Top = 0.5902778!
        Me.Label23.Width = 0.5902778!
        '
        'Label24
        '
        Me.Label24.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label24.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label24.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label24.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label24.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Height = 0.4923611!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 5.905556!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label24.Text = "summa"
        Me.Label24.Top = 0.5902778!
        Me.Label24.Width = 1.476389!
        '
        'Label37
        '
        Me.Label37.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label37.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label37.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label37.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label37.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Height = 0.2951389!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 5.905556!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "ddo-char-set: 186; text-align: center; vertical-align: middle; "
        Me.Label37.Text = "Saņemto preču vērtība valūtā"
        Me.Label37.Top = 0.2951389!
        Me.Label37.Width = 2.066667!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label34, Me.Label35, Me.Field12, Me.Field13, Me.Label36, Me.Label38, Me.Line7, Me.Label39, Me.Label40, Me.Label41})
        Me.ReportFooter.Height = 0.875!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label34
        '
        Me.Label34.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label34.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label34.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label34.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label34.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Height = 0.1965278!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 0!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "ddo-char-set: 186; font-size: 9pt; vertical-align: middle; "
        Me.Label34.Text = "Kopā:"
        Me.Label34.Top = 0!
        Me.Label34.Width = 0.39375!
        '
        'Label35
        '
        Me.Label35.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label35.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label35.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label35.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label35.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Height = 0.1965278!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 0.39375!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = ""
        Me.Label35.Text = Nothing
        Me.Label35.Top = 0!
        Me.Label35.Width = 3.641667!
        '
        'Field12
        '
        Me.Field12.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field12.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field12.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field12.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field12.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field12.DataField = "4"
        Me.Field12.Height = 0.1965278!
        Me.Field12.Left = 4.035417!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "ddo-char-set: 186; text-align: right; font-size: 9pt; vertical-align: middle; "
        Me.Field12.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field12.Text = "4"
        Me.Field12.Top = 0!
        Me.Field12.Width = 0.9840278!
        '
        'Field13
        '
        Me.Field13.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field13.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field13.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field13.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field13.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field13.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field13.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field13.DataField = "5"
        Me.Field13.Height = 0.1965278!
        Me.Field13.Left = 5.019444!
        Me.Field13.Name = "Field13"
        Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
        Me.Field13.Style = "ddo-char-set: 186; text-align: right; font-size: 9pt; vertical-align: middle; "
        Me.Field13.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field13.Text = "5"
        Me.Field13.Top = 0!
        Me.Field13.Width = 0.8861111!
        '
        'Label36
        '
        Me.Label36.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label36.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label36.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label36.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label36.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Height = 0.1965278!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 5.905556!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label36.Text = Nothing
        Me.Label36.Top = 0!
        Me.Label36.Width = 3.936805!
        '
        'Label38
        '
        Me.Label38.Border.BottomColor = System.Drawing.Color.Black
        Me.Label38.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label38.Border.LeftColor = System.Drawing.Color.Black
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label38.Border.RightColor = System.Drawing.Color.Black
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label38.Border.TopColor = System.Drawing.Color.Black
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label38.Height = 0.1965278!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 0.09861111!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label38.Text = "Atbildīgā persona"
        Me.Label38.Top = 0.4923611!
        Me.Label38.Width = 1.082639!
        '
        'Line7
        '
        Me.Line7.Border.BottomColor = System.Drawing.Color.Black
        Me.Line7.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line7.Border.LeftColor = System.Drawing.Color.Black
        Me.Line7.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line7.Border.RightColor = System.Drawing.Color.Black
        Me.Line7.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line7.Border.TopColor = System.Drawing.Color.Black
        Me.Line7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line7.Height = 0!
        Me.Line7.Left = 1.18125!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.6888889!
        Me.Line7.Width = 3.050695!
        Me.Line7.X1 = 1.18125!
        Me.Line7.X2 = 4.231945!
        Me.Line7.Y1 = 0.6888889!
        Me.Line7.Y2 = 0.6888889!
        '
        'Label39
        '
        Me.Label39.Border.BottomColor = System.Drawing.Color.Black
        Me.Label39.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label39.Border.LeftColor = System.Drawing.Color.Black
        Me.Label39.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label39.Border.RightColor = System.Drawing.Color.Black
        Me.Label39.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label39.Border.TopColor = System.Drawing.Color.Black
        Me.Label39.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label39.Height = 0.1965278!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 4.330555!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = ""
        Me.Label39.Text = "20___.gada ___._____________"
        Me.Label39.Top = 0.4923611!
        Me.Label39.Width = 3.051389!
        '
        'Label40
        '
        Me.Label40.Border.BottomColor = System.Drawing.Color.Black
        Me.Label40.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label40.Border.LeftColor = System.Drawing.Color.Black
        Me.Label40.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label40.Border.RightColor = System.Drawing.Color.Black
        Me.Label40.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label40.Border.TopColor = System.Drawing.Color.Black
        Me.Label40.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label40.Height = 0.1972222!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 1.18125!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "ddo-char-set: 186; text-align: center; font-size: 8.5pt; "
        Me.Label40.Text = "(paraksts un atšifrējums)"
        Me.Label40.Top = 0.6888889!
        Me.Label40.Width = 2.755556!
        '
        'Label41
        '
        Me.Label41.Border.BottomColor = System.Drawing.Color.Black
        Me.Label41.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label41.Border.LeftColor = System.Drawing.Color.Black
        Me.Label41.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label41.Border.RightColor = System.Drawing.Color.Black
        Me.Label41.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label41.Border.TopColor = System.Drawing.Color.Black
        Me.Label41.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label41.Height = 0.1965278!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 1.575!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "ddo-char-set: 186; text-align: right; font-size: 8.5pt; "
        Me.Label41.Text = "Label41"
        Me.Label41.Top = 0.4923611!
        Me.Label41.Width = 2.656945!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33})
        Me.PageHeader.Height = 0.1979167!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label25
        '
        Me.Label25.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label25.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label25.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label25.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label25.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Height = 0.1965278!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label25.Text = "1"
        Me.Label25.Top = 0!
        Me.Label25.Width = 0.39375!
        '
        'Label26
        '
        Me.Label26.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label26.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label26.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label26.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label26.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Height = 0.1965278!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.39375!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label26.Text = "2"
        Me.Label26.Top = 0!
        Me.Label26.Width = 2.460417!
        '
        'Label27
        '
        Me.Label27.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label27.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label27.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label27.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label27.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Height = 0.1965278!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 2.854167!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label27.Text = "3"
        Me.Label27.Top = 0!
        Me.Label27.Width = 1.18125!
        '
        'Label28
        '
        Me.Label28.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label28.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label28.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label28.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.1965278!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 4.035417!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label28.Text = "4"
        Me.Label28.Top = 0!
        Me.Label28.Width = 0.9840278!
        '
        'Label29
        '
        Me.Label29.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label29.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label29.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label29.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label29.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Height = 0.1965278!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 5.019444!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label29.Text = "5"
        Me.Label29.Top = 0!
        Me.Label29.Width = 0.8861111!
        '
        'Label30
        '
        Me.Label30.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 0.1965278!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 5.905556!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label30.Text = "6"
        Me.Label30.Top = 0!
        Me.Label30.Width = 1.476389!
        '
        'Label31
        '
        Me.Label31.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Height = 0.1965278!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 7.381945!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label31.Text = "7"
        Me.Label31.Top = 0!
        Me.Label31.Width = 0.5902778!
        '
        'Label32
        '
        Me.Label32.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label32.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label32.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label32.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label32.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Height = 0.1965278!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 7.972222!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label32.Text = "8"
        Me.Label32.Top = 0!
        Me.Label32.Width = 1.082639!
        '
        'Label33
        '
        Me.Label33.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label33.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Height = 0.1965278!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 9.054861!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label33.Text = "9"
        Me.Label33.Top = 0!
        Me.Label33.Width = 0.7875!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line6, Me.Label4, Me.Label5})
        Me.PageFooter.Height = 0.1979167!
        Me.PageFooter.Name = "PageFooter"
        '
        'Line6
        '
        Me.Line6.Border.BottomColor = System.Drawing.Color.Black
        Me.Line6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Border.LeftColor = System.Drawing.Color.Black
        Me.Line6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Border.RightColor = System.Drawing.Color.Black
        Me.Line6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Border.TopColor = System.Drawing.Color.Black
        Me.Line6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Height = 0!
        Me.Line6.Left = 0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 9.842361!
        Me.Line6.X1 = 0!
        Me.Line6.X2 = 9.842361!
        Me.Line6.Y1 = 0!
        Me.Line6.Y2 = 0!
        '
        'Label4
        '
        Me.Label4.Border.BottomColor = System.Drawing.Color.Black
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.LeftColor = System.Drawing.Color.Black
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.RightColor = System.Drawing.Color.Black
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.TopColor = System.Drawing.Color.Black
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Height = 0.1965278!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 8.563194!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label4.Text = "Lapa"
        Me.Label4.Top = 0!
        Me.Label4.Width = 0.39375!
        '
        'Label5
        '
        Me.Label5.Border.BottomColor = System.Drawing.Color.Black
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.LeftColor = System.Drawing.Color.Black
        Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.RightColor = System.Drawing.Color.Black
        Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.TopColor = System.Drawing.Color.Black
        Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Height = 0.1965278!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 8.956944!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label5.Text = "____/____"
        Me.Label5.Top = 0!
        Me.Label5.Width = 0.7868056!
        '
        'arpvn34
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading3", "Normal"))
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
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
