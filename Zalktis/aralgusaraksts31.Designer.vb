<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class aralgusaraksts31
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aralgusaraksts31))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Line1, Me.Field5, Me.Field6, Me.Field7, Me.Line8, Me.Line9, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14})
        Me.Detail.Height = 0.2916667!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.2951389!
        Me.Field1.Left = 0.0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 0.39375!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.2951389!
        Me.Field2.Left = 0.39375!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field2.Text = "2"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 0.7875!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Width = 7.086805!
        Me.Line1.X1 = 7.086805!
        Me.Line1.X2 = 0.0!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'Field5
        '
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.2951389!
        Me.Field5.Left = 1.18125!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field5.Text = "3"
        Me.Field5.Top = 0.0!
        Me.Field5.Width = 1.18125!
        '
        'Field6
        '
        Me.Field6.DataField = "4"
        Me.Field6.Height = 0.2951389!
        Me.Field6.Left = 2.3625!
        Me.Field6.Name = "Field6"
        Me.Field6.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field6.Text = "4"
        Me.Field6.Top = 0.0!
        Me.Field6.Width = 0.9840278!
        '
        'Field7
        '
        Me.Field7.DataField = "5"
        Me.Field7.Height = 0.2951389!
        Me.Field7.Left = 3.346528!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Field7.Text = "5"
        Me.Field7.Top = 0.0!
        Me.Field7.Width = 1.18125!
        '
        'Line8
        '
        Me.Line8.Height = 0.2951389!
        Me.Line8.Left = 7.086805!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.0!
        Me.Line8.Width = 0.0!
        Me.Line8.X1 = 7.086805!
        Me.Line8.X2 = 7.086805!
        Me.Line8.Y1 = 0.0!
        Me.Line8.Y2 = 0.2951389!
        '
        'Line9
        '
        Me.Line9.Height = 0.2951389!
        Me.Line9.Left = 4.527778!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0.0!
        Me.Line9.Width = 0.0!
        Me.Line9.X1 = 4.527778!
        Me.Line9.X2 = 4.527778!
        Me.Line9.Y1 = 0.0!
        Me.Line9.Y2 = 0.2951389!
        '
        'Line10
        '
        Me.Line10.Height = 0.2951389!
        Me.Line10.Left = 3.346528!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.0!
        Me.Line10.Width = 0.0!
        Me.Line10.X1 = 3.346528!
        Me.Line10.X2 = 3.346528!
        Me.Line10.Y1 = 0.0!
        Me.Line10.Y2 = 0.2951389!
        '
        'Line11
        '
        Me.Line11.Height = 0.2951389!
        Me.Line11.Left = 2.3625!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0.0!
        Me.Line11.Width = 0.0!
        Me.Line11.X1 = 2.3625!
        Me.Line11.X2 = 2.3625!
        Me.Line11.Y1 = 0.0!
        Me.Line11.Y2 = 0.2951389!
        '
        'Line12
        '
        Me.Line12.Height = 0.2951389!
        Me.Line12.Left = 1.18125!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0.0!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 1.18125!
        Me.Line12.X2 = 1.18125!
        Me.Line12.Y1 = 0.0!
        Me.Line12.Y2 = 0.2951389!
        '
        'Line13
        '
        Me.Line13.Height = 0.2951389!
        Me.Line13.Left = 0.39375!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0.0!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 0.39375!
        Me.Line13.X2 = 0.39375!
        Me.Line13.Y1 = 0.0!
        Me.Line13.Y2 = 0.2951389!
        '
        'Line14
        '
        Me.Line14.Height = 0.2951389!
        Me.Line14.Left = 0.0!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 0.0!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 0.0!
        Me.Line14.X2 = 0.0!
        Me.Line14.Y1 = 0.0!
        Me.Line14.Y2 = 0.2951389!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.Label8, Me.Label9, Me.Label10, Me.Label15, Me.Label16, Me.Label17, Me.Label13, Me.Label14, Me.Label11, Me.Label32, Me.Label33, Me.Label36})
        Me.ReportHeader.Height = 1.197917!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label6
        '
        Me.Label6.Height = 0.1972222!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 1.743!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 11.5pt; text-align: center; ddo-char-set: 186"
        Me.Label6.Text = "Algu izmaksu saraksts Nr."
        Me.Label6.Top = 0.7590001!
        Me.Label6.Width = 1.96875!
        '
        'Label8
        '
        Me.Label8.Height = 0.1965278!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label8.Text = "Firmas nosaukums"
        Me.Label8.Top = 0.09861111!
        Me.Label8.Width = 1.279861!
        '
        'Label9
        '
        Me.Label9.Height = 0.1972222!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.0!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label9.Text = "Adrese:"
        Me.Label9.Top = 0.3557778!
        Me.Label9.Width = 1.279861!
        '
        'Label10
        '
        Me.Label10.Height = 0.1965278!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label10.Text = "Nodokļu maks. reģ. Nr."
        Me.Label10.Top = 0.553!
        Me.Label10.Width = 1.279861!
        '
        'Label15
        '
        Me.Label15.Height = 0.2953889!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 1.279861!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label15.Text = "Label15"
        Me.Label15.Top = 0.09861111!
        Me.Label15.Width = 3.050694!
        '
        'Label16
        '
        Me.Label16.Height = 0.1574803!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0.6299213!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label16.Text = "Label16"
        Me.Label16.Top = 0.3755995!
        Me.Label16.Width = 3.701079!
        '
        'Label17
        '
        Me.Label17.Height = 0.1965278!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 1.279861!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label17.Text = "Label17"
        Me.Label17.Top = 0.553!
        Me.Label17.Width = 3.051139!
        '
        'Label13
        '
        Me.Label13.Height = 0.1965278!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 3.700788!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label13.Text = "Label13"
        Me.Label13.Top = 0.39375!
        Me.Label13.Width = 3.386017!
        '
        'Label14
        '
        Me.Label14.Height = 0.1965278!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 4.330709!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label14.Text = "Label14"
        Me.Label14.Top = 0.6299213!
        Me.Label14.Width = 2.75625!
        '
        'Label11
        '
        Me.Label11.Height = 0.1965278!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 2.75625!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label11.Text = "Atļauju izmaksāt:"
        Me.Label11.Top = 0.0!
        Me.Label11.Width = 4.330555!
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
        Me.Label32.Height = 0.1972222!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 3.71175!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 11.5pt; text-align: center; ddo-char-set: 186"
        Me.Label32.Text = "Label32"
        Me.Label32.Top = 0.7590001!
        Me.Label32.Width = 0.7875!
        '
        'Label33
        '
        Me.Label33.Height = 0.1972222!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 1.987847!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label33.Text = "Label33"
        Me.Label33.Top = 0.9840278!
        Me.Label33.Width = 3.149306!
        '
        'Label36
        '
        Me.Label36.Height = 0.1972222!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 4.035417!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label36.Text = "un nosaku izmaksāšanas termiņu: ____________."
        Me.Label36.Top = 0.1965278!
        Me.Label36.Width = 3.051389!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line7, Me.Label25, Me.Field10, Me.Label34, Me.Label35})
        Me.ReportFooter.Height = 0.8958333!
        Me.ReportFooter.KeepTogether = True
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Line7
        '
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 0.0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.0!
        Me.Line7.Width = 7.086805!
        Me.Line7.X1 = 0.0!
        Me.Line7.X2 = 7.086805!
        Me.Line7.Y1 = 0.0!
        Me.Line7.Y2 = 0.0!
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
        Me.Label25.Left = 2.3625!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label25.Text = "Pavisam kopā:"
        Me.Label25.Top = 0.0!
        Me.Label25.Width = 0.9840278!
        '
        'Field10
        '
        Me.Field10.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Field10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field10.DataField = "5"
        Me.Field10.Height = 0.1965278!
        Me.Field10.Left = 3.346528!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
        Me.Field10.Style = "text-align: right"
        Me.Field10.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field10.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field10.Text = "5"
        Me.Field10.Top = 0.0!
        Me.Field10.Width = 1.18125!
        '
        'Label34
        '
        Me.Label34.Height = 0.1965278!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 0.0!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label34.Text = "Pēc šī saraksta izmaksāti _____________ , neizmaksāti __________ ."
        Me.Label34.Top = 0.39375!
        Me.Label34.Width = 7.086805!
        '
        'Label35
        '
        Me.Label35.Height = 0.1972222!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 0.0!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label35.Text = "Kasieris: ___________________/________________/ Datums: 20___.gada ____ ______________"
        Me.Label35.Top = 0.6888889!
        Me.Label35.Width = 7.086805!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label18, Me.Label19, Me.Label21, Me.Label22})
        Me.PageHeader.Height = 0.2916667!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label1
        '
        Me.Label1.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Height = 0.2951389!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label1.Text = "Nr. P. K."
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 0.39375!
        '
        'Label2
        '
        Me.Label2.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Height = 0.2951389!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.39375!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "background-color: rgb(255,255,255); font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label2.Text = "Vārds"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 0.7875!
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
        Me.Label18.Height = 0.2951389!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 1.18125!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label18.Text = "Uzvārds"
        Me.Label18.Top = 0.0!
        Me.Label18.Width = 1.18125!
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
        Me.Label19.Height = 0.2951389!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 2.3625!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label19.Text = "Personas kods"
        Me.Label19.Top = 0.0!
        Me.Label19.Width = 0.9840278!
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
        Me.Label21.Height = 0.2951389!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 4.527778!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label21.Text = "Paraksts par saņemšanu"
        Me.Label21.Top = 0.0!
        Me.Label21.Width = 2.559028!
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
        Me.Label22.Height = 0.2951389!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 3.346528!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label22.Text = "Izmaksājamā summa, Ls"
        Me.Label22.Top = 0.0!
        Me.Label22.Width = 1.18125!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6, Me.Field3, Me.Label4, Me.Label5, Me.Field4})
        Me.PageFooter.Height = 0.1666667!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.1965278!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.96875!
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
        Me.Line6.Width = 7.086805!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 7.086805!
        Me.Line6.Y1 = 0.0!
        Me.Line6.Y2 = 0.0!
        '
        'Field3
        '
        Me.Field3.Height = 0.1576389!
        Me.Field3.Left = 0.3152778!
        Me.Field3.Name = "Field3"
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
        Me.Label4.Style = ""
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
        Me.Label5.Style = ""
        Me.Label5.Text = ",kopā:"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 0.4722222!
        '
        'Field4
        '
        Me.Field4.Height = 0.1576389!
        Me.Field4.Left = 1.102083!
        Me.Field4.Name = "Field4"
        Me.Field4.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field4.Text = "Field4"
        Me.Field4.Top = 0.0!
        Me.Field4.Width = 0.2368056!
        '
        'aralgusaraksts31
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 7.125!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
