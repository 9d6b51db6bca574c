''' <summary>
''' Product label printed by Drukas.Svītrkodaizdruka1 on the barcode printer: the name
''' (TextBox2) on top, the EAN-13 barcode (Barcode1) below it, then the product code (TextBox1)
''' and the price (TextBox3), all set by the caller. Everything sits in the report header, so it
''' prints once without data rows. The page is one 58 × 40 mm label.
''' </summary>
Public Class arSvitrkods1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Controls stack without overlap: name to 0.3149606 in, barcode to 1.1417323 in, then code and
    ''' price side by side from 1.181102 in, each half the width.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Barcode1 = New GrapeCity.ActiveReports.SectionReportModel.Barcode()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox2, Me.Barcode1, Me.TextBox1, Me.TextBox3})
        Me.ReportHeader.Height = 1.417323!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'TextBox2
        '
        Me.TextBox2.CanGrow = False
        Me.TextBox2.Height = 0.3149606!
        Me.TextBox2.Left = 0!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-size: 8pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.TextBox2.Text = ""
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 2.125984!
        '
        'Barcode1
        '
        Me.Barcode1.CaptionPosition = GrapeCity.ActiveReports.SectionReportModel.BarCodeCaptionPosition.Below
        Me.Barcode1.Height = 0.8267717!
        Me.Barcode1.Left = 0!
        Me.Barcode1.Name = "Barcode1"
        Me.Barcode1.Style = GrapeCity.ActiveReports.SectionReportModel.BarCodeStyle.EAN_13
        Me.Barcode1.Top = 0.3149606!
        Me.Barcode1.Width = 2.125984!
        '
        'TextBox1
        '
        Me.TextBox1.Height = 0.2362205!
        Me.TextBox1.Left = 0!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-size: 8pt; text-align: left; ddo-char-set: 186"
        Me.TextBox1.Text = ""
        Me.TextBox1.Top = 1.181102!
        Me.TextBox1.Width = 1.062992!
        '
        'TextBox3
        '
        Me.TextBox3.Height = 0.2362205!
        Me.TextBox3.Left = 1.062992!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.TextBox3.Text = ""
        Me.TextBox3.Top = 1.181102!
        Me.TextBox3.Width = 1.062992!
        '
        'Detail
        '
        Me.Detail.Height = 0!
        Me.Detail.Name = "Detail"
        '
        'arSvitrkods1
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
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' CanGrow is off, so the name box stays 0.3149606 in high however long its text.
    ''' </summary>
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Barcode1 As GrapeCity.ActiveReports.SectionReportModel.Barcode
End Class
