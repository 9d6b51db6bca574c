Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

''' <summary>
''' Lays out a one-off printed form: the report header is filled from frmpz13 and company settings,
''' detail rows are copied one at a time from frmpz13.IGrid1, and the footer totals the printed
''' rows.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class arpz13
	Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Row cursor into frmpz13.IGrid1, advanced once per FetchData. It starts at 0 only when the
    ''' report is constructed, so create a new instance for each print.
    ''' </summary>
    Dim lz As Integer

	''' <summary>
	''' All disposal work is done by SectionReport.Dispose; the disposing branch adds nothing,
	''' because the class owns no resources beyond the designer controls.
	''' </summary>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
		End If
		MyBase.Dispose(disposing)
	End Sub

	'NOTE: The following procedure is required by the ActiveReports Designer
	'It can be modified using the ActiveReports Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpz13))
		Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
		Me.Field6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Field1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Field2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Field3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Field4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Field5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Field7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
		Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Label94 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line60 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line61 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line62 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line63 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line64 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line65 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line66 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line67 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line69 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line59 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
		Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label109 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label107 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label108 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Daudzums = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Field11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
		Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line47 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Label106 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Line89 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line90 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
		Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
		Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
		Me.Label92 = New GrapeCity.ActiveReports.SectionReportModel.Label()
		CType(Me.Field6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label94, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label109, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label107, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label108, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Daudzums, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Field11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label106, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label92, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
		'
		'Detail
		'
		Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Field6, Me.Field1, Me.Field2, Me.Field3, Me.Field4, Me.Field5, Me.Field7, Me.Line2})
		Me.Detail.Height = 0.1968504!
		Me.Detail.KeepTogether = True
		Me.Detail.Name = "Detail"
		'
		'Field6
		'
		Me.Field6.DataField = "PreceID"
		Me.Field6.Height = 0.1965278!
		Me.Field6.Left = 0.2951389!
		Me.Field6.Name = "Field6"
		Me.Field6.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
		Me.Field6.Text = "PreceID"
		Me.Field6.Top = 0!
		Me.Field6.Width = 1.043444!
		'
		'Field1
		'
		Me.Field1.CanShrink = True
		Me.Field1.DataField = "Nr"
		Me.Field1.Height = 0.1965278!
		Me.Field1.Left = 0!
		Me.Field1.Name = "Field1"
		Me.Field1.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Field1.Text = "Nr"
		Me.Field1.Top = 0!
		Me.Field1.Width = 0.2951389!
		'
		'Field2
		'
		Me.Field2.CanShrink = True
		Me.Field2.DataField = "Nosaukums"
		Me.Field2.Height = 0.1965278!
		Me.Field2.Left = 1.338583!
		Me.Field2.Name = "Field2"
		Me.Field2.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Field2.Text = "Nosaukums"
		Me.Field2.Top = 0!
		Me.Field2.Width = 3.070866!
		'
		'Field3
		'
		Me.Field3.DataField = "Vieniba"
		Me.Field3.Height = 0.1965278!
		Me.Field3.Left = 4.409449!
		Me.Field3.Name = "Field3"
		Me.Field3.OutputFormat = "0.####"
		Me.Field3.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Field3.Text = "Vieniba"
		Me.Field3.Top = 0!
		Me.Field3.Width = 0.5511813!
		'
		'Field4
		'
		Me.Field4.DataField = "Daudzums"
		Me.Field4.Height = 0.1965278!
		Me.Field4.Left = 4.96063!
		Me.Field4.Name = "Field4"
		Me.Field4.OutputFormat = "0.####"
		Me.Field4.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Field4.Text = "Daudzums"
		Me.Field4.Top = 0!
		Me.Field4.Width = 0.629921!
		'
		'Field5
		'
		Me.Field5.DataField = "Cena"
		Me.Field5.Height = 0.1965278!
		Me.Field5.Left = 5.590551!
		Me.Field5.Name = "Field5"
		Me.Field5.OutputFormat = "0.######"
		Me.Field5.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Field5.Text = "Cena"
		Me.Field5.Top = 0!
		Me.Field5.Width = 0.6108432!
		'
		'Field7
		'
		Me.Field7.DataField = "Summa"
		Me.Field7.Height = 0.1965278!
		Me.Field7.Left = 6.220473!
		Me.Field7.Name = "Field7"
		Me.Field7.OutputFormat = "0.00"
		Me.Field7.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
		Me.Field7.Text = "Summa"
		Me.Field7.Top = 0!
		Me.Field7.Width = 0.8661418!
		'
		'Line2
		'
		Me.Line2.Height = 0!
		Me.Line2.Left = 0!
		Me.Line2.LineWeight = 1.0!
		Me.Line2.Name = "Line2"
		Me.Line2.Top = 0!
		Me.Line2.Width = 7.086615!
		Me.Line2.X1 = 0!
		Me.Line2.X2 = 7.086615!
		Me.Line2.Y1 = 0!
		Me.Line2.Y2 = 0!
		'
		'ReportHeader
		'
		Me.ReportHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label22, Me.Label55, Me.Label4, Me.Label61, Me.Label54, Me.Label1, Me.Label2, Me.Label3, Me.Label5, Me.Label7, Me.Label8, Me.Label10, Me.Label20, Me.Label21, Me.Label56, Me.Label19, Me.Label57, Me.Label58, Me.Label59, Me.Line4, Me.Line44, Me.Label94, Me.Line60, Me.Line61, Me.Line62, Me.Line63, Me.Line64, Me.Line65, Me.Line66, Me.Line67, Me.Line69, Me.Label9, Me.Label17, Me.Line59})
		Me.ReportHeader.Height = 2.383612!
		Me.ReportHeader.Name = "ReportHeader"
		'
		'Label22
		'
		Me.Label22.Height = 0.3143153!
		Me.Label22.HyperLink = Nothing
		Me.Label22.Left = 0.7086615!
		Me.Label22.Name = "Label22"
		Me.Label22.Style = "font-size: 9pt; font-weight: normal; ddo-char-set: 186"
		Me.Label22.Text = "Label22"
		Me.Label22.Top = 1.732284!
		Me.Label22.Width = 6.299213!
		'
		'Label55
		'
		Me.Label55.Height = 0.295139!
		Me.Label55.HyperLink = Nothing
		Me.Label55.Left = 1.338583!
		Me.Label55.Name = "Label55"
		Me.Label55.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label55.Text = "Pakalpojumu un preces nosaukums"
		Me.Label55.Top = 2.047245!
		Me.Label55.Width = 3.05134!
		'
		'Label4
		'
		Me.Label4.Height = 0.1574802!
		Me.Label4.HyperLink = Nothing
		Me.Label4.Left = 0.3149607!
		Me.Label4.Name = "Label4"
		Me.Label4.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label4.Text = "Preču kods"
		Me.Label4.Top = 2.125984!
		Me.Label4.Width = 1.0!
		'
		'Label61
		'
		Me.Label61.Height = 0.2951389!
		Me.Label61.HyperLink = Nothing
		Me.Label61.Left = 0!
		Me.Label61.Name = "Label61"
		Me.Label61.Style = "font-size: 9pt; text-align: center"
		Me.Label61.Text = "Nr. P.K."
		Me.Label61.Top = 2.047244!
		Me.Label61.Width = 0.2951389!
		'
		'Label54
		'
		Me.Label54.Height = 0.1574801!
		Me.Label54.HyperLink = Nothing
		Me.Label54.Left = 0.8661418!
		Me.Label54.Name = "Label54"
		Me.Label54.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label54.Text = "Label54"
		Me.Label54.Top = 1.338583!
		Me.Label54.Width = 6.141733!
		'
		'Label1
		'
		Me.Label1.Height = 0.1965278!
		Me.Label1.HyperLink = Nothing
		Me.Label1.Left = 5.118111!
		Me.Label1.Name = "Label1"
		Me.Label1.Style = "font-size: 9.75pt; text-align: right; ddo-char-set: 186"
		Me.Label1.Text = "Nr. "
		Me.Label1.Top = 1.102363!
		Me.Label1.Width = 0.7088089!
		'
		'Label2
		'
		Me.Label2.Height = 0.2362205!
		Me.Label2.HyperLink = Nothing
		Me.Label2.Left = 1.192093E-07!
		Me.Label2.Name = "Label2"
		Me.Label2.Style = "font-size: 9pt; text-align: left; ddo-char-set: 186"
		Me.Label2.Text = "Datums"
		Me.Label2.Top = 1.102363!
		Me.Label2.Width = 0.7086615!
		'
		'Label3
		'
		Me.Label3.Height = 0.2362205!
		Me.Label3.HyperLink = Nothing
		Me.Label3.Left = 0.7086616!
		Me.Label3.Name = "Label3"
		Me.Label3.Style = "font-size: 9.75pt; font-weight: normal; ddo-char-set: 186"
		Me.Label3.Text = "Label3"
		Me.Label3.Top = 1.102363!
		Me.Label3.Width = 4.015748!
		'
		'Label5
		'
		Me.Label5.Height = 0.1965278!
		Me.Label5.HyperLink = Nothing
		Me.Label5.Left = 5.826772!
		Me.Label5.Name = "Label5"
		Me.Label5.Style = "font-size: 9.75pt; font-weight: normal; text-align: center; ddo-char-set: 186"
		Me.Label5.Text = "Label5"
		Me.Label5.Top = 1.102363!
		Me.Label5.Width = 1.023622!
		'
		'Label7
		'
		Me.Label7.Height = 0.1574803!
		Me.Label7.HyperLink = Nothing
		Me.Label7.Left = 0.3937008!
		Me.Label7.Name = "Label7"
		Me.Label7.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label7.Text = "Label7"
		Me.Label7.Top = 0.2362205!
		Me.Label7.Width = 6.299213!
		'
		'Label8
		'
		Me.Label8.Height = 0.1574803!
		Me.Label8.HyperLink = Nothing
		Me.Label8.Left = 0.3937008!
		Me.Label8.Name = "Label8"
		Me.Label8.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label8.Text = "Label8"
		Me.Label8.Top = 0.3937008!
		Me.Label8.Width = 6.299213!
		'
		'Label10
		'
		Me.Label10.Height = 0.1574801!
		Me.Label10.HyperLink = Nothing
		Me.Label10.Left = 1.192093E-07!
		Me.Label10.Name = "Label10"
		Me.Label10.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label10.Text = "No noliktavas:"
		Me.Label10.Top = 1.338583!
		Me.Label10.Width = 0.8661417!
		'
		'Label20
		'
		Me.Label20.Height = 0.1965278!
		Me.Label20.HyperLink = Nothing
		Me.Label20.Left = 1.968504!
		Me.Label20.Name = "Label20"
		Me.Label20.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 186"
		Me.Label20.Text = "Pārvietošanas pavadzīme"
		Me.Label20.Top = 0.6299213!
		Me.Label20.Width = 2.755906!
		'
		'Label21
		'
		Me.Label21.Height = 0.1972222!
		Me.Label21.HyperLink = Nothing
		Me.Label21.Left = 1.968504!
		Me.Label21.Name = "Label21"
		Me.Label21.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label21.Text = "Vieta: _______________________________"
		Me.Label21.Top = 0.8661416!
		Me.Label21.Width = 2.755906!
		'
		'Label56
		'
		Me.Label56.Height = 0.3149607!
		Me.Label56.HyperLink = Nothing
		Me.Label56.Left = 0!
		Me.Label56.Name = "Label56"
		Me.Label56.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label56.Text = "Piezīmes:"
		Me.Label56.Top = 1.732284!
		Me.Label56.Width = 0.6888889!
		'
		'Label19
		'
		Me.Label19.Height = 0.2362205!
		Me.Label19.HyperLink = Nothing
		Me.Label19.Left = 0.3937008!
		Me.Label19.Name = "Label19"
		Me.Label19.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 186"
		Me.Label19.Text = "Label19"
		Me.Label19.Top = 0!
		Me.Label19.Width = 6.299213!
		'
		'Label57
		'
		Me.Label57.Height = 0.2951389!
		Me.Label57.HyperLink = Nothing
		Me.Label57.Left = 4.409449!
		Me.Label57.Name = "Label57"
		Me.Label57.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label57.Text = "Mēr- vienība"
		Me.Label57.Top = 2.047245!
		Me.Label57.Width = 0.4923611!
		'
		'Label58
		'
		Me.Label58.Height = 0.2951389!
		Me.Label58.HyperLink = Nothing
		Me.Label58.Left = 4.96063!
		Me.Label58.Name = "Label58"
		Me.Label58.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label58.Text = "Dau- dzums"
		Me.Label58.Top = 2.047245!
		Me.Label58.Width = 0.5902778!
		'
		'Label59
		'
		Me.Label59.Height = 0.2951389!
		Me.Label59.HyperLink = Nothing
		Me.Label59.Left = 5.590551!
		Me.Label59.Name = "Label59"
		Me.Label59.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label59.Text = "Cena"
		Me.Label59.Top = 2.047245!
		Me.Label59.Width = 0.5902778!
		'
		'Line4
		'
		Me.Line4.Height = 0!
		Me.Line4.Left = 5.826772!
		Me.Line4.LineWeight = 1.0!
		Me.Line4.Name = "Line4"
		Me.Line4.Top = 1.299213!
		Me.Line4.Width = 1.023622!
		Me.Line4.X1 = 5.826772!
		Me.Line4.X2 = 6.850394!
		Me.Line4.Y1 = 1.299213!
		Me.Line4.Y2 = 1.299213!
		'
		'Line44
		'
		Me.Line44.Height = 0!
		Me.Line44.Left = 0.472441!
		Me.Line44.LineWeight = 1.0!
		Me.Line44.Name = "Line44"
		Me.Line44.Top = 0.5511811!
		Me.Line44.Width = 6.299213!
		Me.Line44.X1 = 0.472441!
		Me.Line44.X2 = 6.771654!
		Me.Line44.Y1 = 0.5511811!
		Me.Line44.Y2 = 0.5511811!
		'
		'Label94
		'
		Me.Label94.Height = 0.295139!
		Me.Label94.HyperLink = Nothing
		Me.Label94.Left = 6.220473!
		Me.Label94.Name = "Label94"
		Me.Label94.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label94.Text = "Summa, Ls"
		Me.Label94.Top = 2.047245!
		Me.Label94.Width = 0.8470635!
		'
		'Line60
		'
		Me.Line60.Height = 0!
		Me.Line60.Left = 1.192093E-07!
		Me.Line60.LineWeight = 1.0!
		Me.Line60.Name = "Line60"
		Me.Line60.Top = 2.362204!
		Me.Line60.Width = 7.086615!
		Me.Line60.X1 = 1.192093E-07!
		Me.Line60.X2 = 7.086615!
		Me.Line60.Y1 = 2.362204!
		Me.Line60.Y2 = 2.362204!
		'
		'Line61
		'
		Me.Line61.Height = 0.2951388!
		Me.Line61.Left = 0!
		Me.Line61.LineWeight = 1.0!
		Me.Line61.Name = "Line61"
		Me.Line61.Top = 2.047244!
		Me.Line61.Width = 0!
		Me.Line61.X1 = 0!
		Me.Line61.X2 = 0!
		Me.Line61.Y1 = 2.047244!
		Me.Line61.Y2 = 2.342383!
		'
		'Line62
		'
		Me.Line62.Height = 0.29514!
		Me.Line62.Left = 0.3149607!
		Me.Line62.LineWeight = 1.0!
		Me.Line62.Name = "Line62"
		Me.Line62.Top = 2.047244!
		Me.Line62.Width = 0!
		Me.Line62.X1 = 0.3149607!
		Me.Line62.X2 = 0.3149607!
		Me.Line62.Y1 = 2.047244!
		Me.Line62.Y2 = 2.342384!
		'
		'Line63
		'
		Me.Line63.Height = 0.2951391!
		Me.Line63.Left = 1.338583!
		Me.Line63.LineWeight = 1.0!
		Me.Line63.Name = "Line63"
		Me.Line63.Top = 2.047245!
		Me.Line63.Width = 0!
		Me.Line63.X1 = 1.338583!
		Me.Line63.X2 = 1.338583!
		Me.Line63.Y1 = 2.047245!
		Me.Line63.Y2 = 2.342384!
		'
		'Line64
		'
		Me.Line64.Height = 0.2951391!
		Me.Line64.Left = 4.409449!
		Me.Line64.LineWeight = 1.0!
		Me.Line64.Name = "Line64"
		Me.Line64.Top = 2.047245!
		Me.Line64.Width = 0!
		Me.Line64.X1 = 4.409449!
		Me.Line64.X2 = 4.409449!
		Me.Line64.Y1 = 2.047245!
		Me.Line64.Y2 = 2.342384!
		'
		'Line65
		'
		Me.Line65.Height = 0.2951391!
		Me.Line65.Left = 4.96063!
		Me.Line65.LineWeight = 1.0!
		Me.Line65.Name = "Line65"
		Me.Line65.Top = 2.047245!
		Me.Line65.Width = 0!
		Me.Line65.X1 = 4.96063!
		Me.Line65.X2 = 4.96063!
		Me.Line65.Y1 = 2.047245!
		Me.Line65.Y2 = 2.342384!
		'
		'Line66
		'
		Me.Line66.Height = 0.2951391!
		Me.Line66.Left = 5.590551!
		Me.Line66.LineWeight = 1.0!
		Me.Line66.Name = "Line66"
		Me.Line66.Top = 2.047245!
		Me.Line66.Width = 0!
		Me.Line66.X1 = 5.590551!
		Me.Line66.X2 = 5.590551!
		Me.Line66.Y1 = 2.047245!
		Me.Line66.Y2 = 2.342384!
		'
		'Line67
		'
		Me.Line67.Height = 0.2951391!
		Me.Line67.Left = 6.220473!
		Me.Line67.LineWeight = 1.0!
		Me.Line67.Name = "Line67"
		Me.Line67.Top = 2.047245!
		Me.Line67.Width = 0!
		Me.Line67.X1 = 6.220473!
		Me.Line67.X2 = 6.220473!
		Me.Line67.Y1 = 2.047245!
		Me.Line67.Y2 = 2.342384!
		'
		'Line69
		'
		Me.Line69.Height = 0.3149588!
		Me.Line69.Left = 7.086615!
		Me.Line69.LineWeight = 1.0!
		Me.Line69.Name = "Line69"
		Me.Line69.Top = 2.047244!
		Me.Line69.Width = 0!
		Me.Line69.X1 = 7.086615!
		Me.Line69.X2 = 7.086615!
		Me.Line69.Y1 = 2.047244!
		Me.Line69.Y2 = 2.362203!
		'
		'Label9
		'
		Me.Label9.Height = 0.1574801!
		Me.Label9.HyperLink = Nothing
		Me.Label9.Left = 0!
		Me.Label9.Name = "Label9"
		Me.Label9.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label9.Text = "Uz noliktavu:"
		Me.Label9.Top = 1.496063!
		Me.Label9.Width = 0.8661418!
		'
		'Label17
		'
		Me.Label17.Height = 0.1574801!
		Me.Label17.HyperLink = Nothing
		Me.Label17.Left = 0.8661418!
		Me.Label17.Name = "Label17"
		Me.Label17.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label17.Text = "Label17"
		Me.Label17.Top = 1.496063!
		Me.Label17.Width = 6.141732!
		'
		'Line59
		'
		Me.Line59.Height = 0.0002441406!
		Me.Line59.Left = 0!
		Me.Line59.LineWeight = 1.0!
		Me.Line59.Name = "Line59"
		Me.Line59.Top = 2.047!
		Me.Line59.Width = 7.086615!
		Me.Line59.X1 = 0!
		Me.Line59.X2 = 7.086615!
		Me.Line59.Y1 = 2.047244!
		Me.Line59.Y2 = 2.047!
		'
		'ReportFooter
		'
		Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label15, Me.Label14, Me.Label12, Me.Label13, Me.Label109, Me.Label107, Me.Label108, Me.Label65, Me.Daudzums, Me.Field11, Me.Line46, Me.Line47, Me.Line48, Me.Label106, Me.Line89, Me.Line90, Me.Line1, Me.Label6, Me.Label11, Me.Label16})
		Me.ReportFooter.Height = 1.53125!
		Me.ReportFooter.Name = "ReportFooter"
		'
		'Label15
		'
		Me.Label15.Height = 0.1970251!
		Me.Label15.HyperLink = Nothing
		Me.Label15.Left = 5.511811!
		Me.Label15.Name = "Label15"
		Me.Label15.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label15.Text = "(vārds,uzvārds)"
		Me.Label15.Top = 1.023622!
		Me.Label15.Width = 1.220144!
		'
		'Label14
		'
		Me.Label14.Height = 0.1970251!
		Me.Label14.HyperLink = Nothing
		Me.Label14.Left = 5.511811!
		Me.Label14.Name = "Label14"
		Me.Label14.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label14.Text = "(vārds,uzvārds)"
		Me.Label14.Top = 0.7874016!
		Me.Label14.Width = 1.220144!
		'
		'Label12
		'
		Me.Label12.Height = 0.1574803!
		Me.Label12.HyperLink = Nothing
		Me.Label12.Left = 3.622047!
		Me.Label12.Name = "Label12"
		Me.Label12.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label12.Text = "(paraksts)"
		Me.Label12.Top = 0.7874016!
		Me.Label12.Width = 1.240316!
		'
		'Label13
		'
		Me.Label13.Height = 0.1574803!
		Me.Label13.HyperLink = Nothing
		Me.Label13.Left = 3.622047!
		Me.Label13.Name = "Label13"
		Me.Label13.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label13.Text = "(paraksts)"
		Me.Label13.Top = 1.023622!
		Me.Label13.Width = 1.240316!
		'
		'Label109
		'
		Me.Label109.Height = 0.1970252!
		Me.Label109.HyperLink = Nothing
		Me.Label109.Left = 5.511811!
		Me.Label109.Name = "Label109"
		Me.Label109.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label109.Text = "(vārds,uzvārds)"
		Me.Label109.Top = 0.5511811!
		Me.Label109.Width = 1.220144!
		'
		'Label107
		'
		Me.Label107.Height = 0.1574804!
		Me.Label107.HyperLink = Nothing
		Me.Label107.Left = 3.622047!
		Me.Label107.Name = "Label107"
		Me.Label107.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label107.Text = "(paraksts)"
		Me.Label107.Top = 0.5511811!
		Me.Label107.Width = 1.240316!
		'
		'Label108
		'
		Me.Label108.Height = 0.1574804!
		Me.Label108.HyperLink = Nothing
		Me.Label108.Left = 2.125984!
		Me.Label108.Name = "Label108"
		Me.Label108.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label108.Text = "(amats)"
		Me.Label108.Top = 0.5511811!
		Me.Label108.Width = 0.7875!
		'
		'Label65
		'
		Me.Label65.Height = 0.1965278!
		Me.Label65.HyperLink = Nothing
		Me.Label65.Left = 4.015749!
		Me.Label65.Name = "Label65"
		Me.Label65.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label65.Text = "Kopā:"
		Me.Label65.Top = 0!
		Me.Label65.Width = 0.4916667!
		'
		'Daudzums
		'
		Me.Daudzums.DataField = "Daudzums"
		Me.Daudzums.Height = 0.1965278!
		Me.Daudzums.Left = 4.96063!
		Me.Daudzums.Name = "Daudzums"
		Me.Daudzums.OutputFormat = "0.00####"
		Me.Daudzums.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Daudzums.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
		Me.Daudzums.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
		Me.Daudzums.Text = "Daudzums"
		Me.Daudzums.Top = 0!
		Me.Daudzums.Width = 0.6108432!
		'
		'Field11
		'
		Me.Field11.DataField = "Summa"
		Me.Field11.Height = 0.1965278!
		Me.Field11.Left = 6.141733!
		Me.Field11.Name = "Field11"
		Me.Field11.OutputFormat = "0.00"
		Me.Field11.Style = "font-size: 9pt; text-align: right; ddo-char-set: 186"
		Me.Field11.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
		Me.Field11.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
		Me.Field11.Text = "Summa"
		Me.Field11.Top = 0!
		Me.Field11.Width = 0.9448814!
		'
		'Line46
		'
		Me.Line46.Height = 0!
		Me.Line46.Left = 0!
		Me.Line46.LineWeight = 1.0!
		Me.Line46.Name = "Line46"
		Me.Line46.Top = 0!
		Me.Line46.Width = 7.086615!
		Me.Line46.X1 = 0!
		Me.Line46.X2 = 7.086615!
		Me.Line46.Y1 = 0!
		Me.Line46.Y2 = 0!
		'
		'Line47
		'
		Me.Line47.Height = 0.2362205!
		Me.Line47.Left = 4.015749!
		Me.Line47.LineWeight = 1.0!
		Me.Line47.Name = "Line47"
		Me.Line47.Top = 0!
		Me.Line47.Width = 0!
		Me.Line47.X1 = 4.015749!
		Me.Line47.X2 = 4.015749!
		Me.Line47.Y1 = 0.2362205!
		Me.Line47.Y2 = 0!
		'
		'Line48
		'
		Me.Line48.Height = 0!
		Me.Line48.Left = 4.015749!
		Me.Line48.LineWeight = 1.0!
		Me.Line48.Name = "Line48"
		Me.Line48.Top = 0.2362205!
		Me.Line48.Width = 3.070866!
		Me.Line48.X1 = 4.015749!
		Me.Line48.X2 = 7.086615!
		Me.Line48.Y1 = 0.2362205!
		Me.Line48.Y2 = 0.2362205!
		'
		'Label106
		'
		Me.Label106.Height = 0.1965278!
		Me.Label106.HyperLink = Nothing
		Me.Label106.Left = 0!
		Me.Label106.Name = "Label106"
		Me.Label106.Style = "ddo-char-set: 186"
		Me.Label106.Text = "Atbildīgo darbinieku paraksts(-i):"
		Me.Label106.Top = 0.3149607!
		Me.Label106.Width = 2.283465!
		'
		'Line89
		'
		Me.Line89.Height = 0!
		Me.Line89.Left = 2.047244!
		Me.Line89.LineWeight = 1.0!
		Me.Line89.Name = "Line89"
		Me.Line89.Top = 0.5511811!
		Me.Line89.Width = 4.96063!
		Me.Line89.X1 = 2.047244!
		Me.Line89.X2 = 7.007874!
		Me.Line89.Y1 = 0.5511811!
		Me.Line89.Y2 = 0.5511811!
		'
		'Line90
		'
		Me.Line90.Height = 0!
		Me.Line90.Left = 2.047244!
		Me.Line90.LineWeight = 1.0!
		Me.Line90.Name = "Line90"
		Me.Line90.Top = 0.7874016!
		Me.Line90.Width = 4.96063!
		Me.Line90.X1 = 7.007874!
		Me.Line90.X2 = 2.047244!
		Me.Line90.Y1 = 0.7874016!
		Me.Line90.Y2 = 0.7874016!
		'
		'Line1
		'
		Me.Line1.Height = 0!
		Me.Line1.Left = 2.047244!
		Me.Line1.LineWeight = 1.0!
		Me.Line1.Name = "Line1"
		Me.Line1.Top = 1.023622!
		Me.Line1.Width = 4.96063!
		Me.Line1.X1 = 2.047244!
		Me.Line1.X2 = 7.007874!
		Me.Line1.Y1 = 1.023622!
		Me.Line1.Y2 = 1.023622!
		'
		'Label6
		'
		Me.Label6.Height = 0.1574803!
		Me.Label6.HyperLink = Nothing
		Me.Label6.Left = 2.125984!
		Me.Label6.Name = "Label6"
		Me.Label6.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label6.Text = "(amats)"
		Me.Label6.Top = 0.7874016!
		Me.Label6.Width = 0.7875!
		'
		'Label11
		'
		Me.Label11.Height = 0.1574803!
		Me.Label11.HyperLink = Nothing
		Me.Label11.Left = 2.125984!
		Me.Label11.Name = "Label11"
		Me.Label11.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 186"
		Me.Label11.Text = "(amats)"
		Me.Label11.Top = 1.023622!
		Me.Label11.Width = 0.7875!
		'
		'Label16
		'
		Me.Label16.Height = 0.2!
		Me.Label16.HyperLink = Nothing
		Me.Label16.Left = 1.968504!
		Me.Label16.Name = "Label16"
		Me.Label16.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label16.Text = "Parakstīšanas datums: 20___.gada ___. ____________________"
		Me.Label16.Top = 1.259843!
		Me.Label16.Width = 4.488189!
		'
		'PageHeader
		'
		Me.PageHeader.Height = 0!
		Me.PageHeader.Name = "PageHeader"
		'
		'PageFooter
		'
		Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label92})
		Me.PageFooter.Height = 0.1666667!
		Me.PageFooter.Name = "PageFooter"
		'
		'Label92
		'
		Me.Label92.Height = 0.1666667!
		Me.Label92.HyperLink = Nothing
		Me.Label92.Left = 3.149306!
		Me.Label92.Name = "Label92"
		Me.Label92.Style = "font-size: 8.25pt; ddo-char-set: 186"
		Me.Label92.Text = Nothing
		Me.Label92.Top = 0!
		Me.Label92.Width = 3.937308!
		'
		'arpz13
		'
		Me.PageSettings.Margins.Bottom = 0.5!
		Me.PageSettings.Margins.Left = 0.75!
		Me.PageSettings.Margins.Right = 0!
		Me.PageSettings.Margins.Top = 0.5!
		Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
		Me.PageSettings.PaperHeight = 11.0!
		Me.PageSettings.PaperWidth = 8.5!
		Me.PrintWidth = 7.091377!
		Me.ScriptLanguage = "VB.NET"
		Me.Sections.Add(Me.ReportHeader)
		Me.Sections.Add(Me.PageHeader)
		Me.Sections.Add(Me.Detail)
		Me.Sections.Add(Me.PageFooter)
		Me.Sections.Add(Me.ReportFooter)
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: b" &
			"old; font-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bo" &
			"ld; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bol" &
			"d; font-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
		Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
		CType(Me.Field6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label94, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label109, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label107, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label108, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Daudzums, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Field11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label106, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label92, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

	End Sub
    ''' <summary>
    ''' Printed once per row that FetchData supplies. KeepTogether stops a single row from being
    ''' split across pages.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' Bound to PreceID, which FetchData fills from the Value of grid column 1, while Nosaukums
    ''' takes the Text of that same cell.
    ''' </summary>
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Shows Nr, which FetchData sets to lz + 1, so the first grid row (lz = 0) prints as 1.
    ''' </summary>
    Friend WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' The "0.####" format drops trailing zeros: 2.50 prints as "2.5" and 3 prints as "3".
    ''' </summary>
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' The "0.######" format keeps up to six decimals, so 1.2345678 prints as "1.234568".
    ''' </summary>
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' The "0.00" format always shows two decimals, so 12.5 prints as "12.50".
    ''' </summary>
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Rule drawn across the top of every row at the full print width of 7.086615 in, which
    ''' together forms the table's horizontal grid.
    ''' </summary>
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Printed once at the start of the report. It holds the company block, the title, the document
    ''' number and date, both warehouses, the notes, and the column headings.
    ''' </summary>
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Formatted as the year, the literal ".gada", the day, ".", then the full month name in the
    ''' current culture.
    ''' </summary>
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Joins Combo10 and Text2 with two spaces. Line4 is drawn directly under it at the same left
    ''' edge and width.
    ''' </summary>
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Prefixed with "Reģ. nr. ", followed by the NMR key from DatuIegūšana.
    ''' </summary>
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Street, city and PostalID keys joined with ", ".
    ''' </summary>
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Notes copied from frmpz13.Text1. It is 0.31 in tall so that it can fit more than one line
    ''' beside "Piezīmes:".
    ''' </summary>
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Source warehouse, copied from frmpz13.Combo3 and placed beside "No noliktavas:".
    ''' </summary>
    Friend WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Company name from the Company key, printed bold on the top line.
    ''' </summary>
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Separator rule drawn under the company address lines.
    ''' </summary>
    Friend WithEvents Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' The design-time text is replaced in DataInitialize with "Summa, " plus
    ''' Sistēmdati.BilancesValuta.
    ''' </summary>
    Friend WithEvents Label94 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Bottom edge of the column-heading row, drawn just above where the first detail row starts.
    ''' </summary>
    Friend WithEvents Line60 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Line61 through Line69 are the vertical column dividers, at x = 0, 0.315, 1.339, 4.409,
    ''' 4.961, 5.591, 6.220 and 7.087 in, matching the Left positions of the detail fields. Moving a
    ''' detail column means moving its divider as well.
    ''' </summary>
    Friend WithEvents Line61 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line62 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line63 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line64 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line65 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line66 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line67 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line59 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line69 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Printed once after FetchData sets EOF. It holds the totals row and three signature rows.
    ''' </summary>
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    ''' <summary>
    ''' Label for the totals row. Line47 and Line48 box it from x = 4.016 in to the right edge.
    ''' </summary>
    Friend WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Running subtotal of the Daudzums field over all rows, shown in the report footer as the
    ''' total quantity.
    ''' </summary>
    Friend WithEvents Daudzums As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Running subtotal of the Summa field over all rows, shown as the total amount next to
    ''' "Kopā:".
    ''' </summary>
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Closes the last detail row. It is needed because each detail row draws only its top rule.
    ''' </summary>
    Friend WithEvents Line46 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line47 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line48 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label106 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Line89, Line90 and Line1 are the three signature rows. Each has "(amats)", "(paraksts)" and
    ''' "(vārds,uzvārds)" captions placed directly beneath it.
    ''' </summary>
    Friend WithEvents Line89 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label107 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label108 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line90 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label109 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Zero height, so no space is reserved at the top of each page.
    ''' </summary>
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' 0.167 in band printed on every page, holding Label92.
    ''' </summary>
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Static line for filling in the signing date by hand.
    ''' </summary>
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Destination warehouse, copied from frmpz13.Combo1 and placed beside "Uz noliktavu:"
    ''' (Label9).
    ''' </summary>
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Declares the unbound fields that FetchData fills. The names must match the DataField of the
    ''' detail and footer text boxes, or those boxes print empty. Header labels are read from
    ''' frmpz13, so that form must be filled before the report runs.
    ''' </summary>
    Private Sub arpz13_DataInitialize(sender As Object, e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

910:    Fields.Add("Nr")
920:    Fields.Add("PreceID")
930:    Fields.Add("Nosaukums")
940:    Fields.Add("Vieniba")
941:    Fields.Add("Daudzums")
950:    Fields.Add("Cena")
960:    Fields.Add("Summa")

1090:   Label3.Text = frmpz13.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM")
1100:   Label5.Text = frmpz13.Combo10.Text & "  " & frmpz13.Text2.Text
1110:   Label19.Text = DatuIegūšana.GetAtslega("Company")

1120:   Label8.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
1130:   Label7.Text = "Reģ. nr. " & DatuIegūšana.GetAtslega("NMR")

1150:   Label54.Text = frmpz13.Combo3.Text

1170:   Label22.Text = frmpz13.Text1.Text

1190:   Label17.Text = frmpz13.Combo1.Text

1200:   Label94.Text = "Summa, " & Sistēmdati.BilancesValuta

9000:   Exit Sub
' Logs the failing line through Erl(), which is why the statements carry numeric labels.
ErrorHandler:
9030:   Call ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Supplies one detail row per grid row until EOF. With 3 rows, calls read rows 0, 1 and 2; on
    ''' the fourth call lz = 3 and 2 &lt; 3 ends the report. An empty grid gives Count - 1 = -1, so
    ''' EOF comes on the first call and no rows print.
    ''' </summary>
    Private Sub arpz13_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler

30:     eArgs.EOF = False

50:     If frmpz13.IGrid1.Rows.Count - 1 < lz Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

103:    Fields("Nr").Value = lz + 1

110:    Fields("Nosaukums").Value = frmpz13.IGrid1.Cells(lz, 1).Text

120:    Fields("PreceID").Value = CStr(frmpz13.IGrid1.Cells(lz, 1).Value)

130:    Fields("Vieniba").Value = CStr(frmpz13.IGrid1.Cells(lz, 2).Value)

140:    Fields("Daudzums").Value = CDec(frmpz13.IGrid1.Cells(lz, 3).Value)

150:    Fields("Cena").Value = CDec(frmpz13.IGrid1.Cells(lz, 4).Value)
160:    Fields("Summa").Value = CDec(frmpz13.IGrid1.Cells(lz, 5).Value)

220:    lz = lz + 1

9000:   Exit Sub
' Setting EOF here stops the report at a failing row, such as a cell CDec cannot convert, instead
' of asking for the same row again. Rows after it are not printed and are missing from the footer
' totals.
ErrorHandler:
9030:   Call ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Errors here are logged and cleared, so the report still runs even if arSetPortrets fails.
    ''' </summary>
    Private Sub arpz13_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
' Logs the failing line through Erl(), then clears the error so report generation continues.
ErrorHandler:
9030:   Call ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
