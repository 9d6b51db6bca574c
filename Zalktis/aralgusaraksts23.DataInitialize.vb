' Prepares the data behind a section report before it runs. The DataInitialize handler fills
' header labels with the program version and stored company details, registers the report's
' fields, and then opens a reader over personnel event rows for the date range chosen on the
' frmalguatskaites form. The SQL column aliases VU, ValstsKods and ProfKods match fields added
' just before the query by name. Any runtime error jumps to a single handler that logs the
' numbered line that failed and clears the error instead of passing it on.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class aralgusaraksts23
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Report layout controls held WithEvents so the class can handle their events; the
    ''' DataInitialize handler below does not read or set any of them.
    ''' </summary>
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label86 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label87 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label94 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label101 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label129 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label130 As GrapeCity.ActiveReports.SectionReportModel.Label


    ''' <summary>
    ''' Runs once when the report initializes its data. It reads header values first, then adds
    ''' fields, then builds and executes the query. The WHERE clause keeps only events whose code is
    ''' numeric from 1 to 9999 or exactly 'PM'. For example, '150' passes and 'PM' passes, while '0'
    ''' and '12000' fail the VAL range. Any other text code fails too, because VAL returns 0 for it.
    ''' The date bounds are Jet date literals between # signs, padded to 00:00:00 AM and 11:59:59 PM
    ''' so both picked days are included whole. The escaped slashes in "MM\/dd\/yyyy" keep literal
    ''' slashes regardless of the culture's date separator. Rows come back ordered by date and then
    ''' by code.
    ''' </summary>
    Private Sub aralgusaraksts23_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Kluda
31:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija

120:    Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
130:    Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
140:    Label89.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Telefons")

149:    Me.Fields.Add("1")
150:    Me.Fields.Add("2")
160:    Me.Fields.Add("VU")
170:    Me.Fields.Add("5")
180:    Me.Fields.Add("6")
190:    Me.Fields.Add("ValstsKods")
200:    Me.Fields.Add("ProfKods")


400:    cmd.CommandText = "SELECT PersNotikID, NMRNr AS PK, Vards + ' ' + Name AS VU, SDatums AS DMG, PersNotikKods AS ZK, ValstsKods, ProfKods " & _
                          " FROM Personal, PersNotik " & _
                          " WHERE Personal.PersonalID = PersNotik.PersonalID AND " & _
                          " ((VAL(PersNotikKods) < 10000 AND VAL(PersNotikKods) > 0) OR (PersNotikKods='PM')) " & _
                          " AND SDatums >= #" & frmalguatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & _
                          " 00:00:00 AM# AND " & _
                          " SDatums <= #" & frmalguatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & _
                          " 11:59:59 PM# " & _
                          " Order BY SDatums, PersNotikKods"
1101:   dread = cmd.ExecuteReader
9000:   Exit Sub
' Erl returns the last numbered label reached, so the numbered statements let the log name the
' step that failed. For example, an error while executing the query reports 1101. After logging,
' Err.Clear lets the sub end normally. Every step after the failing one is skipped, and the report
' continues with whatever had already been set.
Kluda:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralgusaraksts23", "ActiveReport_DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
