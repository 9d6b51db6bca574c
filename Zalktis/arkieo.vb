Option Explicit On

''' <summary>
''' Cash receipt order with its tear-off receipt. All data is read from the open frmkasesord form
''' and from settings, not from a bound data source, so the form must be filled before the report
''' runs.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class arkieo
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Neither branch releases anything of its own. The call goes straight to the base report, so
    ''' any resource this class later acquires has to be released inside the disposing branch before
    ''' the base call.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(arkieo))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line21 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label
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
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label62 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label63 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label64 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Line2, Me.Line3, Me.Line5, Me.Line6, Me.Line8, Me.Line9, Me.Line10})
        Me.PageHeader1.Height = 0.1574803!
        Me.PageHeader1.Name = "PageHeader1"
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
        'Label17
        '
        Me.Label17.Height = 0.1574803!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 5.11811!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label17.Text = "Pārrēķināts uz LVL"
        Me.Label17.Top = 0!
        Me.Label17.Width = 1.181102!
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
        'Line3
        '
        Me.Line3.Height = 0!
        Me.Line3.Left = 0!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.1574803!
        Me.Line3.Width = 6.299213!
        Me.Line3.X1 = 0!
        Me.Line3.X2 = 6.299213!
        Me.Line3.Y1 = 0.1574803!
        Me.Line3.Y2 = 0.1574803!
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
        'Line6
        '
        Me.Line6.Height = 0.1574803!
        Me.Line6.Left = 3.937008!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 0!
        Me.Line6.X1 = 3.937008!
        Me.Line6.X2 = 3.937008!
        Me.Line6.Y1 = 0.1574803!
        Me.Line6.Y2 = 0!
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
        Me.Line8.Y1 = 0!
        Me.Line8.Y2 = 0.1574803!
        '
        'Line9
        '
        Me.Line9.Height = 0.1574803!
        Me.Line9.Left = 0.7874016!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0!
        Me.Line9.Width = 0!
        Me.Line9.X1 = 0.7874016!
        Me.Line9.X2 = 0.7874016!
        Me.Line9.Y1 = 0!
        Me.Line9.Y2 = 0.1574803!
        '
        'Line10
        '
        Me.Line10.Height = 0.1574803!
        Me.Line10.Left = 0!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0!
        Me.Line10.Width = 0!
        Me.Line10.X1 = 0!
        Me.Line10.X2 = 0!
        Me.Line10.Y1 = 0!
        Me.Line10.Y2 = 0.1574803!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox7, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line17, Me.Line18})
        Me.Detail1.Height = 0.1574803!
        Me.Detail1.Name = "Detail1"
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
        'Line11
        '
        Me.Line11.Height = 0!
        Me.Line11.Left = 0!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0!
        Me.Line11.Width = 6.299213!
        Me.Line11.X1 = 0!
        Me.Line11.X2 = 6.299213!
        Me.Line11.Y1 = 0!
        Me.Line11.Y2 = 0!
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
        'Line13
        '
        Me.Line13.Height = 0.1574803!
        Me.Line13.Left = 0!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0!
        Me.Line13.Width = 0!
        Me.Line13.X1 = 0!
        Me.Line13.X2 = 0!
        Me.Line13.Y1 = 0!
        Me.Line13.Y2 = 0.1574803!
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
        'PageFooter1
        '
        Me.PageFooter1.Height = 0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label3, Me.Label8, Me.Label9, Me.Label21, Me.Label22, Me.Label23, Me.Label24, Me.Label25, Me.Label26, Me.Label7})
        Me.ReportHeader1.Height = 0.9895833!
        Me.ReportHeader1.Name = "ReportHeader1"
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
        Me.Label8.Text = "Kases ieņēmumu orderis Nr."
        Me.Label8.Top = 0.7086614!
        Me.Label8.Width = 3.937008!
        '
        'Label9
        '
        Me.Label9.Height = 0.1574803!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.6299213!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; text-align: center; text-decoration: underline; ddo-char-set: 186" & _
            ""
        Me.Label9.Text = "Label9"
        Me.Label9.Top = 0.5511811!
        Me.Label9.Width = 5.03937!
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
        'Label23
        '
        Me.Label23.Height = 0.1574803!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 0!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label23.Text = "Adrese:"
        Me.Label23.Top = 0.3149606!
        Me.Label23.Width = 0.5511811!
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
        'Label26
        '
        Me.Label26.Height = 0.1574803!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label26.Text = "Datums:"
        Me.Label26.Top = 0.5511811!
        Me.Label26.Width = 0.6299213!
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
        'Label4
        '
        Me.Label4.Height = 0.1574804!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label4.Text = "Saņemtā summa:"
        Me.Label4.Top = 0.472441!
        Me.Label4.Width = 1.181102!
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
        'Label6
        '
        Me.Label6.Height = 0.1574803!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label6.Text = "Saņemts no:"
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
        'ReportFooter1
        '
        Me.ReportFooter1.CanGrow = False
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label20, Me.Label18, Me.Label19, Me.TextBox5, Me.TextBox9, Me.TextBox4, Me.Line20, Me.Line21, Me.Line25, Me.Label13, Me.Label6, Me.Label10, Me.Label11, Me.Label12, Me.Label4, Me.Line1, Me.Label27, Me.Line4, Me.Line7, Me.Line22, Me.Line23, Me.Label5, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Label34, Me.Line16, Me.Label35, Me.Label36, Me.Label37, Me.Label38, Me.Label39, Me.Label40, Me.Label41, Me.Label42, Me.Label43, Me.Label44, Me.Label45, Me.Label46, Me.Label47, Me.Label48, Me.Label49, Me.Label50, Me.Label51, Me.Label52, Me.Label53, Me.Label54, Me.Label55, Me.Label56, Me.Label57, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Label62, Me.Label63, Me.Label64, Me.Label65, Me.Label66, Me.Label67, Me.Label68, Me.Label69, Me.Label70})
        Me.ReportFooter1.Height = 4.84375!
        Me.ReportFooter1.Name = "ReportFooter1"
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
        Me.TextBox5.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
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
        Me.TextBox9.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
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
        'Line1
        '
        Me.Line1.Height = 0.1574803!
        Me.Line1.Left = 6.299213!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0!
        Me.Line1.Width = 0!
        Me.Line1.X1 = 6.299213!
        Me.Line1.X2 = 6.299213!
        Me.Line1.Y1 = 0.1574803!
        Me.Line1.Y2 = 0!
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
        'Line4
        '
        Me.Line4.Height = 0!
        Me.Line4.Left = 2.755905!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.3149606!
        Me.Line4.Width = 2.362205!
        Me.Line4.X1 = 2.755905!
        Me.Line4.X2 = 5.11811!
        Me.Line4.Y1 = 0.3149606!
        Me.Line4.Y2 = 0.3149606!
        '
        'Line7
        '
        Me.Line7.Height = 0!
        Me.Line7.Left = 2.755905!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.472441!
        Me.Line7.Width = 2.362205!
        Me.Line7.X1 = 2.755905!
        Me.Line7.X2 = 5.11811!
        Me.Line7.Y1 = 0.472441!
        Me.Line7.Y2 = 0.472441!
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
        Me.Label33.Text = "Vadītājs/grāmatvedis: _______________"
        Me.Label33.Top = 1.417!
        Me.Label33.Width = 2.677166!
        '
        'Label34
        '
        Me.Label34.Height = 0.1574804!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 3.25!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label34.Text = "Kasieris: _______________"
        Me.Label34.Top = 1.417!
        Me.Label34.Width = 2.204725!
        '
        'Line16
        '
        Me.Line16.Height = 0!
        Me.Line16.Left = 0!
        Me.Line16.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Dash
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 2.204724!
        Me.Line16.Width = 6.299213!
        Me.Line16.X1 = 0!
        Me.Line16.X2 = 6.299213!
        Me.Line16.Y1 = 2.204724!
        Me.Line16.Y2 = 2.204724!
        '
        'Label35
        '
        Me.Label35.Height = 0.3149606!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 1.338583!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 8.25pt; font-weight: normal; text-align: left; ddo-char-set: 186"
        Me.Label35.Text = "Label35"
        Me.Label35.Top = 2.283465!
        Me.Label35.Width = 3.070866!
        '
        'Label36
        '
        Me.Label36.Height = 0.1574803!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 5.118111!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Label36.Text = "Label36"
        Me.Label36.Top = 2.283465!
        Me.Label36.Width = 1.181102!
        '
        'Label37
        '
        Me.Label37.Height = 0.1574803!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 0.5511811!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 8.25pt; text-align: left; ddo-char-set: 186"
        Me.Label37.Text = "Label37"
        Me.Label37.Top = 2.598425!
        Me.Label37.Width = 5.748032!
        '
        'Label38
        '
        Me.Label38.Height = 0.2362205!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 0!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 12pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label38.Text = "Kases ieņēmumu ordera kvīts Nr."
        Me.Label38.Top = 2.992126!
        Me.Label38.Width = 3.937008!
        '
        'Label39
        '
        Me.Label39.Height = 0.1574803!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 0.6299213!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 9pt; text-align: center; text-decoration: underline; ddo-char-set: 186" & _
            ""
        Me.Label39.Text = "Label39"
        Me.Label39.Top = 2.834646!
        Me.Label39.Width = 5.03937!
        '
        'Label40
        '
        Me.Label40.Height = 0.3149606!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 0!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label40.Text = "Uzņēmuma, organizācijas nosaukums"
        Me.Label40.Top = 2.283465!
        Me.Label40.Width = 1.417323!
        '
        'Label41
        '
        Me.Label41.Height = 0.1574803!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 4.409449!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label41.Text = "Reģ.Nr."
        Me.Label41.Top = 2.283465!
        Me.Label41.Width = 0.7086614!
        '
        'Label42
        '
        Me.Label42.Height = 0.1574803!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 0!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label42.Text = "Adrese:"
        Me.Label42.Top = 2.598425!
        Me.Label42.Width = 0.5511811!
        '
        'Label43
        '
        Me.Label43.Height = 0.1574803!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 4.409449!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label43.Text = "PVN reģ. nr."
        Me.Label43.Top = 2.440945!
        Me.Label43.Width = 0.7086614!
        '
        'Label44
        '
        Me.Label44.Height = 0.1574803!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 5.11811!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Label44.Text = "Label44"
        Me.Label44.Top = 2.440945!
        Me.Label44.Width = 1.181102!
        '
        'Label45
        '
        Me.Label45.Height = 0.1574803!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 0!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label45.Text = "Datums:"
        Me.Label45.Top = 2.834646!
        Me.Label45.Width = 0.6299213!
        '
        'Label46
        '
        Me.Label46.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Height = 0.2362205!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 3.937008!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-size: 12pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label46.Text = "Label46"
        Me.Label46.Top = 2.992126!
        Me.Label46.Width = 1.181102!
        '
        'Label47
        '
        Me.Label47.Height = 0.1979167!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 0.3937008!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "text-align: right"
        Me.Label47.Text = "Summa:"
        Me.Label47.Top = 3.464567!
        Me.Label47.Width = 1.0!
        '
        'Label48
        '
        Me.Label48.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Height = 0.1979167!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 1.417323!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "text-align: center"
        Me.Label48.Text = "Label48"
        Me.Label48.Top = 3.464567!
        Me.Label48.Width = 1.0!
        '
        'Label49
        '
        Me.Label49.Height = 0.1979167!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 2.59375!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "text-align: right"
        Me.Label49.Text = "Valūta:"
        Me.Label49.Top = 3.462024!
        Me.Label49.Width = 1.0!
        '
        'Label50
        '
        Me.Label50.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Height = 0.1979167!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 3.622047!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "text-align: center"
        Me.Label50.Text = "Label50"
        Me.Label50.Top = 3.464567!
        Me.Label50.Width = 1.0!
        '
        'Label51
        '
        Me.Label51.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Height = 0.1574803!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 0.7874016!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label51.Text = "Label51"
        Me.Label51.Top = 3.858268!
        Me.Label51.Width = 3.385827!
        '
        'Label52
        '
        Me.Label52.Height = 0.1574803!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 0!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label52.Text = "Saņemts no:"
        Me.Label52.Top = 3.858268!
        Me.Label52.Width = 0.7874016!
        '
        'Label53
        '
        Me.Label53.Height = 0.1574803!
        Me.Label53.HyperLink = Nothing
        Me.Label53.Left = 4.173229!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label53.Text = "PVN reģ.nr."
        Me.Label53.Top = 4.015748!
        Me.Label53.Width = 0.6299211!
        '
        'Label54
        '
        Me.Label54.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Height = 0.1574803!
        Me.Label54.HyperLink = Nothing
        Me.Label54.Left = 4.80315!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label54.Text = "Label54"
        Me.Label54.Top = 3.858268!
        Me.Label54.Width = 1.496063!
        '
        'Label55
        '
        Me.Label55.Height = 0.1574803!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 4.173229!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label55.Text = "Pers.kods:"
        Me.Label55.Top = 3.858268!
        Me.Label55.Width = 0.6299211!
        '
        'Label56
        '
        Me.Label56.Height = 0.1574804!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 0!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label56.Text = "Saņemtā summa:"
        Me.Label56.Top = 3.700788!
        Me.Label56.Width = 1.181102!
        '
        'Label57
        '
        Me.Label57.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Height = 0.1574804!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 1.181102!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label57.Text = "Label57"
        Me.Label57.Top = 3.700788!
        Me.Label57.Width = 5.11811!
        '
        'Label58
        '
        Me.Label58.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Height = 0.1574803!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 4.80315!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label58.Text = "Label58"
        Me.Label58.Top = 4.015748!
        Me.Label58.Width = 1.496063!
        '
        'Label59
        '
        Me.Label59.Height = 0.1574803!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 0!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label59.Text = "Pamatojums:"
        Me.Label59.Top = 4.173229!
        Me.Label59.Width = 0.7874016!
        '
        'Label60
        '
        Me.Label60.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Height = 0.1574803!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 0.7874016!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label60.Text = "Label60"
        Me.Label60.Top = 4.173229!
        Me.Label60.Width = 5.511811!
        '
        'Label61
        '
        Me.Label61.Height = 0.1574803!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 0!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label61.Text = "Pielikumā:"
        Me.Label61.Top = 4.330709!
        Me.Label61.Width = 0.7874016!
        '
        'Label62
        '
        Me.Label62.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label62.Height = 0.1574803!
        Me.Label62.HyperLink = Nothing
        Me.Label62.Left = 0.7874016!
        Me.Label62.Name = "Label62"
        Me.Label62.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label62.Text = "Label62"
        Me.Label62.Top = 4.330709!
        Me.Label62.Width = 5.511811!
        '
        'Label63
        '
        Me.Label63.Height = 0.1574804!
        Me.Label63.HyperLink = Nothing
        Me.Label63.Left = 0!
        Me.Label63.Name = "Label63"
        Me.Label63.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label63.Text = "Z.V.    Vadītājs/grāmatvedis: _______________"
        Me.Label63.Top = 4.646!
        Me.Label63.Width = 2.992126!
        '
        'Label64
        '
        Me.Label64.Height = 0.1574804!
        Me.Label64.HyperLink = Nothing
        Me.Label64.Left = 3.43!
        Me.Label64.Name = "Label64"
        Me.Label64.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label64.Text = "Kasieris: _______________"
        Me.Label64.Top = 4.646!
        Me.Label64.Width = 2.204725!
        '
        'Label65
        '
        Me.Label65.Height = 0.1574803!
        Me.Label65.HyperLink = Nothing
        Me.Label65.Left = 0!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label65.Text = "Personas dok.:"
        Me.Label65.Top = 0.7874016!
        Me.Label65.Width = 0.7874016!
        '
        'Label66
        '
        Me.Label66.Height = 0.1574803!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 0.7874016!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label66.Text = "Label66"
        Me.Label66.Top = 0.7874016!
        Me.Label66.Width = 3.385827!
        '
        'Label67
        '
        Me.Label67.Height = 0.157!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 2.15!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label67.Text = "Label67"
        Me.Label67.Top = 1.417!
        Me.Label67.Width = 1.1!
        '
        'Label68
        '
        Me.Label68.Height = 0.2!
        Me.Label68.HyperLink = Nothing
        Me.Label68.Left = 4.751!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label68.Text = "Label68"
        Me.Label68.Top = 1.417!
        Me.Label68.Width = 1.548!
        '
        'Label69
        '
        Me.Label69.Height = 0.1569998!
        Me.Label69.HyperLink = Nothing
        Me.Label69.Left = 2.43!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label69.Text = "Label69"
        Me.Label69.Top = 4.646!
        Me.Label69.Width = 1.0!
        '
        'Label70
        '
        Me.Label70.Height = 0.1569998!
        Me.Label70.HyperLink = Nothing
        Me.Label70.Left = 4.917!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label70.Text = "Label70"
        Me.Label70.Top = 4.646!
        Me.Label70.Width = 1.382!
        '
        'arkieo
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Right = 0.3937008!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 6.354167!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; f" & _
                    "ont-weight: normal; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bo" & _
                    "ld; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' Column heading strip, 0.1574803 in (4 mm) tall, repeated on each page. Its vertical rules
    ''' stand at 0, 0.787, 1.575, 3.937 and 6.299 in, the same x positions the detail row uses, so
    ''' headings and rows line up as one table.
    ''' </summary>
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' One instance prints for each FetchData call that leaves EOF False. Debets sits at 0, Kredīts
    ''' at 0.787, the amount at 3.937 and the converted amount at 5.118 in. The band from 1.575 to
    ''' 3.937 in carries no text, only its bounding rules.
    ''' </summary>
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' Zero height, so it takes no space on the page while still being in the section list.
    ''' </summary>
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' Printed once, ahead of the first page header. It holds the company name, registration and
    ''' VAT numbers, address, date and the boxed order number. DataInitialize fills its controls, so
    ''' their design-time text shows when that method fails before reaching them.
    ''' </summary>
    Friend WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    ''' <summary>
    ''' Company name from the Company setting. It is two rows (0.315 in) tall so a long name can
    ''' wrap. Label35 gets the same value for the receipt.
    ''' </summary>
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Holds the totals, payer, purpose and signatures, and below the dashed Line16 at about 2.2
    ''' in, the receipt copy. When setting Kvits is 0, DataInitialize hides controls whose top is
    ''' below 4.4 in and sets the height to 4.4. CanGrow is False, so nothing pushes past that
    ''' height.
    ''' </summary>
    Friend WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    ''' <summary>
    ''' Value of the NMR setting, printed beside the Reģ.Nr. caption. Label36 repeats it.
    ''' </summary>
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Street, city and postal code settings joined with ", " whatever their content. For example,
    ''' street "A", an empty city and code "B" give "A, , B". Label37 holds the copy.
    ''' </summary>
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Amount in words. It is built in one expression and then copied verbatim into Label57, so the
    ''' two never differ.
    ''' </summary>
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Boxed order number, the trimmed Text1 of frmkasesord. Label46 prints the same value.
    ''' </summary>
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Title right-aligned across 0 to 3.937 in, so its text ends exactly where the Label7 box
    ''' starts.
    ''' </summary>
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Date line made of the four-digit year, ".gada ", the two-digit day, ". " and the month name
    ''' from Menesis(Month). Label39 prints the same string on the receipt.
    ''' </summary>
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Payer shown as Name, a space, then Vards from the Personal row. Label51 mirrors it on the
    ''' receipt.
    ''' </summary>
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Personal.NmrNr passed through ToString, so a database null prints as empty text. Label54 is
    ''' its twin.
    ''' </summary>
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Heading over field "3". DataInitialize writes it twice, and the second write, with the
    ''' order's currency code, is what prints.
    ''' </summary>
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Heading over field "4". It is the only heading left naming the balance currency.
    ''' </summary>
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Line2 and Line3 are the top and bottom rules of the heading strip, at y 0 and 0.157 in, each
    ''' spanning the full 6.299 in table width.
    ''' </summary>
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Detail text boxes bind by DataField to the names added in Fields.Add. Renaming either side
    ''' blanks the column.
    ''' </summary>
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Shows field "2", which FetchData fills from grid column "3" via CStr.
    ''' </summary>
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Field "3" (grid column "1"), right-aligned. Its display format comes from the resource file
    ''' rather than from code.
    ''' </summary>
    Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Field "4", from grid column "2", in the converted-amount column. TextBox9 sums the same
    ''' field.
    ''' </summary>
    Friend WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Each detail row draws only its own top rule. The rule under the last row comes from Line20
    ''' at the top of the report footer.
    ''' </summary>
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Caption of the totals row. It ends at 3.937 in, where the two totals begin.
    ''' </summary>
    Friend WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Closes the table under the last detail row, because detail rows carry no bottom rule.
    ''' </summary>
    Friend WithEvents Line20 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Running subtotal over all rows of field "3", giving the grand total at the report footer.
    ''' For example, rows 10.00 and 2.50 give 12.50, matching curSumma.
    ''' </summary>
    Friend WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Running subtotal of field "4" over all rows, which is the total of the converted column. It
    ''' starts at 5.197 in and is 1.102 in wide, so its right edge still meets the table's 6.299 in
    ''' edge.
    ''' </summary>
    Friend WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Rule under the totals row, running from the Kopā caption to the table edge.
    ''' </summary>
    Friend WithEvents Line21 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Line22, Line23 and Line25 are verticals 0.472 in tall at x 5.118, 3.937 and 2.756. They
    ''' frame three rows: totals, currency code and rate.
    ''' </summary>
    Friend WithEvents Line22 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line23 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line25 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' VAT number from the PVN setting. Label44 is the receipt copy.
    ''' </summary>
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Right edge of the totals row only. It is 0.157 in tall, so the code and rate rows below stop
    ''' at 5.118 in.
    ''' </summary>
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Currency code shown in the middle cell of the second totals row.
    ''' </summary>
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Exchange rate, printed as frmkasesord.Label3 displays it. It is not recomputed or formatted
    ''' here.
    ''' </summary>
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Line4 and Line7 close the code and rate rows. They stop at 5.118 in because those rows have
    ''' no right-hand cell.
    ''' </summary>
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Personal.PvnNr, shown beside the PVN caption. Label58 repeats it on the receipt.
    ''' </summary>
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Purpose, taken as the current text of Combo1. Label60 repeats it.
    ''' </summary>
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Attachments line from the text of Combo2. Label62 is the receipt copy.
    ''' </summary>
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Accountant signature line. It is hidden together with its caption Label67 when only the
    ''' cashier signs.
    ''' </summary>
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Cashier signature line. No setting hides it.
    ''' </summary>
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Dashed cut line at 2.205 in across the full 6.299 in width. It separates the order above
    ''' from the receipt below.
    ''' </summary>
    Friend WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Receipt-copy labels from here to Label62 mirror the order labels above. Each is filled by
    ''' its own assignment, so any change must be made to both of a pair.
    ''' </summary>
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Twin of Label2, holding the same NMR value.
    ''' </summary>
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Receipt title. Its top, 2.992 in within the footer, equals Label8's 0.709 in within the
    ''' header plus 2.283 in. Label35 to Label46 share that offset from their header twins.
    ''' </summary>
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Boxed receipt number, the same trimmed Text1 value as Label7.
    ''' </summary>
    Friend WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Total in the receipt's amount box, curSumma formatted "0.00". For example, 12.5 prints as
    ''' "12.50" and 7 as "7.00".
    ''' </summary>
    Friend WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Currency code in the receipt's second box, the same text as Label20.
    ''' </summary>
    Friend WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label62 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' This label, Label64, Label69 and Label70 sit at top 4.646 in. They are the only footer
    ''' controls past the 4.4 in cut used when Kvits is 0, so only these four are hidden then. The
    ''' receipt labels from 2.28 to 4.33 in fall inside the cut and stay visible.
    ''' </summary>
    Friend WithEvents Label63 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label64 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Caption of the personal-document line. It and Label66 are hidden when the
    ''' drkieo-personasdokuments setting reads as 0.
    ''' </summary>
    Friend WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Personal.PaseID in 6.75 pt type. It appears on the order only and has no receipt twin.
    ''' </summary>
    Friend WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Signature captions, wrapped in parentheses from settings. Label67 and Label69 are hidden
    ''' with the accountant lines when kieo-tikaikasieris is 1.
    ''' </summary>
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Cashier signature caption. Unlike Label67 it is never hidden, and Label70 repeats it on the
    ''' receipt.
    ''' </summary>
    Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Fills every static label before data is fetched. Fields "1" to "4" are registered at the
    ''' very end. An error earlier jumps to the handler and skips that registration, and FetchData's
    ''' own handler then ends the report.
    ''' </summary>
    Private Sub arkieo_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo 9020
        ' Label16 is overwritten later with the order's currency code. Label17 keeps the balance
        ' currency.
        Label16.Text = "Summa, " & Sistēmdati.BilancesValuta
        ' BilancesValuta is read once for both headings. When the order is in that same currency,
        ' the two headings name the same code.
        Label17.Text = "Pārrēķināts uz " & Sistēmdati.BilancesValuta
