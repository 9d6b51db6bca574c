Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' Lays out and fills a printed breakdown of report 212, in which each line shows a row number, row
''' name, linked account, calculation code and two sums: one for the picked period and one for the
''' same dates a year earlier. DataInitialize runs first. It reads the joined Parskats, Parskchild
''' and Account rows, works out both sums per row with Saldoapr, stores everything in parallel
''' arrays and registers the field names. FetchData then hands the engine one array slot per call
''' until it meets an empty Numurs. Groups break on ParskID, with a header for row number and name
''' and a footer with subtotals. ReportStart passes the report to arDruka.arSetPortrets.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class arpar011v3_atsifr
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' No resources of this class are freed here, and the disposing branch is empty, so all cleanup
    ''' is left to the base SectionReport.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' The page header repeats the column captions at the top of every page, while the title block
    ''' in ReportHeader1 prints only once.
    ''' </summary>
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' Detail1 is 0.2 inches high and prints one account line for each array slot that FetchData
    ''' returns.
    ''' </summary>
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' PageFooter1 has height 0 and no controls, so it takes no space on the page.
    ''' </summary>
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label156 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label312 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label158 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label152 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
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
        Me.Label1.Text = "Numurs" & ChrW(13) & ChrW(10)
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
        Me.Label2.Text = "Rindas nosaukums" & ChrW(13) & ChrW(10)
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
        Me.Label156.Text = "Peļņas vai zaudējumu aprēķina atšifrējums (pēc izmaksu veidiem)"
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
        Me.Line1.Height = 0!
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
        Me.TextBox6.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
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
        Me.TextBox9.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.TextBox9.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox9.Text = "Summa1"
        Me.TextBox9.Top = 0.03937008!
        Me.TextBox9.Width = 0.7874007!
        '
        'Line2
        '
        Me.Line2.Height = 0!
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
        Me.ReportFooter1.Height = 0!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'arpar011v3_atsifr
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norm" &
                    "al; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ital" &
                    "ic", "Heading2", "Normal"))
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
    Private WithEvents Label156 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label312 is set in DataInitialize from the picker dates in "yyyy.gada dd." form, followed by
    ''' the month text that Menesis gives for each date's month.
    ''' </summary>
    Private WithEvents Label312 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label158 gets GetAtslega("Company") in DataInitialize.
    ''' </summary>
    Private WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label152 gets "Reģ.Nr. " followed by GetAtslega("NMR") in DataInitialize.
    ''' </summary>
    Private WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The two sum captions share their Left and Width with the detail columns below them, so the
    ''' columns line up. Label5 sits at 5.118111 over TextBox5 (Summa), and Label7 sits at 5.905512
    ''' over TextBox8 (Summa1).
    ''' </summary>
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The group breaks each time ParskID changes between consecutive rows. The query orders by
    ''' Parskveids, so a ParskID prints as one group only if its rows come out adjacent in that
    ''' order.
    ''' </summary>
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    ''' <summary>
    ''' TextBox1 and TextBox2 are in the group header, so Numurs and RindaNosaukums print once per
    ''' ParskID group instead of on every account line.
    ''' </summary>
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' GroupFooter1 has no Height set in InitializeComponent, and it holds the "Kopā:" caption,
    ''' Line2 and the two subtotals.
    ''' </summary>
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    ''' <summary>
    ''' Line1 has weight 3 and runs the full 6.692914 inches under the group title, just inside the
    ''' 6.71875 print width.
    ''' </summary>
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' OutputFormat "0.00" always prints two decimals, so a Summa of 1234.5 shows as 1234.50 and 0
    ''' shows as 0.00.
    ''' </summary>
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' With SummaryRunning.Group the "Kopā" values in TextBox6 and TextBox9 restart at each
    ''' ParskID.
    ''' </summary>
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Line2 starts at 2.362205, so it only spans the right part of the footer above the "Kopā:"
    ''' caption and the two subtotals.
    ''' </summary>
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' TextBox7 uses 8.25pt instead of the 9pt of its neighbours to fit long account names in its
    ''' 2.92 inch width.
    ''' </summary>
    Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' TextBox9 totals Summa1 the same way TextBox6 totals Summa, so both prior and current
    ''' subtotals reset together at each ParskID.
    ''' </summary>
    Private WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' Capacity of the row arrays. Arrays declared with (Apjoms) hold indexes 0 to 300, but the
    ''' read loop stops after 300 rows. Index 300 therefore always stays empty and ends FetchData,
    ''' and query rows past the 300th are not printed.
    ''' </summary>
    Dim Apjoms As Integer = 300

    ''' <summary>
    ''' FetchData treats an empty Numurs as the end of data, so a row whose Parskrinda1 is empty
    ''' hides itself and every row after it.
    ''' </summary>
    Dim Numurs(Apjoms) As String
    ''' <summary>
    ''' All eight arrays are written at the same index i in DataInitialize and read at the same
    ''' index in FetchData. A report row is therefore slot i taken across all of them, and they must
    ''' stay the same length.
    ''' </summary>
    Dim RindaNosaukums(Apjoms) As String
    Dim ParskID(Apjoms) As String
    Dim Konts(Apjoms) As String
    Dim KontsNosaukums(Apjoms) As String
    Dim Skaitisana(Apjoms) As String
    ''' <summary>
    ''' Summa holds the picked period and Summa1 the year-earlier period. Both are Decimal, so a
    ''' slot the calculation branches never assign stays at 0.
    ''' </summary>
    Dim Summa(Apjoms) As Decimal
    Dim Summa1(Apjoms) As Decimal
    ''' <summary>
    ''' Loads every line of report 212 into the arrays before printing starts. Skaitisana is matched
    ''' by substring. A selects DTA/KTA and is tested before S, which selects DTB/KTB. D is tested
    ''' before K, and + before -. A code with no side or no sign leaves both sums at 0. Each row is
    ''' computed for the picked period and again for the same dates one year earlier.
    ''' </summary>
    Private Sub arpar011v3_atsifr_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

