Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_Citi.ErrorSystem
Imports Zalktis.Zalktis_Finanses
Imports Zalktis.Zalktis_Citi.arManager
Imports Zalktis.Zalktis_Citi.arDruka


''' <summary>
''' Summary description for aravansusaraksti.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class aravansusaraksti
    Inherits GrapeCity.ActiveReports.SectionReport

	''' <summary>
	''' Prints a list whose rows are copied from the grid on a parent form. Uzstadijumi stores that
	''' form, and the report engine then raises three events that work together. DataInitialize
	''' fills the header and footer labels and registers the fields "1" to "5". ReportStart hands
	''' the report to arSetPortrets. FetchData then copies grid columns 1 to 5 into those fields,
	''' one row per call, using the cursor jz. Every handler logs its errors through Kluda and
	''' clears them instead of rethrowing.
	''' </summary>
	Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
	''' <summary>
	''' Field1, Field2 and TextBox1 to TextBox3 bind to fields "1" to "5" through DataField. Each
	''' shares Left and Width with a page-header label (Label1, Label2, Label4, Label5, Label8), so
	''' the columns line up. For example, TextBox1 sits at Left 3.543307 with Width 1.181103,
	''' directly under Label4.
	''' </summary>
	Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
	Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
	Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Label20 and Label21 are design-time placeholders. DataInitialize overwrites them with the
	''' "Company" and "NMR" values from GetAtslega.
	''' </summary>
	Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
	Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
	Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
	Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
	Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
	Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
	Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
	Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
	''' <summary>
	''' DataInitialize replaces this text with ZalktisVersija, shown right-aligned on every page
	''' footer.
	''' </summary>
	Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
	Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
	Friend WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
	Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
	Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
	Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label

	''' <summary>
	''' This holds the form whose IGrid1 supplies every printed row. It stays Nothing until
	''' Uzstadijumi sets it, so FetchData would fail on its first grid access, log the error and end
	''' the report with no rows.
	''' </summary>
	Dim Vecākforma As frmavansusaraksti
	''' <summary>
	''' Row cursor for FetchData. It starts at 0 and is only incremented after a row is filled.
	''' </summary>
	Dim jz As Integer

	''' <summary>
	''' Layout comes entirely from InitializeComponent. A new instance starts with jz at 0, so
	''' printing begins at grid row 0.
	''' </summary>
	Public Sub New()
		MyBase.New()
		'This call is required by the ActiveReports Designer.
		'Do not modify it.
		InitializeComponent()
	End Sub

	''' <summary>
	''' No resources of its own are released here. The designer-created controls are left to the
	''' base report.
	''' </summary>
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
		End If
		MyBase.Dispose(disposing)
	End Sub

	#Region "ActiveReports Designer generated code"
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aravansusaraksti))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.TextBox1, Me.TextBox2, Me.TextBox3})
        Me.Detail.Height = 0.1574803!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Field1
        '
        Me.Field1.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.1574803!
        Me.Field1.Left = 0!
        Me.Field1.Name = "Field1"
        Me.Field1.OutputFormat = resources.GetString("Field1.OutputFormat")
        Me.Field1.Style = "ddo-char-set: 186; font-size: 8.25pt"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0!
        Me.Field1.Width = 0.7086614!
        '
        'Field2
        '
        Me.Field2.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Field2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.1574803!
        Me.Field2.Left = 0.7086614!
        Me.Field2.Name = "Field2"
        Me.Field2.OutputFormat = resources.GetString("Field2.OutputFormat")
        Me.Field2.Style = "ddo-char-set: 186; text-align: left; font-size: 8.25pt"
        Me.Field2.Text = "2"
        Me.Field2.Top = 0!
        Me.Field2.Width = 2.834646!
        '
        'TextBox1
        '
        Me.TextBox1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox1.DataField = "3"
        Me.TextBox1.Height = 0.1574803!
        Me.TextBox1.Left = 3.543307!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "ddo-char-set: 186; font-size: 8.25pt; text-align: center"
        Me.TextBox1.Text = "3"
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 1.181103!
        '
        'TextBox2
        '
        Me.TextBox2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox2.DataField = "4"
        Me.TextBox2.Height = 0.1574803!
        Me.TextBox2.Left = 4.72441!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "ddo-char-set: 186; font-size: 8.25pt; text-align: center"
        Me.TextBox2.Text = "4"
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 1.181103!
        '
        'TextBox3
        '
        Me.TextBox3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.DataField = "5"
        Me.TextBox3.Height = 0.1574803!
        Me.TextBox3.Left = 5.905512!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "ddo-char-set: 186; font-size: 8.25pt; text-align: center"
        Me.TextBox3.Text = "5"
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 0.7874016!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label23})
        Me.ReportHeader.Height = 0.679872!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label18
        '
        Me.Label18.Height = 0.1576389!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 0!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "ddo-char-set: 186; font-size: 8.5pt"
        Me.Label18.Text = "Firmas, organizācijas nosaukums:"
        Me.Label18.Top = 0!
        Me.Label18.Width = 1.889583!
        '
        'Label19
        '
        Me.Label19.Height = 0.1576389!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "ddo-char-set: 186; font-size: 8.5pt"
        Me.Label19.Text = "Reģistrācijas nr."
        Me.Label19.Top = 0.1576389!
        Me.Label19.Width = 1.889583!
        '
        'Label20
        '
        Me.Label20.Height = 0.1576389!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 1.889583!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "ddo-char-set: 186; font-size: 8.5pt"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0!
        Me.Label20.Width = 4.803472!
        '
        'Label21
        '
        Me.Label21.Height = 0.1576389!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 1.889583!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "ddo-char-set: 186; font-size: 8.5pt"
        Me.Label21.Text = "Label21"
        Me.Label21.Top = 0.1576389!
        Me.Label21.Width = 4.803472!
        '
        'Label23
        '
        Me.Label23.Height = 0.2362205!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 0!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "ddo-char-set: 186; text-align: center; font-weight: bold; font-size: 12pt"
        Me.Label23.Text = "Avansa norēķinu pārskatu saraksts"
        Me.Label23.Top = 0.3937008!
        Me.Label23.Width = 6.692914!
        '
        'ReportFooter
        '
        Me.ReportFooter.Height = 0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label4, Me.Label5, Me.Label8})
        Me.PageHeader.Height = 0.1574803!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label1
        '
        Me.Label1.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Height = 0.1574803!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "ddo-char-set: 186; text-align: center; background-color: rgb(255,255,255); font-s" &
    "ize: 9pt"
        Me.Label1.Text = "Numurs"
        Me.Label1.Top = 0!
        Me.Label1.Width = 0.7086614!
        '
        'Label2
        '
        Me.Label2.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Height = 0.1574803!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.7086614!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "ddo-char-set: 186; text-align: center; background-color: rgb(255,255,255); font-s" &
    "ize: 9pt"
        Me.Label2.Text = "Avansa norēķinu persona"
        Me.Label2.Top = 0!
        Me.Label2.Width = 2.834646!
        '
        'Label4
        '
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Height = 0.1574803!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.543307!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt"
        Me.Label4.Text = "No datuma"
        Me.Label4.Top = 0!
        Me.Label4.Width = 1.181103!
        '
        'Label5
        '
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Height = 0.1574803!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.72441!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt"
        Me.Label5.Text = "Līdz datumam"
        Me.Label5.Top = 0!
        Me.Label5.Width = 1.181103!
        '
        'Label8
        '
        Me.Label8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Height = 0.1574803!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 5.905512!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "ddo-char-set: 186; text-align: center; font-size: 8.25pt"
        Me.Label8.Text = "Konts"
        Me.Label8.Top = 0!
        Me.Label8.Width = 0.7874017!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6, Me.ReportInfo1})
        Me.PageFooter.Height = 0.1666667!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.1576389!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 2.362205!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "ddo-char-set: 186; text-align: right; font-size: 8.5pt"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0!
        Me.Label3.Width = 4.330555!
        '
        'Line6
        '
        Me.Line6.Height = 0!
        Me.Line6.Left = 0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 6.692914!
        Me.Line6.X1 = 0!
        Me.Line6.X2 = 6.692914!
        Me.Line6.Y1 = 0!
        Me.Line6.Y2 = 0!
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Lpp. {PageNumber} , kopā: {PageCount}"
        Me.ReportInfo1.Height = 0.1574803!
        Me.ReportInfo1.Left = 0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "ddo-char-set: 186; font-size: 8.25pt"
        Me.ReportInfo1.Top = 0!
        Me.ReportInfo1.Width = 1.417323!
        '
        'aravansusaraksti
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.7519685!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.4980315!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 6.749998!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-we" &
            "ight: bold; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; fon" &
            "t-weight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-we" &
            "ight: bold; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
	#End Region

	''' <summary>
	''' This must be called before the report runs, because FetchData reads the grid through
	''' Vecākforma. The return value is always False.
	''' </summary>
	Public Function Uzstadijumi(f As Form) As Boolean
		' f must be a frmavansusaraksti, otherwise this implicit conversion fails.
		Vecākforma = f
	End Function

	''' <summary>
	''' The field names "1" to "5" must match the DataField values of the detail text boxes, and
	''' they must exist before FetchData assigns them.
	''' </summary>
	Private Sub aravansusaraksti_DataInitialize(sender As Object, e As EventArgs) Handles MyBase.DataInitialize
