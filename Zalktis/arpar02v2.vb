Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' Balance sheet report filled row by row from frmpar02v2.IGrid1 in FetchData, not from a bound
''' data source.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class arpar02v2
    Inherits GrapeCity.ActiveReports.SectionReport
    ''' <summary>
    ''' Index of the next grid row to print; starts at 0 and only moves forward, one row per
    ''' FetchData call.
    ''' </summary>
    Dim dw As Integer

    ''' <summary>
    ''' The disposing branch is empty, so the base SectionReport call is the only cleanup, and it
    ''' runs whether disposing is true or false.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Public Sub New()
        ' The base constructor runs first. InitializeComponent then builds the controls and adds
        ' the sections in this order: report header, group header, detail, group footer, report
        ' footer. DataInitialize writes into labels such as Label28 and Label154, so it depends on
        ' them existing.
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpar02v2))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label159 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label160 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label162 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label165 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label286 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label301 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line85 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label130 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label141 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label152 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label154 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label158 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label155 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label301, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.Line2, Me.Line3, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Line9})
        Me.Detail.Height = 0.1574803!
        Me.Detail.Name = "Detail"
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "1"
        Me.TextBox2.Height = 0.1574803!
        Me.TextBox2.Left = 0!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.TextBox2.Text = "1"
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 0.3149606!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "2"
        Me.TextBox3.Height = 0.1574803!
        Me.TextBox3.Left = 0.3149606!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.TextBox3.Text = "2"
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 4.015748!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "3"
        Me.TextBox4.Height = 0.1574803!
        Me.TextBox4.Left = 4.80315!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.TextBox4.Text = "3"
        Me.TextBox4.Top = 0!
        Me.TextBox4.Width = 0.5511811!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "5"
        Me.TextBox6.Height = 0.1574803!
        Me.TextBox6.Left = 5.354331!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox6.Text = "5"
        Me.TextBox6.Top = 0!
        Me.TextBox6.Width = 0.866142!
        '
        'TextBox7
        '
        Me.TextBox7.DataField = "6"
        Me.TextBox7.Height = 0.1574803!
        Me.TextBox7.Left = 6.220472!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.TextBox7.Text = "6"
        Me.TextBox7.Top = 0!
        Me.TextBox7.Width = 0.866142!
        '
        'TextBox8
        '
        Me.TextBox8.DataField = "7"
        Me.TextBox8.Height = 0.1574803!
        Me.TextBox8.Left = 0.3149606!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.TextBox8.Text = "7"
        Me.TextBox8.Top = 0!
        Me.TextBox8.Width = 4.015748!
        '
        'TextBox9
        '
        Me.TextBox9.DataField = "8"
        Me.TextBox9.Height = 0.1574803!
        Me.TextBox9.Left = 0.3149606!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Style = "font-size: 9pt; font-style: italic; font-weight: bold; ddo-char-set: 186"
        Me.TextBox9.Text = "8"
        Me.TextBox9.Top = 0!
        Me.TextBox9.Width = 4.48819!
        '
        'Line2
        '
        Me.Line2.Height = 0.1574803!
        Me.Line2.Left = 0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0!
        Me.Line2.Width = 0!
        Me.Line2.X1 = 0!
        Me.Line2.X2 = 0!
        Me.Line2.Y1 = 0.1574803!
        Me.Line2.Y2 = 0!
        '
        'Line3
        '
        Me.Line3.Height = 0.1574803!
        Me.Line3.Left = 0.3149606!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0!
        Me.Line3.Width = 0!
        Me.Line3.X1 = 0.3149606!
        Me.Line3.X2 = 0.3149606!
        Me.Line3.Y1 = 0.1574803!
        Me.Line3.Y2 = 0!
        '
        'Line5
        '
        Me.Line5.Height = 0.1574803!
        Me.Line5.Left = 7.086615!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0!
        Me.Line5.Width = 0!
        Me.Line5.X1 = 7.086615!
        Me.Line5.X2 = 7.086615!
        Me.Line5.Y1 = 0!
        Me.Line5.Y2 = 0.1574803!
        '
        'Line6
        '
        Me.Line6.Height = 0.1574803!
        Me.Line6.Left = 6.220472!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 0!
        Me.Line6.X1 = 6.220472!
        Me.Line6.X2 = 6.220472!
        Me.Line6.Y1 = 0!
        Me.Line6.Y2 = 0.1574803!
        '
        'Line7
        '
        Me.Line7.Height = 0.1574803!
        Me.Line7.Left = 5.354331!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0!
        Me.Line7.Width = 0!
        Me.Line7.X1 = 5.354331!
        Me.Line7.X2 = 5.354331!
        Me.Line7.Y1 = 0!
        Me.Line7.Y2 = 0.1574803!
        '
        'Line8
        '
        Me.Line8.Height = 0.1574803!
        Me.Line8.Left = 4.80315!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0!
        Me.Line8.Width = 0!
        Me.Line8.X1 = 4.80315!
        Me.Line8.X2 = 4.80315!
        Me.Line8.Y1 = 0!
        Me.Line8.Y2 = 0.1574803!
        '
        'Line9
        '
        Me.Line9.Height = 0!
        Me.Line9.Left = 0!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0.1574803!
        Me.Line9.Width = 7.086615!
        Me.Line9.X1 = 0!
        Me.Line9.X2 = 7.086615!
        Me.Line9.Y1 = 0.1574803!
        Me.Line9.Y2 = 0.1574803!
        '
        'Label159
        '
        Me.Label159.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label159.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label159.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label159.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label159.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Height = 0.3149606!
        Me.Label159.HyperLink = Nothing
        Me.Label159.Left = 0!
        Me.Label159.Name = "Label159"
        Me.Label159.Style = "font-size: 9.75pt; font-weight: normal; text-align: center; vertical-align: midd" &
    "le; ddo-char-set: 186"
        Me.Label159.Text = "Posteņi"
        Me.Label159.Top = 0.1574803!
        Me.Label159.Width = 4.80315!
        '
        'Label160
        '
        Me.Label160.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label160.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label160.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label160.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label160.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Height = 0.3149606!
        Me.Label160.HyperLink = Nothing
        Me.Label160.Left = 4.80315!
        Me.Label160.Name = "Label160"
        Me.Label160.Style = "font-size: 8.25pt; font-weight: normal; text-align: center; vertical-align: midd" &
    "le; ddo-char-set: 186"
        Me.Label160.Text = "Piezīmes Nr."
        Me.Label160.Top = 0.1574803!
        Me.Label160.Width = 0.5511811!
        '
        'Label162
        '
        Me.Label162.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label162.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label162.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label162.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label162.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Height = 0.3149606!
        Me.Label162.HyperLink = Nothing
        Me.Label162.Left = 5.354331!
        Me.Label162.Name = "Label162"
        Me.Label162.Style = "font-size: 8.25pt; text-align: center; vertical-align: middle; ddo-char-set: 186" &
    ""
        Me.Label162.Text = "Pārskata perioda beigās"
        Me.Label162.Top = 0.1574803!
        Me.Label162.Width = 0.866142!
        '
        'Label165
        '
        Me.Label165.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label165.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label165.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label165.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label165.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Height = 0.3149606!
        Me.Label165.HyperLink = Nothing
        Me.Label165.Left = 6.220472!
        Me.Label165.Name = "Label165"
        Me.Label165.Style = "font-size: 8.25pt; text-align: center; vertical-align: middle; ddo-char-set: 186" &
    ""
        Me.Label165.Text = "Pārskata perioda sākumā"
        Me.Label165.Top = 0.1574803!
        Me.Label165.Width = 0.866142!
        '
        'Label286
        '
        Me.Label286.Height = 0.1574803!
        Me.Label286.HyperLink = Nothing
        Me.Label286.Left = 1.82441!
        Me.Label286.Name = "Label286"
        Me.Label286.Style = "font-size: 6.75pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label286.Text = "(paraksts un tā atšifrējums)"
        Me.Label286.Top = 0.2362205!
        Me.Label286.Width = 2.677165!
        '
        'Label301
        '
        Me.Label301.Height = 0.2362206!
        Me.Label301.HyperLink = Nothing
        Me.Label301.Left = 0!
        Me.Label301.Name = "Label301"
        Me.Label301.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label301.Text = "Vadītājs:"
        Me.Label301.Top = 0.07874016!
        Me.Label301.Width = 0.7874016!
        '
        'Line85
        '
        Me.Line85.Height = 0!
        Me.Line85.Left = 0.7086614!
        Me.Line85.LineWeight = 1.0!
        Me.Line85.Name = "Line85"
        Me.Line85.Top = 0.2362205!
        Me.Line85.Width = 5.19685!
        Me.Line85.X1 = 0.7086614!
        Me.Line85.X2 = 5.905512!
        Me.Line85.Y1 = 0.2362205!
        Me.Line85.Y2 = 0.2362205!
        '
        'Label17
        '
        Me.Label17.Height = 0.1574803!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 0!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 9pt; font-weight: normal; text-align: left; ddo-char-set: 186"
        Me.Label17.Text = "Uzņēmuma reģistr. numurs:"
        Me.Label17.Top = 0.472441!
        Me.Label17.Width = 1.968504!
        '
        'Label8
        '
        Me.Label8.Height = 0.2362205!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9pt; font-weight: normal; text-align: left; ddo-char-set: 186"
        Me.Label8.Text = "Uzņēmuma nosaukums:"
        Me.Label8.Top = 0.2362205!
        Me.Label8.Width = 1.968504!
        '
        'Label32
        '
        Me.Label32.Height = 0.1574803!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 0!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Label32.Text = "Juridiskā adrese:"
        Me.Label32.Top = 0.7086614!
        Me.Label32.Width = 1.968504!
        '
        'Label130
        '
        Me.Label130.Height = 0.1574803!
        Me.Label130.HyperLink = Nothing
        Me.Label130.Left = 1.889764!
        Me.Label130.Name = "Label130"
        Me.Label130.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label130.Text = "Label130"
        Me.Label130.Top = 0.9448819!
        Me.Label130.Width = 5.11811!
        '
        'Label141
        '
        Me.Label141.Height = 0.2362205!
        Me.Label141.HyperLink = Nothing
        Me.Label141.Left = 1.889764!
        Me.Label141.Name = "Label141"
        Me.Label141.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label141.Text = "Label141"
        Me.Label141.Top = 0.7086614!
        Me.Label141.Width = 5.11811!
        '
        'Label152
        '
        Me.Label152.Height = 0.1574803!
        Me.Label152.HyperLink = Nothing
        Me.Label152.Left = 1.889764!
        Me.Label152.Name = "Label152"
        Me.Label152.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Label152.Text = "Label152"
        Me.Label152.Top = 0.472441!
        Me.Label152.Width = 5.11811!
        '
        'Label154
        '
        Me.Label154.Height = 0.1574803!
        Me.Label154.HyperLink = Nothing
        Me.Label154.Left = 0!
        Me.Label154.Name = "Label154"
        Me.Label154.Style = "font-size: 9pt; text-align: left; vertical-align: top; ddo-char-set: 186"
        Me.Label154.Text = "Mērvienība: EUR"
        Me.Label154.Top = 1.417323!
        Me.Label154.Width = 3.858268!
        '
        'Label24
        '
        Me.Label24.Height = 0.1574803!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 0!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
        Me.Label24.Text = "Tālrunis:"
        Me.Label24.Top = 0.9448819!
        Me.Label24.Width = 1.968504!
        '
        'Label158
        '
        Me.Label158.Height = 0.2362205!
        Me.Label158.HyperLink = Nothing
        Me.Label158.Left = 1.889764!
        Me.Label158.Name = "Label158"
        Me.Label158.Style = "font-size: 9pt; vertical-align: top; ddo-char-set: 186"
        Me.Label158.Text = "Label158"
        Me.Label158.Top = 0.2362205!
        Me.Label158.Width = 5.11811!
        '
        'Label27
        '
        Me.Label27.Height = 0.7086613!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 0.3937008!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 48pt; text-align: center; ddo-char-set: 186"
        Me.Label27.Text = "Bilance"
        Me.Label27.Top = 3.307087!
        Me.Label27.Width = 6.299213!
        '
        'Label28
        '
        Me.Label28.Height = 0.2362204!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 0.3937008!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "text-align: center"
        Me.Label28.Text = "Label28"
        Me.Label28.Top = 4.094488!
        Me.Label28.Width = 6.299213!
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label8, Me.Label17, Me.Label32, Me.Label130, Me.Label141, Me.Label152, Me.Label155, Me.Label154, Me.Label24, Me.Label158, Me.Label27, Me.Label28})
        Me.ReportHeader1.Height = 4.395833!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'Label155
        '
        Me.Label155.Height = 0.2362205!
        Me.Label155.HyperLink = Nothing
        Me.Label155.Left = 0!
        Me.Label155.Name = "Label155"
        Me.Label155.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label155.Text = "Bilances shēma: Gada pārskatu un konsolidēto gada pārskatu likuma 1.pielikumā not" &
    "eiktā bilances shēma"
        Me.Label155.Top = 1.181102!
        Me.Label155.Width = 7.086615!
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label301, Me.Label286, Me.Line85, Me.Label1, Me.Label2, Me.Line1})
        Me.ReportFooter1.Height = 0.7874016!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'Label1
        '
        Me.Label1.Height = 0.2362206!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label1.Text = "Grāmatvedis:"
        Me.Label1.Top = 0.472441!
        Me.Label1.Width = 0.944882!
        '
        'Label2
        '
        Me.Label2.Height = 0.1574803!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.824409!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 6.75pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label2.Text = "(paraksts un tā atšifrējums)"
        Me.Label2.Top = 0.6299213!
        Me.Label2.Width = 2.677166!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0.7086611!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.6299213!
        Me.Line1.Width = 5.196852!
        Me.Line1.X1 = 0.7086611!
        Me.Line1.X2 = 5.905513!
        Me.Line1.Y1 = 0.6299213!
        Me.Line1.Y2 = 0.6299213!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1, Me.Label162, Me.Label165, Me.Label160, Me.Label159})
        Me.GroupHeader1.DataField = "GR"
        Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.All
        Me.GroupHeader1.Height = 0.4724409!
        Me.GroupHeader1.KeepTogether = True
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.Before
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "GR"
        Me.TextBox1.Height = 0.1574803!
        Me.TextBox1.Left = 0!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.TextBox1.Text = "GR"
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 1.023622!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'arpar02v2
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.03937008!
        Me.PageSettings.Margins.Left = 0.590278!
        Me.PageSettings.Margins.Right = 0.39375!
        Me.PageSettings.Margins.Top = 0.3543307!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.134104!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bo" &
            "ld; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight:" &
            " bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bo" &
            "ld; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label301, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' Detail is 0.157 in tall and holds one grid row. Its vertical lines split it into columns
    ''' with borders at 0, 0.315, 4.803, 5.354, 6.220 and 7.087 in. Each column is 0.866 in wide,
    ''' for example 5.354 + 0.866 = 6.220. Line9 draws the bottom rule across the full 7.087 in.
    ''' </summary>
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label130 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label141 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label154 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label159 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label160 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label162 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label165 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line85 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label286 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label301 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The header is 4.396 in tall. Each value label filled in DataInitialize sits at the same top
    ''' as its caption, 1.890 in from the left. For example, Label158 and Label8 are both at 0.236
    ''' in.
    ''' </summary>
    Friend WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    ''' <summary>
    ''' The footer prints once, after the last detail row. It has two signature rules: Line85 at
    ''' 0.236 in and Line1 at 0.630 in. Label286 and Label2 share those tops, so each hint prints on
    ''' its rule.
    ''' </summary>
    Friend WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    ''' <summary>
    ''' The group breaks on the "GR" field. KeepTogether keeps the column captions in one block with
    ''' TextBox1. The captions are Label159 to Label165 at top 0.157 in, 0.315 in tall.
    ''' </summary>
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    ''' <summary>
    ''' TextBox1 prints the value FetchData put into "GR", "Aktīvs" or "Pasīvs", above the captions
    ''' of each group.
    ''' </summary>
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' TextBox2, 3, 4, 6 and 7 bind to fields "1", "2", "3", "5" and "6", and no field "4" exists.
    ''' Renaming a field in DataInitialize without also changing the matching DataField leaves that
    ''' box empty.
    ''' </summary>
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' TextBox8 and TextBox9 start at the same 0.315 in as TextBox3, so their text overlaps that
    ''' column. TextBox9 is 4.488 in wide and ends at 0.315 + 4.488 = 4.803 in, which is the left
    ''' edge of the note column.
    ''' </summary>
    Friend WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Label1, Label2 and Line1 are Private, unlike the other controls, so only this class can
    ''' reach them.
    ''' </summary>
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label155 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The field names added here must match the DataField strings set in InitializeComponent. In
    ''' the period format, the escaped letters print "gada" literally between the year and the day.
    ''' If any earlier line fails, the handler logs it and the later Fields.Add calls never run.
    ''' </summary>
    Private Sub arpar02v2_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Err_Renamed