20:     Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
21:
22:
23:     Dim iCb As New OleDb.OleDbCommand("", DBcnn)
24:
        ' Reused for the currency lookup and then the person lookup. Each reader is closed before
        ' the command executes again on the same connection.
        Dim tblNmr As OleDb.OleDbDataReader
        ' Also reused for the numeric settings read with Val. Text that is not a number gives 0,
        ' which hides the receipt part and the personal-document line.
        Dim i As Integer
        ' Index over ReportFooter1.Controls. The loop only toggles Visible, so the collection
        ' count stays fixed while it runs.
        Dim j As Integer
        ' Sum of grid column "1", the same column TextBox5 totals. It feeds the amount in words,
        ' where the minor part is (curSumma - Fix(curSumma)) * 100 formatted "00.####". For
        ' example, 123.45 gives "(123.45 EUR) <words> euro 45 centi", and 12.5 gives 50. Fix
        ' truncates toward zero, so -3.25 gives -25.
        Dim curSumma As Decimal
        ' Major and minor unit names of the currency, placed after the integer part and after the
        ' cents in the words line.
        Dim curval, curvalA As String

130:    iCb.CommandText = "SELECT Kods, Nosaukums, Sika FROM Nauda WHERE Kods = ?"
        ' The currency code is the trimmed text of frmkasesord.Label18. The same untrimmed text is
        ' printed in the currency boxes.
        iCb.Parameters.AddWithValue("Kods", frmkasesord.Label18.Text.Trim)
