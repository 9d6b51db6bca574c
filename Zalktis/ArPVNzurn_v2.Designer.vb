<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ArPVNzurn_v2
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label101 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label80 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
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
        Me.Label150 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label151 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label152 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label153 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label154 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label155 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label156 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label157 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label158 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label159 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label160 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label161 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label162 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label163 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label164 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label165 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label166 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label167 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label168 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label169 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox170 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox171 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox172 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox173 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox174 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox175 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox176 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox177 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox178 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox179 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox180 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox181 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox182 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox183 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox184 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox185 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox186 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox187 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox188 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox189 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox190 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox191 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox192 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox193 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox194 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox195 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox196 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox197 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox198 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox199 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox200 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox201 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox202 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox203 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label101, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label150, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label151, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label153, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label157, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label163, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label167, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox170, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox171, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox172, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox173, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox174, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox175, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox176, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox177, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox178, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox179, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox180, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox181, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox182, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox183, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox184, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox185, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox186, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox187, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox188, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox189, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox190, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox191, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox192, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox193, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox194, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox195, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox196, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox197, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox198, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox199, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox201, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox202, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox203, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label17, Me.Label101, Me.Label80, Me.LabelMaksatajs, Me.Label102, Me.Label103, Me.Label104, Me.Label105, Me.Label106, Me.Label107, Me.Label108, Me.Label109, Me.Label110, Me.Label111, Me.Label112, Me.Label113, Me.Label114, Me.Label115, Me.Label116, Me.Label117, Me.Label118, Me.Label119, Me.Label120, Me.Label121, Me.Label122, Me.Label123, Me.Label124, Me.Label125, Me.Label126, Me.Label127, Me.Label128, Me.Label129, Me.Label130, Me.Label131, Me.Label132, Me.Label133, Me.Label134, Me.Label135})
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
        Me.Label101.Text = "PVN žurnāls IIN maksātājiem vienkāršā uzskaites sistēmā"
        Me.Label101.Top = 0!
        Me.Label101.Width = 8.5!
        '
        'Label80
        '
        Me.Label80.Height = 0.2!
        Me.Label80.Left = 0!
        Me.Label80.Name = "Label80"
        Me.Label80.Style = "font-size: 9pt; text-align: center"
        Me.Label80.Text = ""
        Me.Label80.Top = 0.3!
        Me.Label80.Width = 8.5!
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
        Me.Label102.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label102.Text = "Kārta"
        Me.Label102.Top = 0.82!
        Me.Label102.Width = 0.245!
        '
        'Label103
        '
        Me.Label103.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label103.Height = 0.55!
        Me.Label103.Left = 0.245!
        Me.Label103.Name = "Label103"
        Me.Label103.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label103.Text = "Datums"
        Me.Label103.Top = 0.82!
        Me.Label103.Width = 0.42!
        '
        'Label104
        '
        Me.Label104.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label104.Height = 0.55!
        Me.Label104.Left = 0.665!
        Me.Label104.Name = "Label104"
        Me.Label104.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label104.Text = "Nosaukums, nr, datums"
        Me.Label104.Top = 0.82!
        Me.Label104.Width = 0.77!
        '
        'Label105
        '
        Me.Label105.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label105.Height = 0.55!
        Me.Label105.Left = 1.435!
        Me.Label105.Name = "Label105"
        Me.Label105.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label105.Text = "Dok. autors"
        Me.Label105.Top = 0.82!
        Me.Label105.Width = 0.77!
        '
        'Label106
        '
        Me.Label106.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label106.Height = 0.55!
        Me.Label106.Left = 2.205!
        Me.Label106.Name = "Label106"
        Me.Label106.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label106.Text = "Darījuma partn.PVN reģ.nr."
        Me.Label106.Top = 0.82!
        Me.Label106.Width = 0.63!
        '
        'Label107
        '
        Me.Label107.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label107.Height = 0.55!
        Me.Label107.Left = 2.835!
        Me.Label107.Name = "Label107"
        Me.Label107.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label107.Text = "Apraksts"
        Me.Label107.Top = 0.82!
        Me.Label107.Width = 0.84!
        '
        'Label108
        '
        Me.Label108.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label108.Height = 0.55!
        Me.Label108.Left = 3.675!
        Me.Label108.Name = "Label108"
        Me.Label108.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label108.Text = "Anal.r.n."
        Me.Label108.Top = 0.82!
        Me.Label108.Width = 0.315!
        '
        'Label109
        '
        Me.Label109.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label109.Height = 0.55!
        Me.Label109.Left = 3.99!
        Me.Label109.Name = "Label109"
        Me.Label109.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label109.Text = "DV, ar stand.PVN apl.dar."
        Me.Label109.Top = 0.82!
        Me.Label109.Width = 0.2225!
        '
        'Label110
        '
        Me.Label110.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label110.Height = 0.55!
        Me.Label110.Left = 4.2125!
        Me.Label110.Name = "Label110"
        Me.Label110.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label110.Text = "DV, ar samaz.PVN apl.dar."
        Me.Label110.Top = 0.82!
        Me.Label110.Width = 0.2225!
        '
        'Label111
        '
        Me.Label111.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label111.Height = 0.55!
        Me.Label111.Left = 4.435!
        Me.Label111.Name = "Label111"
        Me.Label111.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label111.Text = "DV, ar PVN 0% apl.dar."
        Me.Label111.Top = 0.82!
        Me.Label111.Width = 0.2225!
        '
        'Label112
        '
        Me.Label112.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label112.Height = 0.55!
        Me.Label112.Left = 4.6575!
        Me.Label112.Name = "Label112"
        Me.Label112.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label112.Text = "DV, ar PVN 0% apl.dar.veids"
        Me.Label112.Top = 0.82!
        Me.Label112.Width = 0.35!
        '
        'Label113
        '
        Me.Label113.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label113.Height = 0.55!
        Me.Label113.Left = 5.0075!
        Me.Label113.Name = "Label113"
        Me.Label113.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label113.Text = "DV, citās valstīs veikti dar."
        Me.Label113.Top = 0.82!
        Me.Label113.Width = 0.2225!
        '
        'Label114
        '
        Me.Label114.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label114.Height = 0.55!
        Me.Label114.Left = 5.23!
        Me.Label114.Name = "Label114"
        Me.Label114.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label114.Text = "DV, neapliek.dar."
        Me.Label114.Top = 0.82!
        Me.Label114.Width = 0.2225!
        '
        'Label115
        '
        Me.Label115.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label115.Height = 0.55!
        Me.Label115.Left = 5.4525!
        Me.Label115.Name = "Label115"
        Me.Label115.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label115.Text = "DV, ar stand.PVN likmi apl. no ES saņ.pr."
        Me.Label115.Top = 0.82!
        Me.Label115.Width = 0.2225!
        '
        'Label116
        '
        Me.Label116.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label116.Height = 0.55!
        Me.Label116.Left = 5.675!
        Me.Label116.Name = "Label116"
        Me.Label116.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label116.Text = "DV, ar samaz.PVN apl. no ES saņ.pr."
        Me.Label116.Top = 0.82!
        Me.Label116.Width = 0.2225!
        '
        'Label117
        '
        Me.Label117.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label117.Height = 0.55!
        Me.Label117.Left = 5.8975!
        Me.Label117.Name = "Label117"
        Me.Label117.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label117.Text = "PVN, ar stand.PVN apl.dar."
        Me.Label117.Top = 0.82!
        Me.Label117.Width = 0.2225!
        '
        'Label118
        '
        Me.Label118.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label118.Height = 0.55!
        Me.Label118.Left = 6.12!
        Me.Label118.Name = "Label118"
        Me.Label118.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label118.Text = "PVN, ar samaz.PVN apl.dar."
        Me.Label118.Top = 0.82!
        Me.Label118.Width = 0.2225!
        '
        'Label119
        '
        Me.Label119.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label119.Height = 0.55!
        Me.Label119.Left = 6.3425!
        Me.Label119.Name = "Label119"
        Me.Label119.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label119.Text = "PVN, par saņ. pakalp."
        Me.Label119.Top = 0.82!
        Me.Label119.Width = 0.2225!
        '
        'Label120
        '
        Me.Label120.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label120.Height = 0.55!
        Me.Label120.Left = 6.565!
        Me.Label120.Name = "Label120"
        Me.Label120.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label120.Text = "PVN, ar stand.PVN no ES saņ.pr."
        Me.Label120.Top = 0.82!
        Me.Label120.Width = 0.2225!
        '
        'Label121
        '
        Me.Label121.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label121.Height = 0.55!
        Me.Label121.Left = 6.7875!
        Me.Label121.Name = "Label121"
        Me.Label121.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label121.Text = "PVN, ar samaz.PVN no ES saņ.pr."
        Me.Label121.Top = 0.82!
        Me.Label121.Width = 0.2225!
        '
        'Label122
        '
        Me.Label122.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label122.Height = 0.55!
        Me.Label122.Left = 7.01!
        Me.Label122.Name = "Label122"
        Me.Label122.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label122.Text = "PVN, Kopā"
        Me.Label122.Top = 0.82!
        Me.Label122.Width = 0.2225!
        '
        'Label123
        '
        Me.Label123.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label123.Height = 0.55!
        Me.Label123.Left = 7.2325!
        Me.Label123.Name = "Label123"
        Me.Label123.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label123.Text = "DV, import.pr."
        Me.Label123.Top = 0.82!
        Me.Label123.Width = 0.2225!
        '
        'Label124
        '
        Me.Label124.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label124.Height = 0.55!
        Me.Label124.Left = 7.455!
        Me.Label124.Name = "Label124"
        Me.Label124.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label124.Text = "DV, saņ.pr. un pak.iekšz."
        Me.Label124.Top = 0.82!
        Me.Label124.Width = 0.2225!
        '
        'Label125
        '
        Me.Label125.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label125.Height = 0.55!
        Me.Label125.Left = 7.6775!
        Me.Label125.Name = "Label125"
        Me.Label125.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label125.Text = "DV, saņ.pak. par kuriem PVN jāmaksā saņ."
        Me.Label125.Top = 0.82!
        Me.Label125.Width = 0.2225!
        '
        'Label126
        '
        Me.Label126.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label126.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label126.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label126.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label126.Height = 0.55!
        Me.Label126.Left = 7.9!
        Me.Label126.Name = "Label126"
        Me.Label126.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label126.Text = "DV, preces, kas saņ. no ES"
        Me.Label126.Top = 0.82!
        Me.Label126.Width = 0.2225!
        '
        'Label127
        '
        Me.Label127.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label127.Height = 0.55!
        Me.Label127.Left = 8.1225!
        Me.Label127.Name = "Label127"
        Me.Label127.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label127.Text = "PrN par import.pr."
        Me.Label127.Top = 0.82!
        Me.Label127.Width = 0.2225!
        '
        'Label128
        '
        Me.Label128.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label128.Height = 0.55!
        Me.Label128.Left = 8.345!
        Me.Label128.Name = "Label128"
        Me.Label128.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label128.Text = "PrN, nod.rēķ.uzr.PVN par pr.un pak.iekšz."
        Me.Label128.Top = 0.82!
        Me.Label128.Width = 0.2225!
        '
        'Label129
        '
        Me.Label129.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label129.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label129.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label129.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label129.Height = 0.55!
        Me.Label129.Left = 8.5675!
        Me.Label129.Name = "Label129"
        Me.Label129.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label129.Text = "PrN, par saņ.pak.,lik. 92.p. 1.d. 4.p."
        Me.Label129.Top = 0.82!
        Me.Label129.Width = 0.2225!
        '
        'Label130
        '
        Me.Label130.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label130.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label130.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label130.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label130.Height = 0.55!
        Me.Label130.Left = 8.79!
        Me.Label130.Name = "Label130"
        Me.Label130.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label130.Text = "PrN, par precēm, kas saņ. no ES"
        Me.Label130.Top = 0.82!
        Me.Label130.Width = 0.2225!
        '
        'Label131
        '
        Me.Label131.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label131.Height = 0.55!
        Me.Label131.Left = 9.0125!
        Me.Label131.Name = "Label131"
        Me.Label131.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label131.Text = "PrN, lauks.izmaksatā PVN 14%"
        Me.Label131.Top = 0.82!
        Me.Label131.Width = 0.2225!
        '
        'Label132
        '
        Me.Label132.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label132.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label132.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label132.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label132.Height = 0.55!
        Me.Label132.Left = 9.235!
        Me.Label132.Name = "Label132"
        Me.Label132.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label132.Text = "PrN, Kopā"
        Me.Label132.Top = 0.82!
        Me.Label132.Width = 0.2225!
        '
        'Label133
        '
        Me.Label133.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label133.Height = 0.55!
        Me.Label133.Left = 9.4575!
        Me.Label133.Name = "Label133"
        Me.Label133.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label133.Text = "Atz.par sam, MU datums un nr."
        Me.Label133.Top = 0.82!
        Me.Label133.Width = 0.56!
        '
        'Label134
        '
        Me.Label134.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label134.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label134.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label134.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label134.Height = 0.55!
        Me.Label134.Left = 10.0175!
        Me.Label134.Name = "Label134"
        Me.Label134.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label134.Text = "Atz.par sam., sam.summa ar PVN"
        Me.Label134.Top = 0.82!
        Me.Label134.Width = 0.2225!
        '
        'Label135
        '
        Me.Label135.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label135.Height = 0.55!
        Me.Label135.Left = 10.24!
        Me.Label135.Name = "Label135"
        Me.Label135.Style = "font-size: 5pt; text-align: center; vertical-align: middle"
        Me.Label135.Text = "Cita info"
        Me.Label135.Top = 0.82!
        Me.Label135.Width = 0.56!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label136, Me.Label137, Me.Label138, Me.Label139, Me.Label140, Me.Label141, Me.Label142, Me.Label143, Me.Label144, Me.Label145, Me.Label146, Me.Label147, Me.Label148, Me.Label149, Me.Label150, Me.Label151, Me.Label152, Me.Label153, Me.Label154, Me.Label155, Me.Label156, Me.Label157, Me.Label158, Me.Label159, Me.Label160, Me.Label161, Me.Label162, Me.Label163, Me.Label164, Me.Label165, Me.Label166, Me.Label167, Me.Label168, Me.Label169})
        Me.PageHeader.Height = 0.15!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label136
        '
        Me.Label136.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label136.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label136.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label136.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label136.Height = 0.15!
        Me.Label136.Left = 0!
        Me.Label136.Name = "Label136"
        Me.Label136.Style = "font-size: 5pt; text-align: center"
        Me.Label136.Text = "1"
        Me.Label136.Top = 0!
        Me.Label136.Width = 0.245!
        '
        'Label137
        '
        Me.Label137.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label137.Height = 0.15!
        Me.Label137.Left = 0.245!
        Me.Label137.Name = "Label137"
        Me.Label137.Style = "font-size: 5pt; text-align: center"
        Me.Label137.Text = "2"
        Me.Label137.Top = 0!
        Me.Label137.Width = 0.42!
        '
        'Label138
        '
        Me.Label138.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label138.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label138.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label138.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label138.Height = 0.15!
        Me.Label138.Left = 0.665!
        Me.Label138.Name = "Label138"
        Me.Label138.Style = "font-size: 5pt; text-align: center"
        Me.Label138.Text = "3"
        Me.Label138.Top = 0!
        Me.Label138.Width = 0.77!
        '
        'Label139
        '
        Me.Label139.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label139.Height = 0.15!
        Me.Label139.Left = 1.435!
        Me.Label139.Name = "Label139"
        Me.Label139.Style = "font-size: 5pt; text-align: center"
        Me.Label139.Text = "4"
        Me.Label139.Top = 0!
        Me.Label139.Width = 0.77!
        '
        'Label140
        '
        Me.Label140.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label140.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label140.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label140.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label140.Height = 0.15!
        Me.Label140.Left = 2.205!
        Me.Label140.Name = "Label140"
        Me.Label140.Style = "font-size: 5pt; text-align: center"
        Me.Label140.Text = "5"
        Me.Label140.Top = 0!
        Me.Label140.Width = 0.63!
        '
        'Label141
        '
        Me.Label141.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label141.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label141.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label141.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label141.Height = 0.15!
        Me.Label141.Left = 2.835!
        Me.Label141.Name = "Label141"
        Me.Label141.Style = "font-size: 5pt; text-align: center"
        Me.Label141.Text = "6"
        Me.Label141.Top = 0!
        Me.Label141.Width = 0.84!
        '
        'Label142
        '
        Me.Label142.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label142.Height = 0.15!
        Me.Label142.Left = 3.675!
        Me.Label142.Name = "Label142"
        Me.Label142.Style = "font-size: 5pt; text-align: center"
        Me.Label142.Text = "7"
        Me.Label142.Top = 0!
        Me.Label142.Width = 0.315!
        '
        'Label143
        '
        Me.Label143.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label143.Height = 0.15!
        Me.Label143.Left = 3.99!
        Me.Label143.Name = "Label143"
        Me.Label143.Style = "font-size: 5pt; text-align: center"
        Me.Label143.Text = "8"
        Me.Label143.Top = 0!
        Me.Label143.Width = 0.2225!
        '
        'Label144
        '
        Me.Label144.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label144.Height = 0.15!
        Me.Label144.Left = 4.2125!
        Me.Label144.Name = "Label144"
        Me.Label144.Style = "font-size: 5pt; text-align: center"
        Me.Label144.Text = "9"
        Me.Label144.Top = 0!
        Me.Label144.Width = 0.2225!
        '
        'Label145
        '
        Me.Label145.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label145.Height = 0.15!
        Me.Label145.Left = 4.435!
        Me.Label145.Name = "Label145"
        Me.Label145.Style = "font-size: 5pt; text-align: center"
        Me.Label145.Text = "10"
        Me.Label145.Top = 0!
        Me.Label145.Width = 0.2225!
        '
        'Label146
        '
        Me.Label146.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label146.Height = 0.15!
        Me.Label146.Left = 4.6575!
        Me.Label146.Name = "Label146"
        Me.Label146.Style = "font-size: 5pt; text-align: center"
        Me.Label146.Text = "11"
        Me.Label146.Top = 0!
        Me.Label146.Width = 0.35!
        '
        'Label147
        '
        Me.Label147.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label147.Height = 0.15!
        Me.Label147.Left = 5.0075!
        Me.Label147.Name = "Label147"
        Me.Label147.Style = "font-size: 5pt; text-align: center"
        Me.Label147.Text = "12"
        Me.Label147.Top = 0!
        Me.Label147.Width = 0.2225!
        '
        'Label148
        '
        Me.Label148.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label148.Height = 0.15!
        Me.Label148.Left = 5.23!
        Me.Label148.Name = "Label148"
        Me.Label148.Style = "font-size: 5pt; text-align: center"
        Me.Label148.Text = "13"
        Me.Label148.Top = 0!
        Me.Label148.Width = 0.2225!
        '
        'Label149
        '
        Me.Label149.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label149.Height = 0.15!
        Me.Label149.Left = 5.4525!
        Me.Label149.Name = "Label149"
        Me.Label149.Style = "font-size: 5pt; text-align: center"
        Me.Label149.Text = "14"
        Me.Label149.Top = 0!
        Me.Label149.Width = 0.2225!
        '
        'Label150
        '
        Me.Label150.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label150.Height = 0.15!
        Me.Label150.Left = 5.675!
        Me.Label150.Name = "Label150"
        Me.Label150.Style = "font-size: 5pt; text-align: center"
        Me.Label150.Text = "15"
        Me.Label150.Top = 0!
        Me.Label150.Width = 0.2225!
        '
        'Label151
        '
        Me.Label151.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label151.Height = 0.15!
        Me.Label151.Left = 5.8975!
        Me.Label151.Name = "Label151"
        Me.Label151.Style = "font-size: 5pt; text-align: center"
        Me.Label151.Text = "16"
        Me.Label151.Top = 0!
        Me.Label151.Width = 0.2225!
        '
        'Label152
        '
        Me.Label152.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label152.Height = 0.15!
        Me.Label152.Left = 6.12!
        Me.Label152.Name = "Label152"
        Me.Label152.Style = "font-size: 5pt; text-align: center"
        Me.Label152.Text = "17"
        Me.Label152.Top = 0!
        Me.Label152.Width = 0.2225!
        '
        'Label153
        '
        Me.Label153.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label153.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label153.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label153.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label153.Height = 0.15!
        Me.Label153.Left = 6.3425!
        Me.Label153.Name = "Label153"
        Me.Label153.Style = "font-size: 5pt; text-align: center"
        Me.Label153.Text = "18"
        Me.Label153.Top = 0!
        Me.Label153.Width = 0.2225!
        '
        'Label154
        '
        Me.Label154.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label154.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label154.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label154.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label154.Height = 0.15!
        Me.Label154.Left = 6.565!
        Me.Label154.Name = "Label154"
        Me.Label154.Style = "font-size: 5pt; text-align: center"
        Me.Label154.Text = "19"
        Me.Label154.Top = 0!
        Me.Label154.Width = 0.2225!
        '
        'Label155
        '
        Me.Label155.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label155.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label155.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label155.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label155.Height = 0.15!
        Me.Label155.Left = 6.7875!
        Me.Label155.Name = "Label155"
        Me.Label155.Style = "font-size: 5pt; text-align: center"
        Me.Label155.Text = "20"
        Me.Label155.Top = 0!
        Me.Label155.Width = 0.2225!
        '
        'Label156
        '
        Me.Label156.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label156.Height = 0.15!
        Me.Label156.Left = 7.01!
        Me.Label156.Name = "Label156"
        Me.Label156.Style = "font-size: 5pt; text-align: center"
        Me.Label156.Text = "21"
        Me.Label156.Top = 0!
        Me.Label156.Width = 0.2225!
        '
        'Label157
        '
        Me.Label157.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label157.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label157.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label157.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label157.Height = 0.15!
        Me.Label157.Left = 7.2325!
        Me.Label157.Name = "Label157"
        Me.Label157.Style = "font-size: 5pt; text-align: center"
        Me.Label157.Text = "22"
        Me.Label157.Top = 0!
        Me.Label157.Width = 0.2225!
        '
        'Label158
        '
        Me.Label158.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label158.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label158.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label158.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label158.Height = 0.15!
        Me.Label158.Left = 7.455!
        Me.Label158.Name = "Label158"
        Me.Label158.Style = "font-size: 5pt; text-align: center"
        Me.Label158.Text = "23"
        Me.Label158.Top = 0!
        Me.Label158.Width = 0.2225!
        '
        'Label159
        '
        Me.Label159.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label159.Height = 0.15!
        Me.Label159.Left = 7.6775!
        Me.Label159.Name = "Label159"
        Me.Label159.Style = "font-size: 5pt; text-align: center"
        Me.Label159.Text = "24"
        Me.Label159.Top = 0!
        Me.Label159.Width = 0.2225!
        '
        'Label160
        '
        Me.Label160.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label160.Height = 0.15!
        Me.Label160.Left = 7.9!
        Me.Label160.Name = "Label160"
        Me.Label160.Style = "font-size: 5pt; text-align: center"
        Me.Label160.Text = "25"
        Me.Label160.Top = 0!
        Me.Label160.Width = 0.2225!
        '
        'Label161
        '
        Me.Label161.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label161.Height = 0.15!
        Me.Label161.Left = 8.1225!
        Me.Label161.Name = "Label161"
        Me.Label161.Style = "font-size: 5pt; text-align: center"
        Me.Label161.Text = "26"
        Me.Label161.Top = 0!
        Me.Label161.Width = 0.2225!
        '
        'Label162
        '
        Me.Label162.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label162.Height = 0.15!
        Me.Label162.Left = 8.345!
        Me.Label162.Name = "Label162"
        Me.Label162.Style = "font-size: 5pt; text-align: center"
        Me.Label162.Text = "27"
        Me.Label162.Top = 0!
        Me.Label162.Width = 0.2225!
        '
        'Label163
        '
        Me.Label163.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label163.Height = 0.15!
        Me.Label163.Left = 8.5675!
        Me.Label163.Name = "Label163"
        Me.Label163.Style = "font-size: 5pt; text-align: center"
        Me.Label163.Text = "28"
        Me.Label163.Top = 0!
        Me.Label163.Width = 0.2225!
        '
        'Label164
        '
        Me.Label164.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label164.Height = 0.15!
        Me.Label164.Left = 8.79!
        Me.Label164.Name = "Label164"
        Me.Label164.Style = "font-size: 5pt; text-align: center"
        Me.Label164.Text = "29"
        Me.Label164.Top = 0!
        Me.Label164.Width = 0.2225!
        '
        'Label165
        '
        Me.Label165.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label165.Height = 0.15!
        Me.Label165.Left = 9.0125!
        Me.Label165.Name = "Label165"
        Me.Label165.Style = "font-size: 5pt; text-align: center"
        Me.Label165.Text = "30"
        Me.Label165.Top = 0!
        Me.Label165.Width = 0.2225!
        '
        'Label166
        '
        Me.Label166.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label166.Height = 0.15!
        Me.Label166.Left = 9.235!
        Me.Label166.Name = "Label166"
        Me.Label166.Style = "font-size: 5pt; text-align: center"
        Me.Label166.Text = "31"
        Me.Label166.Top = 0!
        Me.Label166.Width = 0.2225!
        '
        'Label167
        '
        Me.Label167.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Height = 0.15!
        Me.Label167.Left = 9.4575!
        Me.Label167.Name = "Label167"
        Me.Label167.Style = "font-size: 5pt; text-align: center"
        Me.Label167.Text = "32"
        Me.Label167.Top = 0!
        Me.Label167.Width = 0.56!
        '
        'Label168
        '
        Me.Label168.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Height = 0.15!
        Me.Label168.Left = 10.0175!
        Me.Label168.Name = "Label168"
        Me.Label168.Style = "font-size: 5pt; text-align: center"
        Me.Label168.Text = "33"
        Me.Label168.Top = 0!
        Me.Label168.Width = 0.2225!
        '
        'Label169
        '
        Me.Label169.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Height = 0.15!
        Me.Label169.Left = 10.24!
        Me.Label169.Name = "Label169"
        Me.Label169.Style = "font-size: 5pt; text-align: center"
        Me.Label169.Text = "34"
        Me.Label169.Top = 0!
        Me.Label169.Width = 0.56!
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox170, Me.TextBox171, Me.TextBox172, Me.TextBox173, Me.TextBox174, Me.TextBox175, Me.TextBox176, Me.TextBox177, Me.TextBox178, Me.TextBox179, Me.TextBox180, Me.TextBox181, Me.TextBox182, Me.TextBox183, Me.TextBox184, Me.TextBox185, Me.TextBox186, Me.TextBox187, Me.TextBox188, Me.TextBox189, Me.TextBox190, Me.TextBox191, Me.TextBox192, Me.TextBox193, Me.TextBox194, Me.TextBox195, Me.TextBox196, Me.TextBox197, Me.TextBox198, Me.TextBox199, Me.TextBox200, Me.TextBox201, Me.TextBox202, Me.TextBox203})
        Me.Detail.CanGrow = True
        Me.Detail.Height = 0.18!
        Me.Detail.Name = "Detail"
        '
        'TextBox170
        '
        Me.TextBox170.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox170.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox170.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox170.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox170.DataField = "1"
        Me.TextBox170.Height = 0.18!
        Me.TextBox170.Left = 0!
        Me.TextBox170.Name = "TextBox170"
        Me.TextBox170.Style = "font-size: 5pt; text-align: left"
        Me.TextBox170.Text = "1"
        Me.TextBox170.Top = 0!
        Me.TextBox170.Width = 0.245!
        '
        'TextBox171
        '
        Me.TextBox171.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox171.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox171.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox171.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox171.DataField = "2"
        Me.TextBox171.OutputFormat = "dd.MM.yyyy"
        Me.TextBox171.Height = 0.18!
        Me.TextBox171.Left = 0.245!
        Me.TextBox171.Name = "TextBox171"
        Me.TextBox171.Style = "font-size: 5pt; text-align: left"
        Me.TextBox171.Text = "2"
        Me.TextBox171.Top = 0!
        Me.TextBox171.Width = 0.42!
        '
        'TextBox172
        '
        Me.TextBox172.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox172.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox172.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox172.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox172.DataField = "3"
        Me.TextBox172.Height = 0.18!
        Me.TextBox172.Left = 0.665!
        Me.TextBox172.Name = "TextBox172"
        Me.TextBox172.Style = "font-size: 5pt; text-align: left"
        Me.TextBox172.Text = "3"
        Me.TextBox172.Top = 0!
        Me.TextBox172.Width = 0.77!
        '
        'TextBox173
        '
        Me.TextBox173.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox173.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox173.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox173.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox173.DataField = "4"
        Me.TextBox173.Height = 0.18!
        Me.TextBox173.Left = 1.435!
        Me.TextBox173.Name = "TextBox173"
        Me.TextBox173.Style = "font-size: 5pt; text-align: left"
        Me.TextBox173.Text = "4"
        Me.TextBox173.Top = 0!
        Me.TextBox173.Width = 0.77!
        '
        'TextBox174
        '
        Me.TextBox174.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox174.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox174.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox174.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox174.DataField = "5"
        Me.TextBox174.Height = 0.18!
        Me.TextBox174.Left = 2.205!
        Me.TextBox174.Name = "TextBox174"
        Me.TextBox174.Style = "font-size: 5pt; text-align: left"
        Me.TextBox174.Text = "5"
        Me.TextBox174.Top = 0!
        Me.TextBox174.Width = 0.63!
        '
        'TextBox175
        '
        Me.TextBox175.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox175.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox175.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox175.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox175.DataField = "6"
        Me.TextBox175.Height = 0.18!
        Me.TextBox175.Left = 2.835!
        Me.TextBox175.Name = "TextBox175"
        Me.TextBox175.Style = "font-size: 5pt; text-align: left"
        Me.TextBox175.Text = "6"
        Me.TextBox175.Top = 0!
        Me.TextBox175.Width = 0.84!
        '
        'TextBox176
        '
        Me.TextBox176.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox176.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox176.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox176.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox176.DataField = "7"
        Me.TextBox176.Height = 0.18!
        Me.TextBox176.Left = 3.675!
        Me.TextBox176.Name = "TextBox176"
        Me.TextBox176.Style = "font-size: 5pt; text-align: left"
        Me.TextBox176.Text = "7"
        Me.TextBox176.Top = 0!
        Me.TextBox176.Width = 0.315!
        '
        'TextBox177
        '
        Me.TextBox177.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox177.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox177.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox177.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox177.DataField = "8"
        Me.TextBox177.Height = 0.18!
        Me.TextBox177.Left = 3.99!
        Me.TextBox177.Name = "TextBox177"
        Me.TextBox177.Style = "font-size: 5pt; text-align: right"
        Me.TextBox177.Text = "8"
        Me.TextBox177.Top = 0!
        Me.TextBox177.Width = 0.2225!
        '
        'TextBox178
        '
        Me.TextBox178.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox178.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox178.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox178.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox178.DataField = "9"
        Me.TextBox178.Height = 0.18!
        Me.TextBox178.Left = 4.2125!
        Me.TextBox178.Name = "TextBox178"
        Me.TextBox178.Style = "font-size: 5pt; text-align: right"
        Me.TextBox178.Text = "9"
        Me.TextBox178.Top = 0!
        Me.TextBox178.Width = 0.2225!
        '
        'TextBox179
        '
        Me.TextBox179.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox179.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox179.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox179.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox179.DataField = "10"
        Me.TextBox179.Height = 0.18!
        Me.TextBox179.Left = 4.435!
        Me.TextBox179.Name = "TextBox179"
        Me.TextBox179.Style = "font-size: 5pt; text-align: right"
        Me.TextBox179.Text = "10"
        Me.TextBox179.Top = 0!
        Me.TextBox179.Width = 0.2225!
        '
        'TextBox180
        '
        Me.TextBox180.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox180.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox180.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox180.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox180.DataField = "11"
        Me.TextBox180.Height = 0.18!
        Me.TextBox180.Left = 4.6575!
        Me.TextBox180.Name = "TextBox180"
        Me.TextBox180.Style = "font-size: 5pt; text-align: left"
        Me.TextBox180.Text = "11"
        Me.TextBox180.Top = 0!
        Me.TextBox180.Width = 0.35!
        '
        'TextBox181
        '
        Me.TextBox181.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox181.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox181.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox181.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox181.DataField = "12"
        Me.TextBox181.Height = 0.18!
        Me.TextBox181.Left = 5.0075!
        Me.TextBox181.Name = "TextBox181"
        Me.TextBox181.Style = "font-size: 5pt; text-align: right"
        Me.TextBox181.Text = "12"
        Me.TextBox181.Top = 0!
        Me.TextBox181.Width = 0.2225!
        '
        'TextBox182
        '
        Me.TextBox182.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox182.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox182.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox182.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox182.DataField = "13"
        Me.TextBox182.Height = 0.18!
        Me.TextBox182.Left = 5.23!
        Me.TextBox182.Name = "TextBox182"
        Me.TextBox182.Style = "font-size: 5pt; text-align: right"
        Me.TextBox182.Text = "13"
        Me.TextBox182.Top = 0!
        Me.TextBox182.Width = 0.2225!
        '
        'TextBox183
        '
        Me.TextBox183.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox183.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox183.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox183.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox183.DataField = "14"
        Me.TextBox183.Height = 0.18!
        Me.TextBox183.Left = 5.4525!
        Me.TextBox183.Name = "TextBox183"
        Me.TextBox183.Style = "font-size: 5pt; text-align: right"
        Me.TextBox183.Text = "14"
        Me.TextBox183.Top = 0!
        Me.TextBox183.Width = 0.2225!
        '
        'TextBox184
        '
        Me.TextBox184.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox184.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox184.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox184.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox184.DataField = "15"
        Me.TextBox184.Height = 0.18!
        Me.TextBox184.Left = 5.675!
        Me.TextBox184.Name = "TextBox184"
        Me.TextBox184.Style = "font-size: 5pt; text-align: right"
        Me.TextBox184.Text = "15"
        Me.TextBox184.Top = 0!
        Me.TextBox184.Width = 0.2225!
        '
        'TextBox185
        '
        Me.TextBox185.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox185.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox185.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox185.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox185.DataField = "16"
        Me.TextBox185.Height = 0.18!
        Me.TextBox185.Left = 5.8975!
        Me.TextBox185.Name = "TextBox185"
        Me.TextBox185.Style = "font-size: 5pt; text-align: right"
        Me.TextBox185.Text = "16"
        Me.TextBox185.Top = 0!
        Me.TextBox185.Width = 0.2225!
        '
        'TextBox186
        '
        Me.TextBox186.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox186.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox186.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox186.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox186.DataField = "17"
        Me.TextBox186.Height = 0.18!
        Me.TextBox186.Left = 6.12!
        Me.TextBox186.Name = "TextBox186"
        Me.TextBox186.Style = "font-size: 5pt; text-align: right"
        Me.TextBox186.Text = "17"
        Me.TextBox186.Top = 0!
        Me.TextBox186.Width = 0.2225!
        '
        'TextBox187
        '
        Me.TextBox187.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox187.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox187.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox187.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox187.DataField = "18"
        Me.TextBox187.Height = 0.18!
        Me.TextBox187.Left = 6.3425!
        Me.TextBox187.Name = "TextBox187"
        Me.TextBox187.Style = "font-size: 5pt; text-align: right"
        Me.TextBox187.Text = "18"
        Me.TextBox187.Top = 0!
        Me.TextBox187.Width = 0.2225!
        '
        'TextBox188
        '
        Me.TextBox188.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox188.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox188.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox188.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox188.DataField = "19"
        Me.TextBox188.Height = 0.18!
        Me.TextBox188.Left = 6.565!
        Me.TextBox188.Name = "TextBox188"
        Me.TextBox188.Style = "font-size: 5pt; text-align: right"
        Me.TextBox188.Text = "19"
        Me.TextBox188.Top = 0!
        Me.TextBox188.Width = 0.2225!
        '
        'TextBox189
        '
        Me.TextBox189.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox189.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox189.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox189.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox189.DataField = "20"
        Me.TextBox189.Height = 0.18!
        Me.TextBox189.Left = 6.7875!
        Me.TextBox189.Name = "TextBox189"
        Me.TextBox189.Style = "font-size: 5pt; text-align: right"
        Me.TextBox189.Text = "20"
        Me.TextBox189.Top = 0!
        Me.TextBox189.Width = 0.2225!
        '
        'TextBox190
        '
        Me.TextBox190.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox190.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox190.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox190.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox190.DataField = "21"
        Me.TextBox190.Height = 0.18!
        Me.TextBox190.Left = 7.01!
        Me.TextBox190.Name = "TextBox190"
        Me.TextBox190.Style = "font-size: 5pt; text-align: right"
        Me.TextBox190.Text = "21"
        Me.TextBox190.Top = 0!
        Me.TextBox190.Width = 0.2225!
        '
        'TextBox191
        '
        Me.TextBox191.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox191.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox191.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox191.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox191.DataField = "22"
        Me.TextBox191.Height = 0.18!
        Me.TextBox191.Left = 7.2325!
        Me.TextBox191.Name = "TextBox191"
        Me.TextBox191.Style = "font-size: 5pt; text-align: right"
        Me.TextBox191.Text = "22"
        Me.TextBox191.Top = 0!
        Me.TextBox191.Width = 0.2225!
        '
        'TextBox192
        '
        Me.TextBox192.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox192.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox192.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox192.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox192.DataField = "23"
        Me.TextBox192.Height = 0.18!
        Me.TextBox192.Left = 7.455!
        Me.TextBox192.Name = "TextBox192"
        Me.TextBox192.Style = "font-size: 5pt; text-align: right"
        Me.TextBox192.Text = "23"
        Me.TextBox192.Top = 0!
        Me.TextBox192.Width = 0.2225!
        '
        'TextBox193
        '
        Me.TextBox193.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox193.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox193.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox193.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox193.DataField = "24"
        Me.TextBox193.Height = 0.18!
        Me.TextBox193.Left = 7.6775!
        Me.TextBox193.Name = "TextBox193"
        Me.TextBox193.Style = "font-size: 5pt; text-align: right"
        Me.TextBox193.Text = "24"
        Me.TextBox193.Top = 0!
        Me.TextBox193.Width = 0.2225!
        '
        'TextBox194
        '
        Me.TextBox194.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox194.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox194.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox194.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox194.DataField = "25"
        Me.TextBox194.Height = 0.18!
        Me.TextBox194.Left = 7.9!
        Me.TextBox194.Name = "TextBox194"
        Me.TextBox194.Style = "font-size: 5pt; text-align: right"
        Me.TextBox194.Text = "25"
        Me.TextBox194.Top = 0!
        Me.TextBox194.Width = 0.2225!
        '
        'TextBox195
        '
        Me.TextBox195.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox195.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox195.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox195.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox195.DataField = "26"
        Me.TextBox195.Height = 0.18!
        Me.TextBox195.Left = 8.1225!
        Me.TextBox195.Name = "TextBox195"
        Me.TextBox195.Style = "font-size: 5pt; text-align: right"
        Me.TextBox195.Text = "26"
        Me.TextBox195.Top = 0!
        Me.TextBox195.Width = 0.2225!
        '
        'TextBox196
        '
        Me.TextBox196.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox196.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox196.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox196.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox196.DataField = "27"
        Me.TextBox196.Height = 0.18!
        Me.TextBox196.Left = 8.345!
        Me.TextBox196.Name = "TextBox196"
        Me.TextBox196.Style = "font-size: 5pt; text-align: right"
        Me.TextBox196.Text = "27"
        Me.TextBox196.Top = 0!
        Me.TextBox196.Width = 0.2225!
        '
        'TextBox197
        '
        Me.TextBox197.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox197.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox197.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox197.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox197.DataField = "28"
        Me.TextBox197.Height = 0.18!
        Me.TextBox197.Left = 8.5675!
        Me.TextBox197.Name = "TextBox197"
        Me.TextBox197.Style = "font-size: 5pt; text-align: right"
        Me.TextBox197.Text = "28"
        Me.TextBox197.Top = 0!
        Me.TextBox197.Width = 0.2225!
        '
        'TextBox198
        '
        Me.TextBox198.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox198.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox198.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox198.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox198.DataField = "29"
        Me.TextBox198.Height = 0.18!
        Me.TextBox198.Left = 8.79!
        Me.TextBox198.Name = "TextBox198"
        Me.TextBox198.Style = "font-size: 5pt; text-align: right"
        Me.TextBox198.Text = "29"
        Me.TextBox198.Top = 0!
        Me.TextBox198.Width = 0.2225!
        '
        'TextBox199
        '
        Me.TextBox199.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox199.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox199.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox199.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox199.DataField = "30"
        Me.TextBox199.Height = 0.18!
        Me.TextBox199.Left = 9.0125!
        Me.TextBox199.Name = "TextBox199"
        Me.TextBox199.Style = "font-size: 5pt; text-align: right"
        Me.TextBox199.Text = "30"
        Me.TextBox199.Top = 0!
        Me.TextBox199.Width = 0.2225!
        '
        'TextBox200
        '
        Me.TextBox200.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox200.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox200.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox200.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox200.DataField = "31"
        Me.TextBox200.Height = 0.18!
        Me.TextBox200.Left = 9.235!
        Me.TextBox200.Name = "TextBox200"
        Me.TextBox200.Style = "font-size: 5pt; text-align: right"
        Me.TextBox200.Text = "31"
        Me.TextBox200.Top = 0!
        Me.TextBox200.Width = 0.2225!
        '
        'TextBox201
        '
        Me.TextBox201.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox201.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox201.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox201.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox201.DataField = "32"
        Me.TextBox201.Height = 0.18!
        Me.TextBox201.Left = 9.4575!
        Me.TextBox201.Name = "TextBox201"
        Me.TextBox201.Style = "font-size: 5pt; text-align: left"
        Me.TextBox201.Text = "32"
        Me.TextBox201.Top = 0!
        Me.TextBox201.Width = 0.56!
        '
        'TextBox202
        '
        Me.TextBox202.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox202.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox202.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox202.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox202.DataField = "33"
        Me.TextBox202.Height = 0.18!
        Me.TextBox202.Left = 10.0175!
        Me.TextBox202.Name = "TextBox202"
        Me.TextBox202.Style = "font-size: 5pt; text-align: right"
        Me.TextBox202.Text = "33"
        Me.TextBox202.Top = 0!
        Me.TextBox202.Width = 0.2225!
        '
        'TextBox203
        '
        Me.TextBox203.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox203.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox203.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox203.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.TextBox203.DataField = "34"
        Me.TextBox203.Height = 0.18!
        Me.TextBox203.Left = 10.24!
        Me.TextBox203.Name = "TextBox203"
        Me.TextBox203.Style = "font-size: 5pt; text-align: left"
        Me.TextBox203.Text = "34"
        Me.TextBox203.Top = 0!
        Me.TextBox203.Width = 0.56!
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
        'ArPVNzurn_v2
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
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label151, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label153, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label157, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label163, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label167, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox170, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox171, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox172, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox173, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox174, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox175, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox176, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox177, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox178, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox179, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox180, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox181, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox182, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox183, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox184, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox185, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox186, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox187, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox188, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox189, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox190, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox191, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox192, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox193, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox194, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox195, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox196, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox197, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox198, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox199, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox201, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox202, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox203, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label101 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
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
    Private WithEvents Label150 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label151 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label153 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label154 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label155 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label156 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label157 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label159 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label160 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label161 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label162 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label163 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label164 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label165 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label166 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label167 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label168 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label169 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents TextBox170 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox171 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox172 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox173 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox174 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox175 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox176 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox177 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox178 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox179 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox180 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox181 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox182 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox183 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox184 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox185 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox186 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox187 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox188 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox189 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox190 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox191 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox192 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox193 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox194 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox195 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox196 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox197 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox198 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox199 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox200 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox201 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox202 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox203 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
End Class
