<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arpar14
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        Me.Label114 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label115 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label118 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label119 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label120 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label121 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label122 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label123 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label124 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label125 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label126 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label127 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label128 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label129 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label130 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label131 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label132 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label133 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label134 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label135 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label136 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label137 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label138 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label139 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label140 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label141 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label142 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label143 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label144 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label145 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label146 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label147 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label148 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label149 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox150 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox151 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox152 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox153 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox154 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox155 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox156 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox157 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox158 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox159 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox160 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox161 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox162 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox163 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox164 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox165 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox166 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox167 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox168 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox169 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox170 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox171 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox172 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox173 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label118, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label119, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label120, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label121, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label126, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label127, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label128, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label129, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label131, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label132, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label133, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label134, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label135, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label136, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label137, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label138, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label139, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label140, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label142, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label143, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label144, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label145, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label146, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label147, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label148, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label149, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox150, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox151, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox153, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox154, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox155, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox156, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox157, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox158, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox159, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox160, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox161, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox162, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox163, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox164, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox165, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox166, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox167, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox168, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox169, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox170, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox171, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox172, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox173, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label17, Me.Label101, Me.LabelPeriods, Me.LabelMaksatajs, Me.Label102, Me.Label103, Me.Label104, Me.Label105, Me.Label106, Me.Label107, Me.Label108, Me.Label109, Me.Label110, Me.Label111, Me.Label112, Me.Label113, Me.Label114, Me.Label115, Me.Label30, Me.Label31, Me.Label118, Me.Label119, Me.Label120, Me.Label121, Me.Label122, Me.Label123, Me.Label124, Me.Label125, Me.Label27, Me.Label34})
        Me.ReportHeader.Height = 1.37!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label17
        '
        Me.Label17.Height = 0.55!
        Me.Label17.Left = 8.6!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 7pt; text-align: right"
        Me.Label17.Text = ""
        Me.Label17.Top = 0!
        Me.Label17.Width = 2.2!
        '
        'Label101
        '
        Me.Label101.Height = 0.25!
        Me.Label101.Left = 0!
        Me.Label101.Name = "Label101"
        Me.Label101.Style = "font-size: 11pt; font-weight: bold; text-align: center"
        Me.Label101.Text = "Saimnieciskās darbības ieņēmumu un izdevumu uzskaites žurnāls"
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
        Me.Label102.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label102.Text = "Kārtas Nr."
        Me.Label102.Top = 0.98!
        Me.Label102.Width = 0.245!
        '
        'Label103
        '
        Me.Label103.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Height = 0.39!
        Me.Label103.Left = 0.245!
        Me.Label103.Name = "Label103"
        Me.Label103.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label103.Text = "Datums"
        Me.Label103.Top = 0.98!
        Me.Label103.Width = 0.42!
        '
        'Label104
        '
        Me.Label104.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Height = 0.39!
        Me.Label104.Left = 0.665!
        Me.Label104.Name = "Label104"
        Me.Label104.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label104.Text = "Dokumenta nosaukums, numurs un datums"
        Me.Label104.Top = 0.98!
        Me.Label104.Width = 0.84!
        '
        'Label105
        '
        Me.Label105.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Height = 0.39!
        Me.Label105.Left = 1.505!
        Me.Label105.Name = "Label105"
        Me.Label105.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label105.Text = "Dokumenta autors, darījuma partneris"
        Me.Label105.Top = 0.98!
        Me.Label105.Width = 0.875!
        '
        'Label106
        '
        Me.Label106.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Height = 0.39!
        Me.Label106.Left = 2.38!
        Me.Label106.Name = "Label106"
        Me.Label106.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label106.Text = "Saimnieciskā darījuma apraksts"
        Me.Label106.Top = 0.98!
        Me.Label106.Width = 1.015!
        '
        'Label107
        '
        Me.Label107.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Height = 0.39!
        Me.Label107.Left = 3.395!
        Me.Label107.Name = "Label107"
        Me.Label107.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label107.Text = "Anal. uzsk. reģ. Nr."
        Me.Label107.Top = 0.98!
        Me.Label107.Width = 0.35!
        '
        'Label108
        '
        Me.Label108.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Height = 0.39!
        Me.Label108.Left = 3.745!
        Me.Label108.Name = "Label108"
        Me.Label108.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label108.Text = "Kase saņemts"
        Me.Label108.Top = 0.98!
        Me.Label108.Width = 0.391944!
        '
        'Label109
        '
        Me.Label109.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Height = 0.39!
        Me.Label109.Left = 4.136944!
        Me.Label109.Name = "Label109"
        Me.Label109.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label109.Text = "Kase izsniegts"
        Me.Label109.Top = 0.98!
        Me.Label109.Width = 0.391944!
        '
        'Label110
        '
        Me.Label110.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Height = 0.39!
        Me.Label110.Left = 4.528889!
        Me.Label110.Name = "Label110"
        Me.Label110.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label110.Text = "Kredītiest. konti saņemts"
        Me.Label110.Top = 0.98!
        Me.Label110.Width = 0.391944!
        '
        'Label111
        '
        Me.Label111.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Height = 0.39!
        Me.Label111.Left = 4.920833!
        Me.Label111.Name = "Label111"
        Me.Label111.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label111.Text = "Kredītiest. konti izsniegts"
        Me.Label111.Top = 0.98!
        Me.Label111.Width = 0.391944!
        '
        'Label112
        '
        Me.Label112.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Height = 0.39!
        Me.Label112.Left = 5.312778!
        Me.Label112.Name = "Label112"
        Me.Label112.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label112.Text = "Citi maks. līdz. saņemts"
        Me.Label112.Top = 0.98!
        Me.Label112.Width = 0.391944!
        '
        'Label113
        '
        Me.Label113.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Height = 0.39!
        Me.Label113.Left = 5.704722!
        Me.Label113.Name = "Label113"
        Me.Label113.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label113.Text = "Citi maks. līdz. izsniegts"
        Me.Label113.Top = 0.98!
        Me.Label113.Width = 0.391944!
        '
        'Label114
        '
        Me.Label114.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Height = 0.39!
        Me.Label114.Left = 6.096667!
        Me.Label114.Name = "Label114"
        Me.Label114.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label114.Text = "Ieņēmumi no lauks. ražošanas"
        Me.Label114.Top = 0.98!
        Me.Label114.Width = 0.391944!
        '
        'Label115
        '
        Me.Label115.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Height = 0.39!
        Me.Label115.Left = 6.488611!
        Me.Label115.Name = "Label115"
        Me.Label115.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label115.Text = "Ieņēmyumi no citiem saimn. d. veidiem"
        Me.Label115.Top = 0.98!
        Me.Label115.Width = 0.391944!
        '
        'Label30
        '
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 0.39!
        Me.Label30.Left = 6.880556!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label30.Text = "Subsīdijas"
        Me.Label30.Top = 0.98!
        Me.Label30.Width = 0.391944!
        '
        'Label31
        '
        Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Height = 0.39!
        Me.Label31.Left = 7.2725!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label31.Text = "Neapliekamie ienākumi"
        Me.Label31.Top = 0.98!
        Me.Label31.Width = 0.391944!
        '
        'Label118
        '
        Me.Label118.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Height = 0.39!
        Me.Label118.Left = 7.664444!
        Me.Label118.Name = "Label118"
        Me.Label118.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label118.Text = "Ieņēmumi, kas nav att. uz ien. nod. aprēķ."
        Me.Label118.Top = 0.98!
        Me.Label118.Width = 0.391944!
        '
        'Label119
        '
        Me.Label119.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Height = 0.39!
        Me.Label119.Left = 8.056389!
        Me.Label119.Name = "Label119"
        Me.Label119.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label119.Text = "KOPĀ"
        Me.Label119.Top = 0.98!
        Me.Label119.Width = 0.391944!
        '
        'Label120
        '
        Me.Label120.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Height = 0.39!
        Me.Label120.Left = 8.448333!
        Me.Label120.Name = "Label120"
        Me.Label120.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label120.Text = "Izdevumi, kas saistīti ar lauksaimn. ražošanu"
        Me.Label120.Top = 0.98!
        Me.Label120.Width = 0.391944!
        '
        'Label121
        '
        Me.Label121.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Height = 0.39!
        Me.Label121.Left = 8.840278!
        Me.Label121.Name = "Label121"
        Me.Label121.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label121.Text = "Izdevumi, kas saistīti ar citiem saimn. d. veidiem"
        Me.Label121.Top = 0.98!
        Me.Label121.Width = 0.391944!
        '
        'Label122
        '
        Me.Label122.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Height = 0.39!
        Me.Label122.Left = 9.232222!
        Me.Label122.Name = "Label122"
        Me.Label122.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label122.Text = "Proporc. sadalāmie izdevumi"
        Me.Label122.Top = 0.98!
        Me.Label122.Width = 0.391944!
        '
        'Label123
        '
        Me.Label123.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Height = 0.39!
        Me.Label123.Left = 9.624167!
        Me.Label123.Name = "Label123"
        Me.Label123.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label123.Text = "ar saimn. darbību nesaistītās izmaksas"
        Me.Label123.Top = 0.98!
        Me.Label123.Width = 0.391944!
        '
        'Label124
        '
        Me.Label124.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Height = 0.39!
        Me.Label124.Left = 10.016111!
        Me.Label124.Name = "Label124"
        Me.Label124.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label124.Text = "Izdevumi, kas nav attiec. uz ienāk. nod. aprēķ."
        Me.Label124.Top = 0.98!
        Me.Label124.Width = 0.391944!
        '
        'Label125
        '
        Me.Label125.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Height = 0.39!
        Me.Label125.Left = 10.408056!
        Me.Label125.Name = "Label125"
        Me.Label125.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label125.Text = "KOPĀ"
        Me.Label125.Top = 0.98!
        Me.Label125.Width = 0.391944!
        '
        'Label27
        '
        Me.Label27.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Height = 0.16!
        Me.Label27.Left = 6.096667!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 6pt; font-weight: bold; text-align: center"
        Me.Label27.Text = ""
        Me.Label27.Top = 0.82!
        Me.Label27.Width = 2.351667!
        '
        'Label34
        '
        Me.Label34.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Height = 0.16!
        Me.Label34.Left = 8.448333!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 6pt; font-weight: bold; text-align: center"
        Me.Label34.Text = ""
        Me.Label34.Top = 0.82!
        Me.Label34.Width = 2.351667!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label126, Me.Label127, Me.Label128, Me.Label129, Me.Label130, Me.Label131, Me.Label132, Me.Label133, Me.Label134, Me.Label135, Me.Label136, Me.Label137, Me.Label138, Me.Label139, Me.Label140, Me.Label141, Me.Label142, Me.Label143, Me.Label144, Me.Label145, Me.Label146, Me.Label147, Me.Label148, Me.Label149})
        Me.PageHeader.Height = 0.15!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label126
        '
        Me.Label126.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label126.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label126.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label126.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label126.Height = 0.15!
        Me.Label126.Left = 0!
        Me.Label126.Name = "Label126"
        Me.Label126.Style = "font-size: 5pt; text-align: center"
        Me.Label126.Text = "1"
        Me.Label126.Top = 0!
        Me.Label126.Width = 0.245!
        '
        'Label127
        '
        Me.Label127.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Height = 0.15!
        Me.Label127.Left = 0.245!
        Me.Label127.Name = "Label127"
        Me.Label127.Style = "font-size: 5pt; text-align: center"
        Me.Label127.Text = "2"
        Me.Label127.Top = 0!
        Me.Label127.Width = 0.42!
        '
        'Label128
        '
        Me.Label128.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Height = 0.15!
        Me.Label128.Left = 0.665!
        Me.Label128.Name = "Label128"
        Me.Label128.Style = "font-size: 5pt; text-align: center"
        Me.Label128.Text = "3"
        Me.Label128.Top = 0!
        Me.Label128.Width = 0.84!
        '
        'Label129
        '
        Me.Label129.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label129.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label129.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label129.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label129.Height = 0.15!
        Me.Label129.Left = 1.505!
        Me.Label129.Name = "Label129"
        Me.Label129.Style = "font-size: 5pt; text-align: center"
        Me.Label129.Text = "4"
        Me.Label129.Top = 0!
        Me.Label129.Width = 0.875!
        '
        'Label130
        '
        Me.Label130.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label130.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label130.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label130.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label130.Height = 0.15!
        Me.Label130.Left = 2.38!
        Me.Label130.Name = "Label130"
        Me.Label130.Style = "font-size: 5pt; text-align: center"
        Me.Label130.Text = "5"
        Me.Label130.Top = 0!
        Me.Label130.Width = 1.015!
        '
        'Label131
        '
        Me.Label131.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Height = 0.15!
        Me.Label131.Left = 3.395!
        Me.Label131.Name = "Label131"
        Me.Label131.Style = "font-size: 5pt; text-align: center"
        Me.Label131.Text = "6"
        Me.Label131.Top = 0!
        Me.Label131.Width = 0.35!
        '
        'Label132
        '
        Me.Label132.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label132.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label132.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label132.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label132.Height = 0.15!
        Me.Label132.Left = 3.745!
        Me.Label132.Name = "Label132"
        Me.Label132.Style = "font-size: 5pt; text-align: center"
        Me.Label132.Text = "7"
        Me.Label132.Top = 0!
        Me.Label132.Width = 0.391944!
        '
        'Label133
        '
        Me.Label133.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Height = 0.15!
        Me.Label133.Left = 4.136944!
        Me.Label133.Name = "Label133"
        Me.Label133.Style = "font-size: 5pt; text-align: center"
        Me.Label133.Text = "8"
        Me.Label133.Top = 0!
        Me.Label133.Width = 0.391944!
        '
        'Label134
        '
        Me.Label134.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label134.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label134.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label134.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label134.Height = 0.15!
        Me.Label134.Left = 4.528889!
        Me.Label134.Name = "Label134"
        Me.Label134.Style = "font-size: 5pt; text-align: center"
        Me.Label134.Text = "9"
        Me.Label134.Top = 0!
        Me.Label134.Width = 0.391944!
        '
        'Label135
        '
        Me.Label135.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Height = 0.15!
        Me.Label135.Left = 4.920833!
        Me.Label135.Name = "Label135"
        Me.Label135.Style = "font-size: 5pt; text-align: center"
        Me.Label135.Text = "10"
        Me.Label135.Top = 0!
        Me.Label135.Width = 0.391944!
        '
        'Label136
        '
        Me.Label136.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label136.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label136.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label136.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label136.Height = 0.15!
        Me.Label136.Left = 5.312778!
        Me.Label136.Name = "Label136"
        Me.Label136.Style = "font-size: 5pt; text-align: center"
        Me.Label136.Text = "11"
        Me.Label136.Top = 0!
        Me.Label136.Width = 0.391944!
        '
        'Label137
        '
        Me.Label137.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Height = 0.15!
        Me.Label137.Left = 5.704722!
        Me.Label137.Name = "Label137"
        Me.Label137.Style = "font-size: 5pt; text-align: center"
        Me.Label137.Text = "12"
        Me.Label137.Top = 0!
        Me.Label137.Width = 0.391944!
        '
        'Label138
        '
        Me.Label138.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label138.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label138.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label138.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label138.Height = 0.15!
        Me.Label138.Left = 6.096667!
        Me.Label138.Name = "Label138"
        Me.Label138.Style = "font-size: 5pt; text-align: center"
        Me.Label138.Text = "13"
        Me.Label138.Top = 0!
        Me.Label138.Width = 0.391944!
        '
        'Label139
        '
        Me.Label139.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Height = 0.15!
        Me.Label139.Left = 6.488611!
        Me.Label139.Name = "Label139"
        Me.Label139.Style = "font-size: 5pt; text-align: center"
        Me.Label139.Text = "14"
        Me.Label139.Top = 0!
        Me.Label139.Width = 0.391944!
        '
        'Label140
        '
        Me.Label140.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label140.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label140.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label140.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label140.Height = 0.15!
        Me.Label140.Left = 6.880556!
        Me.Label140.Name = "Label140"
        Me.Label140.Style = "font-size: 5pt; text-align: center"
        Me.Label140.Text = "15"
        Me.Label140.Top = 0!
        Me.Label140.Width = 0.391944!
        '
        'Label141
        '
        Me.Label141.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label141.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label141.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label141.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label141.Height = 0.15!
        Me.Label141.Left = 7.2725!
        Me.Label141.Name = "Label141"
        Me.Label141.Style = "font-size: 5pt; text-align: center"
        Me.Label141.Text = "16"
        Me.Label141.Top = 0!
        Me.Label141.Width = 0.391944!
        '
        'Label142
        '
        Me.Label142.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Height = 0.15!
        Me.Label142.Left = 7.664444!
        Me.Label142.Name = "Label142"
        Me.Label142.Style = "font-size: 5pt; text-align: center"
        Me.Label142.Text = "17"
        Me.Label142.Top = 0!
        Me.Label142.Width = 0.391944!
        '
        'Label143
        '
        Me.Label143.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Height = 0.15!
        Me.Label143.Left = 8.056389!
        Me.Label143.Name = "Label143"
        Me.Label143.Style = "font-size: 5pt; text-align: center"
        Me.Label143.Text = "18"
        Me.Label143.Top = 0!
        Me.Label143.Width = 0.391944!
        '
        'Label144
        '
        Me.Label144.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Height = 0.15!
        Me.Label144.Left = 8.448333!
        Me.Label144.Name = "Label144"
        Me.Label144.Style = "font-size: 5pt; text-align: center"
        Me.Label144.Text = "19"
        Me.Label144.Top = 0!
        Me.Label144.Width = 0.391944!
        '
        'Label145
        '
        Me.Label145.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Height = 0.15!
        Me.Label145.Left = 8.840278!
        Me.Label145.Name = "Label145"
        Me.Label145.Style = "font-size: 5pt; text-align: center"
        Me.Label145.Text = "20"
        Me.Label145.Top = 0!
        Me.Label145.Width = 0.391944!
        '
        'Label146
        '
        Me.Label146.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Height = 0.15!
        Me.Label146.Left = 9.232222!
        Me.Label146.Name = "Label146"
        Me.Label146.Style = "font-size: 5pt; text-align: center"
        Me.Label146.Text = "21"
        Me.Label146.Top = 0!
        Me.Label146.Width = 0.391944!
        '
        'Label147
        '
        Me.Label147.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Height = 0.15!
        Me.Label147.Left = 9.624167!
        Me.Label147.Name = "Label147"
        Me.Label147.Style = "font-size: 5pt; text-align: center"
        Me.Label147.Text = "22"
        Me.Label147.Top = 0!
        Me.Label147.Width = 0.391944!
        '
        'Label148
        '
        Me.Label148.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Height = 0.15!
        Me.Label148.Left = 10.016111!
        Me.Label148.Name = "Label148"
        Me.Label148.Style = "font-size: 5pt; text-align: center"
        Me.Label148.Text = "23"
        Me.Label148.Top = 0!
        Me.Label148.Width = 0.391944!
        '
        'Label149
        '
        Me.Label149.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Height = 0.15!
        Me.Label149.Left = 10.408056!
        Me.Label149.Name = "Label149"
        Me.Label149.Style = "font-size: 5pt; text-align: center"
        Me.Label149.Text = "24"
        Me.Label149.Top = 0!
        Me.Label149.Width = 0.391944!
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox150, Me.TextBox151, Me.TextBox152, Me.TextBox153, Me.TextBox154, Me.TextBox155, Me.TextBox156, Me.TextBox157, Me.TextBox158, Me.TextBox159, Me.TextBox160, Me.TextBox161, Me.TextBox162, Me.TextBox163, Me.TextBox164, Me.TextBox165, Me.TextBox166, Me.TextBox167, Me.TextBox168, Me.TextBox169, Me.TextBox170, Me.TextBox171, Me.TextBox172, Me.TextBox173})
        Me.Detail.CanGrow = True
        Me.Detail.Height = 0.18!
        Me.Detail.Name = "Detail"
        '
        'TextBox150
        '
        Me.TextBox150.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox150.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox150.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox150.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox150.DataField = "1"
        Me.TextBox150.Height = 0.18!
        Me.TextBox150.Left = 0!
        Me.TextBox150.Name = "TextBox150"
        Me.TextBox150.Style = "font-size: 5pt; text-align: left"
        Me.TextBox150.Text = "1"
        Me.TextBox150.Top = 0!
        Me.TextBox150.Width = 0.245!
        '
        'TextBox151
        '
        Me.TextBox151.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox151.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox151.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox151.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox151.DataField = "2"
        Me.TextBox151.OutputFormat = "dd.MM.yyyy"
        Me.TextBox151.Height = 0.18!
        Me.TextBox151.Left = 0.245!
        Me.TextBox151.Name = "TextBox151"
        Me.TextBox151.Style = "font-size: 5pt; text-align: left"
        Me.TextBox151.Text = "2"
        Me.TextBox151.Top = 0!
        Me.TextBox151.Width = 0.42!
        '
        'TextBox152
        '
        Me.TextBox152.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox152.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox152.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox152.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox152.DataField = "3"
        Me.TextBox152.Height = 0.18!
        Me.TextBox152.Left = 0.665!
        Me.TextBox152.Name = "TextBox152"
        Me.TextBox152.Style = "font-size: 5pt; text-align: left"
        Me.TextBox152.Text = "3"
        Me.TextBox152.Top = 0!
        Me.TextBox152.Width = 0.84!
        '
        'TextBox153
        '
        Me.TextBox153.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox153.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox153.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox153.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox153.DataField = "4"
        Me.TextBox153.Height = 0.18!
        Me.TextBox153.Left = 1.505!
        Me.TextBox153.Name = "TextBox153"
        Me.TextBox153.Style = "font-size: 5pt; text-align: left"
        Me.TextBox153.Text = "4"
        Me.TextBox153.Top = 0!
        Me.TextBox153.Width = 0.875!
        '
        'TextBox154
        '
        Me.TextBox154.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox154.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox154.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox154.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox154.DataField = "5"
        Me.TextBox154.Height = 0.18!
        Me.TextBox154.Left = 2.38!
        Me.TextBox154.Name = "TextBox154"
        Me.TextBox154.Style = "font-size: 5pt; text-align: left"
        Me.TextBox154.Text = "5"
        Me.TextBox154.Top = 0!
        Me.TextBox154.Width = 1.015!
        '
        'TextBox155
        '
        Me.TextBox155.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox155.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox155.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox155.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox155.DataField = "6"
        Me.TextBox155.Height = 0.18!
        Me.TextBox155.Left = 3.395!
        Me.TextBox155.Name = "TextBox155"
        Me.TextBox155.Style = "font-size: 5pt; text-align: left"
        Me.TextBox155.Text = "6"
        Me.TextBox155.Top = 0!
        Me.TextBox155.Width = 0.35!
        '
        'TextBox156
        '
        Me.TextBox156.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox156.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox156.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox156.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox156.DataField = "7"
        Me.TextBox156.Height = 0.18!
        Me.TextBox156.Left = 3.745!
        Me.TextBox156.Name = "TextBox156"
        Me.TextBox156.Style = "font-size: 5pt; text-align: right"
        Me.TextBox156.Text = "7"
        Me.TextBox156.Top = 0!
        Me.TextBox156.Width = 0.391944!
        '
        'TextBox157
        '
        Me.TextBox157.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox157.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox157.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox157.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox157.DataField = "8"
        Me.TextBox157.Height = 0.18!
        Me.TextBox157.Left = 4.136944!
        Me.TextBox157.Name = "TextBox157"
        Me.TextBox157.Style = "font-size: 5pt; text-align: right"
        Me.TextBox157.Text = "8"
        Me.TextBox157.Top = 0!
        Me.TextBox157.Width = 0.391944!
        '
        'TextBox158
        '
        Me.TextBox158.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox158.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox158.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox158.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox158.DataField = "9"
        Me.TextBox158.Height = 0.18!
        Me.TextBox158.Left = 4.528889!
        Me.TextBox158.Name = "TextBox158"
        Me.TextBox158.Style = "font-size: 5pt; text-align: right"
        Me.TextBox158.Text = "9"
        Me.TextBox158.Top = 0!
        Me.TextBox158.Width = 0.391944!
        '
        'TextBox159
        '
        Me.TextBox159.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox159.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox159.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox159.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox159.DataField = "10"
        Me.TextBox159.Height = 0.18!
        Me.TextBox159.Left = 4.920833!
        Me.TextBox159.Name = "TextBox159"
        Me.TextBox159.Style = "font-size: 5pt; text-align: right"
        Me.TextBox159.Text = "10"
        Me.TextBox159.Top = 0!
        Me.TextBox159.Width = 0.391944!
        '
        'TextBox160
        '
        Me.TextBox160.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox160.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox160.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox160.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox160.DataField = "11"
        Me.TextBox160.Height = 0.18!
        Me.TextBox160.Left = 5.312778!
        Me.TextBox160.Name = "TextBox160"
        Me.TextBox160.Style = "font-size: 5pt; text-align: right"
        Me.TextBox160.Text = "11"
        Me.TextBox160.Top = 0!
        Me.TextBox160.Width = 0.391944!
        '
        'TextBox161
        '
        Me.TextBox161.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox161.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox161.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox161.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox161.DataField = "12"
        Me.TextBox161.Height = 0.18!
        Me.TextBox161.Left = 5.704722!
        Me.TextBox161.Name = "TextBox161"
        Me.TextBox161.Style = "font-size: 5pt; text-align: right"
        Me.TextBox161.Text = "12"
        Me.TextBox161.Top = 0!
        Me.TextBox161.Width = 0.391944!
        '
        'TextBox162
        '
        Me.TextBox162.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox162.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox162.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox162.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox162.DataField = "13"
        Me.TextBox162.Height = 0.18!
        Me.TextBox162.Left = 6.096667!
        Me.TextBox162.Name = "TextBox162"
        Me.TextBox162.Style = "font-size: 5pt; text-align: right"
        Me.TextBox162.Text = "13"
        Me.TextBox162.Top = 0!
        Me.TextBox162.Width = 0.391944!
        '
        'TextBox163
        '
        Me.TextBox163.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox163.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox163.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox163.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox163.DataField = "14"
        Me.TextBox163.Height = 0.18!
        Me.TextBox163.Left = 6.488611!
        Me.TextBox163.Name = "TextBox163"
        Me.TextBox163.Style = "font-size: 5pt; text-align: right"
        Me.TextBox163.Text = "14"
        Me.TextBox163.Top = 0!
        Me.TextBox163.Width = 0.391944!
        '
        'TextBox164
        '
        Me.TextBox164.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox164.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox164.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox164.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox164.DataField = "15"
        Me.TextBox164.Height = 0.18!
        Me.TextBox164.Left = 6.880556!
        Me.TextBox164.Name = "TextBox164"
        Me.TextBox164.Style = "font-size: 5pt; text-align: right"
        Me.TextBox164.Text = "15"
        Me.TextBox164.Top = 0!
        Me.TextBox164.Width = 0.391944!
        '
        'TextBox165
        '
        Me.TextBox165.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox165.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox165.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox165.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox165.DataField = "16"
        Me.TextBox165.Height = 0.18!
        Me.TextBox165.Left = 7.2725!
        Me.TextBox165.Name = "TextBox165"
        Me.TextBox165.Style = "font-size: 5pt; text-align: right"
        Me.TextBox165.Text = "16"
        Me.TextBox165.Top = 0!
        Me.TextBox165.Width = 0.391944!
        '
        'TextBox166
        '
        Me.TextBox166.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox166.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox166.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox166.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox166.DataField = "17"
        Me.TextBox166.Height = 0.18!
        Me.TextBox166.Left = 7.664444!
        Me.TextBox166.Name = "TextBox166"
        Me.TextBox166.Style = "font-size: 5pt; text-align: right"
        Me.TextBox166.Text = "17"
        Me.TextBox166.Top = 0!
        Me.TextBox166.Width = 0.391944!
        '
        'TextBox167
        '
        Me.TextBox167.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox167.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox167.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox167.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox167.DataField = "18"
        Me.TextBox167.Height = 0.18!
        Me.TextBox167.Left = 8.056389!
        Me.TextBox167.Name = "TextBox167"
        Me.TextBox167.Style = "font-size: 5pt; text-align: right"
        Me.TextBox167.Text = "18"
        Me.TextBox167.Top = 0!
        Me.TextBox167.Width = 0.391944!
        '
        'TextBox168
        '
        Me.TextBox168.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox168.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox168.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox168.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox168.DataField = "19"
        Me.TextBox168.Height = 0.18!
        Me.TextBox168.Left = 8.448333!
        Me.TextBox168.Name = "TextBox168"
        Me.TextBox168.Style = "font-size: 5pt; text-align: right"
        Me.TextBox168.Text = "19"
        Me.TextBox168.Top = 0!
        Me.TextBox168.Width = 0.391944!
        '
        'TextBox169
        '
        Me.TextBox169.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox169.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox169.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox169.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox169.DataField = "20"
        Me.TextBox169.Height = 0.18!
        Me.TextBox169.Left = 8.840278!
        Me.TextBox169.Name = "TextBox169"
        Me.TextBox169.Style = "font-size: 5pt; text-align: right"
        Me.TextBox169.Text = "20"
        Me.TextBox169.Top = 0!
        Me.TextBox169.Width = 0.391944!
        '
        'TextBox170
        '
        Me.TextBox170.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox170.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox170.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox170.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox170.DataField = "21"
        Me.TextBox170.Height = 0.18!
        Me.TextBox170.Left = 9.232222!
        Me.TextBox170.Name = "TextBox170"
        Me.TextBox170.Style = "font-size: 5pt; text-align: right"
        Me.TextBox170.Text = "21"
        Me.TextBox170.Top = 0!
        Me.TextBox170.Width = 0.391944!
        '
        'TextBox171
        '
        Me.TextBox171.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox171.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox171.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox171.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox171.DataField = "22"
        Me.TextBox171.Height = 0.18!
        Me.TextBox171.Left = 9.624167!
        Me.TextBox171.Name = "TextBox171"
        Me.TextBox171.Style = "font-size: 5pt; text-align: right"
        Me.TextBox171.Text = "22"
        Me.TextBox171.Top = 0!
        Me.TextBox171.Width = 0.391944!
        '
        'TextBox172
        '
        Me.TextBox172.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox172.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox172.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox172.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox172.DataField = "23"
        Me.TextBox172.Height = 0.18!
        Me.TextBox172.Left = 10.016111!
        Me.TextBox172.Name = "TextBox172"
        Me.TextBox172.Style = "font-size: 5pt; text-align: right"
        Me.TextBox172.Text = "23"
        Me.TextBox172.Top = 0!
        Me.TextBox172.Width = 0.391944!
        '
        'TextBox173
        '
        Me.TextBox173.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox173.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox173.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox173.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox173.DataField = "24"
        Me.TextBox173.Height = 0.18!
        Me.TextBox173.Left = 10.408056!
        Me.TextBox173.Name = "TextBox173"
        Me.TextBox173.Style = "font-size: 5pt; text-align: right"
        Me.TextBox173.Text = "24"
        Me.TextBox173.Top = 0!
        Me.TextBox173.Width = 0.391944!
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
        'arpar14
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
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label118, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label119, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label120, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label121, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label126, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label129, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label131, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label132, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label133, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label134, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label135, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label136, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label137, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label138, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label139, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label140, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label142, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label143, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label144, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label146, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label147, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label148, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label149, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox151, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox153, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox155, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox157, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox160, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox161, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox162, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox163, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox164, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox165, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox166, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox167, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox168, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox169, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox170, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox171, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox172, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox173, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Private WithEvents Label114 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label115 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label118 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label119 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label120 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label121 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label122 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label123 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label124 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label125 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Label126 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label127 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label128 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label129 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label130 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label131 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label132 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label133 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label134 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label135 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label136 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label137 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label138 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label139 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label140 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label141 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label142 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label143 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label144 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label145 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label146 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label147 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label148 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label149 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents TextBox150 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox151 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox152 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox153 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox154 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox155 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox156 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox157 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox158 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox159 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox160 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox161 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox162 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox163 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox164 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox165 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox166 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox167 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox168 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox169 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox170 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox171 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox172 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox173 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
End Class
