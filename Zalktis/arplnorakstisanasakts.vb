''' <summary>
''' Fixed layout for a single write-off certificate on A4 portrait paper (8.27 x 11.69 in). The
''' company and asset details sit in ReportHeader1, the signature block sits in ReportFooter1, and
''' the page footer shows only the program version.
''' </summary>
Public Class arplnorakstisanasakts
    Inherits GrapeCity.ActiveReports.SectionReport

    Dim cmd As New OleDb.OleDbCommand("", DBcnn)
    Dim dread As OleDb.OleDbDataReader

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Caption of the row at top 1.811 in that holds Label18 (date), the "Nr." caption Label15 and
    ''' Label19 (number).
    ''' </summary>
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Filled from frmPLnorakstisanasakts.Label9 in DataInitialize. It starts at 0.709 in, where
    ''' the 0.709 in wide "Datums" caption ends, so the value reads straight after it.
    ''' </summary>
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Filled from frmPLnorakstisanasakts.TextBox1. Line4 has the same left edge (5.276 in) and
    ''' width (1.024 in) and sits at 1.9685 in, about 0.157 in below this label's top (1.811 + 0.157
    ''' ≈ 1.968), so it underlines the number.
    ''' </summary>
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Printed as "Reģistrācijas nr." followed directly by GetAtslega("Nmr"), with no space added
    ''' between them.
    ''' </summary>
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The street, city and postal values from GetAtslega are joined with ", " in that order on one
    ''' centred line.
    ''' </summary>
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' A short sentence sits on the bottom edge of this 0.472 in box because of vertical-align:
    ''' bottom. The date is formatted "dd.MM.yyyy.", which prints two-digit day and month and a
    ''' four-digit year, each followed by a dot.
    ''' </summary>
    Private WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Receives GetAtslega("Company") and is the first line of ReportHeader1, at top 0.
    ''' </summary>
    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Full-width rule at 0.551 in, exactly the bottom of the address label (0.394 + 0.157). It
    ''' separates the company block from the title.
    ''' </summary>
    Private WithEvents Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Top of the approval block on the right. Line9 draws its left edge from 1.024 to 1.654 in,
    ''' and Line8 draws its bottom at 1.654 in; Line1 and Line3 are the blank lines to write on.
    ''' </summary>
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' This caption, Label107 and Label108 label the first committee signature line, Line89 at
    ''' 0.236 in. Label9/Label7/Label6 serve Line90, and Label10/Label8/Label5 serve Line2.
    ''' </summary>
    Private WithEvents Label109 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label107 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label108 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label106 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line89 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line90 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Fixed blank date for the approver to fill in by hand, placed at 1.496 in, just below Line3.
    ''' </summary>
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Filled from frmPLnorakstisanasakts.ComboBox1. It is placed at 0.079 in, 0.157 in above
    ''' Line89, so the chosen name prints over the first signature line. Label11 (ComboBox2) and
    ''' Label12 (ComboBox3) repeat this spacing for Line90 and Line2.
    ''' </summary>
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Fixed two-line instruction. Its 0.315 in height fits two lines of 9.75 pt text, and it sits
    ''' just below Line12, the top rule of the lower box.
    ''' </summary>
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Receives frmPLnorakstisanasakts.TextBox5 unchanged. The space reserved for it is 0.551 in,
    ''' between the instruction text and Label16.
    ''' </summary>
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Filled from ComboBox4. It sits at 2.441 in, 0.157 in above Line5, where the single signature
    ''' of the lower box is written.
    ''' </summary>
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Line11 (left edge) and Line7 (bottom, at 1.339 in) frame the committee signature area.
    ''' Line12, Line13 and Line14 frame the lower box from 1.575 to 3.071 in; no right edge is drawn
    ''' for either box.
    ''' </summary>
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Receives four lines joined by vbNewLine: name, number, date put into use and technical
    ''' condition. Its designer height of 0.157 in matches a single line.
    ''' </summary>
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Bold text "Komisijas slēdziens: " followed by TextBox3 from the form. Line10 runs along its
    ''' top and Line15 down its left side to 4.094 in, just inside the 4.1 in header.
    ''' </summary>
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' DataInitialize sets this to an empty string, so its designer placeholder never prints.
    ''' </summary>
    Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Shows frmPLnorakstisanasakts.Label22 as text, bold and right-aligned. It starts at 2.283 in,
    ''' where the 2.283 in wide caption Label30 ends. Label33 does the same for Label20 beside
    ''' Label31.
    ''' </summary>
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' The zero-height PageHeader and Detail take no space. All content lives in the report header
    ''' and footer, each of which prints once.
    ''' </summary>
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' Holds only the version label and a rule across its top, 0.168 in high.
    ''' </summary>
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' Right-aligned and ending at 6.299 in (1.575 + 4.724), the same right end as Line6, so the
    ''' version lines up with the rule.
    ''' </summary>
    Private Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Its 4.1 in height holds the company lines, title, approval block, asset text and both
    ''' amounts. Moving a control below that height needs the height raised too.
    ''' </summary>
    Friend WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter

    ''' <summary>
    ''' Builds the layout only. All printed values are filled in later, in DataInitialize.
    ''' </summary>
    Public Sub New()
        ' The SectionReport base must be constructed before InitializeComponent adds sections to
        ' it and sets PageSettings and StyleSheet.
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(arplnorakstisanasakts))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label109 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label107 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label108 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label106 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line89 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line90 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label109, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label107, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label108, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label106, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Height = 0!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6})
        Me.PageFooter.Height = 0.1680556!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.1574803!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.574803!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0!
        Me.Label3.Width = 4.72441!
        '
        'Line6
        '
        Me.Line6.Height = 0!
        Me.Line6.Left = 0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 6.299213!
        Me.Line6.X1 = 0!
        Me.Line6.X2 = 6.299213!
        Me.Line6.Y1 = 0!
        Me.Line6.Y2 = 0!
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.Label20, Me.Label15, Me.Label17, Me.Label18, Me.Label19, Me.Label21, Me.Label23, Me.Label56, Me.Label26, Me.Line4, Me.Line44, Me.Label1, Me.Line1, Me.Line3, Me.TextBox1, Me.Line8, Me.Line9, Me.TextBox2, Me.Label25, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Label34, Me.Line10, Me.Line15})
        Me.ReportHeader1.Height = 4.099935!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'Label2
        '
        Me.Label2.Height = 0.2!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 3.228347!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label2.Text = "20_____.gada _____._____________________"
        Me.Label2.Top = 1.496063!
        Me.Label2.Width = 3.070866!
        '
        'Label20
        '
        Me.Label20.Height = 0.1574803!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 0!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; ddo-ch" &
    "ar-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 0.2362205!
        Me.Label20.Width = 6.299212!
        '
        'Label15
        '
        Me.Label15.Height = 0.1965278!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 4.645669!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; text-align: right; ddo-char" &
    "-set: 186"
        Me.Label15.Text = "Nr. "
        Me.Label15.Top = 1.811024!
        Me.Label15.Width = 0.629922!
        '
        'Label17
        '
        Me.Label17.Height = 0.2362205!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 0!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; text-align: left; ddo-char-" &
    "set: 186"
        Me.Label17.Text = "Datums"
        Me.Label17.Top = 1.811024!
        Me.Label17.Width = 0.7086618!
        '
        'Label18
        '
        Me.Label18.Height = 0.2362205!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 0.7086617!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: normal; ddo-ch" &
    "ar-set: 186"
        Me.Label18.Text = "Label18"
        Me.Label18.Top = 1.811024!
        Me.Label18.Width = 4.015748!
        '
        'Label19
        '
        Me.Label19.Height = 0.1965278!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 5.275591!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: normal; text-a" &
    "lign: center; ddo-char-set: 186"
        Me.Label19.Text = "Label19"
        Me.Label19.Top = 1.811024!
        Me.Label19.Width = 1.023622!
        '
        'Label21
        '
        Me.Label21.Height = 0.1574803!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 0!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; ddo-ch" &
    "ar-set: 186"
        Me.Label21.Text = "Label21"
        Me.Label21.Top = 0.3937007!
        Me.Label21.Width = 6.299212!
        '
        'Label23
        '
        Me.Label23.Height = 0.2362201!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 0.1574803!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-family: Microsoft Sans Serif; font-size: 14.25pt; font-weight: normal; text-" &
    "align: center; ddo-char-set: 186"
        Me.Label23.Text = "Pamatlīdzekļu norakstīšanas akts"
        Me.Label23.Top = 0.7086615!
        Me.Label23.Width = 5.905512!
        '
        'Label56
        '
        Me.Label56.Height = 0.472441!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 0!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; vertical-align: bottom; dd" &
    "o-char-set: 186"
        Me.Label56.Text = "Label56"
        Me.Label56.Top = 2.125984!
        Me.Label56.Width = 6.299213!
        '
        'Label26
        '
        Me.Label26.Height = 0.2362205!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-family: Microsoft Sans Serif; font-size: 12pt; font-weight: normal; text-ali" &
    "gn: center; ddo-char-set: 186"
        Me.Label26.Text = "Label26"
        Me.Label26.Top = 0!
        Me.Label26.Width = 6.299212!
        '
        'Line4
        '
        Me.Line4.Height = 0!
        Me.Line4.Left = 5.275591!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.968504!
        Me.Line4.Width = 1.023622!
        Me.Line4.X1 = 5.275591!
        Me.Line4.X2 = 6.299213!
        Me.Line4.Y1 = 1.968504!
        Me.Line4.Y2 = 1.968504!
        '
        'Line44
        '
        Me.Line44.Height = 0!
        Me.Line44.Left = 0!
        Me.Line44.LineWeight = 1.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 0.5511817!
        Me.Line44.Width = 6.299213!
        Me.Line44.X1 = 0!
        Me.Line44.X2 = 6.299213!
        Me.Line44.Y1 = 0.5511817!
        Me.Line44.Y2 = 0.5511817!
        '
        'Label1
        '
        Me.Label1.Height = 0.2!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 3.228347!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.Label1.Text = "APSTIPRINU:"
        Me.Label1.Top = 1.023622!
        Me.Label1.Width = 3.070866!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 3.937007!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 1.181102!
        Me.Line1.Width = 2.362205!
        Me.Line1.X1 = 3.937007!
        Me.Line1.X2 = 6.299212!
        Me.Line1.Y1 = 1.181102!
        Me.Line1.Y2 = 1.181102!
        '
        'Line3
        '
        Me.Line3.Height = 0!
        Me.Line3.Left = 3.228347!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 1.417323!
        Me.Line3.Width = 3.070865!
        Me.Line3.X1 = 3.228347!
        Me.Line3.X2 = 6.299212!
        Me.Line3.Y1 = 1.417323!
        Me.Line3.Y2 = 1.417323!
        '
        'TextBox1
        '
        Me.TextBox1.Height = 0.15748!
        Me.TextBox1.Left = 0!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
        Me.TextBox1.Text = "TextBox1"
        Me.TextBox1.Top = 2.677166!
        Me.TextBox1.Width = 6.299213!
        '
        'Line8
        '
        Me.Line8.Height = 0!
        Me.Line8.Left = 3.149606!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 1.653543!
        Me.Line8.Width = 3.149607!
        Me.Line8.X1 = 3.149606!
        Me.Line8.X2 = 6.299213!
        Me.Line8.Y1 = 1.653543!
        Me.Line8.Y2 = 1.653543!
        '
        'Line9
        '
        Me.Line9.Height = 0.629921!
        Me.Line9.Left = 3.149606!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 1.023622!
        Me.Line9.Width = 0!
        Me.Line9.X1 = 3.149606!
        Me.Line9.X2 = 3.149606!
        Me.Line9.Y1 = 1.023622!
        Me.Line9.Y2 = 1.653543!
        '
        'TextBox2
        '
        Me.TextBox2.Height = 0.2362203!
        Me.TextBox2.Left = 0!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; ddo-char" &
    "-set: 186"
        Me.TextBox2.Text = "TextBox2"
        Me.TextBox2.Top = 3.622048!
        Me.TextBox2.Width = 6.299212!
        '
        'Label25
        '
        Me.Label25.Height = 0.2!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
        Me.Label25.Text = "Label25"
        Me.Label25.Top = 3.858268!
        Me.Label25.Width = 1.0!
        '
        'Label30
        '
        Me.Label30.Height = 0.2362206!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 0!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
        Me.Label30.Text = "Uzskaites vērtība saņemšanas brīdī:"
        Me.Label30.Top = 2.992126!
        Me.Label30.Width = 2.283465!
        '
        'Label31
        '
        Me.Label31.Height = 0.2362203!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 0!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
        Me.Label31.Text = "Aprēķināto nolietojumu summa:"
        Me.Label31.Top = 3.228347!
        Me.Label31.Width = 2.283465!
        '
        'Label32
        '
        Me.Label32.Height = 0.2362208!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 2.283465!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-ali" &
    "gn: right; ddo-char-set: 186"
        Me.Label32.Text = "Label32"
        Me.Label32.Top = 2.992126!
        Me.Label32.Width = 1.417323!
        '
        'Label33
        '
        Me.Label33.Height = 0.2362203!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 2.283465!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; font-weight: bold; text-ali" &
    "gn: right; ddo-char-set: 186"
        Me.Label33.Text = "Label33"
        Me.Label33.Top = 3.228347!
        Me.Label33.Width = 1.417323!
        '
        'Label34
        '
        Me.Label34.Height = 0.1574802!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 0!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = ""
        Me.Label34.Text = ""
        Me.Label34.Top = 2.834646!
        Me.Label34.Width = 1.0!
        '
        'Line10
        '
        Me.Line10.Height = 0!
        Me.Line10.Left = 0!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 3.622047!
        Me.Line10.Width = 6.299212!
        Me.Line10.X1 = 0!
        Me.Line10.X2 = 6.299212!
        Me.Line10.Y1 = 3.622047!
        Me.Line10.Y2 = 3.622047!
        '
        'Line15
        '
        Me.Line15.Height = 0.4724422!
        Me.Line15.Left = 0!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 3.622047!
        Me.Line15.Width = 0!
        Me.Line15.X1 = 0!
        Me.Line15.X2 = 0!
        Me.Line15.Y1 = 4.094489!
        Me.Line15.Y2 = 3.622047!
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label109, Me.Label107, Me.Label108, Me.Label106, Me.Line89, Me.Line90, Me.Line2, Me.Label9, Me.Label10, Me.Label27, Me.Label4, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label16, Me.Label22, Me.Line5, Me.Label24, Me.Label28, Me.Label29, Me.Line7, Me.Line11, Me.Line12, Me.Line13, Me.Line14})
        Me.ReportFooter1.Height = 3.102116!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'Label5
        '
        Me.Label5.Height = 0.1970251!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.96063!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char" &
    "-set: 186"
        Me.Label5.Text = "(vārds,uzvārds)"
        Me.Label5.Top = 0.7086615!
        Me.Label5.Width = 1.220144!
        '
        'Label6
        '
        Me.Label6.Height = 0.1970251!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 4.96063!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char" &
    "-set: 186"
        Me.Label6.Text = "(vārds,uzvārds)"
        Me.Label6.Top = 0.4724406!
        Me.Label6.Width = 1.220144!
        '
        'Label7
        '
        Me.Label7.Height = 0.1574803!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 3.070867!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char" &
    "-set: 186"
        Me.Label7.Text = "(paraksts)"
        Me.Label7.Top = 0.4724406!
        Me.Label7.Width = 1.240316!
        '
        'Label8
        '
        Me.Label8.Height = 0.1574803!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 3.070867!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-char" &
    "-set: 186"
        Me.Label8.Text = "(paraksts)"
        Me.Label8.Top = 0.7086615!
        Me.Label8.Width = 1.240316!
        '
        'Label109
        '
        Me.Label109.Height = 0.1970252!
        Me.Label109.HyperLink = Nothing
        Me.Label109.Left = 4.96063!
        Me.Label109.Name = "Label109"
        Me.Label109.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label109.Text = "(vārds,uzvārds)"
        Me.Label109.Top = 0.2362202!
        Me.Label109.Width = 1.220144!
        '
        'Label107
        '
        Me.Label107.Height = 0.1574804!
        Me.Label107.HyperLink = Nothing
        Me.Label107.Left = 3.070867!
        Me.Label107.Name = "Label107"
        Me.Label107.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label107.Text = "(paraksts)"
        Me.Label107.Top = 0.2362202!
        Me.Label107.Width = 1.240316!
        '
        'Label108
        '
        Me.Label108.Height = 0.1574804!
        Me.Label108.HyperLink = Nothing
        Me.Label108.Left = 1.574804!
        Me.Label108.Name = "Label108"
        Me.Label108.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label108.Text = "(amats)"
        Me.Label108.Top = 0.2362202!
        Me.Label108.Width = 0.7875!
        '
        'Label106
        '
        Me.Label106.Height = 0.1965278!
        Me.Label106.HyperLink = Nothing
        Me.Label106.Left = 0!
        Me.Label106.Name = "Label106"
        Me.Label106.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label106.Text = "Komisijas locekļu paraksts(-i):"
        Me.Label106.Top = 0!
        Me.Label106.Width = 1.889764!
        '
        'Line89
        '
        Me.Line89.Height = 2.980232E-07!
        Me.Line89.Left = 1.496064!
        Me.Line89.LineWeight = 1.0!
        Me.Line89.Name = "Line89"
        Me.Line89.Top = 0.2362202!
        Me.Line89.Width = 4.803149!
        Me.Line89.X1 = 1.496064!
        Me.Line89.X2 = 6.299213!
        Me.Line89.Y1 = 0.2362202!
        Me.Line89.Y2 = 0.2362205!
        '
        'Line90
        '
        Me.Line90.Height = 3.874302E-07!
        Me.Line90.Left = 1.496064!
        Me.Line90.LineWeight = 1.0!
        Me.Line90.Name = "Line90"
        Me.Line90.Top = 0.4724406!
        Me.Line90.Width = 4.803149!
        Me.Line90.X1 = 6.299213!
        Me.Line90.X2 = 1.496064!
        Me.Line90.Y1 = 0.472441!
        Me.Line90.Y2 = 0.4724406!
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 1.496064!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.7086615!
        Me.Line2.Width = 4.803149!
        Me.Line2.X1 = 1.496064!
        Me.Line2.X2 = 6.299213!
        Me.Line2.Y1 = 0.7086615!
        Me.Line2.Y2 = 0.7086615!
        '
        'Label9
        '
        Me.Label9.Height = 0.1574803!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 1.574804!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label9.Text = "(amats)"
        Me.Label9.Top = 0.4724406!
        Me.Label9.Width = 0.7875!
        '
        'Label10
        '
        Me.Label10.Height = 0.1574803!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 1.574804!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label10.Text = "(amats)"
        Me.Label10.Top = 0.7086615!
        Me.Label10.Width = 0.7875!
        '
        'Label27
        '
        Me.Label27.Height = 0.2!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 1.496063!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label27.Text = "Parakstīšanas datums: 20___.gada ___. ____________________"
        Me.Label27.Top = 0.944882!
        Me.Label27.Width = 4.48819!
        '
        'Label4
        '
        Me.Label4.Height = 0.1970252!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.566929!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label4.Text = "Label4"
        Me.Label4.Top = 0.07874024!
        Me.Label4.Width = 1.732283!
        '
        'Label11
        '
        Me.Label11.Height = 0.1970251!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 4.566929!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label11.Text = "Label11"
        Me.Label11.Top = 0.3149607!
        Me.Label11.Width = 1.732283!
        '
        'Label12
        '
        Me.Label12.Height = 0.1970251!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 4.566929!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label12.Text = "Label12"
        Me.Label12.Top = 0.5511818!
        Me.Label12.Width = 1.732283!
        '
        'Label13
        '
        Me.Label13.Height = 0.3149607!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 0!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
        Me.Label13.Text = "Fizisko norakstīšanu veic pēc akta apstiprināšanas pie uzņēmuma vadības. Fiziskās" &
    " norakstīšanas apraksts, norakstīšanas ieņēmumi un izdevumi, ja tādi ir:"
        Me.Label13.Top = 1.574803!
        Me.Label13.Width = 6.299213!
        '
        'Label14
        '
        Me.Label14.Height = 0.551181!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Microsoft Sans Serif; font-size: 9.75pt; ddo-char-set: 186"
        Me.Label14.Text = "Label14"
        Me.Label14.Top = 1.889764!
        Me.Label14.Width = 6.299213!
        '
        'Label16
        '
        Me.Label16.Height = 0.1970251!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 4.566929!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label16.Text = "Label16"
        Me.Label16.Top = 2.440945!
        Me.Label16.Width = 1.732283!
        '
        'Label22
        '
        Me.Label22.Height = 0.1574803!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 3.070867!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label22.Text = "(paraksts)"
        Me.Label22.Top = 2.598425!
        Me.Label22.Width = 1.240316!
        '
        'Line5
        '
        Me.Line5.Height = 0!
        Me.Line5.Left = 1.496064!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 2.598425!
        Me.Line5.Width = 4.803148!
        Me.Line5.X1 = 1.496064!
        Me.Line5.X2 = 6.299212!
        Me.Line5.Y1 = 2.598425!
        Me.Line5.Y2 = 2.598425!
        '
        'Label24
        '
        Me.Label24.Height = 0.1574803!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 1.574804!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label24.Text = "(amats)"
        Me.Label24.Top = 2.598425!
        Me.Label24.Width = 0.7875!
        '
        'Label28
        '
        Me.Label28.Height = 0.2!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 1.496063!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; ddo-char-set: 186"
        Me.Label28.Text = "Parakstīšanas datums: 20___.gada ___. ____________________"
        Me.Label28.Top = 2.834646!
        Me.Label28.Width = 4.48819!
        '
        'Label29
        '
        Me.Label29.Height = 0.1970251!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 4.96063!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Microsoft Sans Serif; font-size: 6.75pt; text-align: center; ddo-cha" &
    "r-set: 186"
        Me.Label29.Text = "(vārds,uzvārds)"
        Me.Label29.Top = 2.598425!
        Me.Label29.Width = 1.220144!
        '
        'Line7
        '
        Me.Line7.Height = 0!
        Me.Line7.Left = 0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 1.338583!
        Me.Line7.Width = 6.299212!
        Me.Line7.X1 = 0!
        Me.Line7.X2 = 6.299212!
        Me.Line7.Y1 = 1.338583!
        Me.Line7.Y2 = 1.338583!
        '
        'Line11
        '
        Me.Line11.Height = 1.338583!
        Me.Line11.Left = 0!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0!
        Me.Line11.Width = 0!
        Me.Line11.X1 = 0!
        Me.Line11.X2 = 0!
        Me.Line11.Y1 = 1.338583!
        Me.Line11.Y2 = 0!
        '
        'Line12
        '
        Me.Line12.Height = 0!
        Me.Line12.Left = 0!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 1.574803!
        Me.Line12.Width = 6.299213!
        Me.Line12.X1 = 0!
        Me.Line12.X2 = 6.299213!
        Me.Line12.Y1 = 1.574803!
        Me.Line12.Y2 = 1.574803!
        '
        'Line13
        '
        Me.Line13.Height = 1.496063!
        Me.Line13.Left = 0!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 1.574803!
        Me.Line13.Width = 0!
        Me.Line13.X1 = 0!
        Me.Line13.X2 = 0!
        Me.Line13.Y1 = 1.574803!
        Me.Line13.Y2 = 3.070866!
        '
        'Line14
        '
        Me.Line14.Height = 0!
        Me.Line14.Left = 0!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 3.070866!
        Me.Line14.Width = 6.299212!
        Me.Line14.X1 = 0!
        Me.Line14.X2 = 6.299212!
        Me.Line14.Y1 = 3.070866!
        Me.Line14.Y2 = 3.070866!
        '
        'arplnorakstisanasakts
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 6.336287!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" &
            "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label109, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label107, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label108, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label106, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Copies every printed value from the open frmPLnorakstisanasakts form, so that form must be
    ''' loaded and filled before the report runs. Amounts, dates and texts are printed as the form
    ''' shows them, with no formatting or checks here. Only the company details come from
    ''' GetAtslega.
    ''' </summary>
    Private Sub arplnorakstisanasakts_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Err_

116:    Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija
120:    Label26.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
121:    Label20.Text = "Reģistrācijas nr." & Zalktis_DB.DatuIegūšana.GetAtslega("Nmr")
122:    Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
123:    Label19.Text = frmPLnorakstisanasakts.TextBox1.Text
150:    Label18.Text = frmPLnorakstisanasakts.Label9.Text
160:    Label56.Text = "Pamatlīzekļu norakstīšanas komisija, kas ir iecelta ar " & frmPLnorakstisanasakts.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " rīkojumu Nr. " & frmPLnorakstisanasakts.TextBox4.Text & ", apskatīja pamatlīdzekli:"

161:    Label32.Text = frmPLnorakstisanasakts.Label22.Text
162:    Label33.Text = frmPLnorakstisanasakts.Label20.Text

170:    TextBox1.Text = "Pamatlīdzekļa nosaukums: " & frmPLnorakstisanasakts.Label5.Text & vbNewLine & "Pamatlīdzekļa numurs: " & frmPLnorakstisanasakts.Label7.Text & vbNewLine & "Saņemts lietošanā: " & frmPLnorakstisanasakts.Label19.Text & vbNewLine & "Pamatlīdzekļa tehniskais stāvoklis: " & frmPLnorakstisanasakts.TextBox2.Text

180:    TextBox2.Text = "Komisijas slēdziens: " & frmPLnorakstisanasakts.TextBox3.Text

190:    Label25.Text = ""

200:    Label4.Text = frmPLnorakstisanasakts.ComboBox1.Text
210:    Label11.Text = frmPLnorakstisanasakts.ComboBox2.Text
220:    Label12.Text = frmPLnorakstisanasakts.ComboBox3.Text
230:    Label16.Text = frmPLnorakstisanasakts.ComboBox4.Text
240:    Label14.Text = frmPLnorakstisanasakts.TextBox5.Text

8080:   Exit Sub
' The numeric line labels in this method are what Erl reports to Kluda, so keep them when editing.
' After a fault the error is logged and the method ends. Controls not yet reached keep their
' designer placeholder text, such as "Label18".
Err_:
9020:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "DataInitialize", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9030:   Err.Clear()

    End Sub

    ''' <summary>
    ''' The report has no data source of its own. Setting EOF on the first call yields no detail
    ''' records, so the zero-height Detail prints nothing. The header and footer then print once,
    ''' giving a single page.
    ''' </summary>
    Private Sub arplnorakstisanasakts_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Err_
30:     eArgs.EOF = True

8080:   Exit Sub
' EOF is set again after logging, so a fault here still ends fetching instead of asking for
' further records.
Err_:
9020:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9030:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub


    ''' <summary>
    ''' Runs when the report starts, after InitializeComponent has built the layout. Whatever
    ''' arSetPortrets sets on the report therefore applies over the designer values.
    ''' </summary>
    Private Sub arplnorakstisanasakts_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Err_

100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
' The error is logged and cleared, and the report goes on to render.
Err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
End Class
