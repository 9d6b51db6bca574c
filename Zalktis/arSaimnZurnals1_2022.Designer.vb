<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arSaimnZurnals1_2022
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label101 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelPeriods = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelMaksatajs = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label102 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label103 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label104 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label105 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label106 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label107 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label108 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label109 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label110 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label111 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label112 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label113 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label114 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label115 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label116 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label117 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label118 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label119 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label120 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label121 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label122 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label123 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label124 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label125 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox126 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox127 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox128 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox129 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox130 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox131 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox132 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox133 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox134 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox135 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox136 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox137 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.Label101, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelPeriods, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelMaksatajs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label102, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label103, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label104, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label105, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label106, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label107, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label108, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label109, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label110, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label111, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label112, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label113, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label114, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label115, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label116, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label117, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label118, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label119, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label120, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label121, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox126, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox127, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox128, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox129, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox130, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox131, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox132, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox133, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox134, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox135, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox136, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox137, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label101, Me.LabelPeriods, Me.LabelMaksatajs, Me.Label102, Me.Label103, Me.Label104, Me.Label105, Me.Label106, Me.Label107, Me.Label108, Me.Label109, Me.Label110, Me.Label111, Me.Label112, Me.Label113})
        Me.ReportHeader.Height = 1.37!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label101
        '
        Me.Label101.Height = 0.25!
        Me.Label101.Left = 0!
        Me.Label101.Name = "Label101"
        Me.Label101.Style = "font-size: 11pt; font-weight: bold; text-align: center"
        Me.Label101.Text = "IIN maksātāja saimnieciskās darbības ieņēmumu un izdevumu uzskaites žurnāls"
        Me.Label101.Top = 0!
        Me.Label101.Width = 8.5!
        '
        'LabelPeriods
        '
        Me.LabelPeriods.Height = 0.2!
        Me.LabelPeriods.Left = 0!
        Me.LabelPeriods.Name = "LabelPeriods"
        Me.LabelPeriods.Style = "font-size: 9pt; text-align: center"
        Me.LabelPeriods.Text = ""
        Me.LabelPeriods.Top = 0.3!
        Me.LabelPeriods.Width = 8.5!
        '
        'LabelMaksatajs
        '
        Me.LabelMaksatajs.Height = 0.2!
        Me.LabelMaksatajs.Left = 0!
        Me.LabelMaksatajs.Name = "LabelMaksatajs"
        Me.LabelMaksatajs.Style = "font-size: 8pt; text-align: center"
        Me.LabelMaksatajs.Text = ""
        Me.LabelMaksatajs.Top = 0.52!
        Me.LabelMaksatajs.Width = 8.5!
        '
        'Label102
        '
        Me.Label102.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label102.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label102.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label102.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label102.Height = 0.55!
        Me.Label102.Left = 0!
        Me.Label102.Name = "Label102"
        Me.Label102.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label102.Text = "Ieraksta Nr."
        Me.Label102.Top = 0.82!
        Me.Label102.Width = 0.35!
        '
        'Label103
        '
        Me.Label103.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Height = 0.55!
        Me.Label103.Left = 0.35!
        Me.Label103.Name = "Label103"
        Me.Label103.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label103.Text = "Datums"
        Me.Label103.Top = 0.82!
        Me.Label103.Width = 0.6!
        '
        'Label104
        '
        Me.Label104.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Height = 0.55!
        Me.Label104.Left = 0.95!
        Me.Label104.Name = "Label104"
        Me.Label104.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label104.Text = "Dokumenta nosaukums, numurs un datums"
        Me.Label104.Top = 0.82!
        Me.Label104.Width = 1.2!
        '
        'Label105
        '
        Me.Label105.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Height = 0.55!
        Me.Label105.Left = 2.15!
        Me.Label105.Name = "Label105"
        Me.Label105.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label105.Text = "Dokumenta autors, darījuma partneris"
        Me.Label105.Top = 0.82!
        Me.Label105.Width = 1.25!
        '
        'Label106
        '
        Me.Label106.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Height = 0.55!
        Me.Label106.Left = 3.4!
        Me.Label106.Name = "Label106"
        Me.Label106.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label106.Text = "Saimnieciskā darījuma apraksts"
        Me.Label106.Top = 0.82!
        Me.Label106.Width = 1.45!
        '
        'Label107
        '
        Me.Label107.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Height = 0.55!
        Me.Label107.Left = 4.85!
        Me.Label107.Name = "Label107"
        Me.Label107.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label107.Text = "Anal. uzsk. reģ. Nr."
        Me.Label107.Top = 0.82!
        Me.Label107.Width = 0.5!
        '
        'Label108
        '
        Me.Label108.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Height = 0.55!
        Me.Label108.Left = 5.35!
        Me.Label108.Name = "Label108"
        Me.Label108.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label108.Text = "Kase saņemts"
        Me.Label108.Top = 0.82!
        Me.Label108.Width = 0.908333!
        '
        'Label109
        '
        Me.Label109.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Height = 0.55!
        Me.Label109.Left = 6.258333!
        Me.Label109.Name = "Label109"
        Me.Label109.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label109.Text = "Kase izsniegts"
        Me.Label109.Top = 0.82!
        Me.Label109.Width = 0.908333!
        '
        'Label110
        '
        Me.Label110.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Height = 0.55!
        Me.Label110.Left = 7.166667!
        Me.Label110.Name = "Label110"
        Me.Label110.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label110.Text = "Maksājumu konts saņemts"
        Me.Label110.Top = 0.82!
        Me.Label110.Width = 0.908333!
        '
        'Label111
        '
        Me.Label111.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Height = 0.55!
        Me.Label111.Left = 8.075!
        Me.Label111.Name = "Label111"
        Me.Label111.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label111.Text = "Maksājumu konts izsniegts"
        Me.Label111.Top = 0.82!
        Me.Label111.Width = 0.908333!
        '
        'Label112
        '
        Me.Label112.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Height = 0.55!
        Me.Label112.Left = 8.983333!
        Me.Label112.Name = "Label112"
        Me.Label112.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label112.Text = "Citi maks. līdz. saņemts"
        Me.Label112.Top = 0.82!
        Me.Label112.Width = 0.908333!
        '
        'Label113
        '
        Me.Label113.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Height = 0.55!
        Me.Label113.Left = 9.891667!
        Me.Label113.Name = "Label113"
        Me.Label113.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label113.Text = "Citi maks. līdz. izsniegts"
        Me.Label113.Top = 0.82!
        Me.Label113.Width = 0.908333!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label114, Me.Label115, Me.Label116, Me.Label117, Me.Label118, Me.Label119, Me.Label120, Me.Label121, Me.Label122, Me.Label123, Me.Label124, Me.Label125})
        Me.PageHeader.Height = 0.15!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label114
        '
        Me.Label114.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Height = 0.15!
        Me.Label114.Left = 0!
        Me.Label114.Name = "Label114"
        Me.Label114.Style = "font-size: 6.5pt; text-align: center"
        Me.Label114.Text = "1"
        Me.Label114.Top = 0!
        Me.Label114.Width = 0.35!
        '
        'Label115
        '
        Me.Label115.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Height = 0.15!
        Me.Label115.Left = 0.35!
        Me.Label115.Name = "Label115"
        Me.Label115.Style = "font-size: 6.5pt; text-align: center"
        Me.Label115.Text = "2"
        Me.Label115.Top = 0!
        Me.Label115.Width = 0.6!
        '
        'Label116
        '
        Me.Label116.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Height = 0.15!
        Me.Label116.Left = 0.95!
        Me.Label116.Name = "Label116"
        Me.Label116.Style = "font-size: 6.5pt; text-align: center"
        Me.Label116.Text = "3"
        Me.Label116.Top = 0!
        Me.Label116.Width = 1.2!
        '
        'Label117
        '
        Me.Label117.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Height = 0.15!
        Me.Label117.Left = 2.15!
        Me.Label117.Name = "Label117"
        Me.Label117.Style = "font-size: 6.5pt; text-align: center"
        Me.Label117.Text = "4"
        Me.Label117.Top = 0!
        Me.Label117.Width = 1.25!
        '
        'Label118
        '
        Me.Label118.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Height = 0.15!
        Me.Label118.Left = 3.4!
        Me.Label118.Name = "Label118"
        Me.Label118.Style = "font-size: 6.5pt; text-align: center"
        Me.Label118.Text = "5"
        Me.Label118.Top = 0!
        Me.Label118.Width = 1.45!
        '
        'Label119
        '
        Me.Label119.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Height = 0.15!
        Me.Label119.Left = 4.85!
        Me.Label119.Name = "Label119"
        Me.Label119.Style = "font-size: 6.5pt; text-align: center"
        Me.Label119.Text = "6"
        Me.Label119.Top = 0!
        Me.Label119.Width = 0.5!
        '
        'Label120
        '
        Me.Label120.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Height = 0.15!
        Me.Label120.Left = 5.35!
        Me.Label120.Name = "Label120"
        Me.Label120.Style = "font-size: 6.5pt; text-align: center"
        Me.Label120.Text = "7"
        Me.Label120.Top = 0!
        Me.Label120.Width = 0.908333!
        '
        'Label121
        '
        Me.Label121.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Height = 0.15!
        Me.Label121.Left = 6.258333!
        Me.Label121.Name = "Label121"
        Me.Label121.Style = "font-size: 6.5pt; text-align: center"
        Me.Label121.Text = "8"
        Me.Label121.Top = 0!
        Me.Label121.Width = 0.908333!
        '
        'Label122
        '
        Me.Label122.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Height = 0.15!
        Me.Label122.Left = 7.166667!
        Me.Label122.Name = "Label122"
        Me.Label122.Style = "font-size: 6.5pt; text-align: center"
        Me.Label122.Text = "9"
        Me.Label122.Top = 0!
        Me.Label122.Width = 0.908333!
        '
        'Label123
        '
        Me.Label123.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Height = 0.15!
        Me.Label123.Left = 8.075!
        Me.Label123.Name = "Label123"
        Me.Label123.Style = "font-size: 6.5pt; text-align: center"
        Me.Label123.Text = "10"
        Me.Label123.Top = 0!
        Me.Label123.Width = 0.908333!
        '
        'Label124
        '
        Me.Label124.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Height = 0.15!
        Me.Label124.Left = 8.983333!
        Me.Label124.Name = "Label124"
        Me.Label124.Style = "font-size: 6.5pt; text-align: center"
        Me.Label124.Text = "11"
        Me.Label124.Top = 0!
        Me.Label124.Width = 0.908333!
        '
        'Label125
        '
        Me.Label125.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Height = 0.15!
        Me.Label125.Left = 9.891667!
        Me.Label125.Name = "Label125"
        Me.Label125.Style = "font-size: 6.5pt; text-align: center"
        Me.Label125.Text = "12"
        Me.Label125.Top = 0!
        Me.Label125.Width = 0.908333!
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox126, Me.TextBox127, Me.TextBox128, Me.TextBox129, Me.TextBox130, Me.TextBox131, Me.TextBox132, Me.TextBox133, Me.TextBox134, Me.TextBox135, Me.TextBox136, Me.TextBox137})
        Me.Detail.CanGrow = True
        Me.Detail.Height = 0.18!
        Me.Detail.Name = "Detail"
        '
        'TextBox126
        '
        Me.TextBox126.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox126.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox126.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox126.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox126.DataField = "1"
        Me.TextBox126.Height = 0.18!
        Me.TextBox126.Left = 0!
        Me.TextBox126.Name = "TextBox126"
        Me.TextBox126.Style = "font-size: 6.5pt; text-align: left"
        Me.TextBox126.Text = "1"
        Me.TextBox126.Top = 0!
        Me.TextBox126.Width = 0.35!
        '
        'TextBox127
        '
        Me.TextBox127.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox127.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox127.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox127.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox127.DataField = "2"
        Me.TextBox127.OutputFormat = "dd.MM.yyyy"
        Me.TextBox127.Height = 0.18!
        Me.TextBox127.Left = 0.35!
        Me.TextBox127.Name = "TextBox127"
        Me.TextBox127.Style = "font-size: 6.5pt; text-align: left"
        Me.TextBox127.Text = "2"
        Me.TextBox127.Top = 0!
        Me.TextBox127.Width = 0.6!
        '
        'TextBox128
        '
        Me.TextBox128.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox128.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox128.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox128.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox128.DataField = "3"
        Me.TextBox128.Height = 0.18!
        Me.TextBox128.Left = 0.95!
        Me.TextBox128.Name = "TextBox128"
        Me.TextBox128.Style = "font-size: 6.5pt; text-align: left"
        Me.TextBox128.Text = "3"
        Me.TextBox128.Top = 0!
        Me.TextBox128.Width = 1.2!
        '
        'TextBox129
        '
        Me.TextBox129.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox129.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox129.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox129.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox129.DataField = "4"
        Me.TextBox129.Height = 0.18!
        Me.TextBox129.Left = 2.15!
        Me.TextBox129.Name = "TextBox129"
        Me.TextBox129.Style = "font-size: 6.5pt; text-align: left"
        Me.TextBox129.Text = "4"
        Me.TextBox129.Top = 0!
        Me.TextBox129.Width = 1.25!
        '
        'TextBox130
        '
        Me.TextBox130.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox130.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox130.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox130.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox130.DataField = "5"
        Me.TextBox130.Height = 0.18!
        Me.TextBox130.Left = 3.4!
        Me.TextBox130.Name = "TextBox130"
        Me.TextBox130.Style = "font-size: 6.5pt; text-align: left"
        Me.TextBox130.Text = "5"
        Me.TextBox130.Top = 0!
        Me.TextBox130.Width = 1.45!
        '
        'TextBox131
        '
        Me.TextBox131.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox131.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox131.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox131.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox131.DataField = "6"
        Me.TextBox131.Height = 0.18!
        Me.TextBox131.Left = 4.85!
        Me.TextBox131.Name = "TextBox131"
        Me.TextBox131.Style = "font-size: 6.5pt; text-align: left"
        Me.TextBox131.Text = "6"
        Me.TextBox131.Top = 0!
        Me.TextBox131.Width = 0.5!
        '
        'TextBox132
        '
        Me.TextBox132.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox132.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox132.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox132.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox132.DataField = "7"
        Me.TextBox132.Height = 0.18!
        Me.TextBox132.Left = 5.35!
        Me.TextBox132.Name = "TextBox132"
        Me.TextBox132.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox132.Text = "7"
        Me.TextBox132.Top = 0!
        Me.TextBox132.Width = 0.908333!
        '
        'TextBox133
        '
        Me.TextBox133.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox133.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox133.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox133.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox133.DataField = "8"
        Me.TextBox133.Height = 0.18!
        Me.TextBox133.Left = 6.258333!
        Me.TextBox133.Name = "TextBox133"
        Me.TextBox133.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox133.Text = "8"
        Me.TextBox133.Top = 0!
        Me.TextBox133.Width = 0.908333!
        '
        'TextBox134
        '
        Me.TextBox134.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox134.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox134.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox134.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox134.DataField = "9"
        Me.TextBox134.Height = 0.18!
        Me.TextBox134.Left = 7.166667!
        Me.TextBox134.Name = "TextBox134"
        Me.TextBox134.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox134.Text = "9"
        Me.TextBox134.Top = 0!
        Me.TextBox134.Width = 0.908333!
        '
        'TextBox135
        '
        Me.TextBox135.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox135.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox135.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox135.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox135.DataField = "10"
        Me.TextBox135.Height = 0.18!
        Me.TextBox135.Left = 8.075!
        Me.TextBox135.Name = "TextBox135"
        Me.TextBox135.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox135.Text = "10"
        Me.TextBox135.Top = 0!
        Me.TextBox135.Width = 0.908333!
        '
        'TextBox136
        '
        Me.TextBox136.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox136.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox136.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox136.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox136.DataField = "11"
        Me.TextBox136.Height = 0.18!
        Me.TextBox136.Left = 8.983333!
        Me.TextBox136.Name = "TextBox136"
        Me.TextBox136.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox136.Text = "11"
        Me.TextBox136.Top = 0!
        Me.TextBox136.Width = 0.908333!
        '
        'TextBox137
        '
        Me.TextBox137.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox137.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox137.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox137.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox137.DataField = "12"
        Me.TextBox137.Height = 0.18!
        Me.TextBox137.Left = 9.891667!
        Me.TextBox137.Name = "TextBox137"
        Me.TextBox137.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox137.Text = "12"
        Me.TextBox137.Top = 0!
        Me.TextBox137.Width = 0.908333!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.ReportInfo1})
        Me.PageFooter.Height = 0.16!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.16!
        Me.Label3.Left = 0!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 6pt"
        Me.Label3.Text = ""
        Me.Label3.Top = 0!
        Me.Label3.Width = 6!
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Lapa {PageNumber} no {PageCount}"
        Me.ReportInfo1.Height = 0.16!
        Me.ReportInfo1.Left = 8.8!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-size: 7pt; text-align: right"
        Me.ReportInfo1.Top = 0!
        Me.ReportInfo1.Width = 2!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line1})
        Me.ReportFooter.Height = 0.1!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0!
        Me.Line1.LineWeight = 1!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.05!
        Me.Line1.Width = 10.8!
        Me.Line1.X1 = 0!
        Me.Line1.X2 = 10.8!
        Me.Line1.Y1 = 0.05!
        Me.Line1.Y2 = 0.05!
        '
        'arSaimnZurnals1_2022
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.4!
        Me.PageSettings.Margins.Left = 0.45!
        Me.PageSettings.Margins.Right = 0.4!
        Me.PageSettings.Margins.Top = 0.4!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 10.8!
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        CType(Me.Label101, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelPeriods, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelMaksatajs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label102, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label103, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label104, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label105, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label106, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label107, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label108, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label109, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label110, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label111, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label112, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label113, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label114, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label115, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label116, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label117, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label118, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label119, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label120, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label121, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox126, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox129, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox131, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox132, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox133, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox134, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox135, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox136, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox137, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Label101 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelPeriods As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelMaksatajs As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label102 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label103 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label104 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label105 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label106 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label107 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label108 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label109 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label110 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label111 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label112 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label113 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Label114 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label115 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label116 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label117 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label118 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label119 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label120 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label121 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label122 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label123 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label124 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label125 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents TextBox126 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox127 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox128 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox129 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox130 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox131 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox132 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox133 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox134 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox135 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox136 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox137 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
End Class