10:     On Error GoTo ErrorHandler

51:     Dim rdr As OleDb.OleDbDataReader = Nothing

50:     Using cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)

            ' The String arrays take database values directly, so a NULL in any of these columns
            ' raises an error that jumps to ErrorHandler and stops reading.
            Dim i As Integer
            ' When Check1 is ticked, both end dates move one day back, keeping the current and
            ' prior periods aligned. The header in Label312 still prints the unshifted picker
            ' dates.
            Dim datums1, datums2 As Date
            ' pdatums3 and pdatums4 are the two picker values moved back one year with DateAdd, so
            ' the comparison period covers the same calendar span a year earlier.
            Dim pdatums3 As Date
            ' pdatums4 is shifted back a year from the raw picker value first. The Check1 day
            ' shift is applied afterwards, in the same way as for datums2.
            Dim pdatums4 As Date

52:         i = 0

53:         datums1 = frmpar011v3.DateTimePicker1.Value
54:         datums2 = frmpar011v3.DateTimePicker2.Value
55:         pdatums3 = DateAdd(DateInterval.Year, -1, frmpar011v3.DateTimePicker1.Value)
56:         pdatums4 = DateAdd(DateInterval.Year, -1, frmpar011v3.DateTimePicker2.Value)

57:         If frmpar011v3.Check1.CheckState = CheckState.Checked Then datums2 = DateAdd(DateInterval.Day, -1, datums2)
58:         If frmpar011v3.Check1.CheckState = CheckState.Checked Then pdatums4 = DateAdd(DateInterval.Day, -1, pdatums4)

61:
100:        Label158.Text = GetAtslega("Company")
110:        Label152.Text = "Reģ.Nr. " & GetAtslega("NMR")
120:        Label312.Text = "Pārskata periods: " & frmpar011v3.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Menesis(frmpar011v3.DateTimePicker1.Value.Month) & " - " & frmpar011v3.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Menesis(frmpar011v3.DateTimePicker2.Value.Month)

