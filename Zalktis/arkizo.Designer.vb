<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arkizo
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

    'Required by the Designer
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader

    'Required by the Designer
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line26 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line20 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line21 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line25 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line22 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line23 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line19 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line24 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape

    'Required by the Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(arkizo))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line26 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line21 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line19 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line2, Me.Line5, Me.Label17, Me.Label15, Me.Label16, Me.Label14, Me.Line1, Me.Line3, Me.Line4, Me.Line6, Me.Line7, Me.Line8})
        Me.PageHeader1.Height = 0.1574803!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0!
        Me.Line2.Width = 6.299213!
        Me.Line2.X1 = 0!
        Me.Line2.X2 = 6.299213!
        Me.Line2.Y1 = 0!
        Me.Line2.Y2 = 0!
        '
        'Line5
        '
        Me.Line5.Height = 0.1574803!
        Me.Line5.Left = 6.299213!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0!
        Me.Line5.Width = 0!
        Me.Line5.X1 = 6.299213!
        Me.Line5.X2 = 6.299213!
        Me.Line5.Y1 = 0.1574803!
        Me.Line5.Y2 = 0!
        '
        'Label17
        '
        Me.Label17.Height = 0.1574803!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 5.11811!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label17.Text = "Pārrēķināts uz Ls"
        Me.Label17.Top = 0!
        Me.Label17.Width = 1.181102!
        '
        'Label15
        '
        Me.Label15.Height = 0.1574803!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 0.7874016!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label15.Text = "Kredīts"
        Me.Label15.Top = 0!
        Me.Label15.Width = 0.7874016!
        '
        'Label16
        '
        Me.Label16.Height = 0.1574803!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 3.937008!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label16.Text = "Summa, Ls"
        Me.Label16.Top = 0!
        Me.Label16.Width = 1.181102!
        '
        'Label14
        '
        Me.Label14.Height = 0.1574803!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label14.Text = "Debets"
        Me.Label14.Top = 0!
        Me.Label14.Width = 0.7874016!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.1574803!
        Me.Line1.Width = 6.299213!
        Me.Line1.X1 = 0!
        Me.Line1.X2 = 6.299213!
        Me.Line1.Y1 = 0.1574803!
        Me.Line1.Y2 = 0.1574803!
        '
        'Line3
        '
        Me.Line3.Height = 0.1574803!
        Me.Line3.Left = 5.11811!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0!
        Me.Line3.Width = 0!
        Me.Line3.X1 = 5.11811!
        Me.Line3.X2 = 5.11811!
        Me.Line3.Y1 = 0.1574803!
        Me.Line3.Y2 = 0!
        '
        'Line4
        '
        Me.Line4.Height = 0.1574803!
        Me.Line4.Left = 3.937008!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0!
        Me.Line4.Width = 0!
        Me.Line4.X1 = 3.937008!
        Me.Line4.X2 = 3.937008!
        Me.Line4.Y1 = 0.1574803!
        Me.Line4.Y2 = 0!
        '
        'Line6
        '
        Me.Line6.Height = 0.1574803!
        Me.Line6.Left = 0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 0!
        Me.Line6.X1 = 0!
        Me.Line6.X2 = 0!
        Me.Line6.Y1 = 0.1574803!
        Me.Line6.Y2 = 0!
        '
        'Line7
        '
        Me.Line7.Height = 0.1574803!
        Me.Line7.Left = 0.7874016!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0!
        Me.Line7.Width = 0!
        Me.Line7.X1 = 0.7874016!
        Me.Line7.X2 = 0.7874016!
        Me.Line7.Y1 = 0.1574803!
        Me.Line7.Y2 = 0!
        '
        'Line8
        '
        Me.Line8.Height = 0.1574803!
        Me.Line8.Left = 1.574803!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0!
        Me.Line8.Width = 0!
        Me.Line8.X1 = 1.574803!
        Me.Line8.X2 = 1.574803!
        Me.Line8.Y1 = 0.1574803!
        Me.Line8.Y2 = 0!
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line11, Me.Line17, Me.TextBox3, Me.TextBox2, Me.TextBox1, Me.TextBox7, Me.Line12, Me.Line14, Me.Line15, Me.Line18, Me.Line9, Me.Line10})
        Me.Detail1.Height = 0.1574803!
        Me.Detail1.Name = "Detail1"
        '
        'Line11
        '
        Me.Line11.Height = 0!
        Me.Line11.Left = 0.3937008!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0!
        Me.Line11.Width = 5.905512!
        Me.Line11.X1 = 0.3937008!
        Me.Line11.X2 = 6.299213!
        Me.Line11.Y1 = 0!
        Me.Line11.Y2 = 0!
        '
        'Line17
        '
        Me.Line17.Height = 0.1574803!
        Me.Line17.Left = 6.299213!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 0!
        Me.Line17.Width = 0!
        Me.Line17.X1 = 6.299213!
        Me.Line17.X2 = 6.299213!
        Me.Line17.Y1 = 0.1574803!
        Me.Line17.Y2 = 0!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "3"
        Me.TextBox3.Height = 0.1574803!
        Me.TextBox3.Left = 3.937008!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = resources.GetString("TextBox3.OutputFormat")
        Me.TextBox3.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox3.Text = "3"
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 1.181102!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "2"
        Me.TextBox2.Height = 0.1574803!
        Me.TextBox2.Left = 0.7874016!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.TextBox2.Text = "2"
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 0.7874016!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "1"
        Me.TextBox1.Height = 0.1574803!
        Me.TextBox1.Left = 0!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.TextBox1.Text = "1"
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 0.7874016!
        '
        'TextBox7
        '
        Me.TextBox7.DataField = "4"
        Me.TextBox7.Height = 0.1574803!
        Me.TextBox7.Left = 5.11811!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.OutputFormat = resources.GetString("TextBox7.OutputFormat")
        Me.TextBox7.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox7.Text = "4"
        Me.TextBox7.Top = 0!
        Me.TextBox7.Width = 1.181102!
        '
        'Line12
        '
        Me.Line12.Height = 0.1574803!
        Me.Line12.Left = 0.7874016!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0!
        Me.Line12.Width = 0!
        Me.Line12.X1 = 0.7874016!
        Me.Line12.X2 = 0.7874016!
        Me.Line12.Y1 = 0!
        Me.Line12.Y2 = 0.1574803!
        '
        'Line14
        '
        Me.Line14.Height = 0.1574803!
        Me.Line14.Left = 1.574803!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 0!
        Me.Line14.Width = 0!
        Me.Line14.X1 = 1.574803!
        Me.Line14.X2 = 1.574803!
        Me.Line14.Y1 = 0!
        Me.Line14.Y2 = 0.1574803!
        '
        'Line15
        '
        Me.Line15.Height = 0.1574803!
        Me.Line15.Left = 3.937008!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 0!
        Me.Line15.Width = 0!
        Me.Line15.X1 = 3.937008!
        Me.Line15.X2 = 3.937008!
        Me.Line15.Y1 = 0!
        Me.Line15.Y2 = 0.1574803!
        '
        'Line18
        '
        Me.Line18.Height = 0.1574803!
        Me.Line18.Left = 5.11811!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 0!
        Me.Line18.Width = 0!
        Me.Line18.X1 = 5.11811!
        Me.Line18.X2 = 5.11811!
        Me.Line18.Y1 = 0.1574803!
        Me.Line18.Y2 = 0!
        '
        'Line9
        '
        Me.Line9.Height = 0.1574803!
        Me.Line9.Left = 0!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0!
        Me.Line9.Width = 0!
        Me.Line9.X1 = 0!
        Me.Line9.X2 = 0!
        Me.Line9.Y1 = 0.1574803!
        Me.Line9.Y2 = 0!
        '
        'Line10
        '
        Me.Line10.Height = 0!
        Me.Line10.Left = 0!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.1574803!
        Me.Line10.Width = 6.299213!
        Me.Line10.X1 = 0!
        Me.Line10.X2 = 6.299213!
        Me.Line10.Y1 = 0.1574803!
        Me.Line10.Y2 = 0.1574803!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label21, Me.Label2, Me.Label3, Me.Label8, Me.Label9, Me.Label1, Me.Label22, Me.Label24, Me.Label25, Me.Label7, Me.Label41, Me.Label42})
        Me.ReportHeader1.Height = 1.020833!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'Label21
        '
        Me.Label21.Height = 0.3149606!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 0!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label21.Text = "Uzņēmuma, organizācijas nosaukums"
        Me.Label21.Top = 0!
        Me.Label21.Width = 1.417323!
        '
        'Label2
        '
        Me.Label2.Height = 0.1574803!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 5.11811!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Label2.Text = "Label2"
        Me.Label2.Top = 0!
        Me.Label2.Width = 1.181102!
        '
        'Label3
        '
        Me.Label3.Height = 0.1574803!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.5511811!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.25pt; text-align: left; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.3149606!
        Me.Label3.Width = 5.748032!
        '
        'Label8
        '
        Me.Label8.Height = 0.2362205!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 12pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label8.Text = "Kases izdevumu orderis Nr."
        Me.Label8.Top = 0.7086614!
        Me.Label8.Width = 3.937008!
        '
        'Label9
        '
        Me.Label9.Height = 0.1574803!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.6299213!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; text-align: center; text-decoration: underline; ddo-char-set: 186"
        Me.Label9.Text = "Label9"
        Me.Label9.Top = 0.5511811!
        Me.Label9.Width = 5.03937!
        '
        'Label1
        '
        Me.Label1.Height = 0.3149606!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 1.338583!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 8.25pt; font-weight: normal; text-align: left; ddo-char-set: 186"
        Me.Label1.Text = "Label1"
        Me.Label1.Top = 0!
        Me.Label1.Width = 3.070866!
        '
        'Label22
        '
        Me.Label22.Height = 0.1574803!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 4.409449!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label22.Text = "Reģ.Nr."
        Me.Label22.Top = 0!
        Me.Label22.Width = 0.7086614!
        '
        'Label24
        '
        Me.Label24.Height = 0.1574803!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 4.409449!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label24.Text = "PVN reģ. nr."
        Me.Label24.Top = 0.1574803!
        Me.Label24.Width = 0.7086614!
        '
        'Label25
        '
        Me.Label25.Height = 0.1574803!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 5.11811!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Label25.Text = "Label25"
        Me.Label25.Top = 0.1574803!
        Me.Label25.Width = 1.181102!
        '
        'Label7
        '
        Me.Label7.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label7.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label7.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label7.Height = 0.2362205!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 3.937008!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 12pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label7.Text = "Label7"
        Me.Label7.Top = 0.7086614!
        Me.Label7.Width = 1.181102!
        '
        'Label41
        '
        Me.Label41.Height = 0.1574803!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 0!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label41.Text = "Adrese:"
        Me.Label41.Top = 0.3149607!
        Me.Label41.Width = 0.551181!
        '
        'Label42
        '
        Me.Label42.Height = 0.1574803!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 0!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label42.Text = "Datums:"
        Me.Label42.Top = 0.5511811!
        Me.Label42.Width = 0.6299213!
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label37, Me.Line26, Me.Label5, Me.Label18, Me.Label19, Me.TextBox5, Me.TextBox9, Me.TextBox4, Me.Line20, Me.Line21, Me.Line25, Me.Label13, Me.Label6, Me.Label10, Me.Label11, Me.Label12, Me.Label4, Me.Label27, Me.Line13, Me.Line16, Me.Line22, Me.Line23, Me.Label20, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Label34, Me.Label65, Me.Label66, Me.Label23, Me.Label26, Me.Label35, Me.Label36, Me.Line19, Me.Label38, Me.Label39, Me.Line24, Me.Label40, Me.Label43, Me.Label44, Me.Label45, Me.Label46, Me.Shape1})
        Me.ReportFooter1.Height = 2.913386!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'Label37
        '
        Me.Label37.Height = 0.1574804!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 0.5511811!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label37.Text = "(Naudas summa ar cipariem un vārdiem)"
        Me.Label37.Top = 2.047244!
        Me.Label37.Width = 2.519685!
        '
        'Line26
        '
        Me.Line26.Height = 0.1574803!
        Me.Line26.Left = 0!
        Me.Line26.LineWeight = 1.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 0!
        Me.Line26.Width = 0!
        Me.Line26.X1 = 0!
        Me.Line26.X2 = 0!
        Me.Line26.Y1 = 0!
        Me.Line26.Y2 = 0.1574803!
        '
        'Label5
        '
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Height = 0.1574804!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 1.181102!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label5.Text = "Label5"
        Me.Label5.Top = 0.472441!
        Me.Label5.Width = 5.11811!
        '
        'Label18
        '
        Me.Label18.Height = 0.1574803!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 2.755905!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label18.Text = "Valūtas kods:"
        Me.Label18.Top = 0.1574803!
        Me.Label18.Width = 1.181103!
        '
        'Label19
        '
        Me.Label19.Height = 0.1574803!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 2.755905!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label19.Text = "Valūtas kurss:"
        Me.Label19.Top = 0.3149606!
        Me.Label19.Width = 1.181103!
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "3"
        Me.TextBox5.Height = 0.1574803!
        Me.TextBox5.Left = 3.937008!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OutputFormat = resources.GetString("TextBox5.OutputFormat")
        Me.TextBox5.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox5.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox5.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox5.Text = "3"
        Me.TextBox5.Top = 0!
        Me.TextBox5.Width = 1.181102!
        '
        'TextBox9
        '
        Me.TextBox9.DataField = "4"
        Me.TextBox9.Height = 0.1574803!
        Me.TextBox9.Left = 5.19685!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.OutputFormat = resources.GetString("TextBox9.OutputFormat")
        Me.TextBox9.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox9.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox9.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox9.Text = "4"
        Me.TextBox9.Top = 0!
        Me.TextBox9.Width = 1.102362!
        '
        'TextBox4
        '
        Me.TextBox4.Height = 0.1574803!
        Me.TextBox4.Left = 2.755905!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox4.Text = "Kopā:"
        Me.TextBox4.Top = 0!
        Me.TextBox4.Width = 1.181103!
        '
        'Line20
        '
        Me.Line20.Height = 0!
        Me.Line20.Left = 0!
        Me.Line20.LineWeight = 1.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 0!
        Me.Line20.Width = 6.299213!
        Me.Line20.X1 = 0!
        Me.Line20.X2 = 6.299213!
        Me.Line20.Y1 = 0!
        Me.Line20.Y2 = 0!
        '
        'Line21
        '
        Me.Line21.Height = 0!
        Me.Line21.Left = 2.755905!
        Me.Line21.LineWeight = 1.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 0.1574803!
        Me.Line21.Width = 3.543308!
        Me.Line21.X1 = 2.755905!
        Me.Line21.X2 = 6.299213!
        Me.Line21.Y1 = 0.1574803!
        Me.Line21.Y2 = 0.1574803!
        '
        'Line25
        '
        Me.Line25.Height = 0.472441!
        Me.Line25.Left = 2.755905!
        Me.Line25.LineWeight = 1.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 0!
        Me.Line25.Width = 0!
        Me.Line25.X1 = 2.755905!
        Me.Line25.X2 = 2.755905!
        Me.Line25.Y1 = 0!
        Me.Line25.Y2 = 0.472441!
        '
        'Label13
        '
        Me.Label13.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Height = 0.1574803!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 4.80315!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label13.Text = "Label13"
        Me.Label13.Top = 0.6299213!
        Me.Label13.Width = 1.496063!
        '
        'Label6
        '
        Me.Label6.Height = 0.1574803!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label6.Text = "Izsniegt:"
        Me.Label6.Top = 0.6299213!
        Me.Label6.Width = 0.7874016!
        '
        'Label10
        '
        Me.Label10.Height = 0.1574803!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 4.173229!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label10.Text = "PVN reģ.nr."
        Me.Label10.Top = 0.7874016!
        Me.Label10.Width = 0.6299211!
        '
        'Label11
        '
        Me.Label11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Height = 0.1574803!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0.7874016!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label11.Text = "Label11"
        Me.Label11.Top = 0.6299213!
        Me.Label11.Width = 3.385827!
        '
        'Label12
        '
        Me.Label12.Height = 0.1574803!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 4.173229!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label12.Text = "Pers.kods:"
        Me.Label12.Top = 0.6299213!
        Me.Label12.Width = 0.6299211!
        '
        'Label4
        '
        Me.Label4.Height = 0.1574804!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label4.Text = "Izsniedzamā summa:"
        Me.Label4.Top = 0.472441!
        Me.Label4.Width = 1.181102!
        '
        'Label27
        '
        Me.Label27.Height = 0.1574803!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 3.937008!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label27.Text = "Label27"
        Me.Label27.Top = 0.3149606!
        Me.Label27.Width = 1.181102!
        '
        'Line13
        '
        Me.Line13.Height = 0!
        Me.Line13.Left = 2.755905!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0.3149606!
        Me.Line13.Width = 2.362205!
        Me.Line13.X1 = 2.755905!
        Me.Line13.X2 = 5.11811!
        Me.Line13.Y1 = 0.3149606!
        Me.Line13.Y2 = 0.3149606!
        '
        'Line16
        '
        Me.Line16.Height = 0!
        Me.Line16.Left = 2.755905!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0.472441!
        Me.Line16.Width = 2.362205!
        Me.Line16.X1 = 2.755905!
        Me.Line16.X2 = 5.11811!
        Me.Line16.Y1 = 0.472441!
        Me.Line16.Y2 = 0.472441!
        '
        'Line22
        '
        Me.Line22.Height = 0.472441!
        Me.Line22.Left = 5.11811!
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 0!
        Me.Line22.Width = 0!
        Me.Line22.X1 = 5.11811!
        Me.Line22.X2 = 5.11811!
        Me.Line22.Y1 = 0.472441!
        Me.Line22.Y2 = 0!
        '
        'Line23
        '
        Me.Line23.Height = 0.472441!
        Me.Line23.Left = 3.937008!
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 0!
        Me.Line23.Width = 0!
        Me.Line23.X1 = 3.937008!
        Me.Line23.X2 = 3.937008!
        Me.Line23.Y1 = 0.472441!
        Me.Line23.Y2 = 0!
        '
        'Label20
        '
        Me.Label20.Height = 0.1574803!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 3.937008!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0.1574803!
        Me.Label20.Width = 1.181102!
        '
        'Label28
        '
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.1574803!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 4.80315!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label28.Text = "Label28"
        Me.Label28.Top = 0.7874016!
        Me.Label28.Width = 1.496063!
        '
        'Label29
        '
        Me.Label29.Height = 0.1574803!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 0!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label29.Text = "Pamatojums:"
        Me.Label29.Top = 0.9448819!
        Me.Label29.Width = 0.7874016!
        '
        'Label30
        '
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 0.1574803!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 0.7874016!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label30.Text = "Label30"
        Me.Label30.Top = 0.9448819!
        Me.Label30.Width = 5.511811!
        '
        'Label31
        '
        Me.Label31.Height = 0.1574803!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 0!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label31.Text = "Pielikumā:"
        Me.Label31.Top = 1.102362!
        Me.Label31.Width = 0.7874016!
        '
        'Label32
        '
        Me.Label32.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Height = 0.1574803!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 0.7874016!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label32.Text = "Label32"
        Me.Label32.Top = 1.102362!
        Me.Label32.Width = 5.511811!
        '
        'Label33
        '
        Me.Label33.Height = 0.1574804!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 0!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label33.Text = "Atļauju izsniegt: ___________________"
        Me.Label33.Top = 1.417!
        Me.Label33.Width = 2.247!
        '
        'Label34
        '
        Me.Label34.Height = 0.1574804!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 3.26!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label34.Text = "Grāmatvedis: _______________"
        Me.Label34.Top = 1.417!
        Me.Label34.Width = 2.204725!
        '
        'Label65
        '
        Me.Label65.Height = 0.1574803!
        Me.Label65.HyperLink = Nothing
        Me.Label65.Left = 0!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label65.Text = "Uzrādīta personu apliecinošā dok. dati:"
        Me.Label65.Top = 2.519685!
        Me.Label65.Width = 2.047244!
        '
        'Label66
        '
        Me.Label66.Height = 0.1574803!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 2.047244!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label66.Text = "Label66"
        Me.Label66.Top = 2.519685!
        Me.Label66.Width = 4.251969!
        '
        'Label23
        '
        Me.Label23.Height = 0.1574803!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 4.04!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label23.Text = "(Grāmatveža paraksts)"
        Me.Label23.Top = 1.575!
        Me.Label23.Width = 1.574803!
        '
        'Label26
        '
        Me.Label26.Height = 0.1574803!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.808!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label26.Text = "(Vadītāja vai pilnvarotās personas paraksts)"
        Me.Label26.Top = 1.575!
        Me.Label26.Width = 2.283465!
        '
        'Label35
        '
        Me.Label35.Height = 0.1574802!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 0!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label35.Text = "Naudas saņēmēja pašrocīgs apliecinājums:"
        Me.Label35.Top = 1.732284!
        Me.Label35.Width = 2.913386!
        '
        'Label36
        '
        Me.Label36.Height = 0.1574803!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 0!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label36.Text = "Saņēmu:"
        Me.Label36.Top = 1.889764!
        Me.Label36.Width = 0.7874016!
        '
        'Line19
        '
        Me.Line19.Height = 0!
        Me.Line19.Left = 0.5511811!
        Me.Line19.LineWeight = 1.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 2.047244!
        Me.Line19.Width = 5.698819!
        Me.Line19.X1 = 0.5511811!
        Me.Line19.X2 = 6.25!
        Me.Line19.Y1 = 2.047244!
        Me.Line19.Y2 = 2.047244!
        '
        'Label38
        '
        Me.Label38.Height = 0.1574804!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 0!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label38.Text = "Saņemšanas datums: 20____.g.___ ________________"
        Me.Label38.Top = 2.283465!
        Me.Label38.Width = 3.307087!
        '
        'Label39
        '
        Me.Label39.Height = 0.1574804!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 3.307087!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label39.Text = "Saņēmēja paraksts:"
        Me.Label39.Top = 2.283465!
        Me.Label39.Width = 1.259843!
        '
        'Line24
        '
        Me.Line24.Height = 0!
        Me.Line24.Left = 4.488189!
        Me.Line24.LineWeight = 1.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 2.440945!
        Me.Line24.Width = 1.761811!
        Me.Line24.X1 = 4.488189!
        Me.Line24.X2 = 6.25!
        Me.Line24.Y1 = 2.440945!
        Me.Line24.Y2 = 2.440945!
        '
        'Label40
        '
        Me.Label40.Height = 0.1574804!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 0.577!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label40.Text = "Naudu izmaksāja - kasiera paraksts: ____________"
        Me.Label40.Top = 2.756!
        Me.Label40.Width = 3.228347!
        '
        'Label43
        '
        Me.Label43.Height = 0.1574803!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 0.6299213!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label43.Text = ""
        Me.Label43.Top = 1.889764!
        Me.Label43.Width = 5.669291!
        '
        'Label44
        '
        Me.Label44.Height = 0.1569999!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 5.042!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label44.Text = "Label44"
        Me.Label44.Top = 1.417!
        Me.Label44.Width = 1.257!
        '
        'Label45
        '
        Me.Label45.Height = 0.157!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 2.047!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label45.Text = "Label45"
        Me.Label45.Top = 1.417!
        Me.Label45.Width = 1.213!
        '
        'Label46
        '
        Me.Label46.Height = 0.157!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 3.625!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label46.Text = "Label46"
        Me.Label46.Top = 2.756!
        Me.Label46.Width = 2.674!
        '
        'Shape1
        '
        Me.Shape1.Height = 0.7880002!
        Me.Shape1.Left = 0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(10.0!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape1.Top = 1.732!
        Me.Shape1.Width = 6.299!
        '
        'arkizo
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Right = 0.3937008!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 6.351713!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
