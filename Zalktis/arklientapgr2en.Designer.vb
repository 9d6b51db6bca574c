Imports Zalktis
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arklientapgr2en
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arklientapgr2en))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Field9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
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
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportInfo1 = New GrapeCity.ActiveReports.SectionReportModel.ReportInfo()
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field1, Me.Field2, Me.Field5, Me.Field6, Me.Field7, Me.Field8, Me.Field9, Me.Line1})
        Me.Detail.Height = 0.1470636!
        Me.Detail.Name = "Detail"
        '
        'Field1
        '
        Me.Field1.CanShrink = True
        Me.Field1.DataField = "1"
        Me.Field1.Height = 0.1576389!
        Me.Field1.Left = 0!
        Me.Field1.Name = "Field1"
        Me.Field1.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Field1.Text = "1"
        Me.Field1.Top = 0!
        Me.Field1.Width = 0.7875!
        '
        'Field2
        '
        Me.Field2.CanShrink = True
        Me.Field2.DataField = "2"
        Me.Field2.Height = 0.1576389!
        Me.Field2.Left = 0.7875!
        Me.Field2.Name = "Field2"
        Me.Field2.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; text-align: center; ddo-char-set: 186"
        Me.Field2.Text = "2"
        Me.Field2.Top = 0!
        Me.Field2.Width = 0.9447836!
        '
        'Field5
        '
        Me.Field5.DataField = "3"
        Me.Field5.Height = 0.1576389!
        Me.Field5.Left = 1.732284!
        Me.Field5.Name = "Field5"
        Me.Field5.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.Field5.Text = "3"
        Me.Field5.Top = 0!
        Me.Field5.Width = 1.810772!
        '
        'Field6
        '
        Me.Field6.DataField = "4"
        Me.Field6.Height = 0.1576389!
        Me.Field6.Left = 3.543056!
        Me.Field6.Name = "Field6"
        Me.Field6.OutputFormat = ""
        Me.Field6.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field6.Text = "4"
        Me.Field6.Top = 0!
        Me.Field6.Width = 0.7875!
        '
        'Field7
        '
        Me.Field7.DataField = "5"
        Me.Field7.Height = 0.1576389!
        Me.Field7.Left = 4.330555!
        Me.Field7.Name = "Field7"
        Me.Field7.OutputFormat = ""
        Me.Field7.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field7.Text = "5"
        Me.Field7.Top = 0!
        Me.Field7.Width = 0.7875!
        '
        'Field8
        '
        Me.Field8.DataField = "6"
        Me.Field8.Height = 0.1576389!
        Me.Field8.Left = 5.118055!
        Me.Field8.Name = "Field8"
        Me.Field8.OutputFormat = "0.00"
        Me.Field8.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field8.Text = "6"
        Me.Field8.Top = 0!
        Me.Field8.Width = 0.7875!
        '
        'Field9
        '
        Me.Field9.DataField = "7"
        Me.Field9.Height = 0.1576389!
        Me.Field9.Left = 5.905556!
        Me.Field9.Name = "Field9"
        Me.Field9.OutputFormat = "0.00"
        Me.Field9.Style = "font-family: Microsoft Sans Serif; font-size: 9pt; text-align: right; ddo-char-set: 186"
        Me.Field9.Text = "7"
        Me.Field9.Top = 0!
        Me.Field9.Width = 0.7875!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0!
        Me.Line1.Width = 6.692914!
        Me.Line1.X1 = 0!
        Me.Line1.X2 = 6.692914!
        Me.Line1.Y1 = 0!
        Me.Line1.Y2 = 0!
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label6, Me.Label7, Me.Label8, Me.Line7, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label22, Me.Label23, Me.Line8, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line17, Me.Label24, Me.Label25, Me.Line18, Me.Line16, Me.Label29, Me.Line9, Me.Line10})
        Me.ReportHeader.Height = 4.1875!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Label6
        '
        Me.Label6.Height = 0.3152778!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 12pt; text-align: center; ddo-char-set: 186"
        Me.Label6.Text = "Firma"
        Me.Label6.Top = 0!
        Me.Label6.Width = 6.693056!
        '
        'Label7
        '
        Me.Label7.Height = 0.2361111!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "text-align: center; ddo-char-set: 186"
        Me.Label7.Text = "Label7"
        Me.Label7.Top = 0.3152778!
        Me.Label7.Width = 6.693056!
        '
        'Label8
        '
        Me.Label8.Height = 0.1968504!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "text-align: center; ddo-char-set: 186"
        Me.Label8.Text = "Label8"
        Me.Label8.Top = 0.5513889!
        Me.Label8.Width = 6.692914!
        '
        'Line7
        '
        Me.Line7.Height = 0!
        Me.Line7.Left = 0!
        Me.Line7.LineWeight = 2.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.7875!
        Me.Line7.Width = 6.693056!
        Me.Line7.X1 = 0!
        Me.Line7.X2 = 6.693056!
        Me.Line7.Y1 = 0.7875!
        Me.Line7.Y2 = 0.7875!
        '
        'Label9
        '
        Me.Label9.Height = 0.3401959!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 3.149306!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label9.Text = "Kam:"
        Me.Label9.Top = 0.9984252!
        Me.Label9.Width = 0.3936076!
        '
        'Label10
        '
        Me.Label10.Height = 0.3401959!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 3.627953!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label10.Text = "Label10"
        Me.Label10.Top = 0.9984252!
        Me.Label10.Width = 3.065103!
        '
        'Label11
        '
        Me.Label11.Height = 0.3937501!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 3.627953!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label11.Text = "Label11"
        Me.Label11.Top = 1.338621!
        Me.Label11.Width = 3.065103!
        '
        'Label12
        '
        Me.Label12.Height = 0.2361111!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 0!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 12pt; font-weight: bold; text-align: center; ddo-char-set: 186"
        Me.Label12.Text = "Account statement"
        Me.Label12.Top = 1.732371!
        Me.Label12.Width = 6.693056!
        '
        'Label13
        '
        Me.Label13.Height = 0.2361111!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 0!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "text-align: center; ddo-char-set: 186"
        Me.Label13.Text = ""
        Me.Label13.Top = 1.968482!
        Me.Label13.Width = 6.693056!
        '
        'Label14
        '
        Me.Label14.Height = 0.2361111!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "ddo-char-set: 186"
        Me.Label14.Text = "Label14"
        Me.Label14.Top = 2.204725!
        Me.Label14.Width = 3.543056!
        '
        'Label15
        '
        Me.Label15.Height = 0.2361111!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 0!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "ddo-char-set: 186"
        Me.Label15.Text = "Label15"
        Me.Label15.Top = 2.440945!
        Me.Label15.Width = 3.543056!
        '
        'Label16
        '
        Me.Label16.Height = 1.023622!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "ddo-char-set: 186"
        Me.Label16.Text = "Label16"
        Me.Label16.Top = 2.677166!
        Me.Label16.Width = 6.693056!
        '
        'Label17
        '
        Me.Label17.Height = 0.4722222!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 0!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label17.Text = "Date"
        Me.Label17.Top = 3.700787!
        Me.Label17.Width = 0.7875!
        '
        'Label18
        '
        Me.Label18.Height = 0.4722222!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 0.7875!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label18.Text = "Document  nr."
        Me.Label18.Top = 3.700787!
        Me.Label18.Width = 0.9447836!
        '
        'Label19
        '
        Me.Label19.Height = 0.4722222!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 1.732284!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label19.Text = "Notes"
        Me.Label19.Top = 3.700787!
        Me.Label19.Width = 1.810772!
        '
        'Label20
        '
        Me.Label20.Height = 0.3152778!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 5.118055!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label20.Text = "Label20"
        Me.Label20.Top = 3.700787!
        Me.Label20.Width = 1.575!
        '
        'Label21
        '
        Me.Label21.Height = 0.3152778!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 3.543056!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label21.Text = "Label21"
        Me.Label21.Top = 3.700787!
        Me.Label21.Width = 1.575!
        '
        'Label22
        '
        Me.Label22.Height = 0.1569444!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 3.543056!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label22.Text = "Debet"
        Me.Label22.Top = 4.016065!
        Me.Label22.Width = 0.7875!
        '
        'Label23
        '
        Me.Label23.Height = 0.1569444!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 4.330555!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label23.Text = "Credit"
        Me.Label23.Top = 4.016065!
        Me.Label23.Width = 0.7875!
        '
        'Line8
        '
        Me.Line8.Height = 0!
        Me.Line8.Left = 0!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 3.700787!
        Me.Line8.Width = 6.693056!
        Me.Line8.X1 = 0!
        Me.Line8.X2 = 6.693056!
        Me.Line8.Y1 = 3.700787!
        Me.Line8.Y2 = 3.700787!
        '
        'Line11
        '
        Me.Line11.Height = 0.4722233!
        Me.Line11.Left = 0!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 3.701006!
        Me.Line11.Width = 0!
        Me.Line11.X1 = 0!
        Me.Line11.X2 = 0!
        Me.Line11.Y1 = 4.173229!
        Me.Line11.Y2 = 3.701006!
        '
        'Line12
        '
        Me.Line12.Height = 0.4722228!
        Me.Line12.Left = 0.7875!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 3.700787!
        Me.Line12.Width = 0!
        Me.Line12.X1 = 0.7875!
        Me.Line12.X2 = 0.7875!
        Me.Line12.Y1 = 3.700787!
        Me.Line12.Y2 = 4.17301!
        '
        'Line13
        '
        Me.Line13.Height = 0.4722233!
        Me.Line13.Left = 1.732284!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 3.701006!
        Me.Line13.Width = 0!
        Me.Line13.X1 = 1.732284!
        Me.Line13.X2 = 1.732284!
        Me.Line13.Y1 = 4.173229!
        Me.Line13.Y2 = 3.701006!
        '
        'Line14
        '
        Me.Line14.Height = 0.4722228!
        Me.Line14.Left = 3.543056!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 3.700787!
        Me.Line14.Width = 0!
        Me.Line14.X1 = 3.543056!
        Me.Line14.X2 = 3.543056!
        Me.Line14.Y1 = 4.17301!
        Me.Line14.Y2 = 3.700787!
        '
        'Line15
        '
        Me.Line15.Height = 0.1569448!
        Me.Line15.Left = 4.330555!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 4.016065!
        Me.Line15.Width = 0!
        Me.Line15.X1 = 4.330555!
        Me.Line15.X2 = 4.330555!
        Me.Line15.Y1 = 4.17301!
        Me.Line15.Y2 = 4.016065!
        '
        'Line17
        '
        Me.Line17.Height = 0.4722228!
        Me.Line17.Left = 5.118055!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 3.700787!
        Me.Line17.Width = 0!
        Me.Line17.X1 = 5.118055!
        Me.Line17.X2 = 5.118055!
        Me.Line17.Y1 = 4.17301!
        Me.Line17.Y2 = 3.700787!
        '
        'Label24
        '
        Me.Label24.Height = 0.1569444!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 5.118055!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label24.Text = "Debet"
        Me.Label24.Top = 4.016065!
        Me.Label24.Width = 0.7875!
        '
        'Label25
        '
        Me.Label25.Height = 0.1569444!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 5.905556!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label25.Text = "Credit"
        Me.Label25.Top = 4.016065!
        Me.Label25.Width = 0.7875!
        '
        'Line18
        '
        Me.Line18.Height = 0.1569448!
        Me.Line18.Left = 5.905556!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 4.016065!
        Me.Line18.Width = 0!
        Me.Line18.X1 = 5.905556!
        Me.Line18.X2 = 5.905556!
        Me.Line18.Y1 = 4.17301!
        Me.Line18.Y2 = 4.016065!
        '
        'Line16
        '
        Me.Line16.Height = 0!
        Me.Line16.Left = 3.543056!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 4.016065!
        Me.Line16.Width = 3.15!
        Me.Line16.X1 = 3.543056!
        Me.Line16.X2 = 6.693056!
        Me.Line16.Y1 = 4.016065!
        Me.Line16.Y2 = 4.016065!
        '
        'Label29
        '
        Me.Label29.Height = 0.1576389!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 3.149306!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label29.Text = "Adrese:"
        Me.Label29.Top = 1.338621!
        Me.Label29.Width = 0.5513889!
        '
        'Line9
        '
        Me.Line9.Height = 0!
        Me.Line9.Left = 0!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 4.17301!
        Me.Line9.Width = 6.693056!
        Me.Line9.X1 = 0!
        Me.Line9.X2 = 6.693056!
        Me.Line9.Y1 = 4.17301!
        Me.Line9.Y2 = 4.17301!
        '
        'Line10
        '
        Me.Line10.Height = 0.4722228!
        Me.Line10.Left = 6.693056!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 3.700787!
        Me.Line10.Width = 0!
        Me.Line10.X1 = 6.693056!
        Me.Line10.X2 = 6.693056!
        Me.Line10.Y1 = 4.17301!
        Me.Line10.Y2 = 3.700787!
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label26, Me.Label27, Me.Label28, Me.TextBox1})
        Me.ReportFooter.Height = 1.413583!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Label26
        '
        Me.Label26.Height = 0.3152778!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "ddo-char-set: 186"
        Me.Label26.Text = "Label26"
        Me.Label26.Top = 0.07847222!
        Me.Label26.Width = 6.693056!
        '
        'Label27
        '
        Me.Label27.Height = 0.3152778!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 0!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "ddo-char-set: 186"
        Me.Label27.Text = "Label27"
        Me.Label27.Top = 0.4722222!
        Me.Label27.Width = 6.693056!
        '
        'Label28
        '
        Me.Label28.Height = 0.4729167!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 0!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 8.5pt; ddo-char-set: 186"
        Me.Label28.Text = "Label28"
        Me.Label28.Top = 0.8659722!
        Me.Label28.Width = 6.693056!
        '
        'TextBox1
        '
        Me.TextBox1.Height = 0.07874019!
        Me.TextBox1.Left = 0!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Microsoft Sans Serif; font-size: 8.25pt; ddo-char-set: 186"
        Me.TextBox1.Text = "TextBox1"
        Me.TextBox1.Top = 1.338583!
        Me.TextBox1.Width = 6.692914!
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Line6, Me.ReportInfo1})
        Me.PageFooter.Height = 0.1574803!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label3
        '
        Me.Label3.Height = 0.1576389!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.575!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 8.5pt; text-align: right; ddo-char-set: 186"
        Me.Label3.Text = "Label3"
        Me.Label3.Top = 0!
        Me.Label3.Width = 5.118055!
        '
        'Line6
        '
        Me.Line6.Height = 0!
        Me.Line6.Left = 0!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 6.693056!
        Me.Line6.X1 = 0!
        Me.Line6.X2 = 6.693056!
        Me.Line6.Y1 = 0!
        Me.Line6.Y2 = 0!
        '
        'ReportInfo1
        '
        Me.ReportInfo1.FormatString = "Page no. {PageNumber} , pages: {PageCount}"
        Me.ReportInfo1.Height = 0.1574803!
        Me.ReportInfo1.Left = 0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "font-size: 8.25pt; ddo-char-set: 186"
        Me.ReportInfo1.Top = 0!
        Me.ReportInfo1.Width = 1.417323!
        '
        'arklientapgr2en
        '
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 6.739583!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field9, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
