Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.Data.SectionReportModel
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' Unbound one-page A4 report (MaxPages = 1). Everything printed sits in PageHeader1, while Detail1
''' and PageFooter1 have zero height. Sizes are in inches: 8.267716 − 0.7874016 − 0.1574803 leaves
''' 7.3228 of usable width, so PrintWidth 7.135417 and the 7.086615-wide controls fit inside the
''' margins.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class arlicence
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Disposal is left entirely to the SectionReport base. This override adds no cleanup of its
    ''' own, so any resource added to the class later would need releasing inside the disposing
    ''' branch.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Passing the same flag through keeps the standard dispose pattern for the base report,
        ' whether disposal comes from Dispose or from finalization.
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(arlicence))
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.HronoID = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lbparaksts = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HronoID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbparaksts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail1
        '
        Me.Detail1.Height = 0.0!
        Me.Detail1.Name = "Detail1"
        '
        'Label1
        '
        Me.Label1.Height = 0.1574803!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label1.Text = "SIA ""Paraugs Soft"""
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 7.086615!
        '
        'Label2
        '
        Me.Label2.Height = 0.3149607!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label2.Text = "Adrese: Parauga iela 10, Aizkraukle, Aizkraukles novads, LV-5101" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E-pasts: info" & _
    "@paraugs.example, WWW mājas lapa: www.paraugs.example"
        Me.Label2.Top = 0.1574803!
        Me.Label2.Width = 7.086615!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 0.1!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.472441!
        Me.Line1.Width = 7.086615!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 7.086615!
        Me.Line1.Y1 = 0.472441!
        Me.Line1.Y2 = 0.472441!
        '
        'Label4
        '
        Me.Label4.Height = 0.1574804!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.944882!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label4.Text = "Label4"
        Me.Label4.Top = 0.5511811!
        Me.Label4.Width = 6.141733!
        '
        'Label5
        '
        Me.Label5.Height = 0.1574804!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.944882!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label5.Text = "Label5"
        Me.Label5.Top = 0.7086615!
        Me.Label5.Width = 6.141732!
        '
        'Label6
        '
        Me.Label6.Height = 0.1968504!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Verdana; font-size: 9pt; ddo-char-set: 186"
        Me.Label6.Text = "Datums:"
        Me.Label6.Top = 1.771654!
        Me.Label6.Width = 3.700788!
        '
        'Label7
        '
        Me.Label7.Height = 0.1574802!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 1.023622!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label7.Text = "Juridiskā vai deklarējamā adrese:"
        Me.Label7.Top = 0.8661418!
        Me.Label7.Width = 6.062992!
        '
        'Label8
        '
        Me.Label8.Height = 0.2362205!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "color: Black; font-size: 15.75pt; font-weight: bold; text-align: center; ddo-cha" & _
    "r-set: 186"
        Me.Label8.Text = "Licence Nr."
        Me.Label8.Top = 1.456693!
        Me.Label8.Width = 7.086615!
        '
        'Label9
        '
        Me.Label9.Height = 0.1574804!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 1.023622!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label9.Text = "Label9"
        Me.Label9.Top = 1.023622!
        Me.Label9.Width = 6.062992!
        '
        'Label11
        '
        Me.Label11.Height = 0.1574804!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 1.023622!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label11.Text = "Label11"
        Me.Label11.Top = 1.181102!
        Me.Label11.Width = 6.062992!
        '
        'Label12
        '
        Me.Label12.Height = 0.1574804!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0.0!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label12.Text = "Vieta: Aizkrauklē"
        Me.Label12.Top = 1.653543!
        Me.Label12.Width = 3.385827!
        '
        'Label13
        '
        Me.Label13.Height = 0.1574804!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 1.023622!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label13.Text = "Label13"
        Me.Label13.Top = 1.338583!
        Me.Label13.Width = 6.062992!
        '
        'TextBox1
        '
        Me.TextBox1.Height = 0.3181099!
        Me.TextBox1.Left = 0.0!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.TextBox1.Text = "TextBox1"
        Me.TextBox1.Top = 2.007874!
        Me.TextBox1.Width = 7.086615!
        '
        'TextBox2
        '
        Me.TextBox2.Height = 0.2!
        Me.TextBox2.Left = 0.0!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.TextBox2.Text = "TextBox2"
        Me.TextBox2.Top = 2.598425!
        Me.TextBox2.Width = 7.086615!
        '
        'TextBox3
        '
        Me.TextBox3.Height = 0.1574804!
        Me.TextBox3.Left = 3.228347!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.TextBox3.Text = "(paraksts)"
        Me.TextBox3.Top = 2.755906!
        Me.TextBox3.Width = 1.0!
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.TextBox3, Me.Label4, Me.Label1, Me.Line1, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label11, Me.Label12, Me.Label13, Me.TextBox1, Me.TextBox2, Me.HronoID, Me.lbparaksts})
        Me.PageHeader1.Height = 2.913386!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'HronoID
        '
        Me.HronoID.Height = 0.2!
        Me.HronoID.HyperLink = Nothing
        Me.HronoID.Left = 0.0!
        Me.HronoID.Name = "HronoID"
        Me.HronoID.Style = ""
        Me.HronoID.Text = "HronoID"
        Me.HronoID.Top = 0.5511811!
        Me.HronoID.Visible = False
        Me.HronoID.Width = 0.7874016!
        '
        'lbparaksts
        '
        Me.lbparaksts.Height = 0.2!
        Me.lbparaksts.HyperLink = Nothing
        Me.lbparaksts.Left = 0.0!
        Me.lbparaksts.Name = "lbparaksts"
        Me.lbparaksts.Style = ""
        Me.lbparaksts.Text = ""
        Me.lbparaksts.Top = 0.8236221!
        Me.lbparaksts.Visible = False
        Me.lbparaksts.Width = 0.7291339!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'arlicence
        '
        Me.MasterReport = False
        Me.MaxPages = 1
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.0!
        Me.PageSettings.Margins.Left = 0.7874016!
        Me.PageSettings.Margins.Right = 0.1574803!
        Me.PageSettings.Margins.Top = 0.3937008!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = GrapeCity.ActiveReports.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 7.135417!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norm" & _
            "al; font-size: 10pt; color: Black; ddo-char-set: 186", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ddo-char-set: 186", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
            "lic; ddo-char-set: 186", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold; ddo-char-set: 186", "Heading3", "Normal"))
        Me.WatermarkSizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HronoID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbparaksts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
	''' <summary>
	''' Zero-height section. FetchData ends the data on the first fetch, so this section adds
	''' nothing to the page and every printed control lives in PageHeader1.
	''' </summary>
	Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
	''' <summary>
	''' Top row of the header at 0, full 7.086615 width. Its text is fixed in the designer and never
	''' changed at run time.
	''' </summary>
	Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Fixed two-row contact block, split by a CR LF pair. Its height 0.3149607 is two rows of
	''' 0.1574803, and it starts at 0.1574803, so it ends at 0.472441, exactly where Line1 is drawn.
	''' </summary>
	Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Horizontal rule with Y1 = Y2 = 0.472441, so it has zero height. It spans X1 0 to X2
	''' 7.086615, the same width as the full-width labels above it.
	''' </summary>
	Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
	''' <summary>
	''' Recipient line, built from Vards and Name in DataInitialize. Left 0.944882 plus width
	''' 6.141733 gives 7.086615, so right alignment puts its text flush with the other full-width
	''' controls. If the query returns no row, the designer text "Label4" stays.
	''' </summary>
	Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Registration or personal code line at 0.7086615, which is 0.5511811 + 0.1574804. The
	''' recipient rows are stacked at that 0.1574804 pitch.
	''' </summary>
	Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Date line near the bottom of the block, in Verdana rather than the sheet's Arial.
	''' DataInitialize replaces "Datums:" with the formatted licence date followed by the month name
	''' from Dažādi.Menesii.
	''' </summary>
	Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Fixed caption for the address rows that follow. Label9, Label11 and Label13 sit at 1.023622,
	''' 1.181102 and 1.338583, each one pitch of about 0.1575 below the last.
	''' </summary>
	Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Title row at 15.75pt bold. DataInitialize appends DocNr, so with no matching row the
	''' designer text prints without a number.
	''' </summary>
	Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Street row. Left 1.023622 plus width 6.062992 ends at 7.086614, in line with the other
	''' right-aligned rows.
	''' </summary>
	Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' City or county row, second of the three address parts.
	''' </summary>
	Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Fixed place text at 1.653543, directly above the date line at 1.771654. Both are
	''' left-aligned, unlike the right-aligned recipient block.
	''' </summary>
	Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Postal code row. It ends at 1.338583 + 0.1574804 = 1.496, overlapping the top of the title
	''' at 1.456693.
	''' </summary>
	Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Body that receives the whole numbered term list. For text that names neither product, the
	''' Else branch clears it, so only terms 30 and 31 are printed, and the name replacement then
	''' applies to those two alone.
	''' </summary>
	Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	''' <summary>
	''' Small caption under the signature line. Its top of 2.755906 plus height 0.1574804 gives
	''' 2.9133864, which matches PageHeader1's height, so it is the lowest control in the header.
	''' </summary>
	Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	''' <summary>
	''' Zero-height footer. Nothing is placed in it, so the bottom margin of 0 is the only space
	''' below the header.
	''' </summary>
	Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
	''' <summary>
	''' Hidden label that carries the record id. Its Text must hold an integer before the report
	''' runs, because DataInitialize parses it with CInt. Any other text raises and ends in the
	''' error handler with the fields left unfilled.
	''' </summary>
	Friend WithEvents HronoID As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Signature line at 2.598425. It gets either the company line ending with Sistēmdati.LietName
	''' or, when lbparaksts has text, that text unchanged.
	''' </summary>
	Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	''' <summary>
	''' Hidden label that carries an optional signature text. When it is empty, the signature line
	''' with LietName is printed. When it has text, that text is printed instead and the header is
	''' tinted by product.
	''' </summary>
	Friend WithEvents lbparaksts As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Holds every visible control, including the two hidden carriers. Its height 2.913386 ends at
	''' the bottom of TextBox3. BackColor is set only when a signature text is supplied, so an
	''' unsigned licence keeps the default background.
	''' </summary>
	Friend WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader

	''' <summary>
	''' Fills every header field from one row of Hrono joined to Hronokont (Tips = 1) and Personal.
	''' It runs once, before any data fetch. Statements carry numeric labels because the error
	''' handler passes Erl, which reports the last numbered label reached before the failure.
	''' </summary>
	Private Sub Zalktis_DataInitialize(sender As System.Object, e As System.EventArgs) Handles MyBase.DataInitialize
        ' Set True only for the Zalktis text. It stays False for the Welvadex text and for unknown
        ' text, and False triggers the name replacement after all terms are built.
        Dim atjaunota As Boolean
        ' Licence date. It is shown in the date line, fed into the key generator and compared
        ' against the fixed cutoff that selects the wording of Welvadex term 29.
        Dim s As Date

10:     On Error GoTo Err_
15:
16:
17:
20:
30:
40:     Dim lic As String = ""
50:     Dim major As Integer = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major
        ' The Zalktis version comes from the running assembly, so the printed version and the
        ' licence key follow the build number. Version 5.3 prints "5.3" and passes 5 and 3 to the
        ' key generator. The Welvadex branch reads its version from GetAtslega settings instead.
        Dim minor As Integer = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor
        '4. Iegūstam nepieciešamos iestādes datus
        '3. daļa
102:    Using komandaSQLUzd As New OleDb.OleDbCommand("", DBcnn)
103:        '------------------------------------------------------
            '------------------------------------------------------
260:        komandaSQLUzd.CommandText = "SELECT * FROM Hrono, Hronokont, Personal " & _
             " WHERE Hrono.HronoID = Hronokont.HronoID " & _
             " AND Hrono.PersonalID=Personal.PersonalID " & _
             " AND Hrono.HronoID = ? " & _
             " AND Hronokont.Tips = 1"
            ' OleDb binds "?" placeholders by position and ignores the parameter name, so the
            ' order of Parameters must match the order of "?" in the SQL. Only the first row read
            ' is used, so any further Tips = 1 rows are ignored.
            komandaSQLUzd.Parameters.AddWithValue("@HronoID", CInt(HronoID.Text))
270:        Dim lasītājs As OleDb.OleDbDataReader = komandaSQLUzd.ExecuteReader
            '------------------------------------------------------
300:        If lasītājs.Read Then
310:            Label4.Text = "KAM:Juridiskā vai fiziskā persona: " & CStr(lasītājs("Vards")) & " " & CStr(lasītājs("Name"))
320:            Label5.Text = "Reģistrācijas numurs/personas kods: " & CStr(lasītājs("NMRnr"))

330:            Label9.Text = " -iela/māja: " & CStr(lasītājs("Adressstreet"))
340:            Label11.Text = "-pilsēta/novads: " & CStr(lasītājs("Adresscity"))
350:            Label13.Text = "-pasta indekss: " & CStr(lasītājs("Pastaindekss"))

360:            Label8.Text = "Licence Nr. " & CStr(lasītājs("DocNr"))
370:            s = lasītājs("Datums")
380:            Label6.Text = "Datums: " & s.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(CDate(lasītājs("Datums")).Month)

                ' DocNr is split at its first dash into number and year. For example, "12-2020"
                ' gives t1 = 3, nr = 12 and gads = 2020. Without a dash, Left gets length −1 and
                ' raises. A non-numeric part fails the Integer conversion. Both cases end in the
                ' error handler.
                Dim t1, nr, gads As Integer
400:            t1 = InStr(lasītājs("DocNr"), "-")
410:            nr = Left(lasītājs("DocNr"), t1 - 1)
420:            gads = Mid(lasītājs("DocNr"), t1 + 1)
                '---------------------------------------------------------
430:            If InStr(lasītājs("Text"), "Zalktis") > 0 Then
440:                '---------------------------------------------------------
                    '1. Licences teksts Zalktij
                    '---------------------------------------------------------
442:                lic = "1.  Šī licence nosaka ZALKTIS " & major & "." & minor & " .xxxx.versijas lietošanas tiesības, to apjomu un ierobežojumus. " & _
     "Ar Zalktis versiju " & major & "." & minor & _
     ".xxxx. šīs licences atslēga ir " & Licencēšana.Psw_ar_lic_datumu_veidosana(major, minor, nr, gads, s)
452:                atjaunota = True
460:                '---------------------------------------------------------
                ElseIf InStr(lasītājs("Text"), "Welvadex") > 0 Then
470:                '---------------------------------------------------------
                    '1. Licences teksts Krivulim
                    '---------------------------------------------------------
480:                lic = "1.  Šī licence nosaka WELVADEX " + GetAtslega("frmrekinspar-welvadexmajor") + "." + _
            GetAtslega("frmrekinspar-welvadexminor") + " .xxxx.versijas lietošanas tiesības, to apjomu un ierobežojumus. " & _
     "Ar Welvadex versiju " + GetAtslega("frmrekinspar-welvadexmajor") + "." + GetAtslega("frmrekinspar-welvadexminor") & ".xxx. šīs licences atslēga ir " & _
      Licencēšana.Psw_ar_lic_datumu_veidosana(Val(GetAtslega("frmrekinspar-welvadexmajor")), Val(GetAtslega("frmrekinspar-welvadexminor")), nr, gads, s)
481:                atjaunota = False
482:                '---------------------------------------------------------
                Else
                    '---------------------------------------------------------
483:                MessageBox.Show("Problēma ar AtslēgasTeksts - " & CStr(lasītājs("Hronokont.Teksts")),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Error)
490:                '------------------------------------------------------
                End If
500:            '------------------------------------------------------
            End If
            '-------------------------------------------------------------------------------------------------------------
            '2. Licences visādi pārējie teikumi
            '-------------------------------------------------------------------------------------------------------------
530:        TextBox1.Text = lic & Chr(13) & Chr(10) & _
    "2.  Šī licence pēc skaita ir 1 (viens) gabals. Turpmāk licences tekstā ar 1(vienu) gabalu licenci jāsaprot kā vienu licenci. " & Chr(13) & Chr(10) & _
    "3.  Turpmāk īsuma labad šajā licencē grāmatvedības datorprogrammu ""Zalktis"" tiek saukta par ZALKTI." & Chr(13) & Chr(10) & _
                 "4.  Šī licence nenosaka ZALKTIS pārējās versijas, izņemot šīs licences 1.punktā norādīto versiju, lietošanas tiesības." & Chr(13) & Chr(10) & _
                 "5.  Autortiesības uz Zalkti, ko izstrādā Pēteris Liepa, pieder tikai Pēterim Liepam. Pēc līguma SIA ""Paraugs Soft"" pārstāv viņu attiecībās ar Zalktis lietotājiem." & Chr(13) & Chr(10) & _
                 "6.  Autortiesības uz Zalkti aizsargā Latvijas Republikas likums ""Autortiesību likums"", kā arī citi, intelektuālā īpašuma tiesību aizsardzību regulējošie normatīvie akti." & Chr(13) & Chr(10) & _
     "7.  Šī licence nepiešķir Jums jebkāda veida autora vai īpašuma tiesības uz Zalkti, tā kopijām, tā daļām vai tā daļu kopijām." & Chr(13) & Chr(10) & _
     "8.  Šī licence neatļauj Jums modificēt, adaptēt, tulkot, dekompilēt, dizasemblēt Zalkti." & Chr(13) & Chr(10) & _
     "9.  Šī licence piešķir Jums tikai Zalktis lietošanas tiesības, ņemot vērā papildus šajā licencē noteiktus ierobežojumus." & Chr(13) & Chr(10) & _
     "10. Neatkarīgi no mūsu norādēm vai ieteikuma Zalktis, kā jebkuri citi literārie darbi, piemērotība un lietošana Jūsu vajadzībām ir tikai Jūsu kompetencē. Jūs pieņemat Zalkti tādu, kāda tā ir." & Chr(13) & Chr(10) & _
     "11. Mēs negarantējam, ka Zalktis atbilst Jūsu vai normatīvo aktu prasībām un ir bez kļūdām un pasargāts no pārtraukumiem. Mēs neuzņemamies atbildību par Zalktī ievadīto personas datu apstrādi, kā arī par zaudējumiem, kas radušies Zalktis lietošanas laikā." & Chr(13) & Chr(10) & _
     "12. Jūs varat atteikt šo licenci 30 dienu laikā no tās sastādīšanas datuma. Tādā gadījumā Jums jāatsūta šī licence kopā ar pielikumu(-iem), kas bija nodota kopā ar šo licenci, un atteikuma vēstuli ar lūgumu atmaksāt atlīdzību par šo licenci. Mēs pēc to saņemšanas atmaksājam atlīdzību 30 dienu laikā. Jebkuros citos gadījumos atlīdzība(samaksa) par licenci netiek atmaksāta." & Chr(13) & Chr(10) & _
     "13. Ar Zalktis palīdzību Jūsu veidots datubāzes fails vai faili ir Jūsu īpašums." & Chr(13) & Chr(10) & _
     "14. Zalktis jaunākās versijas ir Zalktis ar jebkuriem lielākiem numuriem nekā esošā vai lietotā versija." & Chr(13) & Chr(10) & _
     "15. Lai iegūtu licenci uz jaunākām versijām, ir jāiegūst jauna licence uz jaunākām versijām pēc mūsu noteiktā cenrāža." & Chr(13) & Chr(10) & _
     "16. Šī licence ir derīga, ja Jūs esat apmaksājis ar to pašu licences numuru mūsu sastādīto rēķinu par licenci." & Chr(13) & Chr(10) & _
     "17. Pēc mūsu ieskata atlīdzības rēķins var tikt apmaksājams ar iepriekšējo apmaksu." & Chr(13) & Chr(10) & _
     "18. Viena licence atļauj Jums izmantot Zalkti uz 1 (viena) datora vai arī datortīklā, bet tikai uz 1 (viena) datora. Šim datoram ir jābūt Jūsu īpašumā vai atļautā lietošanā." & Chr(13) & Chr(10) & _
     "19. Jums ir atļauts Zalkti kopēt uz 1 (viena) rezerves diska vai 1 (viena) cita rezerves datu nesēja. Zalktis kopija uz rezerves diska vai cita rezerves datu nesēja jāietver ziņas par mūsu autora mantiskām tiesībām uz Zalkti." & Chr(13) & Chr(10) & _
     "20. Jums nav tiesību nodot vai pārdot citām personām Zalkti vai Zalktis kopiju, vai tās daļas, tās daļas kopiju." & Chr(13) & Chr(10) & _
     "21. Jums ir tiesības fiziski pārnest Zalkti no viena datora uz citu datoru, bet jebkurā momentā Zalktis tiktu lietota uz 1 (viena) datora saskaņā ar šās licences 18.punktu." & Chr(13) & Chr(10) & _
     "22. Kad Jūs pārkāpjat šās licences noteikumus, paredzētās tiesības vai tās ierobežojumus, šī licence automātiski zaudē spēku bez īpaša mūsu paziņojuma." & Chr(13) & Chr(10) & _
     "23. Jums pastāvīgi jānodrošina datu ievade Zalktī, lai gūtu Zalktis elektroniskajā rokasgrāmatā paredzētās atskaites un izdrukas." & Chr(13) & Chr(10) & _
     "24. Jums regulāri jāveic datubāzes failu rezerves kopēšana uz disketēm, diskiem, citiem cietiem diskiem vai uz citu datoru, lai saglabātu ievadītus datus datora avārijas gadījumā. Tam nolūkam var izmantot citas dažādas datorprogrammas, kuras spējīgas veikt to funkciju, lai vēlāk var atjaunot datubāzes failus pēc avārijas seku likvidēšanas." & Chr(13) & Chr(10) & _
     "25. Mēs neatbildam par datora avārijām vai defektiem, kas radušies datora, datora vīrusa, operacionālās sistēmas, Zalktis vai jebkādu citu datorprogrammu nepareizas ekspluatācijas rezultātā. Mēs nenesam atbildību par zaudējumiem, kas radies Zalktis instalēšanas vai lietošanas laikā. Mēs pēc papildus vienošanās varam pret samaksu diagnosticēt defektu un ieteikt to novēršanas veidu. " & CStr(IIf(CDate(lasītājs("Datums")) > #11/12/2015#, "Jūs piekrītat, ka mēs varam automātiski saņemt no Zalktis ziņojumus par Zalktis darbību un tās kļūdām ar mērķi Zalkti uzlabot.", "")) & Environment.NewLine &
     "26. Jūs varat jebkurā brīdī pārtraukt licences izmantošanu, iznīcinot Zalkti un visas tās rezerves kopijas, lai kādā formā tās arī nebūtu." & Chr(13) & Chr(10) & _
     "27. Neskaidrību gadījumā Jūs varat saņemt bezmaksas atbildes no mums ar e-pasta starpniecību." & Chr(13) & Chr(10)
            '-------------------------------------------------------------------------------------------------------------
            'M ir tikai 1 versija
            '-------------------------------------------------------------------------------------------------------------
600:        If InStr(lasītājs("Text"), "Zalktis") > 0 Then
610:            '--------------------------------------------------------------------
                '28. 1 versijas Zalktij
                '-----PA VISU CENRAD--------------------------------------------------------------
618:            TextBox1.Text &= "28. Šī licence ir terminēta un darbojas uz 3 (trīs) gadiem. " &
                 "Ja jūs izmantojat Zalktis jaunāko versiju ar derīgu jaunu licenci, šī licence zaudē spēku ar " &
                 "Zalktis jaunās versijas uzstādīšanu uz tā paša datora, uz kura bija ar šīs licences atļauta Zalktis attiecīgā versija." & Chr(13) & Chr(10)
619:            TextBox1.Text &= "29. Šai licencei mēs dodam iespēju saņemt Zalktis instalētāja kopiju " &
                 "caur interneta mājas lapu www.paraugs.example 3 gadus " &
                 "no licences izrakstīšanas datuma. Zalktis minimālā elektroniskā rokasgrāmata ietilpst Zalktis instalētājā." & Chr(13) & Chr(10)

690:            '-------------------------------------------------------------
            ElseIf InStr(lasītājs("Text"), "Welvadex") > 0 Then
700:            '--------------------------------------------------------------------
                '28. 1 versijas Krivulim
                '--------------------------------------------------------------------
710:            TextBox1.Text &= "28. Šī licence ir terminēta un darbojas uz 3 (trīs) gadiem no licences izrakstīšanas datuma. " & _
                 "Ja jūs izmantojat Zalktis jaunāko versiju ar derīgu jaunu licenci, šī licence zaudē spēku ar " & _
                 "Zalktis jaunās versijas uzstādīšanu uz tā paša datora, uz kura bija ar šīs licences atļauta Zalktis attiecīgā versija." & Chr(13) & Chr(10)
720:            TextBox1.Text &= CStr(IIf(s >= #12/1/2015#, "29. Šai licencei vai pa e-pastu mēs dodam līdzi paskaidrojuma lapu par iespēju saņemt Welvadex instalētāja kopiju " &
                 "caur internetu 2 gadus " &
                 "no licences izrakstīšanas datuma. Welvadex minimālā elektroniskā rokasgrāmata ietilpst Welvadex instalētājā.",
                    "29. Šai licencei mēs dodam Jums pielikumu – CD-ROM disks ar Welvadex kopiju instalētāja veidā. Welvadex elektroniskā rokasgrāmata ietilpst Welvadex instalētājā.")) & Chr(13) & Chr(10)
730:            '-------------------------------------------------------------
            Else
                '-----------------------------------------------------------------------
740:            TextBox1.Text = ""
750:            '-------------------------------------------------------------
            End If
            '-------------------------------------------------------------------------------------------------------------
            '30,31. Licences beigu daļa Zalktij
            '-------------------------------------------------------------------------------------------------------------
980:        TextBox1.Text &= "30. Jums ir jāveic visi iespējamie pasākumi, lai jūsu darbinieki, pārstāvji vai citas personas lietotu Zalkti tikai atbilstoši šīs licences noteikumiem, ar kuriem Jums attiecīgās personas ir jāiepazīstina." & Chr(13) & Chr(10)
990:        TextBox1.Text &= "31. Ja rodas jautājumi, kuri nav noregulēti šajā licencē, galīgā atbilde vai izskaidrojumi ir iegūstami tikai no mums."
1000:       '-------------------------------------------------------------------------------------------------------------
            ' This must stay after terms 30–31 are appended, since they also name the program.
            ' Replace is case-sensitive and also matches inside longer words, so "Zalktis" becomes
            ' "Welvadex" and "ZALKTIS" becomes "WELVADEX". Forms that do not start with these
            ' three spellings are left unchanged.
            If atjaunota = False Then
                ' Each Replace works on the result of the previous one, so the order matters only
                ' where spellings overlap, and these three do not. Traced through: "Zalktis 5.3"
                ' becomes "Krivulis 5.3", "ZALKTIS" becomes "KRIVULIS", "Zalktī" becomes
                ' "Krivulī", and "Zalkti" inside "Zalktij" gives "Krivulij". The replacement also
                ' rewrites the quoted name in term 3 and the www address text only where these
                ' exact spellings occur.
                TextBox1.Text = TextBox1.Text.Replace("Zalkti", "Krivuli").Replace("ZALKTI", "KRIVULI").Replace("Zalktī", "Krivulī")
            End If

            '-------------------------------------------------------------------------------------------------------------
            If lbparaksts.Text = "" Then
                '-----------------------------------------------------------------------
1300:           TextBox2.Text = "SIA ""Paraugs Soft"" vārdā pēc pilnvaras: ____________________________ / " + Sistēmdati.LietName + " /"
                '-------------------------------------------------------------
            Else
                ' A supplied signature replaces the whole signature line, including the LietName
                ' part.
                TextBox2.Text = lbparaksts.Text
                '-------------------------------------------------------------

                If InStr(lasītājs("Text"), "Zalktis") > 0 Then
                    ' The tint shows which product a signed licence is for: light yellow for
                    ' Zalktis.
                    PageHeader1.BackColor = Color.LightYellow
                Else
                    ' Light green covers the Welvadex text and any unrecognised text.
                    PageHeader1.BackColor = Color.LightGreen
                End If
                '---------------------------------------------------------
            End If

1510:       lasītājs.Close()
1520:       '----------------------------------------------------
        End Using
' Common exit for the normal path and for the error handler.
Beigas:
9000:   Exit Sub
        '----------------------------------------------------------------------------------------------------------------------------------
Err_:   'Katram gadījumam jāievieš kļūdu ķeršanas rutīna, lai pie kļūdām programma nesabrūk      
9030:   Call ErrorSystem.Kluda("arlicence", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
        ' After the error is logged, control returns to the exit and is not rethrown. The report
        ' still renders with whatever fields were filled before the failure.
        GoTo Beigas
    End Sub

    ''' <summary>
    ''' Sets EOF on the first fetch, so the report has no data rows and prints only the header
    ''' filled in DataInitialize.
    ''' </summary>
    Private Sub argrama_FetchData(ByVal sender As System.Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        ' No data source is bound and no fields are added, so there is nothing to fetch.
        ' Everything printed comes from the header filled in DataInitialize.
        eArgs.EOF = True
    End Sub

	''' <summary>
	''' Runs when the report starts. It changes only the copy count on the document's printer
	''' settings and leaves paper, margins and orientation as set in InitializeComponent.
	''' </summary>
	Private Sub arlicence_ReportStart(sender As System.Object, e As System.EventArgs) Handles MyBase.ReportStart
		' Forces a single copy, whatever copy count the printer settings held.
		Me.Document.Printer.PrinterSettings.Copies = 1

	End Sub
End Class