131:    tblNmr = iCb.ExecuteReader
140:    If tblNmr.Read Then
160:        curval = tblNmr.Item("Nosaukums")
170:        curvalA = tblNmr.Item("Sika")
180:    Else
            ' Used only when Nauda has no row for the code. Codes other than LVL and EUR print
            ' "???" as unit names.
            If frmkasesord.Label18.Text.Trim = "LVL" Then
181:            curval = "lati"
182:            curvalA = "santīmi"
183:        ElseIf frmkasesord.Label18.Text.Trim = "EUR" Then
184:            curval = "euro"
185:            curvalA = "centi"
186:        Else
187:            curval = "???"
188:            curvalA = "???"
            End If
192:    End If
195:    tblNmr.Close()

200:    curSumma = 0
210:    For i = 0 To frmkasesord.IGrid1.Rows.Count - 1
220:        curSumma = curSumma + CDec(frmkasesord.IGrid1.Cells(i, "1").Value)
250:    Next i

580:    Label1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
590:    Label35.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
600:    Label2.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
610:    Label36.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
620:    Label25.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
630:    Label44.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
640:    Label3.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
650:    Label37.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
660:    Label9.Text = frmkasesord.DateTimePicker1.Value.ToString("yyyy") & ".gada " & frmkasesord.DateTimePicker1.Value.ToString("dd") & ". " & Zalktis_Citi.Dažādi.Menesis(frmkasesord.DateTimePicker1.Value.Month)
670:    Label39.Text = frmkasesord.DateTimePicker1.Value.ToString("yyyy") & ".gada " & frmkasesord.DateTimePicker1.Value.ToString("dd") & ". " & Zalktis_Citi.Dažādi.Menesis(frmkasesord.DateTimePicker1.Value.Month)
680:    Label7.Text = frmkasesord.Text1.Text.Trim
690:    Label46.Text = frmkasesord.Text1.Text.Trim
700:    Label20.Text = frmkasesord.Label18.Text
710:    Label27.Text = frmkasesord.Label3.Text
730:    Label48.Text = curSumma.ToString("0.00")
750:    Label50.Text = frmkasesord.Label18.Text
760:    Label16.Text = "Summa, " & frmkasesord.Label18.Text
770:    Label5.Text = "(" & curSumma.ToString("0.00") & " " & frmkasesord.Label18.Text & ") " & Zalktis_Citi.Dažādi.CipariToTekstsLv(curSumma) & " " & curval & " " & ((curSumma - Fix(curSumma)) * 100).ToString("00.####") & " " & curvalA
780:    Label57.Text = Label5.Text
790:    Label30.Text = frmkasesord.Combo1.Text
800:    Label60.Text = frmkasesord.Combo1.Text
801:    Label32.Text = frmkasesord.Combo2.Text
802:    Label62.Text = frmkasesord.Combo2.Text

