' Builds a section report that lists personnel events dated inside the range chosen on
' frmalguatskaites's two date pickers, ordered by date and then event code, with a running row
' number. ReportStart first passes the report to arDruka.arSetPortrets. DataInitialize then fills
' the header labels, registers the bound fields and opens the reader dread on the shared command
' cmd. FetchData copies one row per call into those fields until the reader runs out. Each handler
' sends errors to ErrorSystem.Kluda with the numeric line label from Erl and then clears them.
Partial Public Class aralgusaraksts24
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label101 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label103 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label104 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label129 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label130 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Field names registered here must match the names FetchData writes to. The query keeps rows
    ''' whose code is numeric from 1 to 9999, or is exactly 'PM' (its VAL is 0, so it needs its own
    ''' OR). The MM\/dd\/yyyy format escapes the slashes, so the separator is always a slash
    ''' whatever the culture. Dates go into #...# literals with times that cover whole days. For
    ''' example, pickers set to 3 and 31 March give 03/03/yyyy 00:00:00 AM through 03/31/yyyy
    ''' 11:59:59 PM.
    ''' </summary>
    Private Sub aralgusaraksts24_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorPoint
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

400:    cmd.CommandText = "SELECT PersNotikID, NMRNr AS PK, Vards + ' ' + Name AS VU, SDatums AS DMG, PersNotikKods AS ZK, ValstsKods, ProfKods " _
            & " FROM Personal, PersNotik " _
            & " WHERE Personal.PersonalID = PersNotik.PersonalID AND " _
            & " ((VAL(PersNotikKods) < 10000 AND VAL(PersNotikKods) > 0) OR (PersNotikKods='PM')) " _
            & " AND SDatums >= #" & frmalguatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM# AND " _
            & " SDatums <= #" & frmalguatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# " _
            & " Order BY SDatums, PersNotikKods"

1101:   dread = cmd.ExecuteReader

9000:   Exit Sub
' Erl returns the numeric label of the failing statement, which is why every statement in the
' handler carries one.
ErrorPoint:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralgusaraksts24", "ActiveReport_DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs once for each record the report requests. EOF is reset to False on every call, so the
    ''' report keeps asking until a call sets it True. The Static counter ra keeps its value across
    ''' calls, so rows are numbered 1, 2, 3 and so on. A DBNull column makes CStr or CDate raise an
    ''' error, and that error ends the data through ErrorPoint.
    ''' </summary>
    Private Sub aralgusaraksts24_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorPoint
20:     Static ra As Integer = 1

30:     eArgs.EOF = False                  'set the EOF

50:     If dread.Read = False Then         'are we at the end?
60:         eArgs.EOF = True               'we are at end of records
            ' The reader is closed before its command is disposed, and the handler exits at once
            ' so the fields are not filled from a finished reader.
            dread.Close()
            cmd.Dispose()
70:         Exit Sub
        End If
100:    Me.Fields("1").Value = ra
110:    Me.Fields("2").Value = CStr(dread.Item("PK"))
130:    Me.Fields("VU").Value = CStr(dread.Item("VU"))
140:    Me.Fields("5").Value = CDate(dread.Item("DMG"))
150:    Me.Fields("6").Value = CStr(dread.Item("ZK"))
160:    Me.Fields("ValstsKods").Value = CStr(dread.Item("ValstsKods"))
170:    Me.Fields("ProfKods").Value = CStr(dread.Item("ProfKods"))

180:    ra = ra + 1

9000:   Exit Sub
' Setting EOF to True here stops the report from calling FetchData again after an error.
ErrorPoint:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralgusaraksts24", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
        ' The error can occur before the reader or command exists, so each is checked for Nothing
        ' before it is released.
        If dread IsNot Nothing Then dread.Close()
        If cmd IsNot Nothing Then cmd.Dispose()
    End Sub

    Private Sub aralgusaraksts24_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorPoint

100:    Zalktis_Citi.arDruka.arSetPortrets(Me)
        ' Exit Sub keeps the normal path from falling through into the error handler.
        Exit Sub
ErrorPoint:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralgusaraksts24", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
