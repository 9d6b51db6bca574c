Partial Public Class aralguatskaitesVSAOI1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aralguatskaitesVSAOI1))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line73 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line74 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line75 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line76 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line77 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line78 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line79 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line80 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line81 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line82 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line62 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label96 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label97 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label98 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label99 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line57 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line58 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line59 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line60 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Field12 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label75 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label77 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label78 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label79 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label81 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line27 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line29 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line63 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field13 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field14 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field15 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field16 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field17 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line65 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line66 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line67 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line68 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line69 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line70 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label111 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line71 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label76 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line26 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line41 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line72 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label100 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label101 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label102 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label103 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label104 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label105 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label106 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label107 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label108 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label109 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line47 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line49 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line50 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line51 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line52 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line53 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line54 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line55 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line56 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label91 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label92 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line61 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label97, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label98, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label99, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label111, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label101, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label102, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label103, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label104, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label105, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label106, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label107, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label108, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label109, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field6, Me.Field1, Me.Field2, Me.Field3, Me.Field4, Me.Field5, Me.Field7, Me.Field8, Me.Field9, Me.Field10, Me.Line22, Me.Line73, Me.Line74, Me.Line75, Me.Line76, Me.Line77, Me.Line78, Me.Line79, Me.Line80, Me.Line81, Me.Line82, Me.TextBox1, Me.Line5, Me.Line62})
        Me.Detail.Height = 0.1770833!
        Me.Detail.Name = "Detail"
        '
        'Field6
        '
        Me.Field6.DataField = "2"
        Me.Field6.Height = 0.1968504!
        Me.Field6.Left = 0.2362205!
        Me.Field6.Name = "Field6"
        Me.Field6.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Field6.Text = "2"
        Me.Field6.Top = 0.0!
        Me.Field6.Width = 1.023622!
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.1965278!
        Me.Field1.Left = 0.0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0.0!
        Me.Field1.Width = 0.2362205!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "3"
        Me.Field2.Height = 0.1968504!
        Me.Field2.Left = 1.259843!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Field2.Text = "3"
        Me.Field2.Top = 0.0!
        Me.Field2.Width = 1.259843!
        '
        'Field3
        '
        Me.Field3.DataField = "4"
        Me.Field3.Height = 0.1965278!
        Me.Field3.Left = 2.519685!
        Me.Field3.Name = "Field3"
        Me.Field3.OutputFormat = resources.GetString("Field3.OutputFormat")
        Me.Field3.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field3.Text = "4"
        Me.Field3.Top = 0.0!
        Me.Field3.Width = 0.6299212!
        '
        'Field4
        '
        Me.Field4.DataField = "5"
        Me.Field4.Height = 0.1965278!
        Me.Field4.Left = 3.149606!
        Me.Field4.Name = "Field4"
        Me.Field4.OutputFormat = resources.GetString("Field4.OutputFormat")
        Me.Field4.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field4.Text = "5"
        Me.Field4.Top = 0.0!
        Me.Field4.Width = 0.7086616!
        '
        'Field5
        '
        Me.Field5.DataField = "6"
        Me.Field5.Height = 0.1965278!
        Me.Field5.Left = 3.858268!
        Me.Field5.Name = "Field5"
        Me.Field5.OutputFormat = resources.GetString("Field5.OutputFormat")
        Me.Field5.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field5.Text = "6"
        Me.Field5.Top = 0.0!
        Me.Field5.Width = 0.5707777!
        '
        'Field7
        '
        Me.Field7.DataField = "7"
        Me.Field7.Height = 0.1965278!
        Me.Field7.Left = 4.429134!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = resources.GetString("Field7.OutputFormat")
        Me.Field7.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field7.Text = "7"
        Me.Field7.Top = 0.0!
        Me.Field7.Width = 0.6888889!
        '
        'Field8
        '
        Me.Field8.DataField = "8"
        Me.Field8.Height = 0.1968504!
        Me.Field8.Left = 5.11811!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = resources.GetString("Field8.OutputFormat")
        Me.Field8.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field8.Text = "8"
        Me.Field8.Top = 0.0!
        Me.Field8.Width = 0.5511816!
        '
        'Field9
        '
        Me.Field9.DataField = "9"
        Me.Field9.Height = 0.1968504!
        Me.Field9.Left = 5.669292!
        Me.Field9.Name = "Field9"
        Me.Field9.OutputFormat = resources.GetString("Field9.OutputFormat")
        Me.Field9.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field9.Text = "9"
        Me.Field9.Top = 0.0!
        Me.Field9.Width = 0.3937005!
        '
        'Field10
        '
        Me.Field10.DataField = "10"
        Me.Field10.Height = 0.1965278!
        Me.Field10.Left = 6.062993!
        Me.Field10.Name = "Field10"
        Me.Field10.OutputFormat = resources.GetString("Field10.OutputFormat")
        Me.Field10.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Field10.Text = "10"
        Me.Field10.Top = 0.0!
        Me.Field10.Width = 0.630342!
        '
        'Line22
        '
        Me.Line22.Height = 0.1968504!
        Me.Line22.Left = 4.409449!
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 0.0!
        Me.Line22.Width = 0.0!
        Me.Line22.X1 = 4.409449!
        Me.Line22.X2 = 4.409449!
        Me.Line22.Y1 = 0.1968504!
        Me.Line22.Y2 = 0.0!
        '
        'Line73
        '
        Me.Line73.Height = 0.1965278!
        Me.Line73.Left = 0.0!
        Me.Line73.LineWeight = 1.0!
        Me.Line73.Name = "Line73"
        Me.Line73.Top = 0.0!
        Me.Line73.Width = 0.0!
        Me.Line73.X1 = 0.0!
        Me.Line73.X2 = 0.0!
        Me.Line73.Y1 = 0.1965278!
        Me.Line73.Y2 = 0.0!
        '
        'Line74
        '
        Me.Line74.Height = 0.1965278!
        Me.Line74.Left = 0.2362205!
        Me.Line74.LineWeight = 1.0!
        Me.Line74.Name = "Line74"
        Me.Line74.Top = 0.0!
        Me.Line74.Width = 0.0!
        Me.Line74.X1 = 0.2362205!
        Me.Line74.X2 = 0.2362205!
        Me.Line74.Y1 = 0.0!
        Me.Line74.Y2 = 0.1965278!
        '
        'Line75
        '
        Me.Line75.Height = 0.1968504!
        Me.Line75.Left = 1.259843!
        Me.Line75.LineWeight = 1.0!
        Me.Line75.Name = "Line75"
        Me.Line75.Top = 0.0!
        Me.Line75.Width = 0.0!
        Me.Line75.X1 = 1.259843!
        Me.Line75.X2 = 1.259843!
        Me.Line75.Y1 = 0.0!
        Me.Line75.Y2 = 0.1968504!
        '
        'Line76
        '
        Me.Line76.Height = 0.1968504!
        Me.Line76.Left = 2.519685!
        Me.Line76.LineWeight = 1.0!
        Me.Line76.Name = "Line76"
        Me.Line76.Top = 0.0!
        Me.Line76.Width = 0.0!
        Me.Line76.X1 = 2.519685!
        Me.Line76.X2 = 2.519685!
        Me.Line76.Y1 = 0.0!
        Me.Line76.Y2 = 0.1968504!
        '
        'Line77
        '
        Me.Line77.Height = 0.1968504!
        Me.Line77.Left = 3.149606!
        Me.Line77.LineWeight = 1.0!
        Me.Line77.Name = "Line77"
        Me.Line77.Top = 0.0!
        Me.Line77.Width = 0.0!
        Me.Line77.X1 = 3.149606!
        Me.Line77.X2 = 3.149606!
        Me.Line77.Y1 = 0.0!
        Me.Line77.Y2 = 0.1968504!
        '
        'Line78
        '
        Me.Line78.Height = 0.1968504!
        Me.Line78.Left = 3.858268!
        Me.Line78.LineWeight = 1.0!
        Me.Line78.Name = "Line78"
        Me.Line78.Top = 0.0!
        Me.Line78.Width = 0.0!
        Me.Line78.X1 = 3.858268!
        Me.Line78.X2 = 3.858268!
        Me.Line78.Y1 = 0.0!
        Me.Line78.Y2 = 0.1968504!
        '
        'Line79
        '
        Me.Line79.Height = 0.1968504!
        Me.Line79.Left = 5.118111!
        Me.Line79.LineWeight = 1.0!
        Me.Line79.Name = "Line79"
        Me.Line79.Top = 0.0!
        Me.Line79.Width = 0.0!
        Me.Line79.X1 = 5.118111!
        Me.Line79.X2 = 5.118111!
        Me.Line79.Y1 = 0.0!
        Me.Line79.Y2 = 0.1968504!
        '
        'Line80
        '
        Me.Line80.Height = 0.1968504!
        Me.Line80.Left = 5.669292!
        Me.Line80.LineWeight = 1.0!
        Me.Line80.Name = "Line80"
        Me.Line80.Top = 0.0!
        Me.Line80.Width = 0.0!
        Me.Line80.X1 = 5.669292!
        Me.Line80.X2 = 5.669292!
        Me.Line80.Y1 = 0.0!
        Me.Line80.Y2 = 0.1968504!
        '
        'Line81
        '
        Me.Line81.Height = 0.1968504!
        Me.Line81.Left = 6.062993!
        Me.Line81.LineWeight = 1.0!
        Me.Line81.Name = "Line81"
        Me.Line81.Top = 0.0!
        Me.Line81.Width = 0.0!
        Me.Line81.X1 = 6.062993!
        Me.Line81.X2 = 6.062993!
        Me.Line81.Y1 = 0.0!
        Me.Line81.Y2 = 0.1968504!
        '
        'Line82
        '
        Me.Line82.Height = 0.1965278!
        Me.Line82.Left = 7.086805!
        Me.Line82.LineWeight = 1.0!
        Me.Line82.Name = "Line82"
        Me.Line82.Top = 0.0!
        Me.Line82.Width = 0.0!
        Me.Line82.X1 = 7.086805!
        Me.Line82.X2 = 7.086805!
        Me.Line82.Y1 = 0.0!
        Me.Line82.Y2 = 0.1965278!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "11"
        Me.TextBox1.Height = 0.1968504!
        Me.TextBox1.Left = 6.692914!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.TextBox1.Text = "11"
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 0.3937007!
        '
        'Line5
        '
        Me.Line5.Height = 0.1968504!
        Me.Line5.Left = 6.692914!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.0!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 6.692914!
        Me.Line5.X2 = 6.692914!
        Me.Line5.Y1 = 0.1968504!
        Me.Line5.Y2 = 0.0!
        '
        'Line62
        '
        Me.Line62.Height = 0.0!
        Me.Line62.Left = 0.0!
        Me.Line62.LineWeight = 1.0!
        Me.Line62.Name = "Line62"
        Me.Line62.Top = 0.0!
        Me.Line62.Width = 7.086805!
        Me.Line62.X1 = 0.0!
        Me.Line62.X2 = 7.086805!
        Me.Line62.Y1 = 0.0!
        Me.Line62.Y2 = 0.0!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label32, Me.Label1, Me.Label45, Me.Label44, Me.Label2, Me.Label4, Me.Line3, Me.Label7, Me.Label21, Me.Label23, Me.Label25, Me.Label28, Me.Label29, Me.Label31, Me.Label43, Me.Label46, Me.Label47, Me.Label53, Me.Label19, Me.Label55, Me.Label57, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line24, Me.Label96, Me.Label97, Me.Label98, Me.Label99, Me.Line57, Me.Line58, Me.Line59, Me.Line60, Me.Line10, Me.Line1})
        Me.ReportHeader.Height = 5.335941!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label32
        '
        Me.Label32.Height = 1.259842!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 6.062993!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label32.Text = "Obligāto iemaksu veikšanas datums*1"
        Me.Label32.Top = 4.094489!
        Me.Label32.Width = 0.6299214!
        '
        'Label1
        '
        Me.Label1.Height = 1.259842!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 6.692914!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label1.Text = "Nostrā- dāto stundu skaits mē-nesī"
        Me.Label1.Top = 4.094489!
        Me.Label1.Width = 0.3937006!
        '
        'Label45
        '
        Me.Label45.Height = 0.39375!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 0.2951389!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
        Me.Label45.Text = resources.GetString("Label45.Text")
        Me.Label45.Top = 3.346528!
        Me.Label45.Width = 6.791667!
        '
        'Label44
        '
        Me.Label44.Height = 0.1968505!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 0.2952756!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label44.Text = "personas, kuras nav obligāti sociāli apdrošināmas"
        Me.Label44.Top = 3.838583!
        Me.Label44.Width = 6.791338!
        '
        'Label2
        '
        Me.Label2.Height = 0.1968504!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.181102!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Label2.Text = "3.pielikums MK 20.11.2008. noteikumiem nr.942"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 5.905512!
        '
        'Label4
        '
        Me.Label4.Height = 0.1968504!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 10pt; text-align: center; ddo-char-set: 186"
        Me.Label4.Text = "Nodokļu maksātāja kods: xxxxxxxxxxx"
        Me.Label4.Top = 0.1968504!
        Me.Label4.Width = 7.086615!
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
        'Label7
        '
        Me.Label7.Height = 0.1972222!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.39375!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
        Me.Label7.Text = "(darba devēja nosaukums vai vārds un uzvārds)"
        Me.Label7.Top = 0.6888889!
        Me.Label7.Width = 6.299305!
        '
        'Label21
        '
        Me.Label21.Height = 0.39375!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 0.0!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 10pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label21.Text = "Ziņojums par valsts sociālās apdrošināšanas obligātajām iemaksām no darba ņēmēju " &
    "darba ienākumiem, iedzīvotāju ienākuma nodokli un uzņēmējdarbības riska valsts n" &
    "odevu pārskata mēnesī"
        Me.Label21.Top = 0.9840278!
        Me.Label21.Width = 7.086805!
        '
        'Label23
        '
        Me.Label23.Height = 0.1972222!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 0.39375!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 10pt; font-weight: bold; text-align: center; text-decoration: underlin" &
    "e; ddo-char-set: 186"
        Me.Label23.Text = "2007.gada 45.februāris"
        Me.Label23.Top = 1.377778!
        Me.Label23.Width = 6.299305!
        '
        'Label25
        '
        Me.Label25.Height = 0.1972222!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0.0!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 10pt; ddo-char-set: 186"
        Me.Label25.Text = "Darba ienākumu izmaksas datums: 00"
        Me.Label25.Top = 1.672917!
        Me.Label25.Width = 2.75625!
        '
        'Label28
        '
        Me.Label28.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label28.Height = 0.1965278!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 0.0!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 12pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label28.Text = "X"
        Me.Label28.Top = 1.96875!
        Me.Label28.Width = 0.1965278!
        '
        'Label29
        '
        Me.Label29.Height = 0.2951389!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 0.2951389!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label29.Text = "darba ņēmēji, kuri ir apdrošināmi atbilstoši visiem valsts sociālās apdrošināšanas" &
    " veidiem"
        Me.Label29.Top = 1.96875!
        Me.Label29.Width = 6.791667!
        '
        'Label31
        '
        Me.Label31.Height = 0.4916667!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 0.2951389!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label31.Text = resources.GetString("Label31.Text")
        Me.Label31.Top = 2.3625!
        Me.Label31.Width = 6.791667!
        '
        'Label43
        '
        Me.Label43.Height = 0.4923611!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 0.2951389!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label43.Text = resources.GetString("Label43.Text")
        Me.Label43.Top = 2.854167!
        Me.Label43.Width = 6.791667!
        '
        'Label46
        '
        Me.Label46.Height = 1.259842!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 3.149606!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label46.Text = "Aprēķinātais valsts sociālās apdrošinā- šanas obligātās iemaksas (latos)"
        Me.Label46.Top = 4.094489!
        Me.Label46.Width = 0.6890748!
        '
        'Label47
        '
        Me.Label47.Height = 1.220472!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 2.519685!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label47.Text = "Darba ienākumi (latos)"
        Me.Label47.Top = 4.094489!
        Me.Label47.Width = 0.6299212!
        '
        'Label53
        '
        Me.Label53.Height = 1.259842!
        Me.Label53.HyperLink = Nothing
        Me.Label53.Left = 1.259843!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label53.Text = "Vārds, uzvārds"
        Me.Label53.Top = 4.094489!
        Me.Label53.Width = 1.259843!
        '
        'Label19
        '
        Me.Label19.Height = 0.1965278!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0.39375!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 10pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label19.Text = "Firmas nosaukums"
        Me.Label19.Top = 0.4923611!
        Me.Label19.Width = 6.299305!
        '
        'Label55
        '
        Me.Label55.Height = 1.259842!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 0.2362205!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label55.Text = "Personas kods vai reģistrācijas numurs"
        Me.Label55.Top = 4.094489!
        Me.Label55.Width = 1.023622!
        '
        'Label57
        '
        Me.Label57.Height = 1.259842!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 3.858268!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label57.Text = "Precizētie darba ienākumi (paliel. (+) vai samaz. (-)) (latos)"
        Me.Label57.Top = 4.094489!
        Me.Label57.Width = 0.5511811!
        '
        'Label58
        '
        Me.Label58.Height = 1.259842!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 4.429134!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label58.Text = "Precizētās aprēķinātās valsts soc. apdrošin. obligātās iemaksas (paliel. (+) vai s" &
    "amazin. (-)) (latos)"
        Me.Label58.Top = 4.094489!
        Me.Label58.Width = 0.688889!
        '
        'Label59
        '
        Me.Label59.Height = 1.259842!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 5.11811!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label59.Text = "Ieturētais iedzīvo-tāju ienāku- ma nodoklis (latos)"
        Me.Label59.Top = 4.094489!
        Me.Label59.Width = 0.5511818!
        '
        'Label60
        '
        Me.Label60.Height = 1.259842!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 5.669292!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Label60.Text = "Uzņēm. darb. riska valsts no-deva (latos)"
        Me.Label60.Top = 4.094489!
        Me.Label60.Width = 0.3937006!
        '
        'Label61
        '
        Me.Label61.Height = 1.220789!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 0.0!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label61.Text = "Nr. P. K."
        Me.Label61.Top = 4.094489!
        Me.Label61.Width = 0.2362205!
        '
        'Line11
        '
        Me.Line11.Height = 0.0!
        Me.Line11.Left = 0.0!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 5.354331!
        Me.Line11.Width = 7.086805!
        Me.Line11.X1 = 0.0!
        Me.Line11.X2 = 7.086805!
        Me.Line11.Y1 = 5.354331!
        Me.Line11.Y2 = 5.354331!
        '
        'Line12
        '
        Me.Line12.Height = 1.259842!
        Me.Line12.Left = 1.259843!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 4.094489!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 1.259843!
        Me.Line12.X2 = 1.259843!
        Me.Line12.Y1 = 5.354331!
        Me.Line12.Y2 = 4.094489!
        '
        'Line13
        '
        Me.Line13.Height = 1.259842!
        Me.Line13.Left = 2.519685!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 4.094489!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 2.519685!
        Me.Line13.X2 = 2.519685!
        Me.Line13.Y1 = 5.354331!
        Me.Line13.Y2 = 4.094489!
        '
        'Line14
        '
        Me.Line14.Height = 1.259843!
        Me.Line14.Left = 3.858268!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 4.094488!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 3.858268!
        Me.Line14.X2 = 3.858268!
        Me.Line14.Y1 = 5.354331!
        Me.Line14.Y2 = 4.094488!
        '
        'Line15
        '
        Me.Line15.Height = 1.259843!
        Me.Line15.Left = 4.409449!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 4.094488!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 4.409449!
        Me.Line15.X2 = 4.409449!
        Me.Line15.Y1 = 5.354331!
        Me.Line15.Y2 = 4.094488!
        '
        'Line16
        '
        Me.Line16.Height = 1.25999!
        Me.Line16.Left = 7.086615!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 4.094341!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 7.086615!
        Me.Line16.X2 = 7.086615!
        Me.Line16.Y1 = 5.354331!
        Me.Line16.Y2 = 4.094341!
        '
        'Line17
        '
        Me.Line17.Height = 1.259842!
        Me.Line17.Left = 0.0!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 4.094489!
        Me.Line17.Width = 0.0!
        Me.Line17.X1 = 0.0!
        Me.Line17.X2 = 0.0!
        Me.Line17.Y1 = 5.354331!
        Me.Line17.Y2 = 4.094489!
        '
        'Line24
        '
        Me.Line24.Height = 1.259842!
        Me.Line24.Left = 0.2362205!
        Me.Line24.LineWeight = 1.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 4.094489!
        Me.Line24.Width = 0.0!
        Me.Line24.X1 = 0.2362205!
        Me.Line24.X2 = 0.2362205!
        Me.Line24.Y1 = 4.094489!
        Me.Line24.Y2 = 5.354331!
        '
        'Label96
        '
        Me.Label96.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label96.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label96.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label96.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label96.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label96.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label96.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label96.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label96.Height = 0.1965278!
        Me.Label96.HyperLink = Nothing
        Me.Label96.Left = 0.0!
        Me.Label96.Name = "Label96"
        Me.Label96.Style = "font-size: 12pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label96.Text = "X"
        Me.Label96.Top = 2.3625!
        Me.Label96.Width = 0.1965278!
        '
        'Label97
        '
        Me.Label97.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label97.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label97.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label97.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label97.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label97.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label97.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label97.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label97.Height = 0.1972222!
        Me.Label97.HyperLink = Nothing
        Me.Label97.Left = 0.0!
        Me.Label97.Name = "Label97"
        Me.Label97.Style = "font-size: 12pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label97.Text = "X"
        Me.Label97.Top = 2.854167!
        Me.Label97.Width = 0.1965278!
        '
        'Label98
        '
        Me.Label98.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label98.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label98.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label98.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label98.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label98.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label98.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label98.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label98.Height = 0.1965278!
        Me.Label98.HyperLink = Nothing
        Me.Label98.Left = 0.0!
        Me.Label98.Name = "Label98"
        Me.Label98.Style = "font-size: 12pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label98.Text = "X"
        Me.Label98.Top = 3.346528!
        Me.Label98.Width = 0.1965278!
        '
        'Label99
        '
        Me.Label99.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label99.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label99.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label99.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label99.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label99.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label99.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label99.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label99.Height = 0.1968505!
        Me.Label99.HyperLink = Nothing
        Me.Label99.Left = 0.0!
        Me.Label99.Name = "Label99"
        Me.Label99.Style = "font-size: 12pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label99.Text = "X"
        Me.Label99.Top = 3.838583!
        Me.Label99.Width = 0.1968504!
        '
        'Line57
        '
        Me.Line57.Height = 1.259842!
        Me.Line57.Left = 3.149606!
        Me.Line57.LineWeight = 1.0!
        Me.Line57.Name = "Line57"
        Me.Line57.Top = 4.094489!
        Me.Line57.Width = 0.0!
        Me.Line57.X1 = 3.149606!
        Me.Line57.X2 = 3.149606!
        Me.Line57.Y1 = 4.094489!
        Me.Line57.Y2 = 5.354331!
        '
        'Line58
        '
        Me.Line58.Height = 1.259843!
        Me.Line58.Left = 5.118111!
        Me.Line58.LineWeight = 1.0!
        Me.Line58.Name = "Line58"
        Me.Line58.Top = 4.094488!
        Me.Line58.Width = 0.0!
        Me.Line58.X1 = 5.118111!
        Me.Line58.X2 = 5.118111!
        Me.Line58.Y1 = 5.354331!
        Me.Line58.Y2 = 4.094488!
        '
        'Line59
        '
        Me.Line59.Height = 1.259842!
        Me.Line59.Left = 5.669292!
        Me.Line59.LineWeight = 1.0!
        Me.Line59.Name = "Line59"
        Me.Line59.Top = 4.094489!
        Me.Line59.Width = 0.0!
        Me.Line59.X1 = 5.669292!
        Me.Line59.X2 = 5.669292!
        Me.Line59.Y1 = 4.094489!
        Me.Line59.Y2 = 5.354331!
        '
        'Line60
        '
        Me.Line60.Height = 1.259842!
        Me.Line60.Left = 6.062993!
        Me.Line60.LineWeight = 1.0!
        Me.Line60.Name = "Line60"
        Me.Line60.Top = 4.094489!
        Me.Line60.Width = 0.0!
        Me.Line60.X1 = 6.062993!
        Me.Line60.X2 = 6.062993!
        Me.Line60.Y1 = 4.094489!
        Me.Line60.Y2 = 5.354331!
        '
        'Line10
        '
        Me.Line10.Height = 0.0!
        Me.Line10.Left = 0.0!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 4.094489!
        Me.Line10.Width = 7.086615!
        Me.Line10.X1 = 0.0!
        Me.Line10.X2 = 7.086615!
        Me.Line10.Y1 = 4.094489!
        Me.Line10.Y2 = 4.094489!
        '
        'Line1
        '
        Me.Line1.Height = 1.259843!
        Me.Line1.Left = 6.692914!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 4.094488!
        Me.Line1.Width = 0.0!
        Me.Line1.X1 = 6.692914!
        Me.Line1.X2 = 6.692914!
        Me.Line1.Y1 = 5.354331!
        Me.Line1.Y2 = 4.094488!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field12, Me.Label75, Me.Label77, Me.Label78, Me.Label79, Me.Label81, Me.Line27, Me.Line29, Me.Line63, Me.Field13, Me.Field14, Me.Field15, Me.Field16, Me.Field17, Me.Line65, Me.Line66, Me.Line67, Me.Line68, Me.Line69, Me.Line70, Me.Label111, Me.Line71, Me.Label76, Me.Line26, Me.Line41, Me.Line72, Me.Line4, Me.Label5})
        Me.ReportFooter.Height = 1.672906!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Field12
        '
        Me.Field12.DataField = "4"
        Me.Field12.Height = 0.1968504!
        Me.Field12.Left = 2.519685!
        Me.Field12.Name = "Field12"
        Me.Field12.OutputFormat = resources.GetString("Field12.OutputFormat")
        Me.Field12.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field12.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field12.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field12.Text = "4"
        Me.Field12.Top = 0.0!
        Me.Field12.Width = 0.6299212!
        '
        'Label75
        '
        Me.Label75.Height = 0.1965278!
        Me.Label75.HyperLink = Nothing
        Me.Label75.Left = 0.0!
        Me.Label75.Name = "Label75"
        Me.Label75.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label75.Text = "Telefoniņš: 6543210787"
        Me.Label75.Top = 1.476378!
        Me.Label75.Width = 2.75625!
        '
        'Label77
        '
        Me.Label77.Height = 0.1965278!
        Me.Label77.HyperLink = Nothing
        Me.Label77.Left = 1.870079!
        Me.Label77.Name = "Label77"
        Me.Label77.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label77.Text = "Kopā: "
        Me.Label77.Top = 0.0!
        Me.Label77.Width = 0.5902778!
        '
        'Label78
        '
        Me.Label78.Height = 0.1972222!
        Me.Label78.HyperLink = Nothing
        Me.Label78.Left = 0.0!
        Me.Label78.Name = "Label78"
        Me.Label78.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label78.Text = "Amats:"
        Me.Label78.Top = 0.5905512!
        Me.Label78.Width = 0.7875!
        '
        'Label79
        '
        Me.Label79.Height = 0.1972222!
        Me.Label79.HyperLink = Nothing
        Me.Label79.Left = 0.0!
        Me.Label79.Name = "Label79"
        Me.Label79.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label79.Text = "Paraksts:__________________"
        Me.Label79.Top = 1.082677!
        Me.Label79.Width = 1.575!
        '
        'Label81
        '
        Me.Label81.Height = 0.1968504!
        Me.Label81.HyperLink = Nothing
        Me.Label81.Left = 1.673228!
        Me.Label81.Name = "Label81"
        Me.Label81.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label81.Text = "Vadītāja amatiņš, vardiņš un uzvārdiņš"
        Me.Label81.Top = 0.8858268!
        Me.Label81.Width = 2.65748!
        '
        'Line27
        '
        Me.Line27.Height = 0.1965278!
        Me.Line27.Left = 0.0!
        Me.Line27.LineWeight = 1.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 0.0!
        Me.Line27.Width = 0.0!
        Me.Line27.X1 = 0.0!
        Me.Line27.X2 = 0.0!
        Me.Line27.Y1 = 0.1965278!
        Me.Line27.Y2 = 0.0!
        '
        'Line29
        '
        Me.Line29.Height = 0.1965278!
        Me.Line29.Left = 7.086805!
        Me.Line29.LineWeight = 1.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 0.0!
        Me.Line29.Width = 0.0!
        Me.Line29.X1 = 7.086805!
        Me.Line29.X2 = 7.086805!
        Me.Line29.Y1 = 0.0!
        Me.Line29.Y2 = 0.1965278!
        '
        'Line63
        '
        Me.Line63.Height = 0.1968504!
        Me.Line63.Left = 2.519685!
        Me.Line63.LineWeight = 1.0!
        Me.Line63.Name = "Line63"
        Me.Line63.Top = 0.0!
        Me.Line63.Width = 0.0!
        Me.Line63.X1 = 2.519685!
        Me.Line63.X2 = 2.519685!
        Me.Line63.Y1 = 0.0!
        Me.Line63.Y2 = 0.1968504!
        '
        'Field13
        '
        Me.Field13.DataField = "5"
        Me.Field13.Height = 0.1968504!
        Me.Field13.Left = 3.149606!
        Me.Field13.Name = "Field13"
        Me.Field13.OutputFormat = resources.GetString("Field13.OutputFormat")
        Me.Field13.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field13.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field13.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field13.Text = "5"
        Me.Field13.Top = 0.0!
        Me.Field13.Width = 0.7086616!
        '
        'Field14
        '
        Me.Field14.DataField = "6"
        Me.Field14.Height = 0.1968504!
        Me.Field14.Left = 3.838583!
        Me.Field14.Name = "Field14"
        Me.Field14.OutputFormat = resources.GetString("Field14.OutputFormat")
        Me.Field14.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field14.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field14.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field14.Text = "6"
        Me.Field14.Top = 0.0!
        Me.Field14.Width = 0.570866!
        '
        'Field15
        '
        Me.Field15.DataField = "7"
        Me.Field15.Height = 0.1965278!
        Me.Field15.Left = 4.409449!
        Me.Field15.Name = "Field15"
        Me.Field15.OutputFormat = resources.GetString("Field15.OutputFormat")
        Me.Field15.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field15.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field15.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field15.Text = "7"
        Me.Field15.Top = 0.0!
        Me.Field15.Width = 0.7085738!
        '
        'Field16
        '
        Me.Field16.DataField = "8"
        Me.Field16.Height = 0.1965278!
        Me.Field16.Left = 5.11811!
        Me.Field16.Name = "Field16"
        Me.Field16.OutputFormat = resources.GetString("Field16.OutputFormat")
        Me.Field16.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field16.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field16.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field16.Text = "8"
        Me.Field16.Top = 0.0!
        Me.Field16.Width = 0.5511816!
        '
        'Field17
        '
        Me.Field17.DataField = "9"
        Me.Field17.Height = 0.1968504!
        Me.Field17.Left = 5.708662!
        Me.Field17.Name = "Field17"
        Me.Field17.OutputFormat = resources.GetString("Field17.OutputFormat")
        Me.Field17.Style = "font-size: 8.25pt; text-align: right; ddo-char-set: 186"
        Me.Field17.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field17.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.Field17.Text = "9"
        Me.Field17.Top = 0.0!
        Me.Field17.Width = 0.3543305!
        '
        'Line65
        '
        Me.Line65.Height = 0.1968504!
        Me.Line65.Left = 6.062993!
        Me.Line65.LineWeight = 1.0!
        Me.Line65.Name = "Line65"
        Me.Line65.Top = 0.0!
        Me.Line65.Width = 0.0!
        Me.Line65.X1 = 6.062993!
        Me.Line65.X2 = 6.062993!
        Me.Line65.Y1 = 0.1968504!
        Me.Line65.Y2 = 0.0!
        '
        'Line66
        '
        Me.Line66.Height = 0.1968504!
        Me.Line66.Left = 5.669292!
        Me.Line66.LineWeight = 1.0!
        Me.Line66.Name = "Line66"
        Me.Line66.Top = 0.0!
        Me.Line66.Width = 0.0!
        Me.Line66.X1 = 5.669292!
        Me.Line66.X2 = 5.669292!
        Me.Line66.Y1 = 0.1968504!
        Me.Line66.Y2 = 0.0!
        '
        'Line67
        '
        Me.Line67.Height = 0.1968504!
        Me.Line67.Left = 5.11811!
        Me.Line67.LineWeight = 1.0!
        Me.Line67.Name = "Line67"
        Me.Line67.Top = 0.0!
        Me.Line67.Width = 0.0!
        Me.Line67.X1 = 5.11811!
        Me.Line67.X2 = 5.11811!
        Me.Line67.Y1 = 0.1968504!
        Me.Line67.Y2 = 0.0!
        '
        'Line68
        '
        Me.Line68.Height = 0.1968504!
        Me.Line68.Left = 4.409449!
        Me.Line68.LineWeight = 1.0!
        Me.Line68.Name = "Line68"
        Me.Line68.Top = 0.0!
        Me.Line68.Width = 0.0!
        Me.Line68.X1 = 4.409449!
        Me.Line68.X2 = 4.409449!
        Me.Line68.Y1 = 0.1968504!
        Me.Line68.Y2 = 0.0!
        '
        'Line69
        '
        Me.Line69.Height = 0.1968504!
        Me.Line69.Left = 3.858268!
        Me.Line69.LineWeight = 1.0!
        Me.Line69.Name = "Line69"
        Me.Line69.Top = 0.0!
        Me.Line69.Width = 0.0!
        Me.Line69.X1 = 3.858268!
        Me.Line69.X2 = 3.858268!
        Me.Line69.Y1 = 0.1968504!
        Me.Line69.Y2 = 0.0!
        '
        'Line70
        '
        Me.Line70.Height = 0.1968504!
        Me.Line70.Left = 3.149606!
        Me.Line70.LineWeight = 1.0!
        Me.Line70.Name = "Line70"
        Me.Line70.Top = 0.0!
        Me.Line70.Width = 0.0!
        Me.Line70.X1 = 3.149606!
        Me.Line70.X2 = 3.149606!
        Me.Line70.Y1 = 0.1968504!
        Me.Line70.Y2 = 0.0!
        '
        'Label111
        '
        Me.Label111.Height = 0.1968504!
        Me.Label111.HyperLink = Nothing
        Me.Label111.Left = 0.0!
        Me.Label111.Name = "Label111"
        Me.Label111.Style = "font-size: 8.5pt; text-align: left; ddo-char-set: 186"
        Me.Label111.Text = "Vārds, uzvārds:"
        Me.Label111.Top = 0.8858268!
        Me.Label111.Width = 0.8858268!
        '
        'Line71
        '
        Me.Line71.Height = 0.0!
        Me.Line71.Left = 0.7874016!
        Me.Line71.LineWeight = 1.0!
        Me.Line71.Name = "Line71"
        Me.Line71.Top = 0.7874016!
        Me.Line71.Width = 3.543307!
        Me.Line71.X1 = 0.7874016!
        Me.Line71.X2 = 4.330709!
        Me.Line71.Y1 = 0.7874016!
        Me.Line71.Y2 = 0.7874016!
        '
        'Label76
        '
        Me.Label76.Height = 0.1972222!
        Me.Label76.HyperLink = Nothing
        Me.Label76.Left = 0.0!
        Me.Label76.Name = "Label76"
        Me.Label76.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label76.Text = "Datums: 20___.gada ___  _____________"
        Me.Label76.Top = 1.279528!
        Me.Label76.Width = 2.75625!
        '
        'Line26
        '
        Me.Line26.Height = 0.0!
        Me.Line26.Left = 0.0!
        Me.Line26.LineWeight = 1.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 0.1965278!
        Me.Line26.Width = 7.086805!
        Me.Line26.X1 = 0.0!
        Me.Line26.X2 = 7.086805!
        Me.Line26.Y1 = 0.1965278!
        Me.Line26.Y2 = 0.1965278!
        '
        'Line41
        '
        Me.Line41.Height = 0.0!
        Me.Line41.Left = 0.0!
        Me.Line41.LineWeight = 1.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 0.0!
        Me.Line41.Width = 7.086615!
        Me.Line41.X1 = 0.0!
        Me.Line41.X2 = 7.086615!
        Me.Line41.Y1 = 0.0!
        Me.Line41.Y2 = 0.0!
        '
        'Line72
        '
        Me.Line72.Height = 0.0!
        Me.Line72.Left = 0.7874016!
        Me.Line72.LineWeight = 1.0!
        Me.Line72.Name = "Line72"
        Me.Line72.Top = 1.279528!
        Me.Line72.Width = 3.543307!
        Me.Line72.X1 = 0.7874016!
        Me.Line72.X2 = 4.330709!
        Me.Line72.Y1 = 1.279528!
        Me.Line72.Y2 = 1.279528!
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 0.7874016!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.082677!
        Me.Line4.Width = 3.543307!
        Me.Line4.X1 = 0.7874016!
        Me.Line4.X2 = 4.330709!
        Me.Line4.Y1 = 1.082677!
        Me.Line4.Y2 = 1.082677!
        '
        'Label5
        '
        Me.Label5.Height = 0.2952756!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.0!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 6.75pt; ddo-char-set: 186"
        Me.Label5.Text = resources.GetString("Label5.Text")
        Me.Label5.Top = 0.2952756!
        Me.Label5.Width = 7.086615!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line44, Me.Label100, Me.Label101, Me.Label102, Me.Label103, Me.Label104, Me.Label105, Me.Label106, Me.Label107, Me.Label108, Me.Label109, Me.Line46, Me.Line47, Me.Line48, Me.Line49, Me.Line50, Me.Line51, Me.Line52, Me.Line53, Me.Line54, Me.Line55, Me.Line56, Me.Label3, Me.Line2})
        Me.PageHeader.Height = 0.1841372!
        Me.PageHeader.Name = "PageHeader"
        '
        'Line44
        '
        Me.Line44.Height = 0.0!
        Me.Line44.Left = 0.0!
        Me.Line44.LineWeight = 1.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 0.0!
        Me.Line44.Width = 7.086805!
        Me.Line44.X1 = 0.0!
        Me.Line44.X2 = 7.086805!
        Me.Line44.Y1 = 0.0!
        Me.Line44.Y2 = 0.0!
        '
        'Label100
        '
        Me.Label100.Height = 0.1965278!
        Me.Label100.HyperLink = Nothing
        Me.Label100.Left = 0.0!
        Me.Label100.Name = "Label100"
        Me.Label100.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label100.Text = "1"
        Me.Label100.Top = 0.0!
        Me.Label100.Width = 0.2362205!
        '
        'Label101
        '
        Me.Label101.Height = 0.1968504!
        Me.Label101.HyperLink = Nothing
        Me.Label101.Left = 0.2362205!
        Me.Label101.Name = "Label101"
        Me.Label101.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label101.Text = "2"
        Me.Label101.Top = 0.0!
        Me.Label101.Width = 1.023622!
        '
        'Label102
        '
        Me.Label102.Height = 0.1965278!
        Me.Label102.HyperLink = Nothing
        Me.Label102.Left = 1.259843!
        Me.Label102.Name = "Label102"
        Me.Label102.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label102.Text = "3"
        Me.Label102.Top = 0.0!
        Me.Label102.Width = 1.259843!
        '
        'Label103
        '
        Me.Label103.Height = 0.1968504!
        Me.Label103.HyperLink = Nothing
        Me.Label103.Left = 2.519685!
        Me.Label103.Name = "Label103"
        Me.Label103.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label103.Text = "4"
        Me.Label103.Top = 0.0!
        Me.Label103.Width = 0.6299212!
        '
        'Label104
        '
        Me.Label104.Height = 0.1965278!
        Me.Label104.HyperLink = Nothing
        Me.Label104.Left = 3.149606!
        Me.Label104.Name = "Label104"
        Me.Label104.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label104.Text = "5"
        Me.Label104.Top = 0.0!
        Me.Label104.Width = 0.7086616!
        '
        'Label105
        '
        Me.Label105.Height = 0.1968504!
        Me.Label105.HyperLink = Nothing
        Me.Label105.Left = 3.838583!
        Me.Label105.Name = "Label105"
        Me.Label105.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label105.Text = "6"
        Me.Label105.Top = 0.0!
        Me.Label105.Width = 0.5708661!
        '
        'Label106
        '
        Me.Label106.Height = 0.1965278!
        Me.Label106.HyperLink = Nothing
        Me.Label106.Left = 4.409449!
        Me.Label106.Name = "Label106"
        Me.Label106.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label106.Text = "7"
        Me.Label106.Top = 0.0!
        Me.Label106.Width = 0.7086616!
        '
        'Label107
        '
        Me.Label107.Height = 0.1965278!
        Me.Label107.HyperLink = Nothing
        Me.Label107.Left = 5.118111!
        Me.Label107.Name = "Label107"
        Me.Label107.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label107.Text = "8"
        Me.Label107.Top = 0.0!
        Me.Label107.Width = 0.5511813!
        '
        'Label108
        '
        Me.Label108.Height = 0.1968504!
        Me.Label108.HyperLink = Nothing
        Me.Label108.Left = 5.669292!
        Me.Label108.Name = "Label108"
        Me.Label108.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label108.Text = "9"
        Me.Label108.Top = 0.0!
        Me.Label108.Width = 0.3937005!
        '
        'Label109
        '
        Me.Label109.Height = 0.1965278!
        Me.Label109.HyperLink = Nothing
        Me.Label109.Left = 6.062993!
        Me.Label109.Name = "Label109"
        Me.Label109.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label109.Text = "10"
        Me.Label109.Top = 0.0!
        Me.Label109.Width = 0.630342!
        '
        'Line46
        '
        Me.Line46.Height = 0.1965278!
        Me.Line46.Left = 0.0!
        Me.Line46.LineWeight = 1.0!
        Me.Line46.Name = "Line46"
        Me.Line46.Top = 0.0!
        Me.Line46.Width = 0.0!
        Me.Line46.X1 = 0.0!
        Me.Line46.X2 = 0.0!
        Me.Line46.Y1 = 0.1965278!
        Me.Line46.Y2 = 0.0!
        '
        'Line47
        '
        Me.Line47.Height = 0.1965278!
        Me.Line47.Left = 0.2362205!
        Me.Line47.LineWeight = 1.0!
        Me.Line47.Name = "Line47"
        Me.Line47.Top = 0.0!
        Me.Line47.Width = 0.0!
        Me.Line47.X1 = 0.2362205!
        Me.Line47.X2 = 0.2362205!
        Me.Line47.Y1 = 0.1965278!
        Me.Line47.Y2 = 0.0!
        '
        'Line48
        '
        Me.Line48.Height = 0.1968504!
        Me.Line48.Left = 1.259843!
        Me.Line48.LineWeight = 1.0!
        Me.Line48.Name = "Line48"
        Me.Line48.Top = 0.0!
        Me.Line48.Width = 0.0!
        Me.Line48.X1 = 1.259843!
        Me.Line48.X2 = 1.259843!
        Me.Line48.Y1 = 0.1968504!
        Me.Line48.Y2 = 0.0!
        '
        'Line49
        '
        Me.Line49.Height = 0.1968504!
        Me.Line49.Left = 2.519685!
        Me.Line49.LineWeight = 1.0!
        Me.Line49.Name = "Line49"
        Me.Line49.Top = 0.0!
        Me.Line49.Width = 0.0!
        Me.Line49.X1 = 2.519685!
        Me.Line49.X2 = 2.519685!
        Me.Line49.Y1 = 0.1968504!
        Me.Line49.Y2 = 0.0!
        '
        'Line50
        '
        Me.Line50.Height = 0.1968504!
        Me.Line50.Left = 3.149606!
        Me.Line50.LineWeight = 1.0!
        Me.Line50.Name = "Line50"
        Me.Line50.Top = 0.0!
        Me.Line50.Width = 0.0!
        Me.Line50.X1 = 3.149606!
        Me.Line50.X2 = 3.149606!
        Me.Line50.Y1 = 0.1968504!
        Me.Line50.Y2 = 0.0!
        '
        'Line51
        '
        Me.Line51.Height = 0.1968504!
        Me.Line51.Left = 3.858268!
        Me.Line51.LineWeight = 1.0!
        Me.Line51.Name = "Line51"
        Me.Line51.Top = 0.0!
        Me.Line51.Width = 0.0!
        Me.Line51.X1 = 3.858268!
        Me.Line51.X2 = 3.858268!
        Me.Line51.Y1 = 0.1968504!
        Me.Line51.Y2 = 0.0!
        '
        'Line52
        '
        Me.Line52.Height = 0.1968504!
        Me.Line52.Left = 4.409449!
        Me.Line52.LineWeight = 1.0!
        Me.Line52.Name = "Line52"
        Me.Line52.Top = 0.0!
        Me.Line52.Width = 0.0!
        Me.Line52.X1 = 4.409449!
        Me.Line52.X2 = 4.409449!
        Me.Line52.Y1 = 0.1968504!
        Me.Line52.Y2 = 0.0!
        '
        'Line53
        '
        Me.Line53.Height = 0.1968504!
        Me.Line53.Left = 5.118111!
        Me.Line53.LineWeight = 1.0!
        Me.Line53.Name = "Line53"
        Me.Line53.Top = 0.0!
        Me.Line53.Width = 0.0!
        Me.Line53.X1 = 5.118111!
        Me.Line53.X2 = 5.118111!
        Me.Line53.Y1 = 0.1968504!
        Me.Line53.Y2 = 0.0!
        '
        'Line54
        '
        Me.Line54.Height = 0.1968504!
        Me.Line54.Left = 5.669292!
        Me.Line54.LineWeight = 1.0!
        Me.Line54.Name = "Line54"
        Me.Line54.Top = 0.0!
        Me.Line54.Width = 0.0!
        Me.Line54.X1 = 5.669292!
        Me.Line54.X2 = 5.669292!
        Me.Line54.Y1 = 0.1968504!
        Me.Line54.Y2 = 0.0!
        '
        'Line55
        '
        Me.Line55.Height = 0.1968504!
        Me.Line55.Left = 6.062993!
        Me.Line55.LineWeight = 1.0!
        Me.Line55.Name = "Line55"
        Me.Line55.Top = 0.0!
        Me.Line55.Width = 0.0!
        Me.Line55.X1 = 6.062993!
        Me.Line55.X2 = 6.062993!
        Me.Line55.Y1 = 0.1968504!
        Me.Line55.Y2 = 0.0!
        '
        'Line56
        '
        Me.Line56.Height = 0.1965278!
        Me.Line56.Left = 7.086805!
        Me.Line56.LineWeight = 1.0!
        Me.Line56.Name = "Line56"
        Me.Line56.Top = 0.0!
        Me.Line56.Width = 0.0!
        Me.Line56.X1 = 7.086805!
        Me.Line56.X2 = 7.086805!
        Me.Line56.Y1 = 0.1965278!
        Me.Line56.Y2 = 0.0!
        '
        'Label3
        '
        Me.Label3.Height = 0.1968504!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 6.692914!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label3.Text = "11"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 0.3937007!
        '
        'Line2
        '
        Me.Line2.Height = 0.1968504!
        Me.Line2.Left = 6.692914!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 0.0!
        Me.Line2.X1 = 6.692914!
        Me.Line2.X2 = 6.692914!
        Me.Line2.Y1 = 0.1968504!
        Me.Line2.Y2 = 0.0!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label91, Me.Label92, Me.Line61, Me.Field11})
        Me.PageFooter.Height = 0.1979167!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label91
        '
        Me.Label91.Height = 0.1965278!
        Me.Label91.HyperLink = Nothing
        Me.Label91.Left = 0.0!
        Me.Label91.Name = "Label91"
        Me.Label91.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label91.Text = "Lpp."
        Me.Label91.Top = 0.0!
        Me.Label91.Width = 0.2951389!
        '
        'Label92
        '
        Me.Label92.Height = 0.1965278!
        Me.Label92.HyperLink = Nothing
        Me.Label92.Left = 3.149306!
        Me.Label92.Name = "Label92"
        Me.Label92.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label92.Text = "Zalktis versijas numuriņš"
        Me.Label92.Top = 0.0!
        Me.Label92.Width = 3.9375!
        '
        'Line61
        '
        Me.Line61.Height = 0.0!
        Me.Line61.Left = 0.0!
        Me.Line61.LineWeight = 1.0!
        Me.Line61.Name = "Line61"
        Me.Line61.Top = 0.0!
        Me.Line61.Width = 7.086805!
        Me.Line61.X1 = 0.0!
        Me.Line61.X2 = 7.086805!
        Me.Line61.Y1 = 0.0!
        Me.Line61.Y2 = 0.0!
        '
        'Field11
        '
        Me.Field11.Height = 0.1965278!
        Me.Field11.Left = 0.2951389!
        Me.Field11.Name = "Field11"
        Me.Field11.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Field11.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.Field11.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.Field11.Text = "Field11"
        Me.Field11.Top = 0.0!
        Me.Field11.Width = 0.2951389!
        '
        'aralguatskaitesVSAOI1
        '
        Me.MasterReport = False
        Me.MaxPages = 50
        Me.PageSettings.Margins.Bottom = 0.25!
        Me.PageSettings.Margins.Left = 0.75!
        Me.PageSettings.Margins.Right = 0.0!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69!
        Me.PageSettings.PaperWidth = 8.27!
        Me.PrintWidth = 7.125!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font" &
            "-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold" &
            "; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font" &
            "-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label97, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label98, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label99, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label111, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label101, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label102, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label103, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label104, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label105, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label106, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label107, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label108, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label109, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
