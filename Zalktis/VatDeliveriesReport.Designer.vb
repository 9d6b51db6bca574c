<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class VatDeliveriesReport
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents PvnNumberField As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents KindCodeField As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents AmountField As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents RowNumberBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents PageCountBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label391 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label392 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label142 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label143 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label144 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label145 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label146 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label147 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label148 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label149 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label150 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label151 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label153 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label122 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label123 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label124 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label125 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label126 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label127 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label129 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label128 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VatDeliveriesReport))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PvnNumberField = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.KindCodeField = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.AmountField = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label391 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label392 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.RowNumberBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageCountBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label142 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label143 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label144 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label145 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label146 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label147 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label148 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label149 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label150 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label151 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label153 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label152 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label122 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label123 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label124 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label125 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label126 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label127 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label129 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label128 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.PvnNumberField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KindCodeField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label391, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label392, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowNumberBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageCountBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label142, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label143, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label144, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label145, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label146, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label147, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label148, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label149, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label150, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label151, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label153, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label126, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label127, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label129, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label128, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.PvnNumberField, Me.KindCodeField, Me.AmountField, Me.TextBox1, Me.TextBox2, Me.TextBox4})
        Me.Detail.Height = 0.1583333!
        Me.Detail.Name = "Detail"
        '
        'PvnNumberField
        '
        Me.PvnNumberField.DataField = "2"
        Me.PvnNumberField.Height = 0.1574803!
        Me.PvnNumberField.Left = 0.0!
        Me.PvnNumberField.Name = "PvnNumberField"
        Me.PvnNumberField.Style = "font-size: 10pt; text-align: center; ddo-char-set: 186"
        Me.PvnNumberField.Text = "2"
        Me.PvnNumberField.Top = 0.0!
        Me.PvnNumberField.Width = 1.181102!
        '
        'KindCodeField
        '
        Me.KindCodeField.DataField = "4"
        Me.KindCodeField.Height = 0.1574803!
        Me.KindCodeField.Left = 6.771654!
        Me.KindCodeField.Name = "KindCodeField"
        Me.KindCodeField.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.KindCodeField.Style = "font-size: 10pt; text-align: center; ddo-char-set: 186"
        Me.KindCodeField.Text = "4"
        Me.KindCodeField.Top = 0.0!
        Me.KindCodeField.Width = 0.314961!
        '
        'AmountField
        '
        Me.AmountField.DataField = "3"
        Me.AmountField.Height = 0.1574803!
        Me.AmountField.Left = 6.062993!
        Me.AmountField.Name = "AmountField"
        Me.AmountField.OutputFormat = resources.GetString("Field9.OutputFormat")
        Me.AmountField.Style = "font-size: 10pt; text-align: center; ddo-char-set: 186"
        Me.AmountField.Text = "3"
        Me.AmountField.Top = 0.0!
        Me.AmountField.Width = 0.7086616!
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label391, Me.Label392, Me.RowNumberBox, Me.PageCountBox})
        Me.PageFooter.Height = 0.1965278!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label391
        '
        Me.Label391.Height = 0.1965278!
        Me.Label391.HyperLink = Nothing
        Me.Label391.Left = 2.519685!
        Me.Label391.Name = "Label391"
        Me.Label391.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label391.Text = "Lapa"
        Me.Label391.Top = 0.0!
        Me.Label391.Width = 0.4916668!
        '
        'Label392
        '
        Me.Label392.Height = 0.1965278!
        Me.Label392.HyperLink = Nothing
        Me.Label392.Left = 3.287118!
        Me.Label392.Name = "Label392"
        Me.Label392.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label392.Text = "no"
        Me.Label392.Top = 0.0!
        Me.Label392.Width = 0.2951389!
        '
        'RowNumberBox
        '
        Me.RowNumberBox.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.RowNumberBox.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.RowNumberBox.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.RowNumberBox.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.RowNumberBox.Height = 0.1965278!
        Me.RowNumberBox.Left = 3.622047!
        Me.RowNumberBox.Name = "RowNumberBox"
        Me.RowNumberBox.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.RowNumberBox.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.RowNumberBox.Text = "Lpp."
        Me.RowNumberBox.Top = 0.0!
        Me.RowNumberBox.Width = 0.5511814!
        '
        'PageCountBox
        '
        Me.PageCountBox.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.PageCountBox.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.PageCountBox.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.PageCountBox.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.PageCountBox.CanGrow = False
        Me.PageCountBox.Height = 0.1965278!
        Me.PageCountBox.Left = 2.913385!
        Me.PageCountBox.Name = "PageCountBox"
        Me.PageCountBox.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.PageCountBox.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.PageCountBox.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.PageCountBox.Text = "Field4"
        Me.PageCountBox.Top = 0.0!
        Me.PageCountBox.Width = 0.314961!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label8, Me.Label12, Me.Label13, Me.Label10, Me.Label11, Me.Label17, Me.Line1, Me.Label142, Me.Label143, Me.Label144, Me.Label145, Me.Label146, Me.Label147, Me.Label148, Me.Label149, Me.Label150, Me.Label151, Me.Label153, Me.Label152, Me.Label122, Me.Label123, Me.Label124, Me.Label125, Me.Label126, Me.Label127, Me.Label129, Me.Label128, Me.Label1, Me.Label19, Me.Label18, Me.Line6, Me.Label5, Me.Label6, Me.Line7, Me.Label7, Me.Label3, Me.Label29, Me.Label4, Me.Label23, Me.Label26})
        Me.ReportHeader.Height = 2.992126!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label8
        '
        Me.Label8.Height = 0.1965278!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label8.Text = "Pārskats par preču piegādēm un sniegtajiem pakalpojumiem Eiropas Savienības teritorijā"
        Me.Label8.Top = 0.4724409!
        Me.Label8.Width = 7.086614!
        '
        'Label12
        '
        Me.Label12.Height = 0.1965278!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0.236221!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "ddo-char-set: 186"
        Me.Label12.Text = "Apliekamās personas PVN reģistrācijas numurs"
        Me.Label12.Top = 1.259841!
        Me.Label12.Width = 3.070866!
        '
        'Label13
        '
        Me.Label13.Height = 0.1972222!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 0.2362205!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "ddo-char-set: 186"
        Me.Label13.Text = "Periods par"
        Me.Label13.Top = 0.8661417!
        Me.Label13.Width = 0.7874016!
        '
        'Label10
        '
        Me.Label10.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label10.Height = 0.1965278!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 4.768372E-07!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label10.Text = "2."
        Me.Label10.Top = 1.25994!
        Me.Label10.Width = 0.2362206!
        '
        'Label11
        '
        Me.Label11.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Height = 0.1972222!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0.0!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "background-color: rgb(255,255,255); font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label11.Text = "1."
        Me.Label11.Top = 0.8661417!
        Me.Label11.Width = 0.2362206!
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
        Me.Label17.Height = 0.3937007!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 0.0!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label17.Text = "Darījuma partnera PVN reģistrācijas numurs"
        Me.Label17.Top = 2.598425!
        Me.Label17.Width = 1.181102!
        '
        'Line1
        '
        Me.Line1.Height = 4.917383E-05!
        Me.Line1.Left = 0.0!
        Me.Line1.LineColor = System.Drawing.Color.SaddleBrown
        Me.Line1.LineWeight = 5.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.7086122!
        Me.Line1.Width = 7.086615!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 7.086615!
        Me.Line1.Y1 = 0.7086122!
        Me.Line1.Y2 = 0.7086614!
        '
        'Label142
        '
        Me.Label142.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label142.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label142.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label142.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label142.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Height = 0.1972222!
        Me.Label142.HyperLink = Nothing
        Me.Label142.Left = 6.811115!
        Me.Label142.Name = "Label142"
        Me.Label142.Style = "text-align: center; ddo-char-set: 186"
        Me.Label142.Text = "Label142"
        Me.Label142.Top = 1.260252!
        Me.Label142.Width = 0.2951389!
        '
        'Label143
        '
        Me.Label143.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label143.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label143.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label143.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label143.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Height = 0.1972222!
        Me.Label143.HyperLink = Nothing
        Me.Label143.Left = 6.515609!
        Me.Label143.Name = "Label143"
        Me.Label143.Style = "text-align: center; ddo-char-set: 186"
        Me.Label143.Text = "Label143"
        Me.Label143.Top = 1.259842!
        Me.Label143.Width = 0.2958333!
        '
        'Label144
        '
        Me.Label144.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label144.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label144.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label144.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label144.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Height = 0.1972222!
        Me.Label144.HyperLink = Nothing
        Me.Label144.Left = 6.220473!
        Me.Label144.Name = "Label144"
        Me.Label144.Style = "text-align: center; ddo-char-set: 186"
        Me.Label144.Text = "Label144"
        Me.Label144.Top = 1.259842!
        Me.Label144.Width = 0.2951389!
        '
        'Label145
        '
        Me.Label145.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label145.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label145.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label145.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label145.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Height = 0.1972222!
        Me.Label145.HyperLink = Nothing
        Me.Label145.Left = 5.925334!
        Me.Label145.Name = "Label145"
        Me.Label145.Style = "text-align: center; ddo-char-set: 186"
        Me.Label145.Text = "Label145"
        Me.Label145.Top = 1.259842!
        Me.Label145.Width = 0.2951389!
        '
        'Label146
        '
        Me.Label146.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label146.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label146.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label146.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label146.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Height = 0.1972222!
        Me.Label146.HyperLink = Nothing
        Me.Label146.Left = 5.630193!
        Me.Label146.Name = "Label146"
        Me.Label146.Style = "text-align: center; ddo-char-set: 186"
        Me.Label146.Text = "Label146"
        Me.Label146.Top = 1.259842!
        Me.Label146.Width = 0.2951389!
        '
        'Label147
        '
        Me.Label147.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label147.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label147.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label147.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label147.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Height = 0.1972222!
        Me.Label147.HyperLink = Nothing
        Me.Label147.Left = 5.335055!
        Me.Label147.Name = "Label147"
        Me.Label147.Style = "text-align: center; ddo-char-set: 186"
        Me.Label147.Text = "Label147"
        Me.Label147.Top = 1.259842!
        Me.Label147.Width = 0.2951389!
        '
        'Label148
        '
        Me.Label148.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label148.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label148.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label148.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label148.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Height = 0.1972222!
        Me.Label148.HyperLink = Nothing
        Me.Label148.Left = 5.039221!
        Me.Label148.Name = "Label148"
        Me.Label148.Style = "text-align: center; ddo-char-set: 186"
        Me.Label148.Text = "Label148"
        Me.Label148.Top = 1.259842!
        Me.Label148.Width = 0.2958333!
        '
        'Label149
        '
        Me.Label149.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label149.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label149.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label149.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label149.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Height = 0.1972222!
        Me.Label149.HyperLink = Nothing
        Me.Label149.Left = 4.744084!
        Me.Label149.Name = "Label149"
        Me.Label149.Style = "text-align: center; ddo-char-set: 186"
        Me.Label149.Text = "Label149"
        Me.Label149.Top = 1.259842!
        Me.Label149.Width = 0.2951389!
        '
        'Label150
        '
        Me.Label150.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label150.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label150.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label150.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label150.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Height = 0.1972222!
        Me.Label150.HyperLink = Nothing
        Me.Label150.Left = 4.448943!
        Me.Label150.Name = "Label150"
        Me.Label150.Style = "text-align: center; ddo-char-set: 186"
        Me.Label150.Text = "Label150"
        Me.Label150.Top = 1.259842!
        Me.Label150.Width = 0.2951389!
        '
        'Label151
        '
        Me.Label151.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label151.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label151.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label151.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label151.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Height = 0.1972222!
        Me.Label151.HyperLink = Nothing
        Me.Label151.Left = 4.153804!
        Me.Label151.Name = "Label151"
        Me.Label151.Style = "text-align: center; ddo-char-set: 186"
        Me.Label151.Text = "Label151"
        Me.Label151.Top = 1.259842!
        Me.Label151.Width = 0.2951389!
        '
        'Label153
        '
        Me.Label153.Height = 0.1972222!
        Me.Label153.HyperLink = Nothing
        Me.Label153.Left = 3.562833!
        Me.Label153.Name = "Label153"
        Me.Label153.Style = "text-align: center"
        Me.Label153.Text = "LV"
        Me.Label153.Top = 1.259842!
        Me.Label153.Width = 0.2958333!
        '
        'Label152
        '
        Me.Label152.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label152.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label152.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label152.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label152.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Height = 0.1972222!
        Me.Label152.HyperLink = Nothing
        Me.Label152.Left = 3.858665!
        Me.Label152.Name = "Label152"
        Me.Label152.Style = "text-align: center; ddo-char-set: 186"
        Me.Label152.Text = "Label152"
        Me.Label152.Top = 1.259842!
        Me.Label152.Width = 0.2951389!
        '
        'Label122
        '
        Me.Label122.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label122.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label122.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label122.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label122.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Height = 0.1965278!
        Me.Label122.HyperLink = Nothing
        Me.Label122.Left = 4.429272!
        Me.Label122.Name = "Label122"
        Me.Label122.Style = "text-align: center; vertical-align: middle"
        Me.Label122.Text = "Label122"
        Me.Label122.Top = 0.8661417!
        Me.Label122.Width = 0.2951389!
        '
        'Label123
        '
        Me.Label123.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label123.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label123.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label123.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label123.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Height = 0.1965278!
        Me.Label123.HyperLink = Nothing
        Me.Label123.Left = 4.72441!
        Me.Label123.Name = "Label123"
        Me.Label123.Style = "text-align: center; vertical-align: middle"
        Me.Label123.Text = "Label123"
        Me.Label123.Top = 0.8661417!
        Me.Label123.Width = 0.2951389!
        '
        'Label124
        '
        Me.Label124.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label124.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label124.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label124.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label124.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Height = 0.1965278!
        Me.Label124.HyperLink = Nothing
        Me.Label124.Left = 5.019548!
        Me.Label124.Name = "Label124"
        Me.Label124.Style = "text-align: center; vertical-align: middle"
        Me.Label124.Text = "Label124"
        Me.Label124.Top = 0.8661417!
        Me.Label124.Width = 0.2951389!
        '
        'Label125
        '
        Me.Label125.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label125.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label125.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label125.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label125.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Height = 0.1965278!
        Me.Label125.HyperLink = Nothing
        Me.Label125.Left = 5.314688!
        Me.Label125.Name = "Label125"
        Me.Label125.Style = "text-align: center; vertical-align: middle"
        Me.Label125.Text = "Label125"
        Me.Label125.Top = 0.8661417!
        Me.Label125.Width = 0.2951389!
        '
        'Label126
        '
        Me.Label126.Height = 0.1965278!
        Me.Label126.HyperLink = Nothing
        Me.Label126.Left = 5.609828!
        Me.Label126.Name = "Label126"
        Me.Label126.Style = "text-align: center; ddo-char-set: 186"
        Me.Label126.Text = "gada"
        Me.Label126.Top = 0.8661417!
        Me.Label126.Width = 0.39375!
        '
        'Label127
        '
        Me.Label127.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label127.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label127.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label127.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label127.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Height = 0.1965278!
        Me.Label127.HyperLink = Nothing
        Me.Label127.Left = 6.003578!
        Me.Label127.Name = "Label127"
        Me.Label127.Style = "text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label127.Text = ""
        Me.Label127.Top = 0.8661417!
        Me.Label127.Width = 0.2951389!
        '
        'Label129
        '
        Me.Label129.Height = 0.1965278!
        Me.Label129.HyperLink = Nothing
        Me.Label129.Left = 6.59455!
        Me.Label129.Name = "Label129"
        Me.Label129.Style = "text-align: center; ddo-char-set: 186"
        Me.Label129.Text = "mēnesi"
        Me.Label129.Top = 0.8661417!
        Me.Label129.Width = 0.511887!
        '
        'Label128
        '
        Me.Label128.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label128.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label128.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label128.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label128.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Height = 0.1965278!
        Me.Label128.HyperLink = Nothing
        Me.Label128.Left = 6.298716!
        Me.Label128.Name = "Label128"
        Me.Label128.Style = "text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label128.Text = ""
        Me.Label128.Top = 0.8661417!
        Me.Label128.Width = 0.2958333!
        '
        'Label1
        '
        Me.Label1.Height = 0.3150097!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label1.Text = "* Norādiet darījuma veidu, lietojot šādus kodus: S - trīsstūrveida darījumi, P - pakalpojumi, G - preces, C - preču piegāde saskaņā ar likuma 33.panta trešo daļu."
        Me.Label1.Top = 1.968504!
        Me.Label1.Width = 7.086615!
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
        Me.Label19.Height = 0.3937007!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 6.771654!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label19.Text = "K*"
        Me.Label19.Top = 2.598425!
        Me.Label19.Width = 0.314961!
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
        Me.Label18.Height = 0.3937007!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 6.062993!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label18.Text = "Summa"
        Me.Label18.Top = 2.598425!
        Me.Label18.Width = 0.7086616!
        '
        'Line6
        '
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 1.574803!
        Me.Line6.Width = 7.086615!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 7.086615!
        Me.Line6.Y1 = 1.574803!
        Me.Line6.Y2 = 1.574803!
        '
        'Label5
        '
        Me.Label5.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Height = 0.1965278!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.0!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label5.Text = "3."
        Me.Label5.Top = 1.653642!
        Me.Label5.Width = 0.2362206!
        '
        'Label6
        '
        Me.Label6.Height = 0.1965278!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.2362205!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "ddo-char-set: 186"
        Me.Label6.Text = "Apliekamās personas nosaukums vai vārds, uzvārds:"
        Me.Label6.Top = 1.653543!
        Me.Label6.Width = 3.622047!
        '
        'Line7
        '
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 0.0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 1.889764!
        Me.Line7.Width = 7.086611!
        Me.Line7.X1 = 0.0!
        Me.Line7.X2 = 7.086611!
        Me.Line7.Y1 = 1.889764!
        Me.Line7.Y2 = 1.889764!
        '
        'Label7
        '
        Me.Label7.Height = 0.1972222!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 3.622047!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "text-align: left"
        Me.Label7.Text = "Nosaukums"
        Me.Label7.Top = 1.653543!
        Me.Label7.Width = 3.464567!
        '
        'Label3
        '
        Me.Label3.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
        Me.Label3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Height = 0.1965278!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.0!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label3.Text = "4."
        Me.Label3.Top = 2.362205!
        Me.Label3.Width = 0.2362206!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.TextBox3, Me.Line3, Me.Line4, Me.Line5, Me.Line2})
        Me.ReportFooter.Height = 0.18092!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label2
        '
        Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Height = 0.1574803!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 5.354331!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label2.Text = "Kopā:"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 0.7086618!
        '
        'TextBox3
        '
        Me.TextBox3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.DataField = "3"
        Me.TextBox3.Height = 0.1574803!
        Me.TextBox3.Left = 5.984252!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = resources.GetString("TextBox3.OutputFormat")
        Me.TextBox3.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.TextBox3.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox3.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox3.Text = "3"
        Me.TextBox3.Top = 0.0!
        Me.TextBox3.Width = 0.7874017!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.0!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.1574803!
        Me.Line3.Width = 7.086615!
        Me.Line3.X1 = 0.0!
        Me.Line3.X2 = 7.086615!
        Me.Line3.Y1 = 0.1574803!
        Me.Line3.Y2 = 0.1574803!
        '
        'Line4
        '
        Me.Line4.Height = 0.1574803!
        Me.Line4.Left = 0.0!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.0!
        Me.Line4.Width = 0.0!
        Me.Line4.X1 = 0.0!
        Me.Line4.X2 = 0.0!
        Me.Line4.Y1 = 0.0!
        Me.Line4.Y2 = 0.1574803!
        '
        'Line5
        '
        Me.Line5.Height = 0.1574803!
        Me.Line5.Left = 7.086615!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 2.980232E-08!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 7.086615!
        Me.Line5.X2 = 7.086615!
        Me.Line5.Y1 = 0.1574803!
        Me.Line5.Y2 = 2.980232E-08!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 7.086615!
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 7.086615!
        Me.Line2.Y1 = 0.0!
        Me.Line2.Y2 = 0.0!
        '
        'Label29
        '
        Me.Label29.Height = 0.2787402!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 2.204725!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 15.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label29.Text = "Pārskata atšifrējums"
        Me.Label29.Top = 0.07874016!
        Me.Label29.Width = 2.519685!
        '
        'Label4
        '
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Height = 0.3937008!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 1.181102!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label4.Text = "Darījuma partneris"
        Me.Label4.Top = 2.598425!
        Me.Label4.Width = 2.362205!
        '
        'Label23
        '
        Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Height = 0.3937008!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 3.543307!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "text-align: center; vertical-align: middle"
        Me.Label23.Text = "Dokumėnts"
        Me.Label23.Top = 2.598425!
        Me.Label23.Width = 1.496063!
        '
        'Label26
        '
        Me.Label26.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Height = 0.3937008!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 5.039371!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "text-align: center; vertical-align: middle"
        Me.Label26.Text = "Dok.nr."
        Me.Label26.Top = 2.598425!
        Me.Label26.Width = 1.023622!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "DocName"
        Me.TextBox1.Height = 0.1574803!
        Me.TextBox1.Left = 3.543307!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Text = "DocName"
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 1.496063!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "Docnr"
        Me.TextBox2.Height = 0.1574803!
        Me.TextBox2.Left = 5.039371!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Text = "Docnr"
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 1.0!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "Klients"
        Me.TextBox4.Height = 0.1574803!
        Me.TextBox4.Left = 1.181102!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Text = "Klients"
        Me.TextBox4.Top = 0.0!
        Me.TextBox4.Width = 2.362205!
        '
        'VatDeliveriesReport
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 7.537813!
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
        CType(Me.PvnNumberField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KindCodeField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label391, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label392, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowNumberBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageCountBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label142, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label143, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label144, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label146, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label147, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label148, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label149, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label151, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label153, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label126, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label129, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
