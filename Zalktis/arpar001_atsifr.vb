Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

''' <summary>
''' Section report with one detail row per account linked to a statement line. Rows are grouped by
''' ParskID, and the group footer sums Summa and Summa1.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class arpar001_atsifr
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' Detail1 is printed once for each record that FetchData supplies, so it shows one account row
    ''' under the current ParskID group.
    ''' </summary>
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' PageFooter1 has zero height and no controls, so it takes no space on the page.
    ''' </summary>
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter

    ''' <summary>
    ''' Holds no resources of its own, so disposal is left entirely to the base SectionReport.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' The base Dispose runs whether disposing is True or False, so the report's sections and
        ' controls are released in both cases.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Builds only the layout; the data arrays stay empty until DataInitialize fills them when the
    ''' report runs.
    ''' </summary>
    Public Sub New()
        ' Visual Basic requires MyBase.New to run first, so the base report exists before
        ' InitializeComponent adds sections to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.Label156 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label312 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label158 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label152 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label7})
        Me.PageHeader1.Height = 0.3725014!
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
        Me.Label2.Width = 1.259843!
        '
        'Label3
        '
        Me.Label3.Height = 0.2!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.968504!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label3.Text = "Piesaistīts konts"
        Me.Label3.Top = 0!
        Me.Label3.Width = 1.181103!
        '
        'Label4
        '
        Me.Label4.Height = 0.3149607!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.72441!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label4.Text = "Piesk.veids"
        Me.Label4.Top = 0!
        Me.Label4.Width = 0.3937007!
        '
        'Label5
        '
        Me.Label5.Height = 0.372441!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 5.118111!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label5.Text = "Pārskata per.beigās"
        Me.Label5.Top = 0!
        Me.Label5.Width = 0.7874017!
        '
        'Label7
        '
        Me.Label7.Height = 0.372441!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 5.905512!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label7.Text = "Iepr.pārskata per.beigās"
        Me.Label7.Top = 0!
        Me.Label7.Width = 0.7874014!
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox7, Me.TextBox8})
        Me.Detail1.Height = 0.2!
        Me.Detail1.Name = "Detail1"
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "Konts"
        Me.TextBox3.Height = 0.2!
        Me.TextBox3.Left = 1.13189!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.TextBox3.Text = "Konts"
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 0.5511813!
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
        Me.TextBox4.Width = 0.3937005!
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "Summa"
        Me.TextBox5.Height = 0.2!
        Me.TextBox5.Left = 5.118111!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OutputFormat = "0.00"
        Me.TextBox5.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox5.Text = "Summa"
        Me.TextBox5.Top = 0!
        Me.TextBox5.Width = 0.7874017!
        '
        'TextBox7
        '
        Me.TextBox7.DataField = "KontsNosaukums"
        Me.TextBox7.Height = 0.2!
        Me.TextBox7.Left = 1.722441!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox7.Text = "KontsNosaukums"
        Me.TextBox7.Top = 0!
        Me.TextBox7.Width = 2.923228!
        '
        'TextBox8
        '
        Me.TextBox8.DataField = "Summa1"
        Me.TextBox8.Height = 0.2!
        Me.TextBox8.Left = 5.905512!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.OutputFormat = "0.00"
        Me.TextBox8.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox8.Text = "Summa1"
        Me.TextBox8.Top = 0!
        Me.TextBox8.Width = 0.7874014!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Label156
        '
        Me.Label156.Height = 0.2362205!
        Me.Label156.HyperLink = Nothing
        Me.Label156.Left = 0.07874016!
        Me.Label156.Name = "Label156"
        Me.Label156.Style = "font-size: 14pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label156.Text = "Peļņas vai zaudējumu aprēķina atšifrējums"
        Me.Label156.Top = 0.5511811!
        Me.Label156.Width = 6.062993!
        '
        'Label312
        '
        Me.Label312.Height = 0.1972222!
        Me.Label312.HyperLink = Nothing
        Me.Label312.Left = 0.07874016!
        Me.Label312.Name = "Label312"
        Me.Label312.Style = "font-size: 10pt; font-weight: normal; text-align: center; ddo-char-set: 186"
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
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1, Me.Line1, Me.TextBox2})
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
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0!
        Me.Line1.LineWeight = 3.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.2362205!
        Me.Line1.Width = 6.692914!
        Me.Line1.X1 = 0!
        Me.Line1.X2 = 6.692914!
        Me.Line1.Y1 = 0.2362205!
        Me.Line1.Y2 = 0.2362205!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "RindaNosaukums"
        Me.TextBox2.Height = 0.2!
        Me.TextBox2.Left = 0.6299212!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Text = "RindaNosaukums"
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 5.748032!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.TextBox6, Me.TextBox9, Me.Line2})
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Label6
        '
        Me.Label6.Height = 0.2!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 3.937008!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label6.Text = "Kopā:"
        Me.Label6.Top = 0.03937008!
        Me.Label6.Width = 1.023622!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "Summa"
        Me.TextBox6.Height = 0.2!
        Me.TextBox6.Left = 5.11811!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.OutputFormat = "0.00"
        Me.TextBox6.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox6.SummaryGroup = "GroupHeader1"
        Me.TextBox6.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.None
        Me.TextBox6.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox6.Text = "Summa"
        Me.TextBox6.Top = 0.03937008!
        Me.TextBox6.Width = 0.787401!
        '
        'TextBox9
        '
        Me.TextBox9.DataField = "Summa1"
        Me.TextBox9.Height = 0.2!
        Me.TextBox9.Left = 5.905512!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.OutputFormat = "0.00"
        Me.TextBox9.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox9.SummaryGroup = "GroupHeader1"
        Me.TextBox9.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.None
        Me.TextBox9.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox9.Text = "Summa1"
        Me.TextBox9.Top = 0.03937008!
        Me.TextBox9.Width = 0.7874007!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 2.362205!
        Me.Line2.LineWeight = 3.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.03937008!
        Me.Line2.Width = 4.330709!
        Me.Line2.X1 = 2.362205!
        Me.Line2.X2 = 6.692914!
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
        Me.ReportFooter1.Height = 0.0!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'arpar001_atsifr
        '
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 6.71875!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; fo" & _
                    "nt-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' Label156 is the fixed report title in ReportHeader1, so it prints once at the start rather
    ''' than on every page.
    ''' </summary>
    Private WithEvents Label156 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label312 keeps its designer placeholder only until DataInitialize overwrites it with the
    ''' picker dates and month names from Menesis.
    ''' </summary>
    Private WithEvents Label312 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label158 is filled with GetAtslega("Company") in DataInitialize; its designer text never
    ''' appears in output.
    ''' </summary>
    Private WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label152 gets "Reģ.Nr. " followed by the GetAtslega("NMR") value.
    ''' </summary>
    Private WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' GroupHeader1 is grouped on ParskID. TextBox6 and TextBox9 name it as their SummaryGroup by
    ''' the string "GroupHeader1", so renaming this section breaks their subtotals.
    ''' </summary>
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    ''' <summary>
    ''' TextBox1 sits in the group header, so Numurs prints once per group, taken from the first row
    ''' of that group.
    ''' </summary>
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' GroupFooter1 prints after the last detail row of each ParskID group and holds the "Kopā:"
    ''' totals and a rule.
    ''' </summary>
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' TextBox6 is a SubTotal of Summa over one group. SummaryRunning.None restarts it at each new
    ''' group, so rows of 100 and -40 give 60.00.
    ''' </summary>
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' TextBox9 subtotals Summa1, the prior-period column, in the same way as TextBox6.
    ''' </summary>
    Private WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' TextBox2 shows RindaNosaukums in the group header, so only the first row's line name of each
    ''' group is printed.
    ''' </summary>
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' The arrays below hold indexes 0 to Apjoms, which is 301 slots. The loader stops after 300
    ''' rows, so slot 300 is never filled and always ends the data for FetchData. Any query rows
    ''' past 300 are left out.
    ''' </summary>
    Dim Apjoms As Integer = 300

    ''' <summary>
    ''' FetchData stops at the first slot whose Numurs is empty. An unfilled slot holds Nothing,
    ''' which Visual Basic treats as equal to "".
    ''' </summary>
    Dim Numurs(Apjoms) As String
    ''' <summary>
    ''' Filled from Parskrinda2. All of these arrays share one index, so slot n across them
    ''' describes the same query row.
    ''' </summary>
    Dim RindaNosaukums(Apjoms) As String
    ''' <summary>
    ''' The group header starts a new group whenever ParskID changes between consecutive rows. The
    ''' query sorts by Parskveids, so rows with the same ParskID form one group only if they are
    ''' adjacent in that order.
    ''' </summary>
    Dim ParskID(Apjoms) As String
    ''' <summary>
    ''' Konts holds Parskkonts, the same value that joins to Account and is passed to Saldoapr.
    ''' </summary>
    Dim Konts(Apjoms) As String
    ''' <summary>
    ''' KontsNosaukums comes from the Account table's Nosaukums column through the join.
    ''' </summary>
    Dim KontsNosaukums(Apjoms) As String
    ''' <summary>
    ''' Skaitisana holds the raw code. DataInitialize tests its letters after UCase, so "ad+" and
    ''' "AD+" both take the DTA branch with a positive sign.
    ''' </summary>
    Dim Skaitisana(Apjoms) As String
    ''' <summary>
    ''' Summa and Summa1 stay 0 when Skaitisana matches no branch, for example a code with no sign
    ''' or with neither A nor S.
    ''' </summary>
    Dim Summa(Apjoms) As Decimal
    ''' <summary>
    ''' Summa1 is computed by the same branch as Summa, but over ABDate to AEDate, the period one
    ''' year earlier.
    ''' </summary>
    Dim Summa1(Apjoms) As Decimal
    ''' <summary>
    ''' Loads every row before the report reads any data. It needs frmpar001 to be open with its
    ''' dates set. The prior period is the same dates one year back; DateAdd turns 29 Feb 2024 into
    ''' 28 Feb 2023. The Label312 header uses the picker values as chosen, before the Check1 shift.
    ''' </summary>
    Private Sub arpar001_atsifr_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo diErr

50:     Dim Komanda As New OleDb.OleDbCommand("", DBcnn)
51:     Dim DsTulkojums As OleDb.OleDbDataReader = Nothing
52:     Dim Skaititajs As Integer = 0
53:     Dim BDate As Date = frmpar001.DateTimePicker1.Value
54:     Dim EDate As Date = frmpar001.DateTimePicker2.Value
55:     Dim ABDate As Date = DateAdd(DateInterval.Year, -1, frmpar001.DateTimePicker1.Value)
56:     Dim AEDate As Date = DateAdd(DateInterval.Year, -1, frmpar001.DateTimePicker2.Value)
57:     If frmpar001.Check1.CheckState = CheckState.Checked Then
            ' Both end dates move back together, so the prior-year column covers the same span as
            ' the current one.
            EDate = DateAdd(DateInterval.Day, -1, EDate)
        End If
58:     If frmpar001.Check1.CheckState = CheckState.Checked Then
            ' Example: an end date of 31.12.2024 gives an EDate of 30.12.2024. AEDate goes from
            ' 31.12.2023 to 30.12.2023.
            AEDate = DateAdd(DateInterval.Day, -1, AEDate)
        End If

61:
100:    Label158.Text = GetAtslega("Company")

110:    Label152.Text = "Reģ.Nr. " + GetAtslega("NMR")

120:    Label312.Text = "Pārskata periods: " + frmpar001.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") + _
            Menesis(frmpar001.DateTimePicker1.Value.Month) + " - " + frmpar001.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") + _
             Menesis(frmpar001.DateTimePicker2.Value.Month)


150:    Komanda.CommandText = "Select * FROM Parskats, Parskchild, Account " + _
         " WHERE Parskatkods=200 " + _
         " AND Parskats.ParskID=Parskchild.ParskID " + _
         " AND Parskkonts = Konts " + _
         " ORDER BY Parskveids"

160:    DsTulkojums = Komanda.ExecuteReader

170:    Do While DsTulkojums.Read
200:        Numurs(Skaititajs) = DsTulkojums("Parskrinda1")
210:        RindaNosaukums(Skaititajs) = DsTulkojums("Parskrinda2")
211:        ParskID(Skaititajs) = DsTulkojums("Parskats.ParskID")
220:        Konts(Skaititajs) = DsTulkojums("Parskkonts")
221:        KontsNosaukums(Skaititajs) = DsTulkojums("Nosaukums")
230:        Skaitisana(Skaititajs) = DsTulkojums("Skaitisana")

540:        If InStr(UCase(DsTulkojums("Skaitisana")), "A") > 0 Then
550:            If InStr(UCase(DsTulkojums("Skaitisana")), "D") > 0 Then
560:                If InStr(UCase(DsTulkojums("Skaitisana")), "+") > 0 Then
570:                    Summa(Skaititajs) = Saldoapr("DTA", DsTulkojums("Parskkonts"), BDate, EDate, "Ls", -1)
571:                    Summa1(Skaititajs) = Saldoapr("DTA", DsTulkojums("Parskkonts"), ABDate, AEDate, "Ls", -1)
580:                ElseIf InStr(UCase(DsTulkojums("Skaitisana")), "-") > 0 Then
590:                    Summa(Skaititajs) = -Saldoapr("DTA", DsTulkojums("Parskkonts"), BDate, EDate, "Ls", -1)
591:                    Summa1(Skaititajs) = -Saldoapr("DTA", DsTulkojums("Parskkonts"), ABDate, AEDate, "Ls", -1)

600:                End If
610:            ElseIf InStr(UCase(DsTulkojums("Skaitisana")), "K") > 0 Then
620:                If InStr(UCase(DsTulkojums("Skaitisana")), "+") > 0 Then
630:                    Summa(Skaititajs) = Saldoapr("KTA", DsTulkojums("Parskkonts"), BDate, EDate, "Ls", -1)
631:                    Summa1(Skaititajs) = Saldoapr("KTA", DsTulkojums("Parskkonts"), ABDate, AEDate, "Ls", -1)
640:                ElseIf InStr(UCase(DsTulkojums("Skaitisana")), "-") > 0 Then
650:                    Summa(Skaititajs) = -Saldoapr("KTA", DsTulkojums("Parskkonts"), BDate, EDate, "Ls", -1)
651:                    Summa1(Skaititajs) = -Saldoapr("KTA", DsTulkojums("Parskkonts"), ABDate, AEDate, "Ls", -1)

660:                End If
670:            End If

680:        ElseIf InStr(UCase(DsTulkojums("Skaitisana")), "S") > 0 Then
                ' An S code gives a net balance, shown only on its own side. With D: DTB 500 and
                ' KTB 200 give 300, and "-" gives -300. With K and the same balances the result is
                ' 0. A is tested before S, and D before K, so a code holding both letters takes
                ' the first.
                Dim DTB As Decimal
                ' KTB is the credit-side amount for the current period, compared against DTB to
                ' find which side holds the net balance.
                Dim KTB As Decimal
                ' DTBa and KTBa repeat DTB and KTB for the prior-year dates and feed Summa1.
                Dim DTBa As Decimal
                ' All four balances are assigned on each pass through this branch before they are
                ' compared, so no value from an earlier row is used.
                Dim KTBa As Decimal
690:            DTB = Saldoapr("DTB", DsTulkojums("Parskkonts"), BDate, EDate, "Ls", -1)

710:            KTB = Saldoapr("KTB", DsTulkojums("Parskkonts"), BDate, EDate, "Ls", -1)
711:            DTBa = Saldoapr("DTB", DsTulkojums("Parskkonts"), ABDate, AEDate, "Ls", -1)
712:            KTBa = Saldoapr("KTB", DsTulkojums("Parskkonts"), ABDate, AEDate, "Ls", -1)

720:            If InStr(UCase(DsTulkojums("Skaitisana")), "D") > 0 Then
730:                If InStr(UCase(DsTulkojums("Skaitisana")), "+") > 0 Then
740:                    Summa(Skaititajs) = IIf(DTB > KTB, DTB - KTB, 0)
741:                    Summa1(Skaititajs) = IIf(DTBa > KTBa, DTBa - KTBa, 0)
750:                ElseIf InStr(UCase(DsTulkojums("Skaitisana")), "-") > 0 Then
760:                    Summa(Skaititajs) = -CDec(IIf(DTB > KTB, DTB - KTB, 0))
761:                    Summa1(Skaititajs) = -CDec(IIf(DTBa > KTBa, DTBa - KTBa, 0))

770:                End If
780:            ElseIf InStr(UCase(DsTulkojums("Skaitisana")), "K") > 0 Then
790:                If InStr(UCase(DsTulkojums("Skaitisana")), "+") > 0 Then
800:                    Summa(Skaititajs) = IIf(KTB > DTB, KTB - DTB, 0)
801:                    Summa1(Skaititajs) = IIf(KTBa > DTBa, KTBa - DTBa, 0)
810:                ElseIf InStr(UCase(DsTulkojums("Skaitisana")), "-") > 0 Then
820:                    Summa(Skaititajs) = -CDec(IIf(KTB > DTB, KTB - DTB, 0))
821:                    Summa1(Skaititajs) = -CDec(IIf(KTBa > DTBa, KTBa - DTBa, 0))

830:                End If
840:            End If
850:        End If
860:        Skaititajs = Skaititajs + 1
870:        If Skaititajs = Apjoms Then Exit Do
880:    Loop

950:    DsTulkojums.Close()

960:    Komanda.Dispose()

1000:   Me.Fields.Add("Numurs")
1010:   Me.Fields.Add("RindaNosaukums")
1020:   Me.Fields.Add("ParskID")
1030:   Me.Fields.Add("Konts")
1040:   Me.Fields.Add("KontsNosaukums")
1050:   Me.Fields.Add("Skaitisana")
1060:   Me.Fields.Add("Summa")
1070:   Me.Fields.Add("Summa1")

9000:   Exit Sub

' The error is logged by Kluda and cleared, so the report still runs on the rows loaded so far. If
' the failure comes before Fields.Add, the fields do not exist.
diErr:
9010:   Call Kluda("arpar01_atsifr", "arpar01_atsifr_DataInitialize", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
        ' DsTulkojums is still Nothing if the failure came before or inside ExecuteReader, so
        ' Close is called only when a reader exists.
        If Not DsTulkojums Is Nothing Then DsTulkojums.Close()
        ' The command is disposed here as well, so it is released whichever step raised the error.
        Komanda.Dispose()
    End Sub


    ''' <summary>
    ''' Called once per detail row; sets EOF at the first empty Numurs slot.
    ''' </summary>
    Private Sub arpar001_atsifr_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo diErr
        ' Static keeps the read position between FetchData calls on this instance.
        Static skaititajs As Integer = 0