150:        cmd.CommandText = "Select * FROM Parskats, Parskchild, Account " _
                & " WHERE Parskatkods=212 " _
                & " AND Parskats.ParskID=Parskchild.ParskID " _
                & " AND Parskkonts = Konts " _
                & " ORDER BY Parskveids"

160:        rdr = cmd.ExecuteReader()

170:        Do While rdr.Read()

200:            Numurs(i) = rdr.Item("Parskrinda1")
210:            RindaNosaukums(i) = rdr.Item("Parskrinda2")
211:            ParskID(i) = rdr.Item("Parskats.ParskID")
220:            Konts(i) = rdr.Item("Parskkonts")
221:            KontsNosaukums(i) = rdr.Item("Nosaukums")
230:            Skaitisana(i) = rdr.Item("Skaitisana")

540:            If InStr(UCase(rdr.Item("Skaitisana")), "A") > 0 Then

550:                If InStr(UCase(rdr.Item("Skaitisana")), "D") > 0 Then

560:                    If InStr(UCase(rdr.Item("Skaitisana")), "+") > 0 Then
570:                        Summa(i) = Saldoapr("DTA", rdr.Item("Parskkonts"), datums1, datums2, "Ls", -1)
571:                        Summa1(i) = Saldoapr("DTA", rdr.Item("Parskkonts"), pdatums3, pdatums4, "Ls", -1)
580:                    ElseIf InStr(UCase(rdr.Item("Skaitisana")), "-") > 0 Then
590:                        Summa(i) = -Saldoapr("DTA", rdr.Item("Parskkonts"), datums1, datums2, "Ls", -1)
591:                        Summa1(i) = -Saldoapr("DTA", rdr.Item("Parskkonts"), pdatums3, pdatums4, "Ls", -1)
600:                    End If

610:                ElseIf InStr(UCase(rdr.Item("Skaitisana")), "K") > 0 Then

620:                    If InStr(UCase(rdr.Item("Skaitisana")), "+") > 0 Then
630:                        Summa(i) = Saldoapr("KTA", rdr.Item("Parskkonts"), datums1, datums2, "Ls", -1)
631:                        Summa1(i) = Saldoapr("KTA", rdr.Item("Parskkonts"), pdatums3, pdatums4, "Ls", -1)
640:                    ElseIf InStr(UCase(rdr.Item("Skaitisana")), "-") > 0 Then
650:                        Summa(i) = -Saldoapr("KTA", rdr.Item("Parskkonts"), datums1, datums2, "Ls", -1)
651:                        Summa1(i) = -Saldoapr("KTA", rdr.Item("Parskkonts"), pdatums3, pdatums4, "Ls", -1)
660:                    End If

670:                End If


680:            ElseIf InStr(UCase(rdr.Item("Skaitisana")), "S") > 0 Then

                    ' Only the excess of the chosen side is kept, never a negative value. D+ with
                    ' DTB 500 and KTB 200 gives 300, and with DTB 200 and KTB 500 gives 0. D-
                    ' gives -300 and 0.
                    Dim DtB, KtB, DtBP, KtBP As Decimal

690:                DtB = Saldoapr("DTB", rdr.Item("Parskkonts"), datums1, datums2, "Ls", -1)
710:                KtB = Saldoapr("KTB", rdr.Item("Parskkonts"), datums1, datums2, "Ls", -1)
711:                DtBP = Saldoapr("DTB", rdr.Item("Parskkonts"), pdatums3, pdatums4, "Ls", -1)
712:                KtBP = Saldoapr("KTB", rdr.Item("Parskkonts"), pdatums3, pdatums4, "Ls", -1)

720:                If InStr(UCase(rdr.Item("Skaitisana")), "D") > 0 Then
730:                    If InStr(UCase(rdr.Item("Skaitisana")), "+") > 0 Then
740:                        Summa(i) = IIf(DtB > KtB, DtB - KtB, 0)
741:                        Summa1(i) = IIf(DtBP > KtBP, DtBP - KtBP, 0)
750:                    ElseIf InStr(UCase(rdr.Item("Skaitisana")), "-") > 0 Then
760:                        Summa(i) = -IIf(DtB > KtB, DtB - KtB, 0)
761:                        Summa1(i) = -IIf(DtBP > KtBP, DtBP - KtBP, 0)
770:                    End If