10:		On Error GoTo ErrHandler
60:		Label20.Text = GetAtslega("Company")
70:		Label21.Text = GetAtslega("NMR")

80:		Label3.Text = ZalktisVersija()

100:	Fields.Add("1")
110:	Fields.Add("2")
120:	Fields.Add("3")
130:	Fields.Add("4")
140:	Fields.Add("5")

9000:	Exit Sub
' Any failure skips the remaining steps. For example, an error at label 60 means fields "1" to "5"
' are never added for FetchData.
ErrHandler:
9030:	Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:	Err.Clear()
	End Sub

	''' <summary>
	''' Each call fills one report row from grid row jz, columns 1 to 5. Grid column 0 is not
	''' printed. EOF is raised once jz passes the last row. With 3 grid rows, jz 0, 1 and 2 are
	''' printed, and at jz = 3 the check 2 &lt; 3 ends the report. An empty grid gives -1 &lt; 0 on
	''' the first call, so no rows are printed.
	''' </summary>
	Private Sub aravansusaraksti_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:		On Error GoTo ErrHandler
20:
30:		eArgs.EOF = False
50:		If (Vecākforma.IGrid1.Rows.Count - 1) < jz Then
60:			eArgs.EOF = True
70:			Exit Sub
		Else
110:		Fields("1").Value = Vecākforma.IGrid1.Cells(jz, 1).Value
120:		Fields("2").Value = Vecākforma.IGrid1.Cells(jz, 2).Value
130:		Fields("3").Value = Vecākforma.IGrid1.Cells(jz, 3).Value
140:		Fields("4").Value = Vecākforma.IGrid1.Cells(jz, 4).Value
150:		Fields("5").Value = Vecākforma.IGrid1.Cells(jz, 5).Value
		End If
200:	jz = jz + 1

9000:	Exit Sub
' Errors are logged and cleared, so the report engine never sees the exception.
ErrHandler:
9030:	Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:	Err.Clear()
9050:	eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs before any data is fetched, so the page setup applied by arSetPortrets is in place for
    ''' the first page.
    ''' </summary>
    Private Sub aravansusaraksti_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:		On Error GoTo ErrHandler
100:	arSetPortrets(Me)

9000:	Exit Sub
' Erl reports the numeric label of the failing statement, which is why each statement in this
' handler carries a label.
ErrHandler:
9030:	Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:	Err.Clear()
    End Sub
End Class