30:     eArgs.EOF = False
50:     If Numurs(skaititajs) = "" Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
        ' These names must match the Fields.Add names and the DataField of the controls and of
        ' GroupHeader1.
        Me.Fields("Numurs").Value = Numurs(skaititajs)
        ' Every field is read from the same skaititajs slot, which keeps each detail row's values
        ' aligned with one query row.
        Me.Fields("RindaNosaukums").Value = RindaNosaukums(skaititajs)
        Me.Fields("ParskID").Value = ParskID(skaititajs)
        Me.Fields("Konts").Value = Konts(skaititajs)
        Me.Fields("KontsNosaukums").Value = KontsNosaukums(skaititajs)
        Me.Fields("Skaitisana").Value = Skaitisana(skaititajs)
        ' Summa is stored as Decimal; TextBox5 formats it with "0.00", so 12.5 prints as 12.50.
        Me.Fields("Summa").Value = Summa(skaititajs)
        Me.Fields("Summa1").Value = Summa1(skaititajs)
        ' The counter moves on only after all eight fields are set, so the next call reads the
        ' following slot.
        skaititajs = skaititajs + 1
9000:   Exit Sub

' An error while copying a row is logged under the FetchData name before the data is ended.
diErr:
9010:   Call Kluda("arpar01_atsifr", "arpar01_atsifr_FetchData", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
        ' Setting EOF on error ends the data, so a failing slot is not fetched again.
        eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs before any data is fetched and hands the whole report to arSetPortrets.
    ''' </summary>
    Private Sub arpar001_atsifr_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo diErr
100:    Call arSetPortrets(Me)
9000:   Exit Sub

' The log call passes Erl and Err.Number directly; Visual Basic converts them to the parameter
' types of Kluda.
diErr:
9030:   Call Kluda("arpar01_atsifr", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
