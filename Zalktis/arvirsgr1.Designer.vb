<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class arvirsgr1
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'The report designer is modified by the ActiveReports Report Designer.
    'Modifications to this file may cause incorrect behavior.
    'Do NOT delete or modify anything in InitializeReport()
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arvirsgr1))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field15 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field16 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line19 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line21 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line29 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportInfo2 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field7, Me.Field14, Me.Field15, Me.Field16})
        Me.Detail.Height = 0.1458333!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Field7
        '
        Me.Field7.DataField = "Pretkonts"
        Me.Field7.Height = 0.1574803!
        Me.Field7.Left = 0!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "font-size: 8.25pt; text-align: left; ddo-char-set: 186"
        Me.Field7.Text = "Pretkonts"
        Me.Field7.Top = 0.0!
        Me.Field7.Width = 0.7874016!
        '
        'Field14
        '
        Me.Field14.DataField = "Pretnosaukums"
        Me.Field14.Height = 0.1574803!
        Me.Field14.Left = 0.7874016!
        Me.Field14.Name = "Field14"
        Me.Field14.OutputFormat = resources.GetString("Field14.OutputFormat")
        Me.Field14.Style = "font-size: 8.25pt; text-align: left; ddo-char-set: 186"
        Me.Field14.Text = "Pretnosaukums"
        Me.Field14.Top = 0.0!
        Me.Field14.Width = 3.700788!
        '
        'Field15
        '
        Me.Field15.DataField = "DS"
        Me.Field15.Height = 0.1574803!
        Me.Field15.Left = 4.488189!
        Me.Field15.Name = "Field15"
        Me.Field15.OutputFormat = resources.GetString("Field15.OutputFormat")
        Me.Field15.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field15.Text = "DS"
        Me.Field15.Top = 0.0!
        Me.Field15.Width = 1.102362!
        '
        'Field16
        '
        Me.Field16.DataField = "KS"
        Me.Field16.Height = 0.1574803!
        Me.Field16.Left = 5.590551!
        Me.Field16.Name = "Field16"
        Me.Field16.OutputFormat = resources.GetString("Field16.OutputFormat")
        Me.Field16.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field16.Text = "KS"
        Me.Field16.Top = 0.0!
        Me.Field16.Width = 1.102362!
        '
        'Field1
        '
        Me.Field1.DataField = "Konts"
        Me.Field1.Height = 0.1574803!
        Me.Field1.Left = 0.0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 9.75pt; font-weight: bold; text-align: left; ddo-char-set: 186"
        Me.Field1.Text = "Konts"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 0.7874016!
        '
        'Field2
        '
        Me.Field2.DataField = "Nosaukums"
        Me.Field2.Height = 0.1574803!
        Me.Field2.Left = 0.7874016!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-size: 9.75pt; font-weight: bold; text-align: left; ddo-char-set: 186"
        Me.Field2.Text = "Nosaukums"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 3.937008!
        '
        'Field5
        '
        Me.Field5.DataField = "DSsaldo"
        Me.Field5.Height = 0.1574803!
        Me.Field5.Left = 4.488189!
        Me.Field5.Name = "Field5"
        Me.Field5.OutputFormat = resources.GetString("Field5.OutputFormat")
        Me.Field5.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Field5.Text = "DSsaldo"
        Me.Field5.Top = 0.1574803!
        Me.Field5.Width = 1.102362!
        '
        'Field6
        '
        Me.Field6.DataField = "KSsaldo"
        Me.Field6.Height = 0.1574803!
        Me.Field6.Left = 5.590551!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = resources.GetString("Field6.OutputFormat")
        Me.Field6.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Field6.Text = "KSsaldo"
        Me.Field6.Top = 0.1574803!
        Me.Field6.Width = 1.102362!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.Label7, Me.Label9, Me.Label10, Me.Label12})
        Me.ReportHeader.Height = 0.6354167!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label6
        '
        Me.Label6.Height = 0.1576389!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label6.Text = "Firmas, organizācijas nosaukums:"
        Me.Label6.Top = 0.0!
        Me.Label6.Width = 1.889583!
        '
        'Label7
        '
        Me.Label7.Height = 0.1576389!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label7.Text = "Reģistrācijas nr."
        Me.Label7.Top = 0.1576389!
        Me.Label7.Width = 1.889583!
        '
        'Label9
        '
        Me.Label9.Height = 0.1576389!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 1.889583!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label9.Text = "Label9"
        Me.Label9.Top = 0.0!
        Me.Label9.Width = 4.803472!
        '
        'Label10
        '
        Me.Label10.Height = 0.1576389!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 1.889583!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label10.Text = "Label10"
        Me.Label10.Top = 0.1576389!
        Me.Label10.Width = 4.803472!
        '
        'Label12
        '
        Me.Label12.Height = 0.1965278!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0.39375!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label12.Text = "Izvērstā virsgrāmata laikā no 25.85.2007 līdz 26.85.2007"
        Me.Label12.Top = 0.39375!
        Me.Label12.Width = 5.905556!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label26, Me.Label27, Me.Line8, Me.Field11, Me.Field12, Me.Label1, Me.Label2, Me.Line16, Me.Line17, Me.Line19, Me.Line20, Me.Line21, Me.Line22, Me.Line23, Me.Label4, Me.Label5, Me.Label13, Me.Label14})
        Me.ReportFooter.Height = 0.6458333!
        Me.ReportFooter.KeepTogether = True
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label26
        '
        Me.Label26.Height = 0.1972222!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.0!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label26.Text = "Grāmatvedis: ______________________"
        Me.Label26.Top = 0.472441!
        Me.Label26.Width = 3.149306!
        '
        'Label27
        '
        Me.Label27.Height = 0.1574803!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 2.362205!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 9pt; font-weight: bold; text-align: left; ddo-char-set: 186"
        Me.Label27.Text = "Pavisam kopā sākuma saldo:"
        Me.Label27.Top = 0.0!
        Me.Label27.Width = 2.125984!
        '
        'Line8
        '
        Me.Line8.Height = 0.0!
        Me.Line8.Left = 0.0!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.0!
        Me.Line8.Width = 6.693056!
        Me.Line8.X1 = 6.693056!
        Me.Line8.X2 = 0.0!
        Me.Line8.Y1 = 0.0!
        Me.Line8.Y2 = 0.0!
        '
        'Field11
        '
        Me.Field11.DataField = "DS"
        Me.Field11.Height = 0.1574803!
        Me.Field11.Left = 4.488189!
        Me.Field11.Name = "Field11"
        Me.Field11.OutputFormat = resources.GetString("Field11.OutputFormat")
        Me.Field11.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Field11.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field11.Text = "DS"
        Me.Field11.Top = 0.1574803!
        Me.Field11.Width = 1.102362!
        '
        'Field12
        '
        Me.Field12.DataField = "KS"
        Me.Field12.Height = 0.1574803!
        Me.Field12.Left = 5.590551!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Field12.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field12.Text = "KS"
        Me.Field12.Top = 0.1574803!
        Me.Field12.Width = 1.102362!
        '
        'Label1
        '
        Me.Label1.Height = 0.1574803!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 2.362205!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label1.Text = "Pavisam kopā apgrozījums, :"
        Me.Label1.Top = 0.1574803!
        Me.Label1.Width = 2.125984!
        '
        'Label2
        '
        Me.Label2.Height = 0.1574803!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 2.362205!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label2.Text = "Pavisam kopā beigu saldo, :"
        Me.Label2.Top = 0.3149606!
        Me.Label2.Width = 2.125984!
        '
        'Line16
        '
        Me.Line16.Height = 0.0!
        Me.Line16.Left = 2.362205!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0.1574803!
        Me.Line16.Width = 4.330709!
        Me.Line16.X1 = 2.362205!
        Me.Line16.X2 = 6.692914!
        Me.Line16.Y1 = 0.1574803!
        Me.Line16.Y2 = 0.1574803!
        '
        'Line17
        '
        Me.Line17.Height = 0.0!
        Me.Line17.Left = 2.362205!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 0.3149606!
        Me.Line17.Width = 4.330709!
        Me.Line17.X1 = 2.362205!
        Me.Line17.X2 = 6.692914!
        Me.Line17.Y1 = 0.3149606!
        Me.Line17.Y2 = 0.3149606!
        '
        'Line19
        '
        Me.Line19.Height = 0.472441!
        Me.Line19.Left = 4.488189!
        Me.Line19.LineWeight = 1.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 0.0!
        Me.Line19.Width = 0.0!
        Me.Line19.X1 = 4.488189!
        Me.Line19.X2 = 4.488189!
        Me.Line19.Y1 = 0.472441!
        Me.Line19.Y2 = 0.0!
        '
        'Line20
        '
        Me.Line20.Height = 0.0!
        Me.Line20.Left = 2.362205!
        Me.Line20.LineWeight = 1.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 0.472441!
        Me.Line20.Width = 4.330709!
        Me.Line20.X1 = 2.362205!
        Me.Line20.X2 = 6.692914!
        Me.Line20.Y1 = 0.472441!
        Me.Line20.Y2 = 0.472441!
        '
        'Line21
        '
        Me.Line21.Height = 0.472441!
        Me.Line21.Left = 2.362205!
        Me.Line21.LineWeight = 1.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 0.0!
        Me.Line21.Width = 0.0!
        Me.Line21.X1 = 2.362205!
        Me.Line21.X2 = 2.362205!
        Me.Line21.Y1 = 0.472441!
        Me.Line21.Y2 = 0.0!
        '
        'Line22
        '
        Me.Line22.Height = 0.472441!
        Me.Line22.Left = 5.590551!
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 0.0!
        Me.Line22.Width = 0.0!
        Me.Line22.X1 = 5.590551!
        Me.Line22.X2 = 5.590551!
        Me.Line22.Y1 = 0.472441!
        Me.Line22.Y2 = 0.0!
        '
        'Line23
        '
        Me.Line23.Height = 0.472441!
        Me.Line23.Left = 6.692914!
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 0.0!
        Me.Line23.Width = 0.0!
        Me.Line23.X1 = 6.692914!
        Me.Line23.X2 = 6.692914!
        Me.Line23.Y1 = 0.472441!
        Me.Line23.Y2 = 0.0!
        '
        'Label4
        '
        Me.Label4.Height = 0.1574803!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.488189!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label4.Text = "Label4"
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 1.102362!
        '
        'Label5
        '
        Me.Label5.Height = 0.1574803!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 5.590551!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label5.Text = "Label5"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 1.102362!
        '
        'Label13
        '
        Me.Label13.Height = 0.1574803!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 4.488189!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label13.Text = "Label13"
        Me.Label13.Top = 0.3149606!
        Me.Label13.Width = 1.102362!
        '
        'Label14
        '
        Me.Label14.Height = 0.1574803!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 5.590551!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label14.Text = "Label14"
        Me.Label14.Top = 0.3149606!
        Me.Label14.Width = 1.102362!
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label16
        '
        Me.Label16.Height = 0.1574803!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 4.488189!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label16.Text = "Debets"
        Me.Label16.Top = 0.0!
        Me.Label16.Width = 1.102362!
        '
        'Label18
        '
        Me.Label18.Height = 0.1574803!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 5.590551!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label18.Text = "Kredīts"
        Me.Label18.Top = 0.0!
        Me.Label18.Width = 1.102362!
        '
        'Label31
        '
        Me.Label31.Height = 0.1574803!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 3.149606!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label31.Text = "Sākuma Saldo"
        Me.Label31.Top = 0.1574803!
        Me.Label31.Width = 1.338583!
        '
        'Label32
        '
        Me.Label32.Height = 0.1574803!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 3.070866!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label32.Text = "Apgrozījums"
        Me.Label32.Top = 0.0!
        Me.Label32.Width = 1.417323!
        '
        'Label33
        '
        Me.Label33.Height = 0.1574803!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 3.070866!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label33.Text = "Beigu Saldo"
        Me.Label33.Top = 0.1574803!
        Me.Label33.Width = 1.417323!
        '
        'Line18
        '
        Me.Line18.Height = 0.0!
        Me.Line18.Left = 0.0!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 0.0!
        Me.Line18.Width = 6.692914!
        Me.Line18.X1 = 0.0!
        Me.Line18.X2 = 6.692914!
        Me.Line18.Y1 = 0.0!
        Me.Line18.Y2 = 0.0!
        '
        'Line29
        '
        Me.Line29.Height = 0.0!
        Me.Line29.Left = 0.0!
        Me.Line29.LineWeight = 1.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 0.472441!
        Me.Line29.Width = 6.692914!
        Me.Line29.X1 = 0.0!
        Me.Line29.X2 = 6.692914!
        Me.Line29.Y1 = 0.472441!
        Me.Line29.Y2 = 0.472441!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ReportInfo1, Me.Label3, Me.Line6, Me.ReportInfo2})
        Me.PageFooter.Height = 0.1770833!
        Me.PageFooter.Name = "PageFooter"
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Lpp. {PageNumber} , kopā: {PageCount}"
        Me.ReportInfo1.Height = 0.1574803!
        Me.ReportInfo1.Left = 0.0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.ReportInfo1.Top = 0.0!
        Me.ReportInfo1.Width = 1.417323!
        '
        'Label3
        '
        Me.Label3.Height = 0.1576389!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.804331!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 2.888724!
        '
        'Line6
        '
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.0!
        Me.Line6.Width = 6.693056!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 6.693056!
        Me.Line6.Y1 = 0.0!
        Me.Line6.Y2 = 0.0!
        '
        'ReportInfo2
        '
        Me.ReportInfo2.FormatString = "Izdrukas laiks: {RunDateTime:dd.MM.yyyy HH:mm}"
        Me.ReportInfo2.Height = 0.1574803!
        Me.ReportInfo2.Left = 2.153543!
        Me.ReportInfo2.Name = "ReportInfo2"
        Me.ReportInfo2.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.ReportInfo2.Top = 0.009842521!
        Me.ReportInfo2.Width = 2.334646!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Label18, Me.Label16, Me.Label31, Me.Field5, Me.Field6, Me.Label8, Me.Label11, Me.Line29, Me.Line1, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15})
        Me.GroupHeader1.DataField = "Konts"
        Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.All
        Me.GroupHeader1.Height = 0.4895833!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label8
        '
        Me.Label8.Height = 0.1574803!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label8.Text = "Pretkonts"
        Me.Label8.Top = 0.3149606!
        Me.Label8.Width = 0.7874016!
        '
        'Label11
        '
        Me.Label11.Height = 0.1574803!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0.7874016!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.Label11.Text = "Pretkonta nosaukums"
        Me.Label11.Top = 0.3149606!
        Me.Label11.Width = 3.700788!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 2.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Width = 6.692914!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 6.692914!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'Line10
        '
        Me.Line10.Height = 0.0!
        Me.Line10.Left = 3.070866!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.1574803!
        Me.Line10.Width = 3.622048!
        Me.Line10.X1 = 3.070866!
        Me.Line10.X2 = 6.692914!
        Me.Line10.Y1 = 0.1574803!
        Me.Line10.Y2 = 0.1574803!
        '
        'Line11
        '
        Me.Line11.Height = 0.0!
        Me.Line11.Left = 3.070866!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0.3149606!
        Me.Line11.Width = 3.622048!
        Me.Line11.X1 = 3.070866!
        Me.Line11.X2 = 6.692914!
        Me.Line11.Y1 = 0.3149606!
        Me.Line11.Y2 = 0.3149606!
        '
        'Line12
        '
        Me.Line12.Height = 0.1574803!
        Me.Line12.Left = 3.070866!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0.1574803!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 3.070866!
        Me.Line12.X2 = 3.070866!
        Me.Line12.Y1 = 0.3149606!
        Me.Line12.Y2 = 0.1574803!
        '
        'Line13
        '
        Me.Line13.Height = 0.1574803!
        Me.Line13.Left = 4.488189!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0.1574803!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 4.488189!
        Me.Line13.X2 = 4.488189!
        Me.Line13.Y1 = 0.3149606!
        Me.Line13.Y2 = 0.1574803!
        '
        'Line14
        '
        Me.Line14.Height = 0.1574803!
        Me.Line14.Left = 5.590551!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 0.1574803!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 5.590551!
        Me.Line14.X2 = 5.590551!
        Me.Line14.Y1 = 0.1574803!
        Me.Line14.Y2 = 0.3149606!
        '
        'Line15
        '
        Me.Line15.Height = 0.1574803!
        Me.Line15.Left = 6.692914!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 0.1574803!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 6.692914!
        Me.Line15.X2 = 6.692914!
        Me.Line15.Y1 = 0.1574803!
        Me.Line15.Y2 = 0.3149606!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line2, Me.Label33, Me.Label32, Me.Line18, Me.Line3, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.Line4, Me.Line5, Me.Line7, Me.Line9})
        Me.GroupFooter1.Height = 0.3854167!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 3.070866!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.1574803!
        Me.Line2.Width = 3.622048!
        Me.Line2.X1 = 3.070866!
        Me.Line2.X2 = 6.692914!
        Me.Line2.Y1 = 0.1574803!
        Me.Line2.Y2 = 0.1574803!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 3.070866!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.3149606!
        Me.Line3.Width = 3.622048!
        Me.Line3.X1 = 3.070866!
        Me.Line3.X2 = 6.692914!
        Me.Line3.Y1 = 0.3149606!
        Me.Line3.Y2 = 0.3149606!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "Dapgr"
        Me.TextBox1.Height = 0.1574803!
        Me.TextBox1.Left = 4.488189!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.TextBox1.Text = "Dapgr"
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 1.102362!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "Kapgr"
        Me.TextBox2.Height = 0.1574803!
        Me.TextBox2.Left = 5.590551!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.TextBox2.Text = "Kapgr"
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 1.102362!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "DBsaldo"
        Me.TextBox3.Height = 0.1574803!
        Me.TextBox3.Left = 4.488189!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = resources.GetString("TextBox3.OutputFormat")
        Me.TextBox3.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.TextBox3.Text = "DBsaldo"
        Me.TextBox3.Top = 0.1574803!
        Me.TextBox3.Width = 1.102362!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "KBsaldo"
        Me.TextBox4.Height = 0.1574803!
        Me.TextBox4.Left = 5.590551!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.OutputFormat = resources.GetString("TextBox4.OutputFormat")
        Me.TextBox4.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.TextBox4.Text = "KBsaldo"
        Me.TextBox4.Top = 0.1574803!
        Me.TextBox4.Width = 1.102362!
        '
        'Line4
        '
        Me.Line4.Height = 0.3149606!
        Me.Line4.Left = 3.070866!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.0!
        Me.Line4.Width = 0.0!
        Me.Line4.X1 = 3.070866!
        Me.Line4.X2 = 3.070866!
        Me.Line4.Y1 = 0.3149606!
        Me.Line4.Y2 = 0.0!
        '
        'Line5
        '
        Me.Line5.Height = 0.3149606!
        Me.Line5.Left = 4.488189!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.0!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 4.488189!
        Me.Line5.X2 = 4.488189!
        Me.Line5.Y1 = 0.0!
        Me.Line5.Y2 = 0.3149606!
        '
        'Line7
        '
        Me.Line7.Height = 0.3149606!
        Me.Line7.Left = 5.590551!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.0!
        Me.Line7.Width = 0.0!
        Me.Line7.X1 = 5.590551!
        Me.Line7.X2 = 5.590551!
        Me.Line7.Y1 = 0.3149606!
        Me.Line7.Y2 = 0.0!
        '
        'Line9
        '
        Me.Line9.Height = 0.3149606!
        Me.Line9.Left = 6.692914!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0.0!
        Me.Line9.Width = 0.0!
        Me.Line9.X1 = 6.692914!
        Me.Line9.X2 = 6.692914!
        Me.Line9.Y1 = 0.3149606!
        Me.Line9.Y2 = 0.0!
        '
        'arvirsgr1
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.511811!
        Me.PageSettings.Margins.Left = 1.003937!
        Me.PageSettings.Margins.Right = 0.03937008!
        Me.PageSettings.Margins.Top = 0.511811!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 6.725394!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: b" & _
                    "old; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-we" & _
                    "ight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: b" & _
                    "old; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field15 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field16 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line29 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line19 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line20 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line21 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line22 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line23 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportInfo2 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
End Class