810:

820:    If Not IsNothing(frmkasesord.IGrid2.Cells(0, 0).Value) Then
830:        iCb.CommandText = "SELECT * FROM Personal WHERE PersonalID = ?"
            ' The command is reused, and OLE DB binds "?" by position. Without the clear, the
            ' earlier Kods parameter would bind to PersonalID.
            iCb.Parameters.Clear()
            ' Only the first row of IGrid2 is used. If no Personal row matches, the payer labels
            ' keep their design-time text.
            iCb.Parameters.AddWithValue("PersonalID", frmkasesord.IGrid2.Cells(0, 0).Value)
840:        tblNmr = iCb.ExecuteReader
850:        If tblNmr.Read Then
870:            Label13.Text = tblNmr.Item("NmrNr").ToString()
880:            Label54.Text = tblNmr.Item("NmrNr").ToString()
890:            Label28.Text = tblNmr.Item("PvnNr").ToString()
900:            Label58.Text = tblNmr.Item("PvnNr").ToString()
910:            Label11.Text = tblNmr.Item("Name").ToString() & " " & tblNmr.Item("Vards").ToString()
920:            Label51.Text = tblNmr.Item("Name").ToString() & " " & tblNmr.Item("Vards").ToString()
925:            Label66.Text = tblNmr.Item("PaseID").ToString()
930:        End If
940:        tblNmr.Close()
960:    End If

