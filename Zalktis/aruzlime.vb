''' <summary>
''' Address sticker printed by Drukas.tmpAdresuuzlime on the sticker printer: the caller puts the
''' recipient's name, street, city and postal code, one per line, in Label1. Everything sits in
''' the report header, so it prints once without data rows. The page is one 89 × 36 mm sticker.
''' </summary>
Public Class aruzlime
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1})
        Me.ReportHeader.Height = 1.220472!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label1
        '
        Me.Label1.Height = 1.220472!
        Me.Label1.Left = 0!
        Me.Label1.MultiLine = True
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 10pt; text-align: left; vertical-align: middle; ddo-char-set: 186"
        Me.Label1.Text = ""
        Me.Label1.Top = 0!
        Me.Label1.Width = 3.307087!
        '
        'Detail
        '
        Me.Detail.Height = 0!
        Me.Detail.Name = "Detail"
        '
        'aruzlime
        '
        Me.MasterReport = False
        Me.MaxPages = 1
        Me.PageSettings.Margins.Bottom = 0.07874016!
        Me.PageSettings.Margins.Left = 0.07874016!
        Me.PageSettings.Margins.Right = 0.07874016!
        Me.PageSettings.Margins.Top = 0.07874016!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 1.417323!
        Me.PageSettings.PaperWidth = 3.503937!
        Me.PrintWidth = 3.307087!
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.Detail)
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