780:                ElseIf InStr(UCase(rdr.Item("Skaitisana")), "K") > 0 Then
790:                    If InStr(UCase(rdr.Item("Skaitisana")), "+") > 0 Then
800:                        Summa(i) = IIf(KtB > DtB, KtB - DtB, 0)
801:                        Summa1(i) = IIf(KtBP > DtBP, KtBP - DtBP, 0)
810:                    ElseIf InStr(UCase(rdr.Item("Skaitisana")), "-") > 0 Then
820:                        Summa(i) = -IIf(KtB > DtB, KtB - DtB, 0)
821:                        Summa1(i) = -IIf(KtBP > DtBP, KtBP - DtBP, 0)
830:                    End If

840:                End If

850:            End If

860:            i = i + 1
870:            If i = Apjoms Then Exit Do

880:        Loop
950:        rdr.Close()

960:    End Using

1000:   Fields.Add("Numurs")
1010:   Fields.Add("RindaNosaukums")
1020:   Fields.Add("ParskID")
1030:   Fields.Add("Konts")
1040:   Fields.Add("KontsNosaukums")
1050:   Fields.Add("Skaitisana")
1060:   Fields.Add("Summa")
1070:   Fields.Add("Summa1")

9000:   Exit Sub

' Errors are logged through Kluda and cleared, and the sub then returns normally. When that
' happens the Fields.Add calls after the loop are skipped.
ErrorHandler:

9010:   Kluda("arpar011v3_atsifr", "arpar011v3_atsifr_DataInitialize", Erl().ToString, Err.Number.ToString, Err.Source, Err.Description)

        ' A jump here leaves the Using block without reaching rdr.Close, so the reader is closed
        ' here to keep DBcnn from being left with an open reader. The check skips it when
        ' ExecuteReader never returned one.
        If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()

9020:   Err.Clear()

    End Sub
    ''' <summary>
    ''' The engine calls this handler again and again, and each call copies one array slot into the
    ''' registered Fields. With Numurs(0) empty, for example after a query with no rows, the first
    ''' call sets EOF and the report prints headers only.
    ''' </summary>
    Private Sub arpar011v3_atsifr_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo ErrorHandler

        ' Static keeps the position between FetchData calls. It belongs to this report instance
        ' and is never reset, so an instance delivers its rows only once.
        Static i As Integer = 0

30:     eArgs.EOF = False

50:     If Numurs(i) = "" Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If


        ' These names must match both the Fields.Add calls in DataInitialize and the DataField of
        ' each control. For example, "Summa" feeds TextBox5 and the TextBox6 subtotal.
        Fields("Numurs").Value = Numurs(i)
        Fields("RindaNosaukums").Value = RindaNosaukums(i)
        Fields("ParskID").Value = ParskID(i)
        Fields("Konts").Value = Konts(i)
        Fields("KontsNosaukums").Value = KontsNosaukums(i)
        Fields("Skaitisana").Value = Skaitisana(i)
        Fields("Summa").Value = Summa(i)
        Fields("Summa1").Value = Summa1(i)

        ' Advancing only after a row is filled means the EOF check above always looks at the next
        ' unread index.
        i = i + 1

9000:   Exit Sub

' Errors are logged through Kluda under the name "arpar01_atsifr_FetchData", with the line label
' from Erl, and the handler returns without changing EOF.
ErrorHandler:

9010:   Kluda("arpar011v3_atsifr", "arpar01_atsifr_FetchData", Erl().ToString, Err.Number.ToString, Err.Source, Err.Description)

9020:   Err.Clear()

    End Sub

    ''' <summary>
    ''' ReportStart runs before data is read. Any error from arDruka.arSetPortrets is logged and
    ''' cleared, so the report still goes on to DataInitialize.
    ''' </summary>
    Private Sub arpar011v3_atsifr_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub

ErrorHandler:

9030:   Kluda("arpar011v3_atsifr", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)

9040:   Err.Clear()

    End Sub

End Class