970:

1094:   iCb.Dispose()

        'Kvīts un orderis uz vienas lapas,... jeb nē ;)
1130:   i = Val(Zalktis_DB.DatuIegūšana.GetAtslega("Kvits"))
1140:   If i = 0 Then
1150:       For j = 0 To ReportFooter1.Controls.Count - 1
1160:           If ReportFooter1.Controls(j).Location.Y > 4.4 Then
1170:               ReportFooter1.Controls(j).Visible = False
1180:           End If
1190:       Next j
1191:       ReportFooter1.Height = 4.4
1200:   End If

1201:   i = Val(Zalktis_DB.DatuIegūšana.GetAtslega("drkieo-personasdokuments"))
1210:   If i = 0 Then
1220:       Label65.Visible = False
1230:       Label66.Visible = False
1250:   End If
1260:   i = Val(Zalktis_DB.DatuIegūšana.GetAtslega("kieo-tikaikasieris"))
1261:   If i = 1 Then
1262:       Label33.Visible = False
1263:       Label67.Visible = False
1264:       Label63.Visible = False
1265:       Label69.Visible = False
1266:   End If

1300:   Label67.Text = "(" & Zalktis_DB.DatuIegūšana.GetAtslega("kieo-gramatvedis-paraksts-atsifrejums") & ")"
1310:   Label68.Text = "(" & Zalktis_DB.DatuIegūšana.GetAtslega("kieo-kasieris-paraksts-atsifrejums") & ")"

