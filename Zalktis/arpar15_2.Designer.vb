<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arpar15_2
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
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label112 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label113 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label114 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label115 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label116 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label117 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label118 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label119 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label120 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label121 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox122 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox123 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox124 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox125 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox126 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox127 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox128 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox129 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox130 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox131 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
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
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.TextBox122, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox123, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox124, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox125, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox126, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox127, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox128, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox129, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox130, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox131, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label101, Me.LabelPeriods, Me.LabelMaksatajs, Me.Label102, Me.Label103, Me.Label104, Me.Label105, Me.Label106, Me.Label107, Me.Label108, Me.Label109, Me.Label110, Me.Label111, Me.Label27, Me.Label34})
        Me.ReportHeader.Height = 1.37!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label101
        '
        Me.Label101.Height = 0.25!
        Me.Label101.Left = 0!
        Me.Label101.Name = "Label101"
        Me.Label101.Style = "font-size: 11pt; font-weight: bold; text-align: center"
        Me.Label101.Text = "Mikrouzņēmumu nodokļa maksātāja saimnieciskās darbības ieņēmumu un izdevumu uzskaites žurnāls"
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
        Me.Label102.Height = 0.39!
        Me.Label102.Left = 0!
        Me.Label102.Name = "Label102"
        Me.Label102.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label102.Text = "Ieņēmumi no lauks. ražošanas"
        Me.Label102.Top = 0.98!
        Me.Label102.Width = 1.08!
        '
        'Label103
        '
        Me.Label103.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Height = 0.39!
        Me.Label103.Left = 1.08!
        Me.Label103.Name = "Label103"
        Me.Label103.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label103.Text = "Pārējie saimn.darb.ieņēmumi"
        Me.Label103.Top = 0.98!
        Me.Label103.Width = 1.08!
        '
        'Label104
        '
        Me.Label104.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Height = 0.39!
        Me.Label104.Left = 2.16!
        Me.Label104.Name = "Label104"
        Me.Label104.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label104.Text = "Apgrozījums(13.-14.)"
        Me.Label104.Top = 0.98!
        Me.Label104.Width = 1.08!
        '
        'Label105
        '
        Me.Label105.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Height = 0.39!
        Me.Label105.Left = 3.24!
        Me.Label105.Name = "Label105"
        Me.Label105.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label105.Text = "Ieņēmumi, kas nav att. uz apgrozījumu"
        Me.Label105.Top = 0.98!
        Me.Label105.Width = 1.08!
        '
        'Label106
        '
        Me.Label106.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Height = 0.39!
        Me.Label106.Left = 4.32!
        Me.Label106.Name = "Label106"
        Me.Label106.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label106.Text = "KOPĀ (15.-16.)"
        Me.Label106.Top = 0.98!
        Me.Label106.Width = 1.08!
        '
        'Label107
        '
        Me.Label107.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Height = 0.39!
        Me.Label107.Left = 5.4!
        Me.Label107.Name = "Label107"
        Me.Label107.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label107.Text = "Darba alga un tai pielīdz.izdevumi"
        Me.Label107.Top = 0.98!
        Me.Label107.Width = 1.08!
        '
        'Label108
        '
        Me.Label108.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Height = 0.39!
        Me.Label108.Left = 6.48!
        Me.Label108.Name = "Label108"
        Me.Label108.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label108.Text = "Samaksātais mikrouzņ.nodoklis"
        Me.Label108.Top = 0.98!
        Me.Label108.Width = 1.08!
        '
        'Label109
        '
        Me.Label109.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Height = 0.39!
        Me.Label109.Left = 7.56!
        Me.Label109.Name = "Label109"
        Me.Label109.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label109.Text = "Citi izdevumi, kas saistīti ar saimn.darbību"
        Me.Label109.Top = 0.98!
        Me.Label109.Width = 1.08!
        '
        'Label110
        '
        Me.Label110.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Height = 0.39!
        Me.Label110.Left = 8.64!
        Me.Label110.Name = "Label110"
        Me.Label110.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label110.Text = "Ar ieņēmumu gūšanu nesaistītie izdevumi"
        Me.Label110.Top = 0.98!
        Me.Label110.Width = 1.08!
        '
        'Label111
        '
        Me.Label111.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Height = 0.39!
        Me.Label111.Left = 9.72!
        Me.Label111.Name = "Label111"
        Me.Label111.Style = "font-size: 6.5pt; text-align: center; vertical-align: middle"
        Me.Label111.Text = "KOPĀ"
        Me.Label111.Top = 0.98!
        Me.Label111.Width = 1.08!
        '
        'Label27
        '
        Me.Label27.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Height = 0.16!
        Me.Label27.Left = 0!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 6pt; font-weight: bold; text-align: center"
        Me.Label27.Text = ""
        Me.Label27.Top = 0.82!
        Me.Label27.Width = 5.4!
        '
        'Label34
        '
        Me.Label34.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Height = 0.16!
        Me.Label34.Left = 5.4!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 6pt; font-weight: bold; text-align: center"
        Me.Label34.Text = ""
        Me.Label34.Top = 0.82!
        Me.Label34.Width = 5.4!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label112, Me.Label113, Me.Label114, Me.Label115, Me.Label116, Me.Label117, Me.Label118, Me.Label119, Me.Label120, Me.Label121})
        Me.PageHeader.Height = 0.15!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label112
        '
        Me.Label112.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Height = 0.15!
        Me.Label112.Left = 0!
        Me.Label112.Name = "Label112"
        Me.Label112.Style = "font-size: 6.5pt; text-align: center"
        Me.Label112.Text = "1"
        Me.Label112.Top = 0!
        Me.Label112.Width = 1.08!
        '
        'Label113
        '
        Me.Label113.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Height = 0.15!
        Me.Label113.Left = 1.08!
        Me.Label113.Name = "Label113"
        Me.Label113.Style = "font-size: 6.5pt; text-align: center"
        Me.Label113.Text = "2"
        Me.Label113.Top = 0!
        Me.Label113.Width = 1.08!
        '
        'Label114
        '
        Me.Label114.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Height = 0.15!
        Me.Label114.Left = 2.16!
        Me.Label114.Name = "Label114"
        Me.Label114.Style = "font-size: 6.5pt; text-align: center"
        Me.Label114.Text = "3"
        Me.Label114.Top = 0!
        Me.Label114.Width = 1.08!
        '
        'Label115
        '
        Me.Label115.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Height = 0.15!
        Me.Label115.Left = 3.24!
        Me.Label115.Name = "Label115"
        Me.Label115.Style = "font-size: 6.5pt; text-align: center"
        Me.Label115.Text = "4"
        Me.Label115.Top = 0!
        Me.Label115.Width = 1.08!
        '
        'Label116
        '
        Me.Label116.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Height = 0.15!
        Me.Label116.Left = 4.32!
        Me.Label116.Name = "Label116"
        Me.Label116.Style = "font-size: 6.5pt; text-align: center"
        Me.Label116.Text = "5"
        Me.Label116.Top = 0!
        Me.Label116.Width = 1.08!
        '
        'Label117
        '
        Me.Label117.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Height = 0.15!
        Me.Label117.Left = 5.4!
        Me.Label117.Name = "Label117"
        Me.Label117.Style = "font-size: 6.5pt; text-align: center"
        Me.Label117.Text = "6"
        Me.Label117.Top = 0!
        Me.Label117.Width = 1.08!
        '
        'Label118
        '
        Me.Label118.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Height = 0.15!
        Me.Label118.Left = 6.48!
        Me.Label118.Name = "Label118"
        Me.Label118.Style = "font-size: 6.5pt; text-align: center"
        Me.Label118.Text = "7"
        Me.Label118.Top = 0!
        Me.Label118.Width = 1.08!
        '
        'Label119
        '
        Me.Label119.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Height = 0.15!
        Me.Label119.Left = 7.56!
        Me.Label119.Name = "Label119"
        Me.Label119.Style = "font-size: 6.5pt; text-align: center"
        Me.Label119.Text = "8"
        Me.Label119.Top = 0!
        Me.Label119.Width = 1.08!
        '
        'Label120
        '
        Me.Label120.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Height = 0.15!
        Me.Label120.Left = 8.64!
        Me.Label120.Name = "Label120"
        Me.Label120.Style = "font-size: 6.5pt; text-align: center"
        Me.Label120.Text = "9"
        Me.Label120.Top = 0!
        Me.Label120.Width = 1.08!
        '
        'Label121
        '
        Me.Label121.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Height = 0.15!
        Me.Label121.Left = 9.72!
        Me.Label121.Name = "Label121"
        Me.Label121.Style = "font-size: 6.5pt; text-align: center"
        Me.Label121.Text = "10"
        Me.Label121.Top = 0!
        Me.Label121.Width = 1.08!
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox122, Me.TextBox123, Me.TextBox124, Me.TextBox125, Me.TextBox126, Me.TextBox127, Me.TextBox128, Me.TextBox129, Me.TextBox130, Me.TextBox131})
        Me.Detail.CanGrow = True
        Me.Detail.Height = 0.18!
        Me.Detail.Name = "Detail"
        '
        'TextBox122
        '
        Me.TextBox122.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox122.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox122.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox122.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox122.DataField = "13"
        Me.TextBox122.Height = 0.18!
        Me.TextBox122.Left = 0!
        Me.TextBox122.Name = "TextBox122"
        Me.TextBox122.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox122.Text = "13"
        Me.TextBox122.Top = 0!
        Me.TextBox122.Width = 1.08!
        '
        'TextBox123
        '
        Me.TextBox123.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox123.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox123.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox123.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox123.DataField = "14"
        Me.TextBox123.Height = 0.18!
        Me.TextBox123.Left = 1.08!
        Me.TextBox123.Name = "TextBox123"
        Me.TextBox123.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox123.Text = "14"
        Me.TextBox123.Top = 0!
        Me.TextBox123.Width = 1.08!
        '
        'TextBox124
        '
        Me.TextBox124.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox124.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox124.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox124.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox124.DataField = "15"
        Me.TextBox124.Height = 0.18!
        Me.TextBox124.Left = 2.16!
        Me.TextBox124.Name = "TextBox124"
        Me.TextBox124.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox124.Text = "15"
        Me.TextBox124.Top = 0!
        Me.TextBox124.Width = 1.08!
        '
        'TextBox125
        '
        Me.TextBox125.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox125.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox125.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox125.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox125.DataField = "16"
        Me.TextBox125.Height = 0.18!
        Me.TextBox125.Left = 3.24!
        Me.TextBox125.Name = "TextBox125"
        Me.TextBox125.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox125.Text = "16"
        Me.TextBox125.Top = 0!
        Me.TextBox125.Width = 1.08!
        '
        'TextBox126
        '
        Me.TextBox126.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox126.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox126.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox126.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox126.DataField = "17"
        Me.TextBox126.Height = 0.18!
        Me.TextBox126.Left = 4.32!
        Me.TextBox126.Name = "TextBox126"
        Me.TextBox126.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox126.Text = "17"
        Me.TextBox126.Top = 0!
        Me.TextBox126.Width = 1.08!
        '
        'TextBox127
        '
        Me.TextBox127.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox127.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox127.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox127.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox127.DataField = "18"
        Me.TextBox127.Height = 0.18!
        Me.TextBox127.Left = 5.4!
        Me.TextBox127.Name = "TextBox127"
        Me.TextBox127.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox127.Text = "18"
        Me.TextBox127.Top = 0!
        Me.TextBox127.Width = 1.08!
        '
        'TextBox128
        '
        Me.TextBox128.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox128.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox128.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox128.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox128.DataField = "19"
        Me.TextBox128.Height = 0.18!
        Me.TextBox128.Left = 6.48!
        Me.TextBox128.Name = "TextBox128"
        Me.TextBox128.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox128.Text = "19"
        Me.TextBox128.Top = 0!
        Me.TextBox128.Width = 1.08!
        '
        'TextBox129
        '
        Me.TextBox129.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox129.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox129.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox129.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox129.DataField = "20"
        Me.TextBox129.Height = 0.18!
        Me.TextBox129.Left = 7.56!
        Me.TextBox129.Name = "TextBox129"
        Me.TextBox129.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox129.Text = "20"
        Me.TextBox129.Top = 0!
        Me.TextBox129.Width = 1.08!
        '
        'TextBox130
        '
        Me.TextBox130.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox130.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox130.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox130.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox130.DataField = "21"
        Me.TextBox130.Height = 0.18!
        Me.TextBox130.Left = 8.64!
        Me.TextBox130.Name = "TextBox130"
        Me.TextBox130.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox130.Text = "21"
        Me.TextBox130.Top = 0!
        Me.TextBox130.Width = 1.08!
        '
        'TextBox131
        '
        Me.TextBox131.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox131.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox131.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox131.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox131.DataField = "22"
        Me.TextBox131.Height = 0.18!
        Me.TextBox131.Left = 9.72!
        Me.TextBox131.Name = "TextBox131"
        Me.TextBox131.Style = "font-size: 6.5pt; text-align: right"
        Me.TextBox131.Text = "22"
        Me.TextBox131.Top = 0!
        Me.TextBox131.Width = 1.08!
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
        'arpar15_2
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
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.TextBox122, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox123, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox125, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox126, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox129, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox131, System.ComponentModel.ISupportInitialize).EndInit()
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
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Label112 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label113 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label114 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label115 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label116 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label117 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label118 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label119 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label120 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label121 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents TextBox122 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox123 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox124 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox125 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox126 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox127 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox128 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox129 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox130 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox131 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
End Class
