Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' PVN pārskata sagatave uz A4 papīra
''' </summary>
Public Class arpvnzurn_v1_2
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' This is the row cursor into IGrid1, starting at 0 and advanced once per fetched row. Nothing
    ''' shown resets it, so a report instance reads the grid only once.
    ''' </summary>
    Private fd As Integer
    ''' <summary>
    ''' The report header prints once, on the first page. Its 2.448819 in height holds the two-row
    ''' caption grid: group headings at Top 0.9448819 are 0.1574803 in tall, so the sub-captions
    ''' start at 0.9448819 + 0.1574803 = 1.102362 and end near 2.3622.
    ''' </summary>
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    ''' <summary>
    ''' The page header is only 0.1666667 in tall and holds just the column numbers 15..33, so every
    ''' page after the first still shows which figure is which.
    ''' </summary>
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' The detail section prints one row per FetchData call. Its text boxes are 0.3149606 in tall
    ''' with CanGrow False, so a long value is cut off rather than stretching the row. KeepTogether
    ''' keeps a row from splitting across a page break.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' The page footer carries the program version text, the page counter and the total page count
    ''' under a full-width rule.
    ''' </summary>
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' The report footer holds only Line7, drawn at its top edge. That rule closes the table under
    ''' the last detail row, since the text boxes draw only top borders.
    ''' </summary>
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    ''' <summary>
    ''' The design text "Label17" is always replaced in DataInitialize with the regulation
    ''' reference.
    ''' </summary>
    Dim Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label70 spans both caption rows (height 1.417323 from 0.9448819) over column 33, which
    ''' starts at Left 10.
    ''' </summary>
    Private WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label29's "21" is rewritten to "22" by DataInitialize when the picked year is 2011 or 2012.
    ''' </summary>
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label34 groups columns 21..24. It starts at 3.307087 and is 2.204724 wide, so it ends at
    ''' 5.511811, exactly where column 25 begins.
    ''' </summary>
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label36 to Label39 sit under the Label34 group heading, so their Top of 1.102362 must stay
    ''' equal to that heading's Top plus its height.
    ''' </summary>
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label22 and Label24 are set at Lefts 6.062992 and 6.614173, under columns 26 and 27, not in
    ''' the order of their names.
    ''' </summary>
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label14 groups columns 25..29. 5.511811 + 2.755905 = 8.267716, the Left of the "Kopā" column
    ''' 30.
    ''' </summary>
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label40, like Label35, is 1.416667 tall so it fills both caption rows instead of sitting
    ''' under a group heading.
    ''' </summary>
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label67 runs from 8.818898 for 1.181102 in, ending at 10.0. That covers columns 31 and 32
    ''' and stops at column 33.
    ''' </summary>
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label27 covers columns 15..19 (Left 0, width 2.75, column 20 at 2.755905). It is 0.1666667
    ''' tall, slightly taller than the other group headings.
    ''' </summary>
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Each detail text box shares Left and width with its numbered page-header label, so the
    ''' figures sit under their column numbers. For example, column 16 starts at 0.5511811 in and is
    ''' 0.5511811 in wide.
    ''' </summary>
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' TextBox2 to TextBox19 and TextBox20 bind by DataField to report fields of the same name.
    ''' FetchData fills field "n" from grid column n-1, so TextBox2's "15" shows IGrid1 column 14
    ''' and TextBox20's "33" shows column 32. Fields "1".."14" are filled but no control binds them.
    ''' </summary>
    Private WithEvents TextBox19 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox18 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' TextBox18 (column 31) and TextBox20 (column 33) have no OutputFormat and are centred, so
    ''' their values print as given. The other boxes are right-aligned with a format read from the
    ''' resource file.
    ''' </summary>
    Private WithEvents TextBox17 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox16 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox15 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' TextBox12 uses 8.25pt with character set 186, while its neighbours use 9pt with set 0.
    ''' </summary>
    Private WithEvents TextBox11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox20 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' These column-number labels print on every page, while the long captions sit only in the
    ''' report header on the first page.
    ''' </summary>
    Private WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Each page-header label's Text is its column number and its Left matches the detail box below
    ''' it. For example, Label58 "18" and TextBox5 both start at 1.653543.
    ''' </summary>
    Private WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label74 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label64 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label63 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label62 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label55 "15" at Left 0 and Label56 "16" at 0.5511808 begin the numbered row. The numbers
    ''' climb by one per label left to right, ending with Label79 "33" at Left 10.
    ''' </summary>
    Private WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' This design-time placeholder is replaced by the period title built from the picker's year
    ''' and month.
    ''' </summary>
    Private WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label5 ",kopā:" sits between the page number and the page total. It ends at 0.6298611 +
    ''' 0.4722222 = 1.102083, where Field4 starts at 1.102362.
    ''' </summary>
    Dim Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Line6 is drawn at the top of the page footer and is 10.47244 in long, matching Line7, so
    ''' every page ends with the same full-width rule.
    ''' </summary>
    Dim Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Label3 is right-aligned from 6.141733 over 4.333333 in, ending near 10.475. Its design text
    ''' is always replaced by the version string in DataInitialize.
    ''' </summary>
    Dim Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label4 "Lpp." starts the footer at Left 0. Field3 follows at 0.3149606, so a footer reads
    ''' like "Lpp. 2 ,kopā: 5" on page 2 of 5.
    ''' </summary>
    Dim Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Dim Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' With running summary set to All, PageCount gives the current page number. Field4 has no
    ''' running summary, so it shows the total number of pages.
    ''' </summary>
    Dim Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Dim Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' On landscape A4 the printable width is 11.69 in minus the two margins of about 0.512 in,
    ''' about 10.67 in. That holds the 10.52 in print width and the 10.47 in rules.
    ''' </summary>
    Public Sub New()
        ' The base SectionReport is built first so that InitializeComponent can set its
        ' PageSettings, style sheet and Sections collection.
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(arpvnzurn_v1_2))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox19 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox18 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox17 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox16 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox15 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox20 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label80 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label78 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label77 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label76 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label75 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label74 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label73 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label72 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label71 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label64 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label63 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label62 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label79 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox2, Me.TextBox19, Me.TextBox18, Me.TextBox17, Me.TextBox16, Me.TextBox15, Me.TextBox14, Me.TextBox13, Me.TextBox12, Me.TextBox11, Me.TextBox10, Me.TextBox9, Me.TextBox8, Me.TextBox7, Me.TextBox6, Me.TextBox5, Me.TextBox4, Me.TextBox3, Me.TextBox20})
        Me.Detail.Height = 0.3149606!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'TextBox2
        '
        Me.TextBox2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox2.CanGrow = False
        Me.TextBox2.DataField = "15"
        Me.TextBox2.Height = 0.3149606!
        Me.TextBox2.Left = 0!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox2.Text = "15"
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 0.5511811!
        '
        'TextBox19
        '
        Me.TextBox19.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox19.CanGrow = False
        Me.TextBox19.DataField = "32"
        Me.TextBox19.Height = 0.3149606!
        Me.TextBox19.Left = 9.448819!
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.OutputFormat = resources.GetString("TextBox19.OutputFormat")
        Me.TextBox19.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox19.Text = "32"
        Me.TextBox19.Top = 0!
        Me.TextBox19.Width = 0.5511805!
        '
        'TextBox18
        '
        Me.TextBox18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox18.CanGrow = False
        Me.TextBox18.DataField = "31"
        Me.TextBox18.Height = 0.3149606!
        Me.TextBox18.Left = 8.818898!
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox18.Text = "31"
        Me.TextBox18.Top = 0!
        Me.TextBox18.Width = 0.6299216!
        '
        'TextBox17
        '
        Me.TextBox17.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox17.CanGrow = False
        Me.TextBox17.DataField = "30"
        Me.TextBox17.Height = 0.3149606!
        Me.TextBox17.Left = 8.267716!
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.OutputFormat = resources.GetString("TextBox17.OutputFormat")
        Me.TextBox17.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox17.Text = "30"
        Me.TextBox17.Top = 0!
        Me.TextBox17.Width = 0.5511811!
        '
        'TextBox16
        '
        Me.TextBox16.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox16.CanGrow = False
        Me.TextBox16.DataField = "29"
        Me.TextBox16.Height = 0.3149606!
        Me.TextBox16.Left = 7.716536!
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.OutputFormat = resources.GetString("TextBox16.OutputFormat")
        Me.TextBox16.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox16.Text = "29"
        Me.TextBox16.Top = 0!
        Me.TextBox16.Width = 0.5511811!
        '
        'TextBox15
        '
        Me.TextBox15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox15.CanGrow = False
        Me.TextBox15.DataField = "28"
        Me.TextBox15.Height = 0.3149606!
        Me.TextBox15.Left = 7.165354!
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.OutputFormat = resources.GetString("TextBox15.OutputFormat")
        Me.TextBox15.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox15.Text = "28"
        Me.TextBox15.Top = 0!
        Me.TextBox15.Width = 0.5511811!
        '
        'TextBox14
        '
        Me.TextBox14.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox14.CanGrow = False
        Me.TextBox14.DataField = "27"
        Me.TextBox14.Height = 0.3149606!
        Me.TextBox14.Left = 6.614173!
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.OutputFormat = resources.GetString("TextBox14.OutputFormat")
        Me.TextBox14.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox14.Text = "27"
        Me.TextBox14.Top = 0!
        Me.TextBox14.Width = 0.5511811!
        '
        'TextBox13
        '
        Me.TextBox13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox13.CanGrow = False
        Me.TextBox13.DataField = "26"
        Me.TextBox13.Height = 0.3149606!
        Me.TextBox13.Left = 6.062992!
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.OutputFormat = resources.GetString("TextBox13.OutputFormat")
        Me.TextBox13.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox13.Text = "26"
        Me.TextBox13.Top = 0!
        Me.TextBox13.Width = 0.5511811!
        '
        'TextBox12
        '
        Me.TextBox12.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox12.CanGrow = False
        Me.TextBox12.DataField = "25"
        Me.TextBox12.Height = 0.3149606!
        Me.TextBox12.Left = 5.511811!
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.OutputFormat = resources.GetString("TextBox12.OutputFormat")
        Me.TextBox12.Style = "background-color: White; font-size: 8.25pt; text-align: right; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.TextBox12.Text = "25"
        Me.TextBox12.Top = 0!
        Me.TextBox12.Width = 0.5511811!
        '
        'TextBox11
        '
        Me.TextBox11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox11.CanGrow = False
        Me.TextBox11.DataField = "24"
        Me.TextBox11.Height = 0.3149606!
        Me.TextBox11.Left = 5.03937!
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.OutputFormat = resources.GetString("TextBox11.OutputFormat")
        Me.TextBox11.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox11.Text = "24"
        Me.TextBox11.Top = 0!
        Me.TextBox11.Width = 0.4724407!
        '
        'TextBox10
        '
        Me.TextBox10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox10.CanGrow = False
        Me.TextBox10.DataField = "23"
        Me.TextBox10.Height = 0.3149606!
        Me.TextBox10.Left = 4.409449!
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.OutputFormat = resources.GetString("TextBox10.OutputFormat")
        Me.TextBox10.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox10.Text = "23"
        Me.TextBox10.Top = 0!
        Me.TextBox10.Width = 0.6299213!
        '
        'TextBox9
        '
        Me.TextBox9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox9.CanGrow = False
        Me.TextBox9.DataField = "22"
        Me.TextBox9.Height = 0.3149606!
        Me.TextBox9.Left = 3.858268!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.OutputFormat = resources.GetString("TextBox9.OutputFormat")
        Me.TextBox9.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox9.Text = "22"
        Me.TextBox9.Top = 0!
        Me.TextBox9.Width = 0.5511811!
        '
        'TextBox8
        '
        Me.TextBox8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox8.CanGrow = False
        Me.TextBox8.DataField = "21"
        Me.TextBox8.Height = 0.3149606!
        Me.TextBox8.Left = 3.307087!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.OutputFormat = resources.GetString("TextBox8.OutputFormat")
        Me.TextBox8.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox8.Text = "21"
        Me.TextBox8.Top = 0!
        Me.TextBox8.Width = 0.5511811!
        '
        'TextBox7
        '
        Me.TextBox7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox7.CanGrow = False
        Me.TextBox7.DataField = "20"
        Me.TextBox7.Height = 0.3149606!
        Me.TextBox7.Left = 2.755905!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.OutputFormat = resources.GetString("TextBox7.OutputFormat")
        Me.TextBox7.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox7.Text = "20"
        Me.TextBox7.Top = 0!
        Me.TextBox7.Width = 0.5511811!
        '
        'TextBox6
        '
        Me.TextBox6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox6.CanGrow = False
        Me.TextBox6.DataField = "19"
        Me.TextBox6.Height = 0.3149606!
        Me.TextBox6.Left = 2.204725!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.OutputFormat = resources.GetString("TextBox6.OutputFormat")
        Me.TextBox6.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox6.Text = "19"
        Me.TextBox6.Top = 0!
        Me.TextBox6.Width = 0.551181!
        '
        'TextBox5
        '
        Me.TextBox5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox5.CanGrow = False
        Me.TextBox5.DataField = "18"
        Me.TextBox5.Height = 0.3149606!
        Me.TextBox5.Left = 1.653543!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OutputFormat = resources.GetString("TextBox5.OutputFormat")
        Me.TextBox5.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox5.Text = "18"
        Me.TextBox5.Top = 0!
        Me.TextBox5.Width = 0.5511811!
        '
        'TextBox4
        '
        Me.TextBox4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox4.CanGrow = False
        Me.TextBox4.DataField = "17"
        Me.TextBox4.Height = 0.3149606!
        Me.TextBox4.Left = 1.102362!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.OutputFormat = resources.GetString("TextBox4.OutputFormat")
        Me.TextBox4.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox4.Text = "17"
        Me.TextBox4.Top = 0!
        Me.TextBox4.Width = 0.5511811!
        '
        'TextBox3
        '
        Me.TextBox3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox3.CanGrow = False
        Me.TextBox3.DataField = "16"
        Me.TextBox3.Height = 0.3149606!
        Me.TextBox3.Left = 0.5511811!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = resources.GetString("TextBox3.OutputFormat")
        Me.TextBox3.Style = "background-color: White; font-size: 9pt; text-align: right; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox3.Text = "16"
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 0.5511811!
        '
        'TextBox20
        '
        Me.TextBox20.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox20.CanGrow = False
        Me.TextBox20.DataField = "33"
        Me.TextBox20.Height = 0.3149606!
        Me.TextBox20.Left = 10!
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: mid" &
            "dle; ddo-char-set: 0"
        Me.TextBox20.Text = "33"
        Me.TextBox20.Top = 0!
        Me.TextBox20.Width = 0.4173228!
        '
        'ReportHeader
        '
        Me.ReportHeader.CanShrink = True
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label17, Me.Label80, Me.Label70, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Label35, Me.Label34, Me.Label36, Me.Label37, Me.Label38, Me.Label39, Me.Label18, Me.Label24, Me.Label22, Me.Label14, Me.Label65, Me.Label66, Me.Label40, Me.Label67, Me.Label68, Me.Label69, Me.Label27})
        Me.ReportHeader.Height = 2.448819!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label17
        '
        Me.Label17.Height = 0.7874016!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 6.692914!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 8.25pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label17.Text = "Label17"
        Me.Label17.Top = 0!
        Me.Label17.Width = 3.700788!
        '
        'Label80
        '
        Me.Label80.Height = 0.25!
        Me.Label80.HyperLink = Nothing
        Me.Label80.Left = 0!
        Me.Label80.Name = "Label80"
        Me.Label80.Style = "font-size: 14.25pt; font-weight: bold; text-align: left; vertical-align: middle;" &
            " ddo-char-set: 186"
        Me.Label80.Text = "par 20__.gada ___._____________"
        Me.Label80.Top = 0.3149606!
        Me.Label80.Width = 4.916667!
        '
        'Label70
        '
        Me.Label70.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label70.Height = 1.417323!
        Me.Label70.HyperLink = Nothing
        Me.Label70.Left = 10!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label70.Text = "Cita infor- māci-ja"
        Me.Label70.Top = 0.9448819!
        Me.Label70.Width = 0.4166667!
        '
        'Label29
        '
        Me.Label29.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Height = 1.259843!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 0!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label29.Text = "ar 21% likmi aplieka- majiem darī- jumiem"
        Me.Label29.Top = 1.102362!
        Me.Label29.Width = 0.472441!
        '
        'Label30
        '
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 1.259843!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 0.472441!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label30.Text = "ar 10% likmi aplieka- majiem darī- jumiem"
        Me.Label30.Top = 1.102362!
        Me.Label30.Width = 0.6299213!
        '
        'Label31
        '
        Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Height = 1.259843!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 1.102362!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label31.Text = "par saņem- tajiem pakal- poju- miem"
        Me.Label31.Top = 1.102362!
        Me.Label31.Width = 0.5833333!
        '
        'Label32
        '
        Me.Label32.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Height = 1.259843!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 1.653543!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label32.Text = "ar 21% likmi aplieka- majām no ES dalīb- valstīm saņēm- tajām precēm"
        Me.Label32.Top = 1.102362!
        Me.Label32.Width = 0.5511811!
        '
        'Label33
        '
        Me.Label33.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Height = 1.259843!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 2.204725!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label33.Text = "ar 10% likmi aplieka- majām no ES dalīb- valstīm saņēm- tajām precēm"
        Me.Label33.Top = 1.102362!
        Me.Label33.Width = 0.551181!
        '
        'Label35
        '
        Me.Label35.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Height = 1.416667!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 2.755905!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "background-color: White; font-size: 8.25pt; font-weight: bold; text-align: cente" &
            "r; vertical-align: middle; ddo-char-set: 186"
        Me.Label35.Text = "Kopā"
        Me.Label35.Top = 0.9448819!
        Me.Label35.Width = 0.5833333!
        '
        'Label34
        '
        Me.Label34.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Height = 0.1574803!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 3.307087!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label34.Text = "Darījumu vērtība bez PVN"
        Me.Label34.Top = 0.9448819!
        Me.Label34.Width = 2.204724!
        '
        'Label36
        '
        Me.Label36.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Height = 1.259843!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 3.307087!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label36.Text = "impor-tētās preces"
        Me.Label36.Top = 1.102362!
        Me.Label36.Width = 0.5511811!
        '
        'Label37
        '
        Me.Label37.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Height = 1.259843!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 3.858268!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label37.Text = "saņem- tās preces un pakalpo- jumi iekšzemē"
        Me.Label37.Top = 1.102362!
        Me.Label37.Width = 0.5511811!
        '
        'Label38
        '
        Me.Label38.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Height = 1.259843!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 4.409449!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label38.Text = "saņemtie pakalpo- jumi, par kuriem PVN jāmaksā pakalpo- jumu saņēmējam"
        Me.Label38.Top = 1.102362!
        Me.Label38.Width = 0.6299213!
        '
        'Label39
        '
        Me.Label39.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Height = 1.259843!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 5.03937!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label39.Text = "preces, kas sa- ņemtas no ES dalīb- valstīm"
        Me.Label39.Top = 1.102362!
        Me.Label39.Width = 0.4724407!
        '
        'Label18
        '
        Me.Label18.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Height = 1.259843!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 5.511811!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label18.Text = "par importē- tajām precēm"
        Me.Label18.Top = 1.102362!
        Me.Label18.Width = 0.5833333!
        '
        'Label24
        '
        Me.Label24.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Height = 1.259843!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 6.614173!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label24.Text = "par saņemtajiem pakalpo- jumiem saskaņā ar likuma 10.panta 1.daļas 3.un7.punktu"
        Me.Label24.Top = 1.102362!
        Me.Label24.Width = 0.5833333!
        '
        'Label22
        '
        Me.Label22.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Height = 1.259843!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 6.062992!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label22.Text = "nodokļa rēķinā norādītais PVN par precēm un pakalpo- jumiem iekšzemē"
        Me.Label22.Top = 1.102362!
        Me.Label22.Width = 0.5833333!
        '
        'Label14
        '
        Me.Label14.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label14.Height = 0.1574803!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 5.511811!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label14.Text = "Priekšnodoklī uzrādāmais PVN"
        Me.Label14.Top = 0.9448819!
        Me.Label14.Width = 2.755905!
        '
        'Label65
        '
        Me.Label65.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label65.Height = 1.259843!
        Me.Label65.HyperLink = Nothing
        Me.Label65.Left = 7.165354!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label65.Text = "par precēm, kas saņemtas no ES dalīb- valstīm"
        Me.Label65.Top = 1.102362!
        Me.Label65.Width = 0.5!
        '
        'Label66
        '
        Me.Label66.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Height = 1.259843!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 7.637796!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label66.Text = "z/s izmaksātā PVN 12% kompen- sācija"
        Me.Label66.Top = 1.102362!
        Me.Label66.Width = 0.629921!
        '
        'Label40
        '
        Me.Label40.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Height = 1.416667!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 8.267716!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "background-color: White; font-size: 8.25pt; font-weight: bold; text-align: cente" &
            "r; vertical-align: middle; ddo-char-set: 186"
        Me.Label40.Text = "Kopā"
        Me.Label40.Top = 0.9448819!
        Me.Label40.Width = 0.5833333!
        '
        'Label67
        '
        Me.Label67.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label67.Height = 0.1574803!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 8.818898!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label67.Text = "Atzīmes par samaksu"
        Me.Label67.Top = 0.9448819!
        Me.Label67.Width = 1.181102!
        '
        'Label68
        '
        Me.Label68.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label68.Height = 1.259843!
        Me.Label68.HyperLink = Nothing
        Me.Label68.Left = 8.818898!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label68.Text = "maksājuma dokumenta datums un numurs"
        Me.Label68.Top = 1.102362!
        Me.Label68.Width = 0.6299216!
        '
        'Label69
        '
        Me.Label69.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label69.Height = 1.259843!
        Me.Label69.HyperLink = Nothing
        Me.Label69.Left = 9.448819!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "background-color: White; font-size: 8.25pt; text-align: center; vertical-align: m" &
            "iddle; ddo-char-set: 186"
        Me.Label69.Text = "samaksātā summa (ar PVN)"
        Me.Label69.Top = 1.102362!
        Me.Label69.Width = 0.5511805!
        '
        'Label27
        '
        Me.Label27.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Height = 0.1666667!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 0!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 186"
        Me.Label27.Text = "Aprēķinātais PVN"
        Me.Label27.Top = 0.9448819!
        Me.Label27.Width = 2.75!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line7})
        Me.ReportFooter.Height = 0.34375!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Line7
        '
        Me.Line7.Height = 0!
        Me.Line7.Left = 0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0!
        Me.Line7.Width = 10.47244!
        Me.Line7.X1 = 0!
        Me.Line7.X2 = 10.47244!
        Me.Line7.Y1 = 0!
        Me.Line7.Y2 = 0!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label56, Me.Label78, Me.Label77, Me.Label76, Me.Label75, Me.Label74, Me.Label73, Me.Label72, Me.Label71, Me.Label64, Me.Label63, Me.Label62, Me.Label61, Me.Label60, Me.Label59, Me.Label58, Me.Label57, Me.Label79, Me.Label55})
        Me.PageHeader.Height = 0.1666667!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label56
        '
        Me.Label56.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Height = 0.1574803!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 0.5511808!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label56.Text = "16"
        Me.Label56.Top = 0!
        Me.Label56.Width = 0.5511808!
        '
        'Label78
        '
        Me.Label78.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label78.Height = 0.1666667!
        Me.Label78.HyperLink = Nothing
        Me.Label78.Left = 9.448819!
        Me.Label78.Name = "Label78"
        Me.Label78.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label78.Text = "32"
        Me.Label78.Top = 0!
        Me.Label78.Width = 0.5833333!
        '
        'Label77
        '
        Me.Label77.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label77.Height = 0.1574803!
        Me.Label77.HyperLink = Nothing
        Me.Label77.Left = 8.818898!
        Me.Label77.Name = "Label77"
        Me.Label77.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label77.Text = "31"
        Me.Label77.Top = 0!
        Me.Label77.Width = 0.6299216!
        '
        'Label76
        '
        Me.Label76.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label76.Height = 0.1574803!
        Me.Label76.HyperLink = Nothing
        Me.Label76.Left = 8.267716!
        Me.Label76.Name = "Label76"
        Me.Label76.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label76.Text = "30"
        Me.Label76.Top = 0!
        Me.Label76.Width = 0.5511818!
        '
        'Label75
        '
        Me.Label75.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label75.Height = 0.1574803!
        Me.Label75.HyperLink = Nothing
        Me.Label75.Left = 7.716535!
        Me.Label75.Name = "Label75"
        Me.Label75.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label75.Text = "29"
        Me.Label75.Top = 0!
        Me.Label75.Width = 0.5511798!
        '
        'Label74
        '
        Me.Label74.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label74.Height = 0.1574803!
        Me.Label74.HyperLink = Nothing
        Me.Label74.Left = 7.165353!
        Me.Label74.Name = "Label74"
        Me.Label74.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label74.Text = "28"
        Me.Label74.Top = 0!
        Me.Label74.Width = 0.5511798!
        '
        'Label73
        '
        Me.Label73.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label73.Height = 0.1574803!
        Me.Label73.HyperLink = Nothing
        Me.Label73.Left = 6.614173!
        Me.Label73.Name = "Label73"
        Me.Label73.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label73.Text = "27"
        Me.Label73.Top = 0!
        Me.Label73.Width = 0.5511818!
        '
        'Label72
        '
        Me.Label72.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label72.Height = 0.1574803!
        Me.Label72.HyperLink = Nothing
        Me.Label72.Left = 6.062991!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label72.Text = "26"
        Me.Label72.Top = 0!
        Me.Label72.Width = 0.5511818!
        '
        'Label71
        '
        Me.Label71.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label71.Height = 0.1574803!
        Me.Label71.HyperLink = Nothing
        Me.Label71.Left = 5.51181!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label71.Text = "25"
        Me.Label71.Top = 0!
        Me.Label71.Width = 0.5511818!
        '
        'Label64
        '
        Me.Label64.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Height = 0.1574803!
        Me.Label64.HyperLink = Nothing
        Me.Label64.Left = 5.03937!
        Me.Label64.Name = "Label64"
        Me.Label64.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label64.Text = "24"
        Me.Label64.Top = 0!
        Me.Label64.Width = 0.4724416!
        '
        'Label63
        '
        Me.Label63.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label63.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label63.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label63.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label63.Height = 0.1574803!
        Me.Label63.HyperLink = Nothing
        Me.Label63.Left = 4.409449!
        Me.Label63.Name = "Label63"
        Me.Label63.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label63.Text = "23"
        Me.Label63.Top = 0!
        Me.Label63.Width = 0.62992!
        '
        'Label62
        '
        Me.Label62.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label62.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label62.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label62.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label62.Height = 0.1574803!
        Me.Label62.HyperLink = Nothing
        Me.Label62.Left = 3.858268!
        Me.Label62.Name = "Label62"
        Me.Label62.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label62.Text = "22"
        Me.Label62.Top = 0!
        Me.Label62.Width = 0.5511818!
        '
        'Label61
        '
        Me.Label61.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Height = 0.1574803!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 3.307086!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label61.Text = "21"
        Me.Label61.Top = 0!
        Me.Label61.Width = 0.5511808!
        '
        'Label60
        '
        Me.Label60.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label60.Height = 0.1574803!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 2.755905!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label60.Text = "20"
        Me.Label60.Top = 0!
        Me.Label60.Width = 0.5511818!
        '
        'Label59
        '
        Me.Label59.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label59.Height = 0.1574803!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 2.204723!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label59.Text = "19"
        Me.Label59.Top = 0!
        Me.Label59.Width = 0.5511808!
        '
        'Label58
        '
        Me.Label58.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Height = 0.1574803!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 1.653543!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label58.Text = "18"
        Me.Label58.Top = 0!
        Me.Label58.Width = 0.5511818!
        '
        'Label57
        '
        Me.Label57.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label57.Height = 0.1574803!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 1.102362!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label57.Text = "17"
        Me.Label57.Top = 0!
        Me.Label57.Width = 0.5511808!
        '
        'Label79
        '
        Me.Label79.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label79.Height = 0.1666667!
        Me.Label79.HyperLink = Nothing
        Me.Label79.Left = 10!
        Me.Label79.Name = "Label79"
        Me.Label79.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label79.Text = "33"
        Me.Label79.Top = 0!
        Me.Label79.Width = 0.4166667!
        '
        'Label55
        '
        Me.Label55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Height = 0.1574803!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 0!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "background-color: White; font-size: 9pt; text-align: center; vertical-align: midd" &
            "le; ddo-char-set: 0"
        Me.Label55.Text = "15"
        Me.Label55.Top = 0!
        Me.Label55.Width = 0.5511818!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6, Me.Field3, Me.Label4, Me.Label5, Me.Field4})
        Me.PageFooter.Height = 0.3125!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.1666667!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 6.141733!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.5pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0!
        Me.Label3.Width = 4.333333!
        '
        'Line6
        '
        Me.Line6.Height = 0!
        Me.Line6.Left = 0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 10.47244!
        Me.Line6.X1 = 0!
        Me.Line6.X2 = 10.47244!
        Me.Line6.Y1 = 0!
        Me.Line6.Y2 = 0!
        '
        'Field3
        '
        Me.Field3.Height = 0.1576389!
        Me.Field3.Left = 0.3149606!
        Me.Field3.Name = "Field3"
        Me.Field3.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 0"
        Me.Field3.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field3.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field3.Text = "Lpp."
        Me.Field3.Top = 0!
        Me.Field3.Width = 0.3145833!
        '
        'Label4
        '
        Me.Label4.Height = 0.1576389!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 0"
        Me.Label4.Text = "Lpp."
        Me.Label4.Top = 0!
        Me.Label4.Width = 0.39375!
        '
        'Label5
        '
        Me.Label5.Height = 0.1576389!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.6298611!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 0"
        Me.Label5.Text = ",kopā:"
        Me.Label5.Top = 0!
        Me.Label5.Width = 0.4722222!
        '
        'Field4
        '
        Me.Field4.Height = 0.1574803!
        Me.Field4.Left = 1.102362!
        Me.Field4.Name = "Field4"
        Me.Field4.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 0"
        Me.Field4.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field4.Text = "Field4"
        Me.Field4.Top = 0!
        Me.Field4.Width = 0.3937008!
        '
        'arpvnzurn_v1_2
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5118055!
        Me.PageSettings.Margins.Left = 0.511811!
        Me.PageSettings.Margins.Right = 0.5118055!
        Me.PageSettings.Margins.Top = 0.513889!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 10.52083!
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-si" &
            "ze: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' The field names "1".."33" must be registered here before FetchData reads them by name. Their
    ''' names must also equal the DataField strings of the detail text boxes, which use "15".."33".
    ''' </summary>
    Private Sub arpvnzurn_v1_2_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Kļūda

50:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
60:     Label80.Text = "par " & frmPVNzurn_v1.DateTimePicker1.Value.ToString("yyyy") & ".gada  " & Zalktis_Citi.Dažādi.Menesi(frmPVNzurn_v1.DateTimePicker1.Value.Month)

70:     Label17.Text = "2.PIELIKUMS" & vbNewLine & "Ministru Kabineta" & vbNewLine & "2006.gada 14.novembra" & vbNewLine & "Noteikumiem Nr.933"

        ' The 2011–2012 period is detected from the year of the form's date picker, so the caption
        ' changes follow the selected period, not today's date.
        If frmPVNzurn_v1.DateTimePicker1.Value.Year >= 2011 And frmPVNzurn_v1.DateTimePicker1.Value.Year < 2013 Then
            ' This has to come after Label17 is assigned above, because that assignment would
            ' overwrite the appended amendment line.
            Label17.Text += vbNewLine & "(ar 21.09.2010.n.nr.893 un 04.01.2011.n.nr.15 grozījumiem)"
            ' Replace swaps every occurrence of the digits. Each caption holds its rate exactly
            ' once, so only the percentage changes. If a caption text gets another "21" or "10",
            ' that would be rewritten too.
            Label29.Text = Label29.Text.Replace("21", "22")
            ' With a picked year of 2012, Label30 changes from "ar 10% likmi ..." to "ar 12% likmi
            ' ...". A year of 2013 or later keeps 10%.
            Label30.Text = Label30.Text.Replace("10", "12")
            ' Label32 gets the same 21→22 change as Label29, for the goods-received column.
            Label32.Text = Label32.Text.Replace("21", "22")
            ' Label33 follows Label30's 10→12 change, so both reduced-rate captions show the same
            ' rate in a given year.
            Label33.Text = Label33.Text.Replace("10", "12")
            ' This runs on a different label from Label30, so the "12" just written into Label30
            ' is not turned into "14".
            Label66.Text = Label66.Text.Replace("12", "14")
        End If

100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")
180:    Me.Fields.Add("9")
190:    Me.Fields.Add("10")
200:    Me.Fields.Add("11")
210:    Me.Fields.Add("12")
220:    Me.Fields.Add("13")
230:    Me.Fields.Add("14")
240:    Me.Fields.Add("15")
250:    Me.Fields.Add("16")
260:    Me.Fields.Add("17")
270:    Me.Fields.Add("18")
280:    Me.Fields.Add("19")
290:    Me.Fields.Add("20")
300:    Me.Fields.Add("21")
310:    Me.Fields.Add("22")
320:    Me.Fields.Add("23")
330:    Me.Fields.Add("24")
340:    Me.Fields.Add("25")
350:    Me.Fields.Add("26")
360:    Me.Fields.Add("27")
370:    Me.Fields.Add("28")
380:    Me.Fields.Add("29")
390:    Me.Fields.Add("30")
400:    Me.Fields.Add("31")
410:    Me.Fields.Add("32")
420:    Me.Fields.Add("33")
8080:   Exit Sub

' Erl reports the numbered statement that failed. The error is logged and cleared, and the report
' still runs. If the failure happened before the fields were added, FetchData will fail on its
' first row.
Kļūda:
9020:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
    End Sub

    '***********************************
    ' Apraksts: Pārskata datu padošana atskaites sagatavei
    '***********************************
    Private Sub arpvnzurn_v1_2_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kļūda

30:     eArgs.EOF = False

40:     If fd > frmPVNzurn_v1.IGrid1.Rows.Count - 1 Then
50:         eArgs.EOF = True
60:         Exit Sub
        End If
100:    Me.Fields.Item("1").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 0).Value
110:    Me.Fields.Item("2").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 1).Value
120:    Me.Fields.Item("3").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 2).Value
130:    Me.Fields.Item("4").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 3).Value
140:    Me.Fields.Item("5").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 4).Value
150:    Me.Fields.Item("6").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 5).Value
160:    Me.Fields.Item("7").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 6).Value
170:    Me.Fields.Item("8").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 7).Value
180:    Me.Fields.Item("9").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 8).Value
190:    Me.Fields.Item("10").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 9).Value
200:    Me.Fields.Item("11").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 10).Value
210:    Me.Fields.Item("12").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 11).Value
220:    Me.Fields.Item("13").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 12).Value
230:    Me.Fields.Item("14").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 13).Value
240:    Me.Fields.Item("15").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 14).Value
250:    Me.Fields.Item("16").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 15).Value
260:    Me.Fields.Item("17").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 16).Value
270:    Me.Fields.Item("18").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 17).Value
280:    Me.Fields.Item("19").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 18).Value
290:    Me.Fields.Item("20").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 19).Value
300:    Me.Fields.Item("21").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 20).Value
310:    Me.Fields.Item("22").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 21).Value
320:    Me.Fields.Item("23").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 22).Value
330:    Me.Fields.Item("24").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 23).Value
340:    Me.Fields.Item("25").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 24).Value
350:    Me.Fields.Item("26").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 25).Value
360:    Me.Fields.Item("27").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 26).Value
370:    Me.Fields.Item("28").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 27).Value
380:    Me.Fields.Item("29").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 28).Value
390:    Me.Fields.Item("30").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 29).Value
400:    Me.Fields.Item("31").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 30).Value
410:    Me.Fields.Item("32").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 31).Value
420:    Me.Fields.Item("33").Value = frmPVNzurn_v1.IGrid1.Cells(fd, 32).Value

440:    fd = fd + 1
8080:   Exit Sub

' Setting EOF after a failure ends the report at the failing row instead of fetching forever.
Kļūda:
10000:  Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
9050:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' This runs once before data is fetched. Any error is logged and cleared, so the report goes
    ''' on without this step.
    ''' </summary>
    Private Sub arpvnzurn_v1_2_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kļūda

100:    Call Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub
' The error is only logged here, and the report is not cancelled.
Kļūda:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
