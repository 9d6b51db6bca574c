<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class arunirekinsSubReports
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4})
        Me.Detail.Height = 0.1979167!
        Me.Detail.Name = "Detail"
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "Datums"
        Me.TextBox1.Height = 0.2!
        Me.TextBox1.Left = 0!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = "dd.MM.yyyy"
        Me.TextBox1.Style = "font-family: Segoe UI; font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox1.Text = "TextBox1"
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 1.0!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "DocName"
        Me.TextBox2.Height = 0.2!
        Me.TextBox2.Left = 1.0!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Segoe UI; font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox2.Text = "TextBox1"
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 1.291733!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "DocNr"
        Me.TextBox3.Height = 0.2!
        Me.TextBox3.Left = 2.291733!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Segoe UI; font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox3.Text = "TextBox1"
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 0.9480314!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "Summa"
        Me.TextBox4.Height = 0.2!
        Me.TextBox4.Left = 3.239764!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.OutputFormat = "0.00"
        Me.TextBox4.Style = "font-family: Segoe UI; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox4.Text = "TextBox1"
        Me.TextBox4.Top = 0!
        Me.TextBox4.Width = 1.322441!
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Line1})
        Me.ReportHeader1.Height = 0.353937!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'Label1
        '
        Me.Label1.Height = 0.2!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Segoe UI; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label1.Text = "Saņemti maksājumi:"
        Me.Label1.Top = 0!
        Me.Label1.Width = 2.083465!
        '
        'Label2
        '
        Me.Label2.Height = 0.153937!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Segoe UI; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label2.Text = "Datums"
        Me.Label2.Top = 0.2!
        Me.Label2.Width = 1.0!
        '
        'Label3
        '
        Me.Label3.Height = 0.153937!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.0!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Segoe UI; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label3.Text = "Dokuments"
        Me.Label3.Top = 0.2!
        Me.Label3.Width = 1.291733!
        '
        'Label4
        '
        Me.Label4.Height = 0.153937!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 2.291733!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Segoe UI; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label4.Text = "Dok.Nr."
        Me.Label4.Top = 0.2!
        Me.Label4.Width = 0.9480314!
        '
        'Label5
        '
        Me.Label5.Height = 0.153937!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 3.239764!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Segoe UI; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label5.Text = "Piesaistīti maksājumi"
        Me.Label5.Top = 0.2!
        Me.Label5.Width = 1.322441!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.353937!
        Me.Line1.Width = 4.562205!
        Me.Line1.X1 = 0!
        Me.Line1.X2 = 4.562205!
        Me.Line1.Y1 = 0.353937!
        Me.Line1.Y2 = 0.353937!
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.TextBox5})
        Me.ReportFooter1.Height = 0.16875!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'Label6
        '
        Me.Label6.Height = 0.1688976!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 1.656299!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Segoe UI; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label6.Text = "Kopā saņemti maksājumi:"
        Me.Label6.Top = 0!
        Me.Label6.Width = 1.583465!
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "Summa"
        Me.TextBox5.Height = 0.1688976!
        Me.TextBox5.Left = 3.239764!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OutputFormat = "0.00"
        Me.TextBox5.Style = "font-family: Segoe UI; font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox5.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox5.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox5.Text = "TextBox5"
        Me.TextBox5.Top = 0!
        Me.TextBox5.Width = 1.322441!
        '
        'arunirekinsSubReports
        '
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 5.927083!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
