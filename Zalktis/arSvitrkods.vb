''' <summary>
''' EAN-13 label printed by Drukas.Svītrkodaizdruka on the barcode printer: the caller sets
''' Barcode1's style and its 13-digit Text. The barcode fills the report header, so it prints once
''' without data rows. The page is one 58 × 40 mm label.
''' </summary>
Public Class arSvitrkods
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The header's 1.417323 in height and 2.125984 in width equal the paper size less both
    ''' 0.07874016 in margins.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Barcode1 = New GrapeCity.ActiveReports.SectionReportModel.Barcode()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        CType(Me.Barcode1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Barcode1})
        Me.ReportHeader.Height = 1.417323!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Barcode1
        '
        Me.Barcode1.CaptionPosition = GrapeCity.ActiveReports.SectionReportModel.BarCodeCaptionPosition.Below
        Me.Barcode1.Height = 1.417323!
        Me.Barcode1.Left = 0!
        Me.Barcode1.Name = "Barcode1"
        Me.Barcode1.Style = GrapeCity.ActiveReports.SectionReportModel.BarCodeStyle.EAN_13
        Me.Barcode1.Top = 0!
        Me.Barcode1.Width = 2.125984!
        '
        'Detail
        '
        Me.Detail.Height = 0!
        Me.Detail.Name = "Detail"
        '
        'arSvitrkods
        '
        Me.MasterReport = False
        Me.MaxPages = 1
        Me.PageSettings.Margins.Bottom = 0.07874016!
        Me.PageSettings.Margins.Left = 0.07874016!
        Me.PageSettings.Margins.Right = 0.07874016!
        Me.PageSettings.Margins.Top = 0.07874016!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 1.574803!
        Me.PageSettings.PaperWidth = 2.283465!
        Me.PrintWidth = 2.125984!
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.Detail)
        CType(Me.Barcode1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Barcode1 As GrapeCity.ActiveReports.SectionReportModel.Barcode
End Class
