Imports Zalktis
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class arpar02v2_atsifr
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
		Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
		Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
		Me.Label156 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label312 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label158 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label152 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
		Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
		Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
		Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label156, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label312, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label158, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label152, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
		'
		'PageHeader1
		'
		Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5})
		Me.PageHeader1.Height = 0.2579181!
		Me.PageHeader1.Name = "PageHeader1"
		'
		'Label1
		'
		Me.Label1.Height = 0.2!
		Me.Label1.HyperLink = Nothing
		Me.Label1.Left = 0!
		Me.Label1.Name = "Label1"
		Me.Label1.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label1.Text = "Numurs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Label1.Top = 0!
		Me.Label1.Width = 0.6299213!
		'
		'Label2
		'
		Me.Label2.Height = 0.2!
		Me.Label2.HyperLink = Nothing
		Me.Label2.Left = 0.6299212!
		Me.Label2.Name = "Label2"
		Me.Label2.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label2.Text = "Rindas nosaukums" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Label2.Top = 0!
		Me.Label2.Width = 2.362205!
		'
		'Label3
		'
		Me.Label3.Height = 0.2!
		Me.Label3.HyperLink = Nothing
		Me.Label3.Left = 1.97126!
		Me.Label3.Name = "Label3"
		Me.Label3.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label3.Text = "Piesaistīts konts"
		Me.Label3.Top = 0!
		Me.Label3.Width = 1.181103!
		'
		'Label4
		'
		Me.Label4.Height = 0.2!
		Me.Label4.HyperLink = Nothing
		Me.Label4.Left = 4.72441!
		Me.Label4.Name = "Label4"
		Me.Label4.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label4.Text = "Piesk.veids"
		Me.Label4.Top = 0!
		Me.Label4.Width = 0.7086616!
		'
		'Label5
		'
		Me.Label5.Height = 0.2!
		Me.Label5.HyperLink = Nothing
		Me.Label5.Left = 5.433071!
		Me.Label5.Name = "Label5"
		Me.Label5.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label5.Text = "Aprēķ.summa"
		Me.Label5.Top = 0!
		Me.Label5.Width = 0.8661423!
		'
		'Detail1
		'
		Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox7})
		Me.Detail1.Height = 0.2!
		Me.Detail1.Name = "Detail1"
		'
		'TextBox3
		'
		Me.TextBox3.DataField = "Konts"
		Me.TextBox3.Height = 0.2!
		Me.TextBox3.Left = 1.341339!
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.TextBox3.Text = "Konts"
		Me.TextBox3.Top = 0!
		Me.TextBox3.Width = 0.6299212!
		'
		'TextBox4
		'
		Me.TextBox4.DataField = "Skaitisana"
		Me.TextBox4.Height = 0.2!
		Me.TextBox4.Left = 4.72441!
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.TextBox4.Text = "Skaitisana"
		Me.TextBox4.Top = 0!
		Me.TextBox4.Width = 0.7086616!
		'
		'TextBox5
		'
		Me.TextBox5.DataField = "Summa"
		Me.TextBox5.Height = 0.2!
		Me.TextBox5.Left = 5.433071!
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.OutputFormat = "0.00"
		Me.TextBox5.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.TextBox5.Text = "Summa"
		Me.TextBox5.Top = 0!
		Me.TextBox5.Width = 0.8661413!
		'
		'TextBox7
		'
		Me.TextBox7.DataField = "KontsNosaukums"
		Me.TextBox7.Height = 0.2!
		Me.TextBox7.Left = 1.992913!
		Me.TextBox7.Name = "TextBox7"
		Me.TextBox7.Style = "font-size: 8.25pt; ddo-char-set: 186"
		Me.TextBox7.Text = "KontsNosaukums"
		Me.TextBox7.Top = 0!
		Me.TextBox7.Width = 2.652755!
		'
		'PageFooter1
		'
		Me.PageFooter1.Height = 0!
		Me.PageFooter1.Name = "PageFooter1"
		'
		'Label156
		'
		Me.Label156.Height = 0.2362205!
		Me.Label156.HyperLink = Nothing
		Me.Label156.Left = 0.07874016!
		Me.Label156.Name = "Label156"
		Me.Label156.Style = "font-size: 12pt; font-weight: bold; text-align: center; ddo-char-set: 186"
		Me.Label156.Text = "Bilances aprēķina atšifrējums"
		Me.Label156.Top = 0.5511811!
		Me.Label156.Width = 6.062993!
		'
		'Label312
		'
		Me.Label312.Height = 0.1972222!
		Me.Label312.HyperLink = Nothing
		Me.Label312.Left = 0.07874016!
		Me.Label312.Name = "Label312"
		Me.Label312.Style = "font-size: 11.25pt; font-weight: normal; text-align: center; ddo-char-set: 186"
		Me.Label312.Text = "Pārskata periods: 200X.gada XX.janvāris - 200X.g. XXseptembris"
		Me.Label312.Top = 0.787402!
		Me.Label312.Width = 6.062993!
		'
		'Label158
		'
		Me.Label158.Height = 0.2362205!
		Me.Label158.HyperLink = Nothing
		Me.Label158.Left = 0.7874016!
		Me.Label158.Name = "Label158"
		Me.Label158.Style = "font-size: 9pt; vertical-align: top; ddo-char-set: 186"
		Me.Label158.Text = "Label158"
		Me.Label158.Top = 0!
		Me.Label158.Width = 5.118111!
		'
		'Label152
		'
		Me.Label152.Height = 0.1574803!
		Me.Label152.HyperLink = Nothing
		Me.Label152.Left = 0.7874016!
		Me.Label152.Name = "Label152"
		Me.Label152.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
		Me.Label152.Text = "Label152"
		Me.Label152.Top = 0.2362205!
		Me.Label152.Width = 5.118111!
		'
		'GroupHeader1
		'
		Me.GroupHeader1.ColumnGroupKeepTogether = True
		Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1, Me.TextBox2, Me.Line1})
		Me.GroupHeader1.DataField = "ParskID"
		Me.GroupHeader1.Height = 0.28125!
		Me.GroupHeader1.Name = "GroupHeader1"
		'
		'TextBox1
		'
		Me.TextBox1.DataField = "Numurs"
		Me.TextBox1.Height = 0.2!
		Me.TextBox1.Left = 0!
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Text = "Numurs"
		Me.TextBox1.Top = 0!
		Me.TextBox1.Width = 0.6299213!
		'
		'TextBox2
		'
		Me.TextBox2.DataField = "RindaNosaukums"
		Me.TextBox2.Height = 0.2!
		Me.TextBox2.Left = 0.6299214!
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Text = "RindaNosaukums"
		Me.TextBox2.Top = 0!
		Me.TextBox2.Width = 5.511811!
		'
		'Line1
		'
		Me.Line1.Height = 0!
		Me.Line1.Left = 0!
		Me.Line1.LineWeight = 3.0!
		Me.Line1.Name = "Line1"
		Me.Line1.Top = 0.2362205!
		Me.Line1.Width = 6.141733!
		Me.Line1.X1 = 0!
		Me.Line1.X2 = 6.141733!
		Me.Line1.Y1 = 0.2362205!
		Me.Line1.Y2 = 0.2362205!
		'
		'GroupFooter1
		'
		Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.TextBox6, Me.Line2})
		Me.GroupFooter1.Name = "GroupFooter1"
		'
		'Label6
		'
		Me.Label6.Height = 0.2!
		Me.Label6.HyperLink = Nothing
		Me.Label6.Left = 4.094489!
		Me.Label6.Name = "Label6"
		Me.Label6.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Label6.Text = "Kopā:"
		Me.Label6.Top = 0.03937008!
		Me.Label6.Width = 1.023622!
		'
		'TextBox6
		'
		Me.TextBox6.DataField = "Summa"
		Me.TextBox6.Height = 0.1606299!
		Me.TextBox6.Left = 5.196851!
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.OutputFormat = "0.00"
		Me.TextBox6.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.TextBox6.SummaryGroup = "GroupHeader1"
		Me.TextBox6.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.None
		Me.TextBox6.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
		Me.TextBox6.Text = "Summa"
		Me.TextBox6.Top = 0.03937008!
		Me.TextBox6.Width = 1.102362!
		'
		'Line2
		'
		Me.Line2.Height = 0!
		Me.Line2.Left = 2.362205!
		Me.Line2.LineWeight = 3.0!
		Me.Line2.Name = "Line2"
		Me.Line2.Top = 0.03937008!
		Me.Line2.Width = 3.937008!
		Me.Line2.X1 = 2.362205!
		Me.Line2.X2 = 6.299213!
		Me.Line2.Y1 = 0.03937008!
		Me.Line2.Y2 = 0.03937008!
		'
		'ReportHeader1
		'
		Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label156, Me.Label152, Me.Label158, Me.Label312})
		Me.ReportHeader1.Height = 1.09375!
		Me.ReportHeader1.Name = "ReportHeader1"
		'
		'ReportFooter1
		'
		Me.ReportFooter1.Height = 0!
		Me.ReportFooter1.Name = "ReportFooter1"
		'
		'arpar02v2_atsifr
		'
		Me.PageSettings.PaperHeight = 11.0!
		Me.PageSettings.PaperWidth = 8.5!
		Me.PrintWidth = 6.322917!
		Me.Sections.Add(Me.ReportHeader1)
		Me.Sections.Add(Me.PageHeader1)
		Me.Sections.Add(Me.GroupHeader1)
		Me.Sections.Add(Me.Detail1)
		Me.Sections.Add(Me.GroupFooter1)
		Me.Sections.Add(Me.PageFooter1)
		Me.Sections.Add(Me.ReportFooter1)
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
				"l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
				"lic", "Heading2", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label312, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

	End Sub
    Private WithEvents Label156 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label312 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
