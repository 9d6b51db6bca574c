' Builds a bank-account report. It lists booked entries of type 1 for one account over a date
' range, with each Hrono record's Hronokont amounts summed into one row. DataInitialize reads the
' account, currency and dates from frmbankaAR, builds the query and opens a reader on the shared
' command. FetchData then moves one row per call into five report fields until the reader runs
' out. Every handler sends errors to ErrorSystem.Kluda.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Data.OleDb


Public Class arbanka2
    ''' <summary>
    ''' Shared by DataInitialize, which runs the query, and FetchData, which disposes of it at end
    ''' of data or on error.
    ''' </summary>
    Dim cmd As New OleDbCommand("", DBcnn)
    Dim dread As OleDbDataReader

    ''' <summary>
    ''' The window is strict on both ends: dates 03/01 and 03/31 select Datums after 03/01 2:00 PM
    ''' and before 03/31 4:00 PM. Val keeps only the leading number of the combo text, so "12345
    ''' Bank" matches KKonts '12345'.
    ''' </summary>
    Private Sub arbanka2_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

10:     On Error GoTo Errors_Renamed

        ' *** Mainigie
20:     Dim sSQL As String

        ' *** Lapa
110:    Me.PageSettings.Orientation = PageOrientation.Portrait

        ' *** Iestatam galveni
130:    Label9.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
140:    Label10.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
        ' *** Uzraksts pasakumi
150:    Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()


        ' ****** Iestatam HEADER *******
160:    Label11.Text = frmbankaAR.Combo1.Text    ' *** Konta nr
170:    Label28.Text = "Valūta: " & CStr(frmbankaAR.Combo1.Tag)


        '****** Izvelamies kolonnas ****
230:    Me.Fields.Add("1")    ' *** Datums
240:    Me.Fields.Add("2")    ' *** Numurs
250:    Me.Fields.Add("3")    ' *** Klients
260:    Me.Fields.Add("4")    ' *** Pamatojums
270:    Me.Fields.Add("5")    ' *** Summa

300:    sSQL = "SELECT Hrono.HronoID, Datums, Docnr AS Numurs, "
310:    sSQL = sSQL & " Name + ' ' + Vards AS Klients, Pamatojums, SUM(Hronokont.Summa) AS Summa "
320:    sSQL = sSQL & " FROM Hrono, Hronokont, Personal "
330:    sSQL = sSQL & " WHERE KKonts = '" & CStr(Val(frmbankaAR.Combo1.Text)).Trim
350:    sSQL = sSQL & "' AND Hrono.HronoID = Hronokont.HronoID"
360:    sSQL = sSQL & " AND Hrono.Kontets = 1"
361:    sSQL = sSQL & " AND Hrono.Tips = 1"
370:    sSQL = sSQL & " AND Hrono.PersonalID = Personal.PersonalID"
380:    sSQL = sSQL & " AND Hrono.Datums > #"
390:    sSQL = sSQL & frmbankaAR.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
400:    sSQL = sSQL & " AND Hrono.Datums < #"
410:    sSQL = sSQL & frmbankaAR.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
420:    sSQL = sSQL & " GROUP BY Hrono.HronoID, Datums, Docnr, Name, Vards, Pamatojums "
690:    sSQL = sSQL & " ORDER BY Datums, Docnr"

700:    cmd.CommandText = sSQL
710:    dread = cmd.ExecuteReader

9000:   Exit Sub

' Logs the handler name, the failing line label and the error details, then returns normally.
Errors_Renamed:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arbanka2", "DataInitialize", Erl(), Err().Number, Err().Source, Err().Description)
9040:   Err().Clear()
    End Sub


    ''' <summary>
    ''' Each call supplies one record. A null Datums or Summa fails the CDate or CDec conversion and
    ''' goes to the error handler.
    ''' </summary>
    Private Sub arbanka2_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo Errors_Renamed

30:     eArgs.EOF = False

50:     If dread.Read = False Then
60:         eArgs.EOF = True
61:         dread.Close()
62:         cmd.Dispose()
70:         Exit Sub
        End If

        ' *** Datums, numurs
100:    Me.Fields("1").Value = CDate(dread("Datums"))
110:    Me.Fields("2").Value = dread("Numurs").ToString()
120:    Me.Fields("3").Value = dread("Klients").ToString()
130:    Me.Fields("4").Value = dread("Pamatojums").ToString()
140:    Me.Fields("5").Value = CDec(dread("Summa"))

9000:   Exit Sub

' Any error ends the report by setting EOF, then releases the reader and the command.
Errors_Renamed:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arbanka2", "FetchData", Erl(), Err().Number, Err().Source, Err().Description)
9040:   Err().Clear()
9060:   eArgs.EOF = True
9070:   If dread IsNot Nothing Then dread.Close()
9080:   cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the shared portrait page setup to this report.
    ''' </summary>
    Private Sub arbanka2_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

10:     On Error GoTo Errors_Renamed

100:    Call Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub

Errors_Renamed:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arbanka2", "ReportStart", Erl(), Err().Number, Err().Source, Err().Description)
9040:   Err().Clear()
    End Sub

End Class
