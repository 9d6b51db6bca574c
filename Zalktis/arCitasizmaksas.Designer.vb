Partial Public Class arCitasizmaksas
    Inherits GrapeCity.ActiveReports.SectionReport

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(arCitasizmaksas))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox15 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox16 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox17 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox18 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox19 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox20 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox21 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label62 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label63 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label64 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox22 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox23 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox24 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox25 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox26 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox27 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox28 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox29 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox30 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox31 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox32 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox33 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        'PageHeader1
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label66, Me.Label22, Me.Label23, Me.Label24, Me.Label25, Me.Label26, Me.Label28, Me.Label44, Me.Label45, Me.Label46, Me.Label47, Me.Label48, Me.Label49, Me.Label50, Me.Label51, Me.Label52, Me.Label53, Me.Label54, Me.Label55, Me.Label56})
        Me.PageHeader1.Height = 0.1583333!
        Me.PageHeader1.Name = "PageHeader1"
        'Label66
        Me.Label66.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label66.Height = 0.1574803!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 9.291339!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label66.Text = "14"
        Me.Label66.Top = 0.0!
        Me.Label66.Width = 0.3937016!
        'Label22
        Me.Label22.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label22.Height = 0.1574803!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 0.0!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = ""
        Me.Label22.Text = ""
        Me.Label22.Top = 0.0!
        Me.Label22.Width = 0.2362205!
        'Label23
        Me.Label23.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label23.Height = 0.1574803!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 0.2362205!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = ""
        Me.Label23.Text = ""
        Me.Label23.Top = 0.0!
        Me.Label23.Width = 0.9448819!
        'Label24
        Me.Label24.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label24.Height = 0.1574803!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 1.181102!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "text-align: center"
        Me.Label24.Text = ""
        Me.Label24.Top = 0.0!
        Me.Label24.Width = 0.8661418!
        'Label25
        Me.Label25.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label25.Height = 0.1574803!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 2.047244!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label25.Text = "01"
        Me.Label25.Top = 0.0!
        Me.Label25.Width = 0.3937008!
        'Label26
        Me.Label26.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label26.Height = 0.1574803!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 2.440945!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label26.Text = "02"
        Me.Label26.Top = 0.0!
        Me.Label26.Width = 0.7874017!
        'Label28
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.1574803!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 3.228347!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label28.Text = "03"
        Me.Label28.Top = 0.0!
        Me.Label28.Width = 0.7874019!
        'Label44
        Me.Label44.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Height = 0.1574803!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 4.015749!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label44.Text = "04"
        Me.Label44.Top = 0.0!
        Me.Label44.Width = 0.6299219!
        'Label45
        Me.Label45.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Height = 0.1574803!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 4.645669!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label45.Text = "05"
        Me.Label45.Top = 0.0!
        Me.Label45.Width = 0.5511813!
        'Label46
        Me.Label46.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Height = 0.1574803!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 5.196851!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label46.Text = "06"
        Me.Label46.Top = 0.0!
        Me.Label46.Width = 0.4724407!
        'Label47
        Me.Label47.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Height = 0.1574803!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 5.669292!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label47.Text = "07"
        Me.Label47.Top = 0.0!
        Me.Label47.Width = 0.4724417!
        'Label48
        Me.Label48.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Height = 0.1574803!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 6.141733!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label48.Text = "08"
        Me.Label48.Top = 0.0!
        Me.Label48.Width = 0.4724407!
        'Label49
        Me.Label49.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Height = 0.1574803!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 6.614174!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label49.Text = "09a"
        Me.Label49.Top = 0.0!
        Me.Label49.Width = 0.3937011!
        'Label50
        Me.Label50.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label50.Height = 0.1574803!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 7.007874!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label50.Text = "09"
        Me.Label50.Top = 0.0!
        Me.Label50.Width = 0.4724402!
        'Label51
        Me.Label51.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label51.Height = 0.1574803!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 7.480316!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label51.Text = "10"
        Me.Label51.Top = 0.0!
        Me.Label51.Width = 0.4724412!
        'Label52
        Me.Label52.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label52.Height = 0.1574803!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 7.952756!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label52.Text = "11"
        Me.Label52.Top = 0.0!
        Me.Label52.Width = 0.393702!
        'Label53
        Me.Label53.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label53.Height = 0.1574803!
        Me.Label53.HyperLink = Nothing
        Me.Label53.Left = 8.346457!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label53.Text = "12"
        Me.Label53.Top = 0.0!
        Me.Label53.Width = 0.4724407!
        'Label54
        Me.Label54.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label54.Height = 0.1574803!
        Me.Label54.HyperLink = Nothing
        Me.Label54.Left = 8.818898!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label54.Text = "13"
        Me.Label54.Top = 0.0!
        Me.Label54.Width = 0.4724407!
        'Label55
        Me.Label55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label55.Height = 0.1574803!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 9.68504!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label55.Text = "15"
        Me.Label55.Top = 0.0!
        Me.Label55.Width = 0.4724417!
        'Label56
        Me.Label56.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label56.Height = 0.1574803!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 10.15748!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label56.Text = "16"
        Me.Label56.Top = 0.0!
        Me.Label56.Width = 0.4724417!
        'Detail1
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox2, Me.TextBox3, Me.Line12, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10, Me.TextBox11, Me.TextBox12, Me.TextBox13, Me.TextBox14, Me.TextBox15, Me.TextBox16, Me.TextBox17, Me.TextBox18, Me.TextBox19, Me.TextBox20, Me.TextBox21})
        Me.Detail1.Height = 0.1862205!
        Me.Detail1.Name = "Detail1"
        'TextBox2
        Me.TextBox2.DataField = "Nr"
        Me.TextBox2.Height = 0.1574803!
        Me.TextBox2.Left = 0.0!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.TextBox2.Text = "Nr"
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 0.2362205!
        'TextBox3
        Me.TextBox3.DataField = "VU"
        Me.TextBox3.Height = 0.1574803!
        Me.TextBox3.Left = 0.2362205!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox3.Text = "VU"
        Me.TextBox3.Top = 0.0!
        Me.TextBox3.Width = 0.9448819!
        'Line12
        Me.Line12.Height = 0.0!
        Me.Line12.Left = 0.0!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0.0!
        Me.Line12.Width = 10.62992!
        Me.Line12.X1 = 0.0!
        Me.Line12.X2 = 10.62992!
        Me.Line12.Y1 = 0.0!
        Me.Line12.Y2 = 0.0!
        'TextBox4
        Me.TextBox4.DataField = "PK"
        Me.TextBox4.Height = 0.1574803!
        Me.TextBox4.Left = 1.181102!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox4.Text = "PK"
        Me.TextBox4.Top = 0.0!
        Me.TextBox4.Width = 0.866142!
        'TextBox5
        Me.TextBox5.DataField = "Kods"
        Me.TextBox5.Height = 0.1574803!
        Me.TextBox5.Left = 2.047244!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox5.Text = "Kods"
        Me.TextBox5.Top = 0.0!
        Me.TextBox5.Width = 0.3937008!
        'TextBox6
        Me.TextBox6.DataField = "Kodsteksts"
        Me.TextBox6.Height = 0.1574803!
        Me.TextBox6.Left = 2.440945!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-size: 8.25pt; text-align: left; ddo-char-set: 186"
        Me.TextBox6.Text = "Kodsteksts"
        Me.TextBox6.Top = 0.0!
        Me.TextBox6.Width = 0.7874017!
        'TextBox7
        Me.TextBox7.DataField = "Nolidz"
        Me.TextBox7.Height = 0.1574803!
        Me.TextBox7.Left = 3.228347!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox7.Text = "Nolidz"
        Me.TextBox7.Top = 0.0!
        Me.TextBox7.Width = 0.7874014!
        'TextBox8
        Me.TextBox8.DataField = "Izmdatums"
        Me.TextBox8.Height = 0.1574803!
        Me.TextBox8.Left = 4.015749!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox8.Text = "Izmdatums"
        Me.TextBox8.Top = 0.0!
        Me.TextBox8.Width = 0.6299214!
        'TextBox9
        Me.TextBox9.DataField = "Ienemumi"
        Me.TextBox9.Height = 0.1574803!
        Me.TextBox9.Left = 4.645669!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.OutputFormat = resources.GetString("TextBox9.OutputFormat")
        Me.TextBox9.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox9.Text = "Ienemumi"
        Me.TextBox9.Top = 0.0!
        Me.TextBox9.Width = 0.5511813!
        'TextBox10
        Me.TextBox10.DataField = "Neapliekien"
        Me.TextBox10.Height = 0.1574803!
        Me.TextBox10.Left = 5.196851!
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.OutputFormat = resources.GetString("TextBox10.OutputFormat")
        Me.TextBox10.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox10.Text = "Neapliekien"
        Me.TextBox10.Top = 0.0!
        Me.TextBox10.Width = 0.4724412!
        'TextBox11
        Me.TextBox11.DataField = "Neapliekmin"
        Me.TextBox11.Height = 0.1574803!
        Me.TextBox11.Left = 5.669292!
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.OutputFormat = resources.GetString("TextBox11.OutputFormat")
        Me.TextBox11.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox11.Text = "Neapliekmin"
        Me.TextBox11.Top = 0.0!
        Me.TextBox11.Width = 0.4724407!
        'TextBox12
        Me.TextBox12.DataField = "Atvieglapgad"
        Me.TextBox12.Height = 0.1574803!
        Me.TextBox12.Left = 6.141733!
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.OutputFormat = resources.GetString("TextBox12.OutputFormat")
        Me.TextBox12.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox12.Text = "Atvieglapgad"
        Me.TextBox12.Top = 0.0!
        Me.TextBox12.Width = 0.4724412!
        'TextBox13
        Me.TextBox13.DataField = "papilduatvieglkods"
        Me.TextBox13.Height = 0.1574803!
        Me.TextBox13.Left = 6.614174!
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.OutputFormat = resources.GetString("TextBox13.OutputFormat")
        Me.TextBox13.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox13.Text = "Papilduatvieglkods"
        Me.TextBox13.Top = 0.0!
        Me.TextBox13.Width = 0.3937006!
        'TextBox14
        Me.TextBox14.DataField = "Papilduatvieglsumma"
        Me.TextBox14.Height = 0.1574803!
        Me.TextBox14.Left = 7.007875!
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.OutputFormat = resources.GetString("TextBox14.OutputFormat")
        Me.TextBox14.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox14.Text = "Papilduatvieglsumma"
        Me.TextBox14.Top = 0.0!
        Me.TextBox14.Width = 0.4724402!
        'TextBox15
        Me.TextBox15.DataField = "Vsaoi"
        Me.TextBox15.Height = 0.1574803!
        Me.TextBox15.Left = 7.480316!
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.OutputFormat = resources.GetString("TextBox15.OutputFormat")
        Me.TextBox15.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox15.Text = "Vsaoi"
        Me.TextBox15.Top = 0.0!
        Me.TextBox15.Width = 0.4724402!
        'TextBox16
        Me.TextBox16.DataField = "Iemprivpenfondos"
        Me.TextBox16.Height = 0.1574803!
        Me.TextBox16.Left = 7.952756!
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.OutputFormat = resources.GetString("TextBox16.OutputFormat")
        Me.TextBox16.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox16.Text = "Iemprivpenfondos"
        Me.TextBox16.Top = 0.0!
        Me.TextBox16.Width = 0.3937006!
        'TextBox17
        Me.TextBox17.DataField = "Dzivibasapdrospremijaaruzkraj"
        Me.TextBox17.Height = 0.1574803!
        Me.TextBox17.Left = 8.346457!
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.OutputFormat = resources.GetString("TextBox17.OutputFormat")
        Me.TextBox17.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox17.Text = "Dzivibasapdrospremijaaruzkraj"
        Me.TextBox17.Top = 0.0!
        Me.TextBox17.Width = 0.4724407!
        'TextBox18
        Me.TextBox18.DataField = "Dzivibasapdrospremijabezuzkraj"
        Me.TextBox18.Height = 0.1574803!
        Me.TextBox18.Left = 8.818898!
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.OutputFormat = resources.GetString("TextBox18.OutputFormat")
        Me.TextBox18.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox18.Text = "Dzivibasapdrospremijabezuzkraj"
        Me.TextBox18.Top = 0.0!
        Me.TextBox18.Width = 0.4724407!
        'TextBox19
        Me.TextBox19.DataField = "Izdevumi"
        Me.TextBox19.Height = 0.1574803!
        Me.TextBox19.Left = 9.291339!
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.OutputFormat = resources.GetString("TextBox19.OutputFormat")
        Me.TextBox19.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox19.Text = "Izdevumi"
        Me.TextBox19.Top = 0.0!
        Me.TextBox19.Width = 0.3937016!
        'TextBox20
        Me.TextBox20.DataField = "Ienakumsnokurarekina"
        Me.TextBox20.Height = 0.1574803!
        Me.TextBox20.Left = 9.68504!
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.OutputFormat = resources.GetString("TextBox20.OutputFormat")
        Me.TextBox20.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox20.Text = "Ienkamuminokurarekina"
        Me.TextBox20.Top = 0.0!
        Me.TextBox20.Width = 0.4724407!
        'TextBox21
        Me.TextBox21.DataField = "Iin"
        Me.TextBox21.Height = 0.1574803!
        Me.TextBox21.Left = 10.15748!
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.OutputFormat = resources.GetString("TextBox21.OutputFormat")
        Me.TextBox21.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox21.Text = "Iin"
        Me.TextBox21.Top = 0.0!
        Me.TextBox21.Width = 0.4488187!
        'PageFooter1
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ReportInfo1, Me.Label3, Me.Line1})
        Me.PageFooter1.Height = 0.1576389!
        Me.PageFooter1.Name = "PageFooter1"
        'ReportInfo1
        Me.ReportInfo1.FormatString = "Lpp. {PageNumber}, kopā {PageCount}."
        Me.ReportInfo1.Height = 0.125!
        Me.ReportInfo1.Left = 0.0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.ReportInfo1.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.ReportInfo1.Top = 0.0!
        Me.ReportInfo1.Width = 1.375!
        'Label3
        Me.Label3.Height = 0.1576389!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 6.299213!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 4.330555!
        'Line1
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Width = 10.62992!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 10.62992!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        'Label1
        Me.Label1.Height = 0.3937008!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 7.795276!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label1.Text = "(Veidlapa pēc 2.pielikuma MK 25.08.08. Noteik.Nr.677 un MK 19.05.09. Noteik.nr. 4" &
    "44)"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 2.811024!
        'Label2
        Me.Label2.Height = 0.2!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 12pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label2.Text = "Paziņojums par fiziskām personām izmaksātajām summām (kopsavilkums)"
        Me.Label2.Top = 0.3149607!
        Me.Label2.Width = 10.62992!
        'Label4
        Me.Label4.Height = 0.2!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 2.204725!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = ""
        Me.Label4.Text = "Valsts ieņēmumu dienesta ________ teritoriālā iestāde"
        Me.Label4.Top = 0.7086615!
        Me.Label4.Width = 4.96063!
        'Label5
        Me.Label5.Height = 0.2!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 8.267717!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = ""
        Me.Label5.Text = "Taksācijas gads"
        Me.Label5.Top = 0.6299213!
        Me.Label5.Width = 1.181102!
        'Label6
        Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label6.Height = 0.2!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 9.527559!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "text-align: center"
        Me.Label6.Text = "Label6"
        Me.Label6.Top = 0.6299213!
        Me.Label6.Width = 0.8661422!
        'Label7
        Me.Label7.Height = 0.2!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 8.267717!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = ""
        Me.Label7.Text = "Taksācijas mēnesis"
        Me.Label7.Top = 0.8661418!
        Me.Label7.Width = 1.259842!
        'Label8
        Me.Label8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label8.Height = 0.2!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 9.527559!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "text-align: center"
        Me.Label8.Text = "Label8"
        Me.Label8.Top = 0.8661418!
        Me.Label8.Width = 0.8661422!
        'Line2
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 1.968504!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 1.181102!
        Me.Line2.Width = 6.692914!
        Me.Line2.X1 = 1.968504!
        Me.Line2.X2 = 8.661418!
        Me.Line2.Y1 = 1.181102!
        Me.Line2.Y2 = 1.181102!
        'Line3
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 1.968504!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 1.338583!
        Me.Line3.Width = 6.692914!
        Me.Line3.X1 = 1.968504!
        Me.Line3.X2 = 8.661418!
        Me.Line3.Y1 = 1.338583!
        Me.Line3.Y2 = 1.338583!
        'Label9
        Me.Label9.Height = 0.2!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 1.968504!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "text-align: center"
        Me.Label9.Text = "IENĀKUMA IZMAKSĀTĀJS"
        Me.Label9.Top = 1.181102!
        Me.Label9.Width = 6.692914!
        'Line5
        Me.Line5.Height = 0.7874019!
        Me.Line5.Left = 1.968504!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 1.181102!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 1.968504!
        Me.Line5.X2 = 1.968504!
        Me.Line5.Y1 = 1.968504!
        Me.Line5.Y2 = 1.181102!
        'Line6
        Me.Line6.Height = 0.7874019!
        Me.Line6.Left = 8.661418!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 1.181102!
        Me.Line6.Width = 0.0!
        Me.Line6.X1 = 8.661418!
        Me.Line6.X2 = 8.661418!
        Me.Line6.Y1 = 1.181102!
        Me.Line6.Y2 = 1.968504!
        'Line7
        Me.Line7.Height = 0.31496!
        Me.Line7.Left = 5.118111!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 1.338583!
        Me.Line7.Width = 0.0!
        Me.Line7.X1 = 5.118111!
        Me.Line7.X2 = 5.118111!
        Me.Line7.Y1 = 1.338583!
        Me.Line7.Y2 = 1.653543!
        'Label10
        Me.Label10.Height = 0.2!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 1.968504!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "text-align: center"
        Me.Label10.Text = "Label10"
        Me.Label10.Top = 1.338583!
        Me.Label10.Width = 3.149607!
        'Label11
        Me.Label11.Height = 0.2!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 5.118111!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "text-align: center"
        Me.Label11.Text = "Label11"
        Me.Label11.Top = 1.338583!
        Me.Label11.Width = 3.543307!
        'Line8
        Me.Line8.Height = 0.0!
        Me.Line8.Left = 1.968504!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 1.496063!
        Me.Line8.Width = 6.692914!
        Me.Line8.X1 = 1.968504!
        Me.Line8.X2 = 8.661418!
        Me.Line8.Y1 = 1.496063!
        Me.Line8.Y2 = 1.496063!
        'Label12
        Me.Label12.Height = 0.1574803!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 1.968504!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label12.Text = "(nosaukums / vārds, uzvārds)"
        Me.Label12.Top = 1.496063!
        Me.Label12.Width = 3.149607!
        'Label13
        Me.Label13.Height = 0.1574803!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 5.118111!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label13.Text = "(reģistrācijas Nr. / personas kods)"
        Me.Label13.Top = 1.496063!
        Me.Label13.Width = 3.543307!
        'Line9
        Me.Line9.Height = 0.0!
        Me.Line9.Left = 1.968504!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 1.653543!
        Me.Line9.Width = 6.692914!
        Me.Line9.X1 = 1.968504!
        Me.Line9.X2 = 8.661418!
        Me.Line9.Y1 = 1.653543!
        Me.Line9.Y2 = 1.653543!
        'Line10
        Me.Line10.Height = 0.0!
        Me.Line10.Left = 1.968504!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 1.811024!
        Me.Line10.Width = 6.692914!
        Me.Line10.X1 = 1.968504!
        Me.Line10.X2 = 8.661418!
        Me.Line10.Y1 = 1.811024!
        Me.Line10.Y2 = 1.811024!
        'Line11
        Me.Line11.Height = 0.0!
        Me.Line11.Left = 1.968504!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 1.968504!
        Me.Line11.Width = 6.692914!
        Me.Line11.X1 = 1.968504!
        Me.Line11.X2 = 8.661418!
        Me.Line11.Y1 = 1.968504!
        Me.Line11.Y2 = 1.968504!
        'Label14
        Me.Label14.Height = 0.1574803!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 1.968504!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "text-align: center"
        Me.Label14.Text = "Label14"
        Me.Label14.Top = 1.653543!
        Me.Label14.Width = 6.692914!
        'Label15
        Me.Label15.Height = 0.1574804!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 1.968504!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label15.Text = "(juridiskā adrese / deklarētās dzīvesvietas adrese)"
        Me.Label15.Top = 1.811024!
        Me.Label15.Width = 6.692914!
        'Label16
        Me.Label16.Height = 0.2!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 4.094489!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "text-align: center"
        Me.Label16.Text = "IENĀKUMA SAŅĒMĒJI"
        Me.Label16.Top = 2.125984!
        Me.Label16.Width = 2.047244!
        'ReportHeader1
        Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.Label14, Me.Label15, Me.Label13, Me.Label12, Me.Label11, Me.Label10, Me.Label9, Me.Label1, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Line2, Me.Line3, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Line9, Me.Line10, Me.Line11, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label27, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Label34, Me.Label35, Me.Label37, Me.Label38, Me.Label39, Me.Label40, Me.Label41, Me.Label42, Me.Label43, Me.Label36})
        Me.ReportHeader1.Height = 3.857235!
        Me.ReportHeader1.Name = "ReportHeader1"
        'Label17
        Me.Label17.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label17.Height = 1.496063!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 0.0!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label17.Text = "Nr. P. K."
        Me.Label17.Top = 2.362205!
        Me.Label17.Width = 0.2362205!
        'Label18
        Me.Label18.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label18.Height = 1.496063!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 0.2362205!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label18.Text = "Vārds, uzvārds"
        Me.Label18.Top = 2.362205!
        Me.Label18.Width = 0.9448819!
        'Label19
        Me.Label19.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label19.Height = 1.496063!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 1.181102!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label19.Text = "Personas kods"
        Me.Label19.Top = 2.362205!
        Me.Label19.Width = 0.866142!
        'Label20
        Me.Label20.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label20.Height = 1.496063!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 2.047244!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; text-ju" &
    "stify: auto; vertical-align: middle; ddo-char-set: 186; ddo-font-vertical: none"
        Me.Label20.Text = "Ienā-kuma veida kods*"
        Me.Label20.Top = 2.362205!
        Me.Label20.Width = 0.3937008!
        'Label21
        Me.Label21.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label21.Height = 1.496063!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 2.440945!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label21.Text = "Ienākuma veids"
        Me.Label21.Top = 2.362205!
        Me.Label21.Width = 0.7874017!
        'Label27
        Me.Label27.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label27.Height = 1.496063!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 3.228347!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label27.Text = "Ienākuma gūšanas periods"
        Me.Label27.Top = 2.362205!
        Me.Label27.Width = 0.7874014!
        'Label29
        Me.Label29.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label29.Height = 1.496063!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 4.015749!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label29.Text = "Ienā-kuma izmaksas datums"
        Me.Label29.Top = 2.362205!
        Me.Label29.Width = 0.6299219!
        'Label30
        Me.Label30.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label30.Height = 1.496063!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 4.645669!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label30.Text = "Ieņē- mumi"
        Me.Label30.Top = 2.362205!
        Me.Label30.Width = 0.5511818!
        'Label31
        Me.Label31.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label31.Height = 1.496063!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 5.196851!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label31.Text = "Neaplie- kamie ienākumi"
        Me.Label31.Top = 2.362205!
        Me.Label31.Width = 0.4724412!
        'Label32
        Me.Label32.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label32.Height = 1.496063!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 5.669292!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label32.Text = "Neaplie- kamais mini- mums"
        Me.Label32.Top = 2.362205!
        Me.Label32.Width = 0.4724412!
        'Label33
        Me.Label33.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label33.Height = 1.496063!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 6.141733!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label33.Text = "Atvieglo- jumi par apgādā- jamiem"
        Me.Label33.Top = 2.362205!
        Me.Label33.Width = 0.4724407!
        'Label34
        Me.Label34.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label34.Height = 1.496063!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 6.614174!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label34.Text = "Papil- du atvieglo-juma kods*"
        Me.Label34.Top = 2.362205!
        Me.Label34.Width = 0.3937011!
        'Label35
        Me.Label35.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label35.Height = 1.496063!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 7.007874!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label35.Text = "Papil-du atvieg-lojuma summa"
        Me.Label35.Top = 2.362205!
        Me.Label35.Width = 0.4724404!
        'Label37
        Me.Label37.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label37.Height = 1.338583!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 7.480316!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label37.Text = "Valsts soc. apdro- šin. oblig. iemak-sas"
        Me.Label37.Top = 2.519685!
        Me.Label37.Width = 0.4724407!
        'Label38
        Me.Label38.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label38.Height = 1.338583!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 7.952756!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label38.Text = "ie-mak-sas priv. pen-siju fon-dos"
        Me.Label38.Top = 2.519685!
        Me.Label38.Width = 0.393702!
        'Label39
        Me.Label39.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label39.Height = 1.338583!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 8.346457!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; vertica" &
    "l-align: middle; ddo-char-set: 186"
        Me.Label39.Text = "dzīv. apdro-šin. prēmiju sum-mas (ar līdz. uzkr.)"
        Me.Label39.Top = 2.519685!
        Me.Label39.Width = 0.4724407!
        'Label40
        Me.Label40.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label40.Height = 1.338583!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 8.818898!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 8.25pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label40.Text = "dzīv. apdr. pr. sum-mas (bez līdz.uzkr.), vesel. un nel.gad."
        Me.Label40.Top = 2.519685!
        Me.Label40.Width = 0.4724407!
        'Label41
        Me.Label41.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label41.Height = 1.338583!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 9.291339!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 8.25pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label41.Text = "Izde- vumi"
        Me.Label41.Top = 2.519685!
        Me.Label41.Width = 0.3937006!
        'Label42
        Me.Label42.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Height = 1.496063!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 9.68504!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 8.25pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label42.Text = "Ienāk. no kura aprēķ. nodok-lis (05.-06.-07.-08.-09.-10.-11.-12.-13.-14.r.)"
        Me.Label42.Top = 2.362205!
        Me.Label42.Width = 0.4724398!
        'Label43
        Me.Label43.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Height = 1.496063!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 10.15748!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-size: 8.25pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label43.Text = "Ietu- rētais nodok-lis"
        Me.Label43.Top = 2.362205!
        Me.Label43.Width = 0.4724407!
        'Label36
        Me.Label36.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label36.Height = 0.1574804!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 7.480316!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label36.Text = "Attaisnotie izdevumi"
        Me.Label36.Top = 2.362205!
        Me.Label36.Width = 2.204724!
        'ReportFooter1
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label57, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Label62, Me.Label63, Me.Label64, Me.Label65, Me.Line4, Me.Line13, Me.TextBox1, Me.TextBox22, Me.TextBox23, Me.TextBox24, Me.TextBox25, Me.TextBox26, Me.TextBox27, Me.TextBox28, Me.TextBox29, Me.TextBox30, Me.TextBox31, Me.TextBox32, Me.TextBox33, Me.Label67, Me.Line14, Me.Line15, Me.Line16})
        Me.ReportFooter1.Height = 1.383563!
        Me.ReportFooter1.Name = "ReportFooter1"
        'Label57
        Me.Label57.Height = 0.2!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 0.0!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 8.25pt; font-weight: bold; ddo-char-set: 186"
        Me.Label57.Text = "Dokumenta rekvizītus ""datums"" un ""paraksts"" neaizpilda, ja elektroniskais dokument" &
    "s ir sagatavots atbilstoši normatīvajiem aktiem par elektronisko dokumentu noform" &
    "ēšanu."
        Me.Label57.Top = 0.2362205!
        Me.Label57.Width = 10.55118!
        'Label58
        Me.Label58.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label58.Height = 0.2!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 0.0!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label58.Text = "(datums)"
        Me.Label58.Top = 0.7086615!
        Me.Label58.Width = 1.496063!
        'Label59
        Me.Label59.Height = 0.2!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 7.086615!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label59.Text = "Vadītājs:"
        Me.Label59.Top = 0.5511811!
        Me.Label59.Width = 0.7637792!
        'Label60
        Me.Label60.Height = 0.2!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 7.086615!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label60.Text = "Izpildītājs:"
        Me.Label60.Top = 0.8661418!
        Me.Label60.Width = 0.7637792!
        'Label61
        Me.Label61.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label61.Height = 0.2!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 7.795276!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label61.Text = "(paraksts)"
        Me.Label61.Top = 0.7086615!
        Me.Label61.Width = 1.259842!
        'Label62
        Me.Label62.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label62.Height = 0.2!
        Me.Label62.HyperLink = Nothing
        Me.Label62.Left = 9.212599!
        Me.Label62.Name = "Label62"
        Me.Label62.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label62.Text = "(uzvārds)"
        Me.Label62.Top = 0.7086615!
        Me.Label62.Width = 1.338583!
        'Label63
        Me.Label63.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label63.Height = 0.2!
        Me.Label63.HyperLink = Nothing
        Me.Label63.Left = 7.795276!
        Me.Label63.Name = "Label63"
        Me.Label63.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label63.Text = "(paraksts)"
        Me.Label63.Top = 1.023622!
        Me.Label63.Width = 1.259842!
        'Label64
        Me.Label64.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label64.Height = 0.2!
        Me.Label64.HyperLink = Nothing
        Me.Label64.Left = 9.212599!
        Me.Label64.Name = "Label64"
        Me.Label64.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label64.Text = "(Uzvārds)"
        Me.Label64.Top = 1.023622!
        Me.Label64.Width = 1.338583!
        'Label65
        Me.Label65.Height = 0.2!
        Me.Label65.HyperLink = Nothing
        Me.Label65.Left = 6.299213!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label65.Text = "Izpildītāja tālruņa numurs"
        Me.Label65.Top = 1.181102!
        Me.Label65.Width = 1.496063!
        'Line4
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 7.795276!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.338583!
        Me.Line4.Width = 2.755904!
        Me.Line4.X1 = 7.795276!
        Me.Line4.X2 = 10.55118!
        Me.Line4.Y1 = 1.338583!
        Me.Line4.Y2 = 1.338583!
        'Line13
        Me.Line13.Height = 0.0!
        Me.Line13.Left = 0.0!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0.0!
        Me.Line13.Width = 10.62992!
        Me.Line13.X1 = 0.0!
        Me.Line13.X2 = 10.62992!
        Me.Line13.Y1 = 0.0!
        Me.Line13.Y2 = 0.0!
        'TextBox1
        Me.TextBox1.DataField = "Ienemumi"
        Me.TextBox1.Height = 0.1574803!
        Me.TextBox1.Left = 4.645669!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox1.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox1.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox1.Text = "Ienemumi"
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 0.5511813!
        'TextBox22
        Me.TextBox22.DataField = "Neapliekien"
        Me.TextBox22.Height = 0.1574803!
        Me.TextBox22.Left = 5.19685!
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.OutputFormat = resources.GetString("TextBox22.OutputFormat")
        Me.TextBox22.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox22.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox22.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox22.Text = "Neapliekien"
        Me.TextBox22.Top = 0.0!
        Me.TextBox22.Width = 0.4724412!
        'TextBox23
        Me.TextBox23.DataField = "Neapliekmin"
        Me.TextBox23.Height = 0.1574803!
        Me.TextBox23.Left = 5.669291!
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.OutputFormat = resources.GetString("TextBox23.OutputFormat")
        Me.TextBox23.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox23.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox23.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox23.Text = "Neapliekmin"
        Me.TextBox23.Top = 0.0!
        Me.TextBox23.Width = 0.4724407!
        'TextBox24
        Me.TextBox24.DataField = "Atvieglapgad"
        Me.TextBox24.Height = 0.1574803!
        Me.TextBox24.Left = 6.141733!
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.OutputFormat = resources.GetString("TextBox24.OutputFormat")
        Me.TextBox24.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox24.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox24.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox24.Text = "Atvieglapgad"
        Me.TextBox24.Top = 0.0!
        Me.TextBox24.Width = 0.4724412!
        'TextBox25
        Me.TextBox25.DataField = ""
        Me.TextBox25.Height = 0.1574803!
        Me.TextBox25.Left = 6.614173!
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.OutputFormat = resources.GetString("TextBox25.OutputFormat")
        Me.TextBox25.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox25.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.None
        Me.TextBox25.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.None
        Me.TextBox25.Text = ""
        Me.TextBox25.Top = 0.0!
        Me.TextBox25.Width = 0.3937005!
        'TextBox26
        Me.TextBox26.DataField = "Papilduatvieglsumma"
        Me.TextBox26.Height = 0.1574803!
        Me.TextBox26.Left = 7.007874!
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.OutputFormat = resources.GetString("TextBox26.OutputFormat")
        Me.TextBox26.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox26.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox26.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox26.Text = "Papilduatvieglsumma"
        Me.TextBox26.Top = 0.0!
        Me.TextBox26.Width = 0.4724402!
        'TextBox27
        Me.TextBox27.DataField = "Vsaoi"
        Me.TextBox27.Height = 0.1574803!
        Me.TextBox27.Left = 7.480319!
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.OutputFormat = resources.GetString("TextBox27.OutputFormat")
        Me.TextBox27.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox27.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox27.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox27.Text = "Vsaoi"
        Me.TextBox27.Top = 0.0!
        Me.TextBox27.Width = 0.4724402!
        'TextBox28
        Me.TextBox28.DataField = "Iemprivpenfondos"
        Me.TextBox28.Height = 0.1574803!
        Me.TextBox28.Left = 7.952756!
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.OutputFormat = resources.GetString("TextBox28.OutputFormat")
        Me.TextBox28.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox28.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox28.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox28.Text = "Iemprivpenfondos"
        Me.TextBox28.Top = 0.0!
        Me.TextBox28.Width = 0.3937005!
        'TextBox29
        Me.TextBox29.DataField = "Dzivibasapdrospremijaaruzkraj"
        Me.TextBox29.Height = 0.1574803!
        Me.TextBox29.Left = 8.346458!
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.OutputFormat = resources.GetString("TextBox29.OutputFormat")
        Me.TextBox29.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox29.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox29.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox29.Text = "Dzivibasapdrospremijaaruzkraj"
        Me.TextBox29.Top = 0.0!
        Me.TextBox29.Width = 0.4724407!
        'TextBox30
        Me.TextBox30.DataField = "Dzivibasapdrospremijabezuzkraj"
        Me.TextBox30.Height = 0.1574803!
        Me.TextBox30.Left = 8.818895!
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.OutputFormat = resources.GetString("TextBox30.OutputFormat")
        Me.TextBox30.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox30.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox30.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox30.Text = "Dzivibasapdrospremijabezuzkraj"
        Me.TextBox30.Top = 0.0!
        Me.TextBox30.Width = 0.4724407!
        'TextBox31
        Me.TextBox31.DataField = "Izdevumi"
        Me.TextBox31.Height = 0.1574803!
        Me.TextBox31.Left = 9.29134!
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.OutputFormat = resources.GetString("TextBox31.OutputFormat")
        Me.TextBox31.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox31.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox31.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox31.Text = "Izdevumi"
        Me.TextBox31.Top = 0.0!
        Me.TextBox31.Width = 0.3937016!
        'TextBox32
        Me.TextBox32.DataField = "Ienakumsnokurarekina"
        Me.TextBox32.Height = 0.1574803!
        Me.TextBox32.Left = 9.685041!
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.OutputFormat = resources.GetString("TextBox32.OutputFormat")
        Me.TextBox32.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox32.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox32.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox32.Text = "Ienkamuminokurarekina"
        Me.TextBox32.Top = 0.0!
        Me.TextBox32.Width = 0.4724407!
        'TextBox33
        Me.TextBox33.DataField = "Iin"
        Me.TextBox33.Height = 0.1574803!
        Me.TextBox33.Left = 10.15748!
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.OutputFormat = resources.GetString("TextBox33.OutputFormat")
        Me.TextBox33.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.TextBox33.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox33.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox33.Text = "Iin"
        Me.TextBox33.Top = 0.0!
        Me.TextBox33.Width = 0.4488187!
        'Label67
        Me.Label67.Height = 0.1574803!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 4.015749!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Label67.Text = "Kopā:"
        Me.Label67.Top = 0.0!
        Me.Label67.Width = 0.6062989!
        'Line14
        Me.Line14.Height = 0.0!
        Me.Line14.Left = 4.251969!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 0.1574803!
        Me.Line14.Width = 6.377951!
        Me.Line14.X1 = 4.251969!
        Me.Line14.X2 = 10.62992!
        Me.Line14.Y1 = 0.1574803!
        Me.Line14.Y2 = 0.1574803!
        'Line15
        Me.Line15.Height = 0.1574803!
        Me.Line15.Left = 4.251969!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 0.0!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 4.251969!
        Me.Line15.X2 = 4.251969!
        Me.Line15.Y1 = 0.1574803!
        Me.Line15.Y2 = 0.0!
        'Line16
        Me.Line16.Height = 0.1574803!
        Me.Line16.Left = 10.62992!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0.0!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 10.62992!
        Me.Line16.X2 = 10.62992!
        Me.Line16.Y1 = 0.1574803!
        Me.Line16.Y2 = 0.0!
        'arCitasizmaksas
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.3937008!
        Me.PageSettings.Margins.Left = 0.3937008!
        Me.PageSettings.Margins.Right = 0.07874016!
        Me.PageSettings.Margins.Top = 0.472441!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = GrapeCity.ActiveReports.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 10.6428!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size" &
            ": 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: itali" &
            "c", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
End Class