50:     Label154.Text = "Mērvienība: " & Sistēmdati.BilancesValuta
200:    Label28.Text = "Pārskata periods: " & frmpar02v2.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Menesis(frmpar02v2.DateTimePicker1.Value.Month) & " - " & frmpar02v2.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Menesis(frmpar02v2.DateTimePicker2.Value.Month)
280:    Label158.Text = DatuIegūšana.GetAtslega("Company")
290:    Label152.Text = DatuIegūšana.GetAtslega("NMR")
300:    Label141.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & " " & DatuIegūšana.GetAtslega("PostalID")
310:    Label130.Text = DatuIegūšana.GetAtslega("Phone")

2000:   Fields.Add("GR")
2010:   Fields.Add("1")
2020:   Fields.Add("2")
2040:   Fields.Add("3")
2050:   Fields.Add("5")
2060:   Fields.Add("6")
2070:   Fields.Add("7")
2080:   Fields.Add("8")
9000:   Exit Sub
' Erl() returns the last numbered label reached, so the log records which step failed. For
' example, 290 means the "NMR" lookup failed, and 2040 means registering field "3" failed.
Err_Renamed:
9030:   ErrorSystem.Kluda("arpar02v2", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Supplies one grid row per call and ends once dw passes the last row index, so an empty grid
    ''' prints no detail rows.
    ''' </summary>
    Private Sub arpar02v2_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Err_Renamed
20:
30:     eArgs.EOF = False

50:     If frmpar02v2.IGrid1.Rows.Count - 1 < dw Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    If dw < 65 Then
            ' Rows 0 to 64 form the asset group. The group header starts a new page before each
            ' group, so liabilities always begin on a fresh page.
            Me.Fields("GR").Value = "Aktīvs"
        Else
            ' Any row index from 65 up goes to the second group. With a 100-row grid, rows 0 to 64
            ' print under "Aktīvs" and rows 65 to 99 under "Pasīvs". Editing the grid layout
            ' therefore needs this threshold to move with it.
            Me.Fields("GR").Value = "Pasīvs"
        End If
103:    Me.Fields("1").Value = frmpar02v2.IGrid1.Cells(dw, 0).Value
110:    Me.Fields("2").Value = frmpar02v2.IGrid1.Cells(dw, 1).Value
120:    Me.Fields("3").Value = frmpar02v2.IGrid1.Cells(dw, 2).Value
140:    Me.Fields("5").Value = frmpar02v2.IGrid1.Cells(dw, "B").Text
150:    Me.Fields("6").Value = frmpar02v2.IGrid1.Cells(dw, "S").Text
160:    If frmpar02v2.IGrid1.Cells(dw, -1).BackColor = Color.Yellow Then
            ' Yellow rows fill field 7, which prints in bold at the same position as field 2.
            Me.Fields("7").Value = frmpar02v2.IGrid1.Cells(dw, -1).Value
        Else
            ' Cleared on every other row so a heading does not carry over into the rows that
            ' follow.
            Me.Fields("7").Value = ""
        End If

170:    If frmpar02v2.IGrid1.Cells(dw, -1).BackColor = Color.Lime Then
            ' Lime rows fill field 8, which prints in bold italic, also over field 2.
            Me.Fields("8").Value = frmpar02v2.IGrid1.Cells(dw, -1).Value
        Else
            ' Both colour checks read the BackColor of the same cell, so a row fills at most one
            ' of fields 7 and 8. A row of any other colour leaves both empty and shows only field
            ' 2 in that column.
            Me.Fields("8").Value = ""
        End If

220:    dw = dw + 1

9000:   Exit Sub

' Ending the data on any error stops the report instead of fetching the same failed row again,
' because dw was not advanced.
Err_Renamed:
9030:   ErrorSystem.Kluda("arpar02v2", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' If arDruka.arSetPortrets raises an error, the error is logged and cleared. The report still
    ''' runs with the page settings from InitializeComponent: 8.5 by 11 in, portrait, a 0.59 in left
    ''' margin and a 7.134 in print width.
    ''' </summary>
    Private Sub arpar02v2_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo Err_Renamed

100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
Err_Renamed:
9030:   ErrorSystem.Kluda("arpar02v2", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
