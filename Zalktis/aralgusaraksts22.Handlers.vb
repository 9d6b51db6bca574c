' Fills a section report with one row per record from a join of Personal and PersNotik whose
' numeric code lies strictly between 0 and 10000 and whose SDatums falls inside the day range
' chosen on frmalguatskaites. DataInitialize sets several label texts, registers the bound fields
' and opens a data reader on the shared cmd. FetchData then copies one reader row per call into
' those fields, numbering rows from 1, and closes the reader and command when rows run out or an
' error occurs. Every handler sends errors to ErrorSystem.Kluda together with the numeric line
' label taken from Erl, so the numbered labels are what make those reports point at a line.
Partial Public Class aralgusaraksts22
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Declared WithEvents, so a method can subscribe to any of these controls' events through a
    ''' Handles clause.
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

    ''' <summary>
    ''' Runs before rows are fetched: it fills label texts from the program version and stored key
    ''' values, adds the fields that FetchData writes, and executes the query so that dread is open
    ''' when FetchData first runs. The field names are 1, 2, 4, 5 and 6 with no 3, and FetchData
    ''' must use exactly these names.
    ''' </summary>
    Private Sub aralgusaraksts22_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Kluda

31:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija

120:    Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
130:    Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
140:    Label89.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Telefons")

149:    Me.Fields.Add("1")
150:    Me.Fields.Add("2")
160:    Me.Fields.Add("4")
170:    Me.Fields.Add("5")
180:    Me.Fields.Add("6")

400:    cmd.CommandText = "SELECT PersNotikID, NMRNr AS PK, Vards + ' ' + Name AS VU, SDatums AS DMG, PersNotikKods AS ZK  " &
                          "FROM Personal, PersNotik  " &
                          "WHERE Personal.PersonalID = PersNotik.PersonalID AND  " &
                          "val(PersNotikKods) < 10000 AND val(PersNotikKods) > 0  " &
                          "AND SDatums >= ? AND  " &
                          "SDatums <= ? " &
                          " Order BY SDatums, PersNotikKods"
        ' Clearing stops a reused cmd from carrying earlier values; OleDb binds the ? placeholders
        ' by position, so the start date must be added before the end date whatever names they are
        ' given.
        cmd.Parameters.Clear()
        cmd.Parameters.Add("@NoDatums", OleDb.OleDbType.Date).Value = frmalguatskaites.DateTimePicker1.Value.Date
        ' Extends the end to the last second of the chosen day: the picked date at midnight, plus
        ' one day, minus one second, gives 23:59:59 of that same day, so records stamped during
        ' that day still pass SDatums <= ?.
        cmd.Parameters.Add("@LidzDatums", OleDb.OleDbType.Date).Value = frmalguatskaites.DateTimePicker2.Value.Date.AddDays(1).AddSeconds(-1)

1101:   dread = cmd.ExecuteReader

9000:   Exit Sub
' Reached on any error; the call reports the failure and clears it, and dread stays unopened if
' the error came before ExecuteReader.
Kluda:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ActiveReport_DataInitialize", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Called once per report row; setting EOF to True tells the report there are no more rows. The
    ''' Static counter i keeps its value between calls on the same instance, so consecutive rows get
    ''' 1, 2, 3 and so on.
    ''' </summary>
    Private Sub aralgusaraksts22_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kluda

20:     Static i As Integer = 1

30:     eArgs.EOF = False

50:     If dread.Read = False Then
60:         eArgs.EOF = True
            ' Releases the reader and the command as soon as the last row has been read.
            dread.Close()
            cmd.Dispose()
70:         Exit Sub
        End If
100:    Me.Fields("1").Value = i
110:    Me.Fields("2").Value = CStr(dread("PK"))
130:    Me.Fields("4").Value = CStr(dread("VU"))
140:    Me.Fields("5").Value = CDate(dread("DMG"))
150:    Me.Fields("6").Value = CStr(dread("ZK"))

160:    i += 1

9000:   Exit Sub
' A DBNull column makes CStr or CDate raise an error, which lands here; setting EOF below then
' ends the report at that row.
Kluda:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
        ' The null checks cover an error raised before dread was opened or cmd was set.
        If dread IsNot Nothing Then dread.Close()
        If cmd IsNot Nothing Then cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Passes the report to arDruka.arSetPortrets; any failure is reported and cleared, so the
    ''' report still runs.
    ''' </summary>
    Private Sub aralgusaraksts22_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kluda

100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

        ' Keeps the normal path from falling through into the error handler below.
        Exit Sub
Kluda:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
