Partial Public Class arpavad10
    Inherits GrapeCity.ActiveReports.SectionReport
    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpavad10))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line19 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line21 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Image1 = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label95 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label88 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label62 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label63 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label64 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label71 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label72 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line30 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line32 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line33 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line34 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line36 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line39 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line40 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label73 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line31 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line41 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label89 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line43 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label90 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line38 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label93 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label87 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label94 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label91 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label92 = New GrapeCity.ActiveReports.SectionReportModel.Label()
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
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label95, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label93, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label87, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label94, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field6, Me.Field1, Me.Field2, Me.Line2, Me.Field3, Me.Field4, Me.Field5, Me.Line18, Me.Line19, Me.Line20, Me.Line21, Me.Line22, Me.Line23, Me.Line25})
        Me.Detail.Height = 0.1965278!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Field6
        '
        Me.Field6.DataField = "2"
        Me.Field6.Height = 0.1965278!
        Me.Field6.Left = 0.8861111!
        Me.Field6.Name = "Field6"
        Me.Field6.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Field6.Text = "2"
        Me.Field6.Top = 0.0!
        Me.Field6.Width = 3.149306!
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.1965278!
        Me.Field1.Left = 0.0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 0.8861111!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "3"
        Me.Field2.Height = 0.1965278!
        Me.Field2.Left = 4.035417!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Field2.Text = "3"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 0.5902778!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.1965278!
        Me.Line2.Width = 7.086805!
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 7.086805!
        Me.Line2.Y1 = 0.1965278!
        Me.Line2.Y2 = 0.1965278!
        '
        'Field3
        '
        Me.Field3.DataField = "4"
        Me.Field3.Height = 0.1965278!
        Me.Field3.Left = 4.625694!
        Me.Field3.Name = "Field3"
        Me.Field3.OutputFormat = "0.####"
        Me.Field3.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Field3.Text = "4"
        Me.Field3.Top = 0.0!
        Me.Field3.Width = 0.7875!
        '
        'Field4
        '
        Me.Field4.DataField = "5"
        Me.Field4.Height = 0.1965278!
        Me.Field4.Left = 5.413195!
        Me.Field4.Name = "Field4"
        Me.Field4.OutputFormat = "0.00####"
        Me.Field4.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Field4.Text = "5"
        Me.Field4.Top = 0.0!
        Me.Field4.Width = 0.7875!
        '
        'Field5
        '
        Me.Field5.DataField = "6"
        Me.Field5.Height = 0.1965278!
        Me.Field5.Left = 6.200695!
        Me.Field5.Name = "Field5"
        Me.Field5.OutputFormat = "0.00"
        Me.Field5.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Field5.Text = "6"
        Me.Field5.Top = 0.0!
        Me.Field5.Width = 0.8861111!
        '
        'Line18
        '
        Me.Line18.Height = 0.1965278!
        Me.Line18.Left = 0.0!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 0.0!
        Me.Line18.Width = 0.0!
        Me.Line18.X1 = 0.0!
        Me.Line18.X2 = 0.0!
        Me.Line18.Y1 = 0.1965278!
        Me.Line18.Y2 = 0.0!
        '
        'Line19
        '
        Me.Line19.Height = 0.1965278!
        Me.Line19.Left = 7.086805!
        Me.Line19.LineWeight = 1.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 0.0!
        Me.Line19.Width = 0.0!
        Me.Line19.X1 = 7.086805!
        Me.Line19.X2 = 7.086805!
        Me.Line19.Y1 = 0.1965278!
        Me.Line19.Y2 = 0.0!
        '
        'Line20
        '
        Me.Line20.Height = 0.1965278!
        Me.Line20.Left = 6.200695!
        Me.Line20.LineWeight = 1.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 0.0!
        Me.Line20.Width = 0.0!
        Me.Line20.X1 = 6.200695!
        Me.Line20.X2 = 6.200695!
        Me.Line20.Y1 = 0.1965278!
        Me.Line20.Y2 = 0.0!
        '
        'Line21
        '
        Me.Line21.Height = 0.1965278!
        Me.Line21.Left = 5.413195!
        Me.Line21.LineWeight = 1.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 0.0!
        Me.Line21.Width = 0.0!
        Me.Line21.X1 = 5.413195!
        Me.Line21.X2 = 5.413195!
        Me.Line21.Y1 = 0.1965278!
        Me.Line21.Y2 = 0.0!
        '
        'Line22
        '
        Me.Line22.Height = 0.1965278!
        Me.Line22.Left = 4.625694!
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 0.0!
        Me.Line22.Width = 0.0!
        Me.Line22.X1 = 4.625694!
        Me.Line22.X2 = 4.625694!
        Me.Line22.Y1 = 0.1965278!
        Me.Line22.Y2 = 0.0!
        '
        'Line23
        '
        Me.Line23.Height = 0.1965278!
        Me.Line23.Left = 4.035417!
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 0.0!
        Me.Line23.Width = 0.0!
        Me.Line23.X1 = 4.035417!
        Me.Line23.X2 = 4.035417!
        Me.Line23.Y1 = 0.1965278!
        Me.Line23.Y2 = 0.0!
        '
        'Line25
        '
        Me.Line25.Height = 0.1965278!
        Me.Line25.Left = 0.8861111!
        Me.Line25.LineWeight = 1.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 0.0!
        Me.Line25.Width = 0.0!
        Me.Line25.X1 = 0.8861111!
        Me.Line25.X2 = 0.8861111!
        Me.Line25.Y1 = 0.0!
        Me.Line25.Y2 = 0.1965278!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Image1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Line3, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label20, Me.Label21, Me.Label22, Me.Label23, Me.Label24, Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Label34, Me.Label35, Me.Label36, Me.Label38, Me.Label39, Me.Label40, Me.Label41, Me.Label42, Me.Label43, Me.Label44, Me.Label45, Me.Label46, Me.Label47, Me.Label48, Me.Label49, Me.Label50, Me.Label51, Me.Label52, Me.Label53, Me.Label54, Me.Label56, Me.Label37, Me.Label19, Me.Label55, Me.Label57, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line24, Me.Line8, Me.Line7, Me.Line6, Me.Line4, Me.Line5, Me.Label1, Me.Label95, Me.TextBox4})
        Me.ReportHeader.Height = 4.822917!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Image1
        '
        Me.Image1.Height = 0.5905512!
        Me.Image1.HyperLink = Nothing
        Me.Image1.ImageBytes = Nothing
        Me.Image1.Left = 0.0!
        Me.Image1.LineWeight = 1.0!
        Me.Image1.Name = "Image1"
        Me.Image1.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Image1.Top = 0.0!
        Me.Image1.Width = 7.086615!
        '
        'Label2
        '
        Me.Label2.Height = 0.1972222!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 10pt; ddo-char-set: 186"
        Me.Label2.Text = "Pavadzīmes izrakstīšanas datums"
        Me.Label2.Top = 0.2951389!
        Me.Label2.Width = 2.165278!
        '
        'Label3
        '
        Me.Label3.Height = 0.1972222!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 2.165278!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0.2951389!
        Me.Label3.Width = 4.921528!
        '
        'Label4
        '
        Me.Label4.Height = 0.1965278!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 10pt; ddo-char-set: 186"
        Me.Label4.Text = "Pavadzīmes numurs"
        Me.Label4.Top = 0.4923611!
        Me.Label4.Width = 2.165278!
        '
        'Label5
        '
        Me.Label5.Height = 0.1965278!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 2.165278!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label5.Text = "Label5"
        Me.Label5.Top = 0.4923611!
        Me.Label5.Width = 4.921528!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.0!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.6888889!
        Me.Line3.Width = 7.086805!
        Me.Line3.X1 = 0.0!
        Me.Line3.X2 = 7.086805!
        Me.Line3.Y1 = 0.6888889!
        Me.Line3.Y2 = 0.6888889!
        '
        'Label6
        '
        Me.Label6.Height = 0.1972222!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 9pt; text-decoration: underline; ddo-char-set: 186"
        Me.Label6.Text = "Ziņas par preču piegādātāju, izsniedzēju vai pārvietotāju:"
        Me.Label6.Top = 0.6888889!
        Me.Label6.Width = 7.086805!
        '
        'Label7
        '
        Me.Label7.Height = 0.1965278!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label7.Text = "Nosaukums"
        Me.Label7.Top = 0.8861111!
        Me.Label7.Width = 0.7875!
        '
        'Label8
        '
        Me.Label8.Height = 0.1972222!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label8.Text = "Nodokļu maksātāja reģ.kods"
        Me.Label8.Top = 1.082639!
        Me.Label8.Width = 1.672917!
        '
        'Label9
        '
        Me.Label9.Height = 0.1972222!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 2.559028!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label9.Text = "PVN maks.reģ.nr."
        Me.Label9.Top = 1.082639!
        Me.Label9.Width = 1.18125!
        '
        'Label10
        '
        Me.Label10.Height = 0.1965278!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label10.Text = "Juridiskā adrese"
        Me.Label10.Top = 1.279861!
        Me.Label10.Width = 0.9840278!
        '
        'Label11
        '
        Me.Label11.Height = 0.2951389!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0.0!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label11.Text = "Preču izsniegš.vietas adrese"
        Me.Label11.Top = 1.476389!
        Me.Label11.Width = 1.672917!
        '
        'Label12
        '
        Me.Label12.Height = 0.1972222!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 4.724306!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label12.Text = "Bankas konta rekvizīti:"
        Me.Label12.Top = 0.9840278!
        Me.Label12.Width = 2.3625!
        '
        'Label13
        '
        Me.Label13.Height = 0.2951389!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 4.724306!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label13.Text = "Bankas nosaukums"
        Me.Label13.Top = 1.18125!
        Me.Label13.Width = 0.7875!
        '
        'Label14
        '
        Me.Label14.Height = 0.1388889!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 4.724306!
        Me.Label14.MultiLine = False
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label14.Text = "Bankas kods"
        Me.Label14.Top = 1.476389!
        Me.Label14.Width = 0.7875!
        '
        'Label15
        '
        Me.Label15.Height = 0.1972222!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 4.724306!
        Me.Label15.MultiLine = False
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label15.Text = "Konta nr."
        Me.Label15.Top = 1.615278!
        Me.Label15.Width = 0.5909722!
        '
        'Label16
        '
        Me.Label16.Height = 0.2951389!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 5.511806!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label16.Text = "Label16"
        Me.Label16.Top = 1.18125!
        Me.Label16.Width = 1.575!
        '
        'Label17
        '
        Me.Label17.Height = 0.1388889!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 5.511806!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label17.Text = "Label17"
        Me.Label17.Top = 1.476389!
        Me.Label17.Width = 1.575!
        '
        'Label18
        '
        Me.Label18.Height = 0.1972222!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 5.315278!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label18.Text = "Label18"
        Me.Label18.Top = 1.615278!
        Me.Label18.Width = 1.771528!
        '
        'Label20
        '
        Me.Label20.Height = 0.1972222!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 1.672917!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 1.082639!
        Me.Label20.Width = 0.9847222!
        '
        'Label21
        '
        Me.Label21.Height = 0.1972222!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 3.678!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label21.Text = "Label21"
        Me.Label21.Top = 1.082639!
        Me.Label21.Width = 1.046305!
        '
        'Label22
        '
        Me.Label22.Height = 0.1965278!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 0.9840278!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label22.Text = "Label22"
        Me.Label22.Top = 1.279861!
        Me.Label22.Width = 3.740278!
        '
        'Label23
        '
        Me.Label23.Height = 0.2951389!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 1.672917!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label23.Text = "Label23"
        Me.Label23.Top = 1.476389!
        Me.Label23.Width = 3.051389!
        '
        'Label24
        '
        Me.Label24.Height = 0.1972222!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 0.0!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 9pt; text-decoration: underline; ddo-char-set: 186"
        Me.Label24.Text = "Ziņas par preču saņēmēju:"
        Me.Label24.Top = 1.771528!
        Me.Label24.Width = 7.086805!
        '
        'Label25
        '
        Me.Label25.Height = 0.1965278!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0.0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label25.Text = "Nosaukums"
        Me.Label25.Top = 1.96875!
        Me.Label25.Width = 0.7875!
        '
        'Label26
        '
        Me.Label26.Height = 0.1972222!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.0!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label26.Text = "Nodokļu maksātāja reģ.kods"
        Me.Label26.Top = 2.165278!
        Me.Label26.Width = 1.672917!
        '
        'Label27
        '
        Me.Label27.Height = 0.1972222!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 2.496457!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label27.Text = "PVN maks.reģ.nr."
        Me.Label27.Top = 2.165354!
        Me.Label27.Width = 1.18125!
        '
        'Label28
        '
        Me.Label28.Height = 0.2951389!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 0.0!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label28.Text = "Juridiskā adrese"
        Me.Label28.Top = 2.3625!
        Me.Label28.Width = 0.9840278!
        '
        'Label29
        '
        Me.Label29.Height = 0.2951389!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 0.0!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label29.Text = "Preču saņemš.vietas adrese"
        Me.Label29.Top = 2.657639!
        Me.Label29.Width = 1.672917!
        '
        'Label30
        '
        Me.Label30.Height = 0.1972222!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 4.724306!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label30.Text = "Bankas konta rekvizīti:"
        Me.Label30.Top = 2.165278!
        Me.Label30.Width = 2.3625!
        '
        'Label31
        '
        Me.Label31.Height = 0.2951389!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 4.724306!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label31.Text = "Bankas nosaukums"
        Me.Label31.Top = 2.3625!
        Me.Label31.Width = 0.7875!
        '
        'Label32
        '
        Me.Label32.Height = 0.1388889!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 4.724306!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label32.Text = "Bankas kods"
        Me.Label32.Top = 2.657639!
        Me.Label32.Width = 0.7875!
        '
        'Label33
        '
        Me.Label33.Height = 0.1972222!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 4.724306!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label33.Text = "Konta nr."
        Me.Label33.Top = 2.795833!
        Me.Label33.Width = 0.5909722!
        '
        'Label34
        '
        Me.Label34.Height = 0.2951389!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 5.511811!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label34.Text = "Label34"
        Me.Label34.Top = 2.3625!
        Me.Label34.Width = 1.574995!
        '
        'Label35
        '
        Me.Label35.Height = 0.1388889!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 5.511806!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label35.Text = "Label35"
        Me.Label35.Top = 2.657639!
        Me.Label35.Width = 1.575!
        '
        'Label36
        '
        Me.Label36.Height = 0.1972222!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 5.315278!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 8.5pt; font-weight: bold; ddo-char-set: 186"
        Me.Label36.Text = "Label36"
        Me.Label36.Top = 2.795833!
        Me.Label36.Width = 1.771528!
        '
        'Label38
        '
        Me.Label38.Height = 0.1972222!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 1.610236!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label38.Text = "Label38"
        Me.Label38.Top = 2.165354!
        Me.Label38.Width = 0.9847222!
        '
        'Label39
        '
        Me.Label39.Height = 0.1972222!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 3.591!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label39.Text = "Label39"
        Me.Label39.Top = 2.165278!
        Me.Label39.Width = 1.133305!
        '
        'Label40
        '
        Me.Label40.Height = 0.2951389!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 0.9840278!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label40.Text = "Label40"
        Me.Label40.Top = 2.3625!
        Me.Label40.Width = 3.740278!
        '
        'Label41
        '
        Me.Label41.Height = 0.2951389!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 1.672917!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label41.Text = "Label41"
        Me.Label41.Top = 2.657639!
        Me.Label41.Width = 3.051389!
        '
        'Label42
        '
        Me.Label42.Height = 0.1965278!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 0.0!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-size: 9pt; text-decoration: underline; ddo-char-set: 186"
        Me.Label42.Text = "Ziņas par pārvadātāju:"
        Me.Label42.Top = 2.952778!
        Me.Label42.Width = 7.086805!
        '
        'Label43
        '
        Me.Label43.Height = 0.1972222!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 0.0!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label43.Text = "Nosaukums"
        Me.Label43.Top = 3.149306!
        Me.Label43.Width = 0.7875!
        '
        'Label44
        '
        Me.Label44.Height = 0.1965278!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 0.0!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label44.Text = "Nodokļu maksātāja reģ.kods"
        Me.Label44.Top = 3.346528!
        Me.Label44.Width = 1.672917!
        '
        'Label45
        '
        Me.Label45.Height = 0.1965278!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 2.559028!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label45.Text = "PVN maksāt.reģ.nr."
        Me.Label45.Top = 3.346528!
        Me.Label45.Width = 1.18125!
        '
        'Label46
        '
        Me.Label46.Height = 0.1972222!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 0.0!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label46.Text = "Transportlīdzekļa valsts reģistrācijas numurs"
        Me.Label46.Top = 3.543056!
        Me.Label46.Width = 2.559028!
        '
        'Label47
        '
        Me.Label47.Height = 0.1965278!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 0.0!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label47.Text = "Transportlīdzekļa vadītāja vārds un uzvārds"
        Me.Label47.Top = 3.740278!
        Me.Label47.Width = 2.559028!
        '
        'Label48
        '
        Me.Label48.Height = 0.1972222!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 0.7875!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label48.Text = Nothing
        Me.Label48.Top = 3.149306!
        Me.Label48.Width = 6.299305!
        '
        'Label49
        '
        Me.Label49.Height = 0.1965278!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 1.672917!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label49.Text = Nothing
        Me.Label49.Top = 3.346528!
        Me.Label49.Width = 0.9847222!
        '
        'Label50
        '
        Me.Label50.Height = 0.1965278!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 3.740278!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label50.Text = Nothing
        Me.Label50.Top = 3.346528!
        Me.Label50.Width = 1.476389!
        '
        'Label51
        '
        Me.Label51.Height = 0.1972222!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 2.559028!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label51.Text = "Label51"
        Me.Label51.Top = 3.543056!
        Me.Label51.Width = 4.527778!
        '
        'Label52
        '
        Me.Label52.Height = 0.1965278!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 2.559028!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label52.Text = "Label52"
        Me.Label52.Top = 3.740278!
        Me.Label52.Width = 4.527778!
        '
        'Label53
        '
        Me.Label53.Height = 0.1972222!
        Me.Label53.HyperLink = Nothing
        Me.Label53.Left = 0.0!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label53.Text = "Saimnieciskā darījuma apraksts"
        Me.Label53.Top = 3.936805!
        Me.Label53.Width = 1.96875!
        '
        'Label54
        '
        Me.Label54.Height = 0.1972222!
        Me.Label54.HyperLink = Nothing
        Me.Label54.Left = 1.96875!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label54.Text = "Label54"
        Me.Label54.Top = 3.936805!
        Me.Label54.Width = 5.118055!
        '
        'Label56
        '
        Me.Label56.Height = 0.1965278!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 0.0!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 9pt; text-decoration: underline; ddo-char-set: 186"
        Me.Label56.Text = "Informācija par precēm:"
        Me.Label56.Top = 4.330639!
        Me.Label56.Width = 1.96875!
        '
        'Label37
        '
        Me.Label37.Height = 0.1965278!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 0.7875!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label37.Text = "Label37"
        Me.Label37.Top = 1.96875!
        Me.Label37.Width = 6.299305!
        '
        'Label19
        '
        Me.Label19.Height = 0.1965278!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0.7875!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 10pt; font-weight: bold; ddo-char-set: 186"
        Me.Label19.Text = "Label19"
        Me.Label19.Top = 0.8861111!
        Me.Label19.Width = 6.299305!
        '
        'Label55
        '
        Me.Label55.Height = 0.2951389!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 0.8861111!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label55.Text = "Nosaukums"
        Me.Label55.Top = 4.527166!
        Me.Label55.Width = 3.149306!
        '
        'Label57
        '
        Me.Label57.Height = 0.2951389!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 4.035417!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label57.Text = "Mēr- vienība"
        Me.Label57.Top = 4.527166!
        Me.Label57.Width = 0.5902778!
        '
        'Label58
        '
        Me.Label58.Height = 0.2951389!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 4.625694!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label58.Text = "Daudzums"
        Me.Label58.Top = 4.527166!
        Me.Label58.Width = 0.7875!
        '
        'Label59
        '
        Me.Label59.Height = 0.2951389!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 5.413195!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 9pt; text-align: center"
        Me.Label59.Text = "Cena"
        Me.Label59.Top = 4.527166!
        Me.Label59.Width = 0.7875!
        '
        'Label60
        '
        Me.Label60.Height = 0.2951389!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 6.200695!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label60.Text = "Summa, Ls"
        Me.Label60.Top = 4.527166!
        Me.Label60.Width = 0.8861111!
        '
        'Label61
        '
        Me.Label61.Height = 0.2951389!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 0.0!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 9pt; text-align: center"
        Me.Label61.Text = "Kods"
        Me.Label61.Top = 4.527166!
        Me.Label61.Width = 0.8861111!
        '
        'Line10
        '
        Me.Line10.Height = 0.0!
        Me.Line10.Left = 0.0!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 4.527166!
        Me.Line10.Width = 7.086805!
        Me.Line10.X1 = 0.0!
        Me.Line10.X2 = 7.086805!
        Me.Line10.Y1 = 4.527166!
        Me.Line10.Y2 = 4.527166!
        '
        'Line11
        '
        Me.Line11.Height = 0.0!
        Me.Line11.Left = 0.0!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 4.822305!
        Me.Line11.Width = 7.086805!
        Me.Line11.X1 = 0.0!
        Me.Line11.X2 = 7.086805!
        Me.Line11.Y1 = 4.822305!
        Me.Line11.Y2 = 4.822305!
        '
        'Line12
        '
        Me.Line12.Height = 0.2951393!
        Me.Line12.Left = 4.035417!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 4.527166!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 4.035417!
        Me.Line12.X2 = 4.035417!
        Me.Line12.Y1 = 4.822305!
        Me.Line12.Y2 = 4.527166!
        '
        'Line13
        '
        Me.Line13.Height = 0.2951393!
        Me.Line13.Left = 4.625694!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 4.527166!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 4.625694!
        Me.Line13.X2 = 4.625694!
        Me.Line13.Y1 = 4.822305!
        Me.Line13.Y2 = 4.527166!
        '
        'Line14
        '
        Me.Line14.Height = 0.2951393!
        Me.Line14.Left = 5.413195!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 4.527166!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 5.413195!
        Me.Line14.X2 = 5.413195!
        Me.Line14.Y1 = 4.822305!
        Me.Line14.Y2 = 4.527166!
        '
        'Line15
        '
        Me.Line15.Height = 0.2951393!
        Me.Line15.Left = 6.200695!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 4.527166!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 6.200695!
        Me.Line15.X2 = 6.200695!
        Me.Line15.Y1 = 4.822305!
        Me.Line15.Y2 = 4.527166!
        '
        'Line16
        '
        Me.Line16.Height = 0.2951393!
        Me.Line16.Left = 7.086805!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 4.527166!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 7.086805!
        Me.Line16.X2 = 7.086805!
        Me.Line16.Y1 = 4.822305!
        Me.Line16.Y2 = 4.527166!
        '
        'Line17
        '
        Me.Line17.Height = 0.2951388!
        Me.Line17.Left = 0.0!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 4.330555!
        Me.Line17.Width = 0.0!
        Me.Line17.X1 = 0.0!
        Me.Line17.X2 = 0.0!
        Me.Line17.Y1 = 4.625694!
        Me.Line17.Y2 = 4.330555!
        '
        'Line24
        '
        Me.Line24.Height = 0.2951393!
        Me.Line24.Left = 0.8861111!
        Me.Line24.LineWeight = 1.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 4.527166!
        Me.Line24.Width = 0.0!
        Me.Line24.X1 = 0.8861111!
        Me.Line24.X2 = 0.8861111!
        Me.Line24.Y1 = 4.527166!
        Me.Line24.Y2 = 4.822305!
        '
        'Line8
        '
        Me.Line8.Height = 0.0!
        Me.Line8.Left = 0.0!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 3.936805!
        Me.Line8.Width = 7.086805!
        Me.Line8.X1 = 0.0!
        Me.Line8.X2 = 7.086805!
        Me.Line8.Y1 = 3.936805!
        Me.Line8.Y2 = 3.936805!
        '
        'Line7
        '
        Me.Line7.Height = 0.0!
        Me.Line7.Left = 0.0!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 2.952778!
        Me.Line7.Width = 7.086805!
        Me.Line7.X1 = 0.0!
        Me.Line7.X2 = 7.086805!
        Me.Line7.Y1 = 2.952778!
        Me.Line7.Y2 = 2.952778!
        '
        'Line6
        '
        Me.Line6.Height = 0.7875001!
        Me.Line6.Left = 4.724306!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 2.165278!
        Me.Line6.Width = 0.0!
        Me.Line6.X1 = 4.724306!
        Me.Line6.X2 = 4.724306!
        Me.Line6.Y1 = 2.165278!
        Me.Line6.Y2 = 2.952778!
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 0.0!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.771528!
        Me.Line4.Width = 7.086805!
        Me.Line4.X1 = 0.0!
        Me.Line4.X2 = 7.086805!
        Me.Line4.Y1 = 1.771528!
        Me.Line4.Y2 = 1.771528!
        '
        'Line5
        '
        Me.Line5.Height = 0.7875002!
        Me.Line5.Left = 4.724306!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.9840278!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 4.724306!
        Me.Line5.X2 = 4.724306!
        Me.Line5.Y1 = 0.9840278!
        Me.Line5.Y2 = 1.771528!
        '
        'Label1
        '
        Me.Label1.Height = 0.2952756!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Microsoft Sans Serif; font-size: 14.25pt; text-align: center; ddo-c" &
    "har-set: 186"
        Me.Label1.Text = "Pavadzīme"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 7.086615!
        '
        'Label95
        '
        Me.Label95.Height = 0.1972222!
        Me.Label95.HyperLink = Nothing
        Me.Label95.Left = 0.0!
        Me.Label95.Name = "Label95"
        Me.Label95.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label95.Text = "Samaksas noteikumi:"
        Me.Label95.Top = 4.133859!
        Me.Label95.Width = 1.338583!
        '
        'TextBox4
        '
        Me.TextBox4.Height = 0.1972441!
        Me.TextBox4.Left = 1.338583!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.TextBox4.Text = "TextBox4"
        Me.TextBox4.Top = 4.133858!
        Me.TextBox4.Width = 5.748032!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1, Me.Label88, Me.Label62, Me.Label63, Me.Label64, Me.Label65, Me.Label66, Me.Label67, Me.Label68, Me.Label69, Me.Label70, Me.Label71, Me.Label72, Me.Line30, Me.Line32, Me.Line33, Me.Line34, Me.Line35, Me.Line36, Me.Line37, Me.Line39, Me.Line40, Me.Label73, Me.Line31, Me.Line41, Me.Label89, Me.Line43, Me.Label90, Me.Line38, Me.Label93, Me.TextBox2, Me.Label87, Me.Label94, Me.TextBox3, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10, Me.TextBox11, Me.TextBox12, Me.TextBox13, Me.TextBox14})
        Me.ReportFooter.Height = 2.166667!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "4"
        Me.TextBox1.Height = 0.1574802!
        Me.TextBox1.Left = 4.645669!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = "0.######"
        Me.TextBox1.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.TextBox1.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox1.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox1.Text = "4"
        Me.TextBox1.Top = 0.5905512!
        Me.TextBox1.Width = 0.7874017!
        '
        'Label88
        '
        Me.Label88.Height = 0.1972222!
        Me.Label88.HyperLink = Nothing
        Me.Label88.Left = 5.413195!
        Me.Label88.Name = "Label88"
        Me.Label88.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label88.Text = "x"
        Me.Label88.Top = 0.5902778!
        Me.Label88.Width = 0.7875!
        '
        'Label62
        '
        Me.Label62.Height = 0.1965278!
        Me.Label62.HyperLink = Nothing
        Me.Label62.Left = 0.0!
        Me.Label62.Name = "Label62"
        Me.Label62.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label62.Text = "Informācija par iepakojumu"
        Me.Label62.Top = 0.0!
        Me.Label62.Width = 1.672917!
        '
        'Label63
        '
        Me.Label63.Height = 0.1965278!
        Me.Label63.HyperLink = Nothing
        Me.Label63.Left = 1.575!
        Me.Label63.Name = "Label63"
        Me.Label63.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label63.Text = "Label63"
        Me.Label63.Top = 0.0!
        Me.Label63.Width = 5.511806!
        '
        'Label64
        '
        Me.Label64.Height = 0.1972222!
        Me.Label64.HyperLink = Nothing
        Me.Label64.Left = 0.0!
        Me.Label64.Name = "Label64"
        Me.Label64.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label64.Text = "Dabas resursu nodoklis"
        Me.Label64.Top = 0.1965278!
        Me.Label64.Width = 1.672917!
        '
        'Label65
        '
        Me.Label65.Height = 0.1972222!
        Me.Label65.HyperLink = Nothing
        Me.Label65.Left = 1.575!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label65.Text = "Label65"
        Me.Label65.Top = 0.1965278!
        Me.Label65.Width = 5.511806!
        '
        'Label66
        '
        Me.Label66.Height = 0.1972222!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 3.346528!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label66.Text = "Summa"
        Me.Label66.Top = 0.5902778!
        Me.Label66.Width = 1.279167!
        '
        'Label67
        '
        Me.Label67.Height = 0.1972222!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 6.200695!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label67.Text = "Label67"
        Me.Label67.Top = 0.5902778!
        Me.Label67.Width = 0.8861111!
        '
        'Label68
        '
        Me.Label68.Height = 0.1965278!
        Me.Label68.HyperLink = Nothing
        Me.Label68.Left = 3.346528!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label68.Text = "Pievienotās vērtības nodoklis, 18 % PVN likme"
        Me.Label68.Top = 0.7875!
        Me.Label68.Width = 2.854167!
        '
        'Label69
        '
        Me.Label69.Height = 0.1965278!
        Me.Label69.HyperLink = Nothing
        Me.Label69.Left = 6.200695!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label69.Text = "Label69"
        Me.Label69.Top = 0.7875!
        Me.Label69.Width = 0.8861111!
        '
        'Label70
        '
        Me.Label70.Height = 0.1972222!
        Me.Label70.HyperLink = Nothing
        Me.Label70.Left = 3.346528!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.Label70.Text = "Kopējā summa"
        Me.Label70.Top = 0.9840278!
        Me.Label70.Width = 2.854167!
        '
        'Label71
        '
        Me.Label71.Height = 0.1972222!
        Me.Label71.HyperLink = Nothing
        Me.Label71.Left = 6.200695!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label71.Text = "Label71"
        Me.Label71.Top = 0.9840278!
        Me.Label71.Width = 0.8861111!
        '
        'Label72
        '
        Me.Label72.Height = 0.1965278!
        Me.Label72.HyperLink = Nothing
        Me.Label72.Left = 0.0!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label72.Text = "Kopējā summa (ar vārdiem)"
        Me.Label72.Top = 0.3937008!
        Me.Label72.Width = 1.575!
        '
        'Line30
        '
        Me.Line30.Height = 0.7875!
        Me.Line30.Left = 3.346528!
        Me.Line30.LineWeight = 1.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 0.39375!
        Me.Line30.Width = 0.0!
        Me.Line30.X1 = 3.346528!
        Me.Line30.X2 = 3.346528!
        Me.Line30.Y1 = 0.39375!
        Me.Line30.Y2 = 1.18125!
        '
        'Line32
        '
        Me.Line32.Height = 0.0!
        Me.Line32.Left = 0.0!
        Me.Line32.LineWeight = 1.0!
        Me.Line32.Name = "Line32"
        Me.Line32.Top = 0.39375!
        Me.Line32.Width = 7.086805!
        Me.Line32.X1 = 7.086805!
        Me.Line32.X2 = 0.0!
        Me.Line32.Y1 = 0.39375!
        Me.Line32.Y2 = 0.39375!
        '
        'Line33
        '
        Me.Line33.Height = 0.0!
        Me.Line33.Left = 0.0!
        Me.Line33.LineWeight = 1.0!
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 0.1965278!
        Me.Line33.Width = 7.086805!
        Me.Line33.X1 = 0.0!
        Me.Line33.X2 = 7.086805!
        Me.Line33.Y1 = 0.1965278!
        Me.Line33.Y2 = 0.1965278!
        '
        'Line34
        '
        Me.Line34.Height = 0.39375!
        Me.Line34.Left = 0.0!
        Me.Line34.LineWeight = 1.0!
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 0.0!
        Me.Line34.Width = 0.0!
        Me.Line34.X1 = 0.0!
        Me.Line34.X2 = 0.0!
        Me.Line34.Y1 = 0.39375!
        Me.Line34.Y2 = 0.0!
        '
        'Line35
        '
        Me.Line35.Height = 1.18125!
        Me.Line35.Left = 7.086805!
        Me.Line35.LineWeight = 1.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 0.0!
        Me.Line35.Width = 0.0!
        Me.Line35.X1 = 7.086805!
        Me.Line35.X2 = 7.086805!
        Me.Line35.Y1 = 1.18125!
        Me.Line35.Y2 = 0.0!
        '
        'Line36
        '
        Me.Line36.Height = 0.1972222!
        Me.Line36.Left = 4.625694!
        Me.Line36.LineWeight = 1.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 0.5902778!
        Me.Line36.Width = 0.0!
        Me.Line36.X1 = 4.625694!
        Me.Line36.X2 = 4.625694!
        Me.Line36.Y1 = 0.5902778!
        Me.Line36.Y2 = 0.7875!
        '
        'Line37
        '
        Me.Line37.Height = 0.1972222!
        Me.Line37.Left = 5.413195!
        Me.Line37.LineWeight = 1.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 0.5902778!
        Me.Line37.Width = 0.0!
        Me.Line37.X1 = 5.413195!
        Me.Line37.X2 = 5.413195!
        Me.Line37.Y1 = 0.5902778!
        Me.Line37.Y2 = 0.7875!
        '
        'Line39
        '
        Me.Line39.Height = 0.0!
        Me.Line39.Left = 3.346528!
        Me.Line39.LineWeight = 1.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 0.7875!
        Me.Line39.Width = 3.740277!
        Me.Line39.X1 = 3.346528!
        Me.Line39.X2 = 7.086805!
        Me.Line39.Y1 = 0.7875!
        Me.Line39.Y2 = 0.7875!
        '
        'Line40
        '
        Me.Line40.Height = 0.0!
        Me.Line40.Left = 3.346528!
        Me.Line40.LineWeight = 1.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 0.9840278!
        Me.Line40.Width = 3.740277!
        Me.Line40.X1 = 3.346528!
        Me.Line40.X2 = 7.086805!
        Me.Line40.Y1 = 0.9840278!
        Me.Line40.Y2 = 0.9840278!
        '
        'Label73
        '
        Me.Label73.Height = 0.7874016!
        Me.Label73.HyperLink = Nothing
        Me.Label73.Left = 0.0!
        Me.Label73.Name = "Label73"
        Me.Label73.Style = "background-color: rgb(224,224,224); font-size: 8.25pt; font-weight: normal; ddo-" &
    "char-set: 186"
        Me.Label73.Text = "Label73"
        Me.Label73.Top = 0.5511811!
        Me.Label73.Width = 3.307087!
        '
        'Line31
        '
        Me.Line31.Height = 0.0!
        Me.Line31.Left = 3.346528!
        Me.Line31.LineWeight = 1.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 1.18125!
        Me.Line31.Width = 3.740277!
        Me.Line31.X1 = 3.346528!
        Me.Line31.X2 = 7.086805!
        Me.Line31.Y1 = 1.18125!
        Me.Line31.Y2 = 1.18125!
        '
        'Line41
        '
        Me.Line41.Height = 0.0!
        Me.Line41.Left = 0.0!
        Me.Line41.LineWeight = 1.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 1.523228!
        Me.Line41.Width = 7.086805!
        Me.Line41.X1 = 0.0!
        Me.Line41.X2 = 7.086805!
        Me.Line41.Y1 = 1.523228!
        Me.Line41.Y2 = 1.523228!
        '
        'Label89
        '
        Me.Label89.Height = 0.1965278!
        Me.Label89.HyperLink = Nothing
        Me.Label89.Left = 3.346528!
        Me.Label89.Name = "Label89"
        Me.Label89.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label89.Text = "Uzcenoj./Atlaide(+/-)"
        Me.Label89.Top = 0.39375!
        Me.Label89.Width = 1.279167!
        '
        'Line43
        '
        Me.Line43.Height = 0.0!
        Me.Line43.Left = 3.346528!
        Me.Line43.LineWeight = 1.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 0.5902778!
        Me.Line43.Width = 3.740277!
        Me.Line43.X1 = 3.346528!
        Me.Line43.X2 = 7.086805!
        Me.Line43.Y1 = 0.5902778!
        Me.Line43.Y2 = 0.5902778!
        '
        'Label90
        '
        Me.Label90.Height = 0.1965278!
        Me.Label90.HyperLink = Nothing
        Me.Label90.Left = 6.200695!
        Me.Label90.Name = "Label90"
        Me.Label90.Style = "font-size: 9pt; font-weight: bold; text-align: right; ddo-char-set: 186"
        Me.Label90.Text = "Label90"
        Me.Label90.Top = 0.39375!
        Me.Label90.Width = 0.8861111!
        '
        'Line38
        '
        Me.Line38.Height = 0.7875!
        Me.Line38.Left = 6.200695!
        Me.Line38.LineWeight = 1.0!
        Me.Line38.Name = "Line38"
        Me.Line38.Top = 0.39375!
        Me.Line38.Width = 0.0!
        Me.Line38.X1 = 6.200695!
        Me.Line38.X2 = 6.200695!
        Me.Line38.Y1 = 0.39375!
        Me.Line38.Y2 = 1.18125!
        '
        'Label93
        '
        Me.Label93.Height = 0.1653543!
        Me.Label93.HyperLink = Nothing
        Me.Label93.Left = 0.0!
        Me.Label93.Name = "Label93"
        Me.Label93.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label93.Text = "Piezīmes"
        Me.Label93.Top = 1.862205!
        Me.Label93.Width = 0.5511811!
        '
        'TextBox2
        '
        Me.TextBox2.Height = 0.1653545!
        Me.TextBox2.Left = 0.5515748!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-size: 8.25pt; font-weight: bold; ddo-char-set: 186"
        Me.TextBox2.Text = "TextBox2"
        Me.TextBox2.Top = 1.862205!
        Me.TextBox2.Width = 6.535434!
        '
        'Label87
        '
        Me.Label87.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label87.Height = 0.1972222!
        Me.Label87.HyperLink = Nothing
        Me.Label87.Left = 3.346457!
        Me.Label87.Name = "Label87"
        Me.Label87.Style = "font-size: 9pt; font-style: italic; ddo-char-set: 186"
        Me.Label87.Text = "Label87"
        Me.Label87.Top = 1.181102!
        Me.Label87.Width = 2.854167!
        '
        'Label94
        '
        Me.Label94.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label94.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label94.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label94.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label94.Height = 0.1972222!
        Me.Label94.HyperLink = Nothing
        Me.Label94.Left = 6.200788!
        Me.Label94.Name = "Label94"
        Me.Label94.Style = "font-size: 9pt; font-style: italic; font-weight: normal; text-align: right; ddo-" &
    "char-set: 186"
        Me.Label94.Text = "Label94"
        Me.Label94.Top = 1.181102!
        Me.Label94.Width = 0.8861111!
        '
        'TextBox3
        '
        Me.TextBox3.Height = 0.07755892!
        Me.TextBox3.Left = 0.0003937008!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox3.Text = "TextBox3"
        Me.TextBox3.Top = 2.068504!
        Me.TextBox3.Width = 7.086614!
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label91, Me.Label92})
        Me.PageFooter.Height = 0.1666667!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label91
        '
        Me.Label91.Height = 0.1666667!
        Me.Label91.HyperLink = Nothing
        Me.Label91.Left = 0.0!
        Me.Label91.Name = "Label91"
        Me.Label91.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label91.Text = Nothing
        Me.Label91.Top = 0.0!
        Me.Label91.Width = 3.070866!
        '
        'Label92
        '
        Me.Label92.Height = 0.1666667!
        Me.Label92.HyperLink = Nothing
        Me.Label92.Left = 3.149306!
        Me.Label92.Name = "Label92"
        Me.Label92.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label92.Text = Nothing
        Me.Label92.Top = 0.0!
        Me.Label92.Width = 1.338883!
        '
        'TextBox5
        '
        Me.TextBox5.Height = 0.1181102!
        Me.TextBox5.Left = 0.0!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 186"
        Me.TextBox5.Top = 1.375197!
        Me.TextBox5.Width = 7.086614!
        '
        'TextBox6
        '
        Me.TextBox6.Height = 0.0661417!
        Me.TextBox6.Left = 0.0!
        Me.TextBox6.MultiLine = False
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-size: 9pt; font-weight: normal; white-space: nowrap; ddo-char-set: 186; ddo" &
    "-wrap-mode: nowrap"
        Me.TextBox6.Top = 1.554331!
        Me.TextBox6.Width = 3.513779!
        '
        'TextBox7
        '
        Me.TextBox7.Height = 0.06614169!
        Me.TextBox7.Left = 3.541732!
        Me.TextBox7.MultiLine = False
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-size: 9pt; font-weight: normal; white-space: nowrap; ddo-char-set: 186; ddo" &
    "-wrap-mode: nowrap"
        Me.TextBox7.Top = 1.554331!
        Me.TextBox7.Width = 3.545276!
        '
        'TextBox8
        '
        Me.TextBox8.Height = 0.05590542!
        Me.TextBox8.Left = 0.0!
        Me.TextBox8.MultiLine = False
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Style = "font-size: 9pt; font-weight: normal; white-space: nowrap; ddo-char-set: 186; ddo" &
    "-wrap-mode: nowrap"
        Me.TextBox8.Top = 1.620472!
        Me.TextBox8.Width = 3.513779!
        '
        'TextBox9
        '
        Me.TextBox9.Height = 0.05590542!
        Me.TextBox9.Left = 3.541732!
        Me.TextBox9.MultiLine = False
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Style = "font-size: 9pt; font-weight: normal; white-space: nowrap; ddo-char-set: 186; ddo" &
    "-wrap-mode: nowrap"
        Me.TextBox9.Top = 1.620472!
        Me.TextBox9.Width = 3.544882!
        '
        'TextBox10
        '
        Me.TextBox10.Height = 0.05196854!
        Me.TextBox10.Left = 0.0!
        Me.TextBox10.MultiLine = False
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Style = "font-size: 9pt; font-weight: normal; white-space: nowrap; ddo-char-set: 186; ddo" &
    "-wrap-mode: nowrap"
        Me.TextBox10.Top = 1.676378!
        Me.TextBox10.Width = 3.513779!
        '
        'TextBox11
        '
        Me.TextBox11.Height = 0.05196854!
        Me.TextBox11.Left = 3.541732!
        Me.TextBox11.MultiLine = False
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Style = "font-size: 9pt; font-weight: normal; white-space: nowrap; ddo-char-set: 186; ddo" &
    "-wrap-mode: nowrap"
        Me.TextBox11.Top = 1.676378!
        Me.TextBox11.Width = 3.544882!
        '
        'TextBox12
        '
        Me.TextBox12.Height = 0.05590542!
        Me.TextBox12.Left = 0.0!
        Me.TextBox12.MultiLine = False
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Style = "font-size: 9pt; font-weight: normal; white-space: nowrap; ddo-char-set: 186; ddo" &
    "-wrap-mode: nowrap"
        Me.TextBox12.Top = 1.728346!
        Me.TextBox12.Width = 3.513779!
        '
        'TextBox13
        '
        Me.TextBox13.Height = 0.05590542!
        Me.TextBox13.Left = 3.541339!
        Me.TextBox13.MultiLine = False
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Style = "font-size: 9pt; font-weight: normal; white-space: nowrap; ddo-char-set: 186; ddo" &
    "-wrap-mode: nowrap"
        Me.TextBox13.Top = 1.728346!
        Me.TextBox13.Width = 3.545275!
        '
        'TextBox14
        '
        Me.TextBox14.Height = 0.05590542!
        Me.TextBox14.Left = 0.0003937483!
        Me.TextBox14.MultiLine = False
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Style = "font-size: 9pt; font-weight: normal; white-space: nowrap; ddo-char-set: 186; ddo" &
    "-wrap-mode: nowrap"
        Me.TextBox14.Top = 1.784252!
        Me.TextBox14.Width = 7.086614!
        '
        'arpavad10
        '
        Me.PageSettings.Margins.Bottom = 0.2519685!
        Me.PageSettings.Margins.Left = 0.5905512!
        Me.PageSettings.Margins.Right = 0.0!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.135334!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; f" &
            "ont-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: b" &
            "old; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; f" &
            "ont-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label95, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label93, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label87, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label94, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Image1 As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line24 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label95 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label88 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label62 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label64 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line30 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line32 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line33 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line34 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line36 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line37 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line39 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line40 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line31 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line41 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line43 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line38 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label93 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label87 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label94 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
End Class
