Imports GrapeCity.ActiveReports
'''<summary>
'''Summary description for arkasesord.
'''</summary>
Partial Public Class arkasesord
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()

        'This call is required by the ActiveReports Designer.
        InitializeComponent()

    End Sub

    'ActiveReports overrides the Dispose method of the base class to dispose the components created in the InitializeComponent method. The code added to the disposing
    'method is required by ActiveReports. Do not remove any lines of code except to add your own disposal code.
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(arkasesord))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Line19 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line21 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line26 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Line2, Me.Line3, Me.Line4, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Line9, Me.Line10})
        Me.PageHeader1.Height = 0.1574803!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label14
        '
        Me.Label14.Height = 0.1574803!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0.3937008!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label14.Text = "Summa"
        Me.Label14.Top = 0.0!
        Me.Label14.Width = 0.7874016!
        '
        'Label15
        '
        Me.Label15.Height = 0.1574803!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 1.181102!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label15.Text = "Valūta"
        Me.Label15.Top = 0.0!
        Me.Label15.Width = 0.3937007!
        '
        'Label16
        '
        Me.Label16.Height = 0.1574803!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 1.574803!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label16.Text = "Summa, "
        Me.Label16.Top = 0.0!
        Me.Label16.Width = 1.023622!
        '
        'Label17
        '
        Me.Label17.Height = 0.1574803!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 2.598425!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label17.Text = "Debets"
        Me.Label17.Top = 0.0!
        Me.Label17.Width = 0.7874017!
        '
        'Label18
        '
        Me.Label18.Height = 0.1574803!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 3.385827!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label18.Text = "Kredīts"
        Me.Label18.Top = 0.0!
        Me.Label18.Width = 0.7874017!
        '
        'Label19
        '
        Me.Label19.Height = 0.1574803!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 4.173229!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label19.Text = "Piezīmes"
        Me.Label19.Top = 0.0!
        Me.Label19.Width = 2.125984!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.3937008!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 5.905512!
        Me.Line2.X1 = 0.3937008!
        Me.Line2.X2 = 6.299213!
        Me.Line2.Y1 = 0.0!
        Me.Line2.Y2 = 0.0!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.3937008!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.1574803!
        Me.Line3.Width = 5.905512!
        Me.Line3.X1 = 0.3937008!
        Me.Line3.X2 = 6.299213!
        Me.Line3.Y1 = 0.1574803!
        Me.Line3.Y2 = 0.1574803!
        '
        'Line4
        '
        Me.Line4.Height = 0.1574803!
        Me.Line4.Left = 4.173229!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.0!
        Me.Line4.Width = 0.0!
        Me.Line4.X1 = 4.173229!
        Me.Line4.X2 = 4.173229!
        Me.Line4.Y1 = 0.1574803!
        Me.Line4.Y2 = 0.0!
        '
        'Line5
        '
        Me.Line5.Height = 0.1574803!
        Me.Line5.Left = 6.299213!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.0!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 6.299213!
        Me.Line5.X2 = 6.299213!
        Me.Line5.Y1 = 0.1574803!
        Me.Line5.Y2 = 0.0!
        '
        'Line6
        '
        Me.Line6.Height = 0.1574803!
        Me.Line6.Left = 3.385827!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.0!
        Me.Line6.Width = 0.0!
        Me.Line6.X1 = 3.385827!
        Me.Line6.X2 = 3.385827!
        Me.Line6.Y1 = 0.1574803!
        Me.Line6.Y2 = 0.0!
        '
        'Line7
        '
        Me.Line7.Height = 0.1574803!
        Me.Line7.Left = 2.598425!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.0!
        Me.Line7.Width = 0.0!
        Me.Line7.X1 = 2.598425!
        Me.Line7.X2 = 2.598425!
        Me.Line7.Y1 = 0.1574803!
        Me.Line7.Y2 = 0.0!
        '
        'Line8
        '
        Me.Line8.Height = 0.1574803!
        Me.Line8.Left = 1.574803!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.0!
        Me.Line8.Width = 0.0!
        Me.Line8.X1 = 1.574803!
        Me.Line8.X2 = 1.574803!
        Me.Line8.Y1 = 0.0!
        Me.Line8.Y2 = 0.1574803!
        '
        'Line9
        '
        Me.Line9.Height = 0.1574803!
        Me.Line9.Left = 1.181102!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0.0!
        Me.Line9.Width = 0.0!
        Me.Line9.X1 = 1.181102!
        Me.Line9.X2 = 1.181102!
        Me.Line9.Y1 = 0.0!
        Me.Line9.Y2 = 0.1574803!
        '
        'Line10
        '
        Me.Line10.Height = 0.1574803!
        Me.Line10.Left = 0.3937008!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.0!
        Me.Line10.Width = 0.0!
        Me.Line10.X1 = 0.3937008!
        Me.Line10.X2 = 0.3937008!
        Me.Line10.Y1 = 0.0!
        Me.Line10.Y2 = 0.1574803!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line18})
        Me.Detail1.Height = 0.1574803!
        Me.Detail1.Name = "Detail1"
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "1"
        Me.TextBox1.Height = 0.1574803!
        Me.TextBox1.Left = 0.3937008!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox1.Text = "1"
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 0.7874016!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "2"
        Me.TextBox2.Height = 0.1574803!
        Me.TextBox2.Left = 1.181102!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.TextBox2.Text = "2"
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 0.3937007!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "3"
        Me.TextBox3.Height = 0.1574803!
        Me.TextBox3.Left = 1.574803!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = resources.GetString("TextBox3.OutputFormat")
        Me.TextBox3.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox3.Text = "3"
        Me.TextBox3.Top = 0.0!
        Me.TextBox3.Width = 1.023622!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "6"
        Me.TextBox6.Height = 0.1574803!
        Me.TextBox6.Left = 4.173229!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.TextBox6.Text = "6"
        Me.TextBox6.Top = 0.0!
        Me.TextBox6.Width = 2.125984!
        '
        'TextBox7
        '
        Me.TextBox7.DataField = "4"
        Me.TextBox7.Height = 0.1574803!
        Me.TextBox7.Left = 2.598425!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.TextBox7.Text = "4"
        Me.TextBox7.Top = 0.0!
        Me.TextBox7.Width = 0.7874017!
        '
        'TextBox8
        '
        Me.TextBox8.DataField = "5"
        Me.TextBox8.Height = 0.1574803!
        Me.TextBox8.Left = 3.385827!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.TextBox8.Text = "5"
        Me.TextBox8.Top = 0.0!
        Me.TextBox8.Width = 0.7874017!
        '
        'Line11
        '
        Me.Line11.Height = 0.0!
        Me.Line11.Left = 0.3937008!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0.0!
        Me.Line11.Width = 5.905512!
        Me.Line11.X1 = 0.3937008!
        Me.Line11.X2 = 6.299213!
        Me.Line11.Y1 = 0.0!
        Me.Line11.Y2 = 0.0!
        '
        'Line12
        '
        Me.Line12.Height = 0.1574803!
        Me.Line12.Left = 1.181102!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0.0!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 1.181102!
        Me.Line12.X2 = 1.181102!
        Me.Line12.Y1 = 0.0!
        Me.Line12.Y2 = 0.1574803!
        '
        'Line13
        '
        Me.Line13.Height = 0.1574803!
        Me.Line13.Left = 0.3937008!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0.0!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 0.3937008!
        Me.Line13.X2 = 0.3937008!
        Me.Line13.Y1 = 0.0!
        Me.Line13.Y2 = 0.1574803!
        '
        'Line14
        '
        Me.Line14.Height = 0.1574803!
        Me.Line14.Left = 1.574803!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 0.0!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 1.574803!
        Me.Line14.X2 = 1.574803!
        Me.Line14.Y1 = 0.0!
        Me.Line14.Y2 = 0.1574803!
        '
        'Line15
        '
        Me.Line15.Height = 0.1574803!
        Me.Line15.Left = 2.598425!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 0.0!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 2.598425!
        Me.Line15.X2 = 2.598425!
        Me.Line15.Y1 = 0.0!
        Me.Line15.Y2 = 0.1574803!
        '
        'Line16
        '
        Me.Line16.Height = 0.1574803!
        Me.Line16.Left = 3.385827!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0.0!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 3.385827!
        Me.Line16.X2 = 3.385827!
        Me.Line16.Y1 = 0.0!
        Me.Line16.Y2 = 0.1574803!
        '
        'Line17
        '
        Me.Line17.Height = 0.1574803!
        Me.Line17.Left = 6.299213!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 0.0!
        Me.Line17.Width = 0.0!
        Me.Line17.X1 = 6.299213!
        Me.Line17.X2 = 6.299213!
        Me.Line17.Y1 = 0.1574803!
        Me.Line17.Y2 = 0.0!
        '
        'Line18
        '
        Me.Line18.Height = 0.1574803!
        Me.Line18.Left = 4.173229!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 0.0!
        Me.Line18.Width = 0.0!
        Me.Line18.X1 = 4.173229!
        Me.Line18.X2 = 4.173229!
        Me.Line18.Y1 = 0.1574803!
        Me.Line18.Y2 = 0.0!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line19, Me.ReportInfo1, Me.Label20})
        Me.PageFooter1.Height = 0.1354167!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Line19
        '
        Me.Line19.Height = 0.0!
        Me.Line19.Left = 0.0!
        Me.Line19.LineWeight = 1.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 0.0!
        Me.Line19.Width = 6.299213!
        Me.Line19.X1 = 0.0!
        Me.Line19.X2 = 6.299213!
        Me.Line19.Y1 = 0.0!
        Me.Line19.Y2 = 0.0!
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Lpp. {PageNumber} , kopā: {PageCount}"
        Me.ReportInfo1.Height = 0.1574803!
        Me.ReportInfo1.Left = 0.0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.ReportInfo1.Top = 0.0!
        Me.ReportInfo1.Width = 1.417323!
        '
        'Label20
        '
        Me.Label20.Height = 0.1574803!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 2.834646!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 6.75pt; text-align: right; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0.0!
        Me.Label20.Width = 3.464567!
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label3, Me.Line1, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13})
        Me.ReportHeader1.Height = 1.510417!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'Label1
        '
        Me.Label1.Height = 0.2362205!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label1.Text = "Label1"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 6.299213!
        '
        'Label2
        '
        Me.Label2.Height = 0.1574803!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "text-align: center"
        Me.Label2.Text = "Label2"
        Me.Label2.Top = 0.2362205!
        Me.Label2.Width = 6.299213!
        '
        'Label3
        '
        Me.Label3.Height = 0.2362205!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.0!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "text-align: center"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.3937008!
        Me.Label3.Width = 6.299213!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.6299213!
        Me.Line1.Width = 6.299213!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 6.299213!
        Me.Line1.Y1 = 0.6299213!
        Me.Line1.Y2 = 0.6299213!
        '
        'Label4
        '
        Me.Label4.Height = 0.1574804!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label4.Text = "Dokuments:"
        Me.Label4.Top = 0.7086614!
        Me.Label4.Width = 1.181102!
        '
        'Label5
        '
        Me.Label5.Height = 0.1574804!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 1.181102!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label5.Text = "Label5"
        Me.Label5.Top = 0.7086614!
        Me.Label5.Width = 5.11811!
        '
        'Label6
        '
        Me.Label6.Height = 0.1574803!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label6.Text = "Dok. sērija un nr.:"
        Me.Label6.Top = 0.8661418!
        Me.Label6.Width = 1.181102!
        '
        'Label7
        '
        Me.Label7.Height = 0.1574803!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 1.181102!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label7.Text = "Label7"
        Me.Label7.Top = 0.8661418!
        Me.Label7.Width = 5.11811!
        '
        'Label8
        '
        Me.Label8.Height = 0.1574803!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label8.Text = "Datums:"
        Me.Label8.Top = 1.023622!
        Me.Label8.Width = 1.181102!
        '
        'Label9
        '
        Me.Label9.Height = 0.1574803!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 1.181102!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label9.Text = "Label9"
        Me.Label9.Top = 1.023622!
        Me.Label9.Width = 5.11811!
        '
        'Label10
        '
        Me.Label10.Height = 0.1574803!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label10.Text = "Klients:"
        Me.Label10.Top = 1.181102!
        Me.Label10.Width = 1.181102!
        '
        'Label11
        '
        Me.Label11.Height = 0.1574803!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 1.181102!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label11.Text = "Label11"
        Me.Label11.Top = 1.181102!
        Me.Label11.Width = 5.11811!
        '
        'Label12
        '
        Me.Label12.Height = 0.1574804!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0.0!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label12.Text = "Pamatojums:"
        Me.Label12.Top = 1.338583!
        Me.Label12.Width = 1.181102!
        '
        'Label13
        '
        Me.Label13.Height = 0.1574804!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 1.181102!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label13.Text = "Label13"
        Me.Label13.Top = 1.338583!
        Me.Label13.Width = 5.11811!
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox4, Me.Line20, Me.TextBox5, Me.TextBox9, Me.Line21, Me.Line22, Me.Line23, Me.Line24, Me.Line25, Me.Line26})
        Me.ReportFooter1.Height = 0.1574803!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'TextBox4
        '
        Me.TextBox4.Height = 0.1574803!
        Me.TextBox4.Left = 0.0!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.TextBox4.Text = "Kopā:"
        Me.TextBox4.Top = 0.0!
        Me.TextBox4.Width = 0.3937008!
        '
        'Line20
        '
        Me.Line20.Height = 0.0!
        Me.Line20.Left = 0.0!
        Me.Line20.LineWeight = 1.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 0.0!
        Me.Line20.Width = 6.299213!
        Me.Line20.X1 = 0.0!
        Me.Line20.X2 = 6.299213!
        Me.Line20.Y1 = 0.0!
        Me.Line20.Y2 = 0.0!
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "1"
        Me.TextBox5.Height = 0.1574803!
        Me.TextBox5.Left = 0.3937008!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OutputFormat = resources.GetString("TextBox5.OutputFormat")
        Me.TextBox5.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox5.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox5.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox5.Text = "1"
        Me.TextBox5.Top = 0.0!
        Me.TextBox5.Width = 0.7874016!
        '
        'TextBox9
        '
        Me.TextBox9.DataField = "3"
        Me.TextBox9.Height = 0.1574803!
        Me.TextBox9.Left = 1.574803!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.OutputFormat = resources.GetString("TextBox9.OutputFormat")
        Me.TextBox9.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox9.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox9.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox9.Text = "3"
        Me.TextBox9.Top = 0.0!
        Me.TextBox9.Width = 1.023622!
        '
        'Line21
        '
        Me.Line21.Height = 0.0!
        Me.Line21.Left = 0.0!
        Me.Line21.LineWeight = 1.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 0.1574803!
        Me.Line21.Width = 2.598425!
        Me.Line21.X1 = 0.0!
        Me.Line21.X2 = 2.598425!
        Me.Line21.Y1 = 0.1574803!
        Me.Line21.Y2 = 0.1574803!
        '
        'Line22
        '
        Me.Line22.Height = 0.1574803!
        Me.Line22.Left = 2.598425!
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 0.0!
        Me.Line22.Width = 0.0!
        Me.Line22.X1 = 2.598425!
        Me.Line22.X2 = 2.598425!
        Me.Line22.Y1 = 0.1574803!
        Me.Line22.Y2 = 0.0!
        '
        'Line23
        '
        Me.Line23.Height = 0.1574803!
        Me.Line23.Left = 1.574803!
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 0.0!
        Me.Line23.Width = 0.0!
        Me.Line23.X1 = 1.574803!
        Me.Line23.X2 = 1.574803!
        Me.Line23.Y1 = 0.1574803!
        Me.Line23.Y2 = 0.0!
        '
        'Line24
        '
        Me.Line24.Height = 0.1574803!
        Me.Line24.Left = 0.3937008!
        Me.Line24.LineWeight = 1.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 0.0!
        Me.Line24.Width = 0.0!
        Me.Line24.X1 = 0.3937008!
        Me.Line24.X2 = 0.3937008!
        Me.Line24.Y1 = 0.0!
        Me.Line24.Y2 = 0.1574803!
        '
        'Line25
        '
        Me.Line25.Height = 0.1574803!
        Me.Line25.Left = 1.181102!
        Me.Line25.LineWeight = 1.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 0.0!
        Me.Line25.Width = 0.0!
        Me.Line25.X1 = 1.181102!
        Me.Line25.X2 = 1.181102!
        Me.Line25.Y1 = 0.0!
        Me.Line25.Y2 = 0.1574803!
        '
        'Line26
        '
        Me.Line26.Height = 0.1574803!
        Me.Line26.Left = 0.0!
        Me.Line26.LineWeight = 1.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 0.0!
        Me.Line26.Width = 0.0!
        Me.Line26.X1 = 0.0!
        Me.Line26.X2 = 0.0!
        Me.Line26.Y1 = 0.0!
        Me.Line26.Y2 = 0.1574803!
        '
        'arkasesord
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" &
            "l; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" &
            "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line19 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line20 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line21 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line22 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line23 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line24 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line25 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line26 As GrapeCity.ActiveReports.SectionReportModel.Line
End Class
