<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class araploksne
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer.
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(araploksne))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanGrow = False
        Me.Detail.Height = 0.01041667!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label15, Me.Label2, Me.Label11, Me.Label12, Me.Label13, Me.Label14})
        Me.ReportHeader.Height = 6.302083!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label15
        '
        Me.Label15.Angle = 2700
        Me.Label15.Height = 2.927953!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 0.07874018!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 9.75pt; text-align: left; vertical-align: top; ddo-char-set: 186"
        Me.Label15.Text = "Label15"
        Me.Label15.Top = 0!
        Me.Label15.Width = 1.305003!
        '
        'Label2
        '
        Me.Label2.Angle = 2700
        Me.Label2.Height = 3.371353!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.07874016!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 12pt; text-align: center; text-justify: auto; vertical-align: top; d" &
    "do-char-set: 186"
        Me.Label2.Text = "Label2"
        Me.Label2.Top = 2.927953!
        Me.Label2.Width = 1.791339!
        '
        'Label11
        '
        Me.Label11.Angle = 2700
        Me.Label11.Height = 2.927953!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 1.942914!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9.75pt; text-align: right; vertical-align: top; ddo-char-set: 186"
        Me.Label11.Text = "Label11"
        Me.Label11.Top = 0!
        Me.Label11.Width = 1.305004!
        '
        'Label12
        '
        Me.Label12.Angle = 2700
        Me.Label12.Height = 2.927953!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 1.295669!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 9.75pt; text-align: right; vertical-align: top; ddo-char-set: 186"
        Me.Label12.Text = "Label12"
        Me.Label12.Top = 0!
        Me.Label12.Width = 1.305003!
        '
        'Label13
        '
        Me.Label13.Angle = 2700
        Me.Label13.Height = 2.927953!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 0.6377953!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 9.75pt; text-align: right; vertical-align: top; ddo-char-set: 186"
        Me.Label13.Text = "Label13"
        Me.Label13.Top = 0!
        Me.Label13.Width = 1.305003!
        '
        'Label14
        '
        Me.Label14.Angle = 2700
        Me.Label14.Height = 2.927953!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0.07874016!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 9.75pt; text-align: right; vertical-align: top; ddo-char-set: 186"
        Me.Label14.Text = "Label14"
        Me.Label14.Top = 0!
        Me.Label14.Width = 1.305003!
        '
        'ReportFooter
        '
        Me.ReportFooter.Height = 0.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'araploksne
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.3937008!
        Me.PageSettings.Margins.Left = 0.3937008!
        Me.PageSettings.Margins.Right = 0.0!
        Me.PageSettings.Margins.Top = 0.3937008!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 8.661417!
        Me.PageSettings.PaperKind = GrapeCity.ActiveReports.Printing.PaperKind.DLEnvelope
        Me.PageSettings.PaperWidth = 4.330709!
        Me.PrintWidth = 3.291667!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; f" &
            "ont-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: b" &
            "old; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; f" &
            "ont-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