1320:   Label69.Text = "(" & Zalktis_DB.DatuIegūšana.GetAtslega("kieo-gramatvedis-paraksts-atsifrejums") & ")"
1330:   Label70.Text = "(" & Zalktis_DB.DatuIegūšana.GetAtslega("kieo-kasieris-paraksts-atsifrejums") & ")"

1910:   Me.Fields.Add("1")
1920:   Me.Fields.Add("2")
1930:   Me.Fields.Add("3")
1940:   Me.Fields.Add("4")
9000:   Exit Sub

9020:   'kļūdu apstrāde
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
        ' tblNmr starts as Nothing. This test therefore covers an error before the first
        ' ExecuteReader as well as one raised while a reader is still open, such as a missing
        ' column in Item.
        If tblNmr IsNot Nothing AndAlso Not tblNmr.IsClosed Then tblNmr.Close()
        ' iCb is created at its declaration, so it is set here. If the error came after the
        ' regular Dispose, this repeats that call.
        If iCb IsNot Nothing Then iCb.Dispose()
    End Sub

    ''' <summary>
    ''' Row cursor for FetchData. It starts at 0 and only FetchData advances it, so one instance
    ''' walks the grid rows only once.
    ''' </summary>
    Private ko As Integer

    ''' <summary>
    ''' Feeds one detail row per IGrid1 row. Field "3" comes from grid column "1" and field "4" from
    ''' column "2". Field "1" is Val of Combo6 text, the same for every row, and field "2" is column
    ''' "3". EOF is set once ko passes the last row index, so an empty grid prints no detail rows.
    ''' On any error, EOF is forced so the report stops rather than fetching again.
    ''' </summary>
    Private Sub arkieo_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo 9020
20:
30:     eArgs.EOF = False
50:     If frmkasesord.IGrid1.Rows.Count - 1 < ko Then
60:         eArgs.EOF = True
70:         Exit Sub
80:     End If
100:    Me.Fields("3").Value = frmkasesord.IGrid1.Cells(ko, "1").Value
120:    Me.Fields("4").Value = frmkasesord.IGrid1.Cells(ko, "2").Value
140:    Me.Fields("1").Value = Trim(Val(frmkasesord.Combo6.Text))
150:    Me.Fields("2").Value = CStr(frmkasesord.IGrid1.Cells(ko, "3").Value)

220:    ko = ko + 1

9000:   Exit Sub
9020:   'kļūdu apstrāde
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Call Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Errors here are logged and cleared so the report still runs.
    ''' </summary>
    Private Sub arkieo_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo 9020
100:    Zalktis_Citi.arDruka.arSetPortrets(Me)
9000:   Exit Sub
9020:   'kļūdu apstrāde
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Call Err.Clear()
    End Sub

End Class
