<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class aralgusaraksts8
    Inherits GrapeCity.ActiveReports.SectionReport
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aralgusaraksts8))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field5, Me.Field6, Me.Line1})
        Me.Detail.Height = 0.1979167!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Field5
        '
        Me.Field5.DataField = "Kods"
        Me.Field5.Height = 0.1965278!
        Me.Field5.Left = 0.0!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Field5.Text = "Kods"
        Me.Field5.Top = 0.0!
        Me.Field5.Width = 1.633!
        '
        'Field6
        '
        Me.Field6.DataField = "Summa"
        Me.Field6.Height = 0.1965278!
        Me.Field6.Left = 1.633!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.Field6.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field6.Text = "Summa"
        Me.Field6.Top = 0.0!
        Me.Field6.Width = 1.714!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Width = 7.086805!
        Me.Line1.X1 = 7.086805!
        Me.Line1.X2 = 0.0!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.Label8, Me.Label9, Me.Label10, Me.Label15, Me.Label16, Me.Label17, Me.Label32, Me.Label33})
        Me.ReportHeader.Height = 1.229167!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label6
        '
        Me.Label6.Height = 0.1972222!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.117!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 11.5pt; text-align: center; ddo-char-set: 186"
        Me.Label6.Text = "IIN sadalījums pa teritoriju kodiem, pielikums pie algu aprēķinu saraksta Nr."
        Me.Label6.Top = 0.6888889!
        Me.Label6.Width = 5.687!
        '
        'Label8
        '
        Me.Label8.Height = 0.1965278!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label8.Text = "Firmas,organiz.nosaukums"
        Me.Label8.Top = 0.0!
        Me.Label8.Width = 1.575!
        '
        'Label9
        '
        Me.Label9.Height = 0.1972222!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.0!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label9.Text = "Adrese:"
        Me.Label9.Top = 0.1965278!
        Me.Label9.Width = 1.575!
        '
        'Label10
        '
        Me.Label10.Height = 0.1965278!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label10.Text = "Nodokļu maks. reģ. Nr."
        Me.Label10.Top = 0.39375!
        Me.Label10.Width = 1.575!
        '
        'Label15
        '
        Me.Label15.Height = 0.1965278!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 1.575!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label15.Text = "Label15"
        Me.Label15.Top = 0.0!
        Me.Label15.Width = 3.050694!
        '
        'Label16
        '
        Me.Label16.Height = 0.1967008!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0.6299213!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label16.Text = "Label16"
        Me.Label16.Top = 0.197!
        Me.Label16.Width = 3.700788!
        '
        'Label17
        '
        Me.Label17.Height = 0.1965278!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 1.575!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label17.Text = "Label17"
        Me.Label17.Top = 0.39375!
        Me.Label17.Width = 2.755556!
        '
        'Label32
        '
        Me.Label32.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Height = 0.1972222!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 5.855!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 11.5pt; text-align: center; ddo-char-set: 186"
        Me.Label32.Text = "Label32"
        Me.Label32.Top = 0.689!
        Me.Label32.Width = 0.7875!
        '
        'Label33
        '
        Me.Label33.Height = 0.1972222!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 1.96875!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label33.Text = "Label33"
        Me.Label33.Top = 0.9840278!
        Me.Label33.Width = 3.149306!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line7, Me.Label25, Me.Field10})
        Me.ReportFooter.Height = 0.21875!
        Me.ReportFooter.KeepTogether = True
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Line7
        '
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 0.0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.0!
        Me.Line7.Width = 7.086805!
        Me.Line7.X1 = 0.0!
        Me.Line7.X2 = 7.086805!
        Me.Line7.Y1 = 0.0!
        Me.Line7.Y2 = 0.0!
        '
        'Label25
        '
        Me.Label25.Height = 0.1965278!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0.4520001!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label25.Text = "Pavisam kopā:"
        Me.Label25.Top = 0.0!
        Me.Label25.Width = 1.18125!
        '
        'Field10
        '
        Me.Field10.DataField = "Summa"
        Me.Field10.Height = 0.1965278!
        Me.Field10.Left = 1.63325!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
        Me.Field10.Style = "text-align: right"
        Me.Field10.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field10.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.Field10.Text = "Summa"
        Me.Field10.Top = 0.0!
        Me.Field10.Width = 1.71375!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label18, Me.Label19})
        Me.PageHeader.Height = 0.3229167!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label18
        '
        Me.Label18.Height = 0.2951389!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 0.0!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 9pt; text-align: center; text-decoration: underline; ddo-char-set: 18" &
    "6"
        Me.Label18.Text = "Teritorijas kods"
        Me.Label18.Top = 0.0!
        Me.Label18.Width = 1.633!
        '
        'Label19
        '
        Me.Label19.Height = 0.2951389!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 1.633!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 9pt; text-align: center; text-decoration: underline; ddo-char-set: 18" &
    "6"
        Me.Label19.Text = "Iedzīvotāju ienākuma nodokļa summa"
        Me.Label19.Top = 0.0!
        Me.Label19.Width = 2.349!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6, Me.Field3, Me.Label4, Me.Label5, Me.Field4})
        Me.PageFooter.Height = 0.1666667!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.1965278!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.96875!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 5.118055!
        '
        'Line6
        '
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.0!
        Me.Line6.Width = 7.086805!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 7.086805!
        Me.Line6.Y1 = 0.0!
        Me.Line6.Y2 = 0.0!
        '
        'Field3
        '
        Me.Field3.Height = 0.1576389!
        Me.Field3.Left = 0.3152778!
        Me.Field3.Name = "Field3"
        Me.Field3.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field3.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field3.Text = "Lpp."
        Me.Field3.Top = 0.0!
        Me.Field3.Width = 0.3145833!
        '
        'Label4
        '
        Me.Label4.Height = 0.1576389!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = ""
        Me.Label4.Text = "Lpp."
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 0.39375!
        '
        'Label5
        '
        Me.Label5.Height = 0.1576389!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.6298611!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = ""
        Me.Label5.Text = ",kopā:"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 0.4722222!
        '
        'Field4
        '
        Me.Field4.Height = 0.1576389!
        Me.Field4.Left = 1.102083!
        Me.Field4.Name = "Field4"
        Me.Field4.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field4.Text = "Field4"
        Me.Field4.Top = 0.0!
        Me.Field4.Width = 0.2368056!
        '
        'aralgusaraksts8
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 7.127778!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bo" & _
                    "ld; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading" & _
                    "1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; f" & _
                    "ont-weight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inheri" & _
                    "t", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bo" & _
                    "ld; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading" & _
                    "3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
