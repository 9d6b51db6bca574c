' Builds a printed summary for one payroll list, chosen by the current row of the payroll reports
' grid. DataInitialize fills the header labels, registers the Kods and Summa fields and leaves a
' reader open over IIN sums grouped by PersNotik.Teksts. FetchData copies one grouped row per call
' from that shared reader. When the rows run out, it closes the reader and disposes the shared
' command.
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.Export.Pdf.Section
Imports GrapeCity.ActiveReports.Extensibility.Rendering
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.PageReportModel
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class aralgusaraksts8

    ''' <summary>
    ''' The same command runs both queries, so its parameters must be reset before each one.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Stays open after DataInitialize so FetchData can keep reading the grouped rows.
    ''' </summary>
    Dim dread As OleDb.OleDbDataReader

    Private Sub aralgusaraksts8_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize

10:     On Error GoTo ErrorHandler
11:

50:     Label15.Text = DatuIegūšana.GetAtslega("Company")
60:     Label16.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
70:     Label17.Text = DatuIegūšana.GetAtslega("NMR")


100:    cmd.CommandText = "SELECT * FROM Algassaraksts WHERE AlgassarakstsID = ?"
        ' The reader is reused, so this clears the old parameter; OleDb binds the ? by position,
        ' not by name.
        cmd.Parameters.Clear()
        ' Column 0 of the grid's current row is the list ID, and the same value is used for both
        ' queries.
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmAlguAtskaites.IGrid2.Cells(frmAlguAtskaites.IGrid2.CurRow.Index, 0).Value)
101:    dread = cmd.ExecuteReader
102:    dread.Read()

120:    Label32.Text = dread("Numurs")
130:    Label33.Text = "Par periodu: " & CDate(dread("AprMenesis")).Year & ".gada " & Dažādi.Menesi(CDate(dread("AprMenesis")).Month)
140:    dread.Close()

190:    Label3.Text = Dažādi.ZalktisVersija()

200:    Me.Fields.Add("Kods")
210:    Me.Fields.Add("Summa")

300:    Dim SQLstring As String = "SELECT SUM(IIN) AS Summa, PersNotik.Teksts as Kods  "
320:    SQLstring = SQLstring & "FROM Alga, Personal, PersNotik "
330:    SQLstring = SQLstring & "WHERE Alga.PersonalID = Personal.PersonalID AND Personal.PersonalID=PersNotik.PersonalID AND PersNotikKods = '10024' AND AlgassarakstsID = ?"
340:    SQLstring = SQLstring & " GROUP BY PersNotik.Teksts ORDER BY PersNotik.teksts"
350:    cmd.CommandText = SQLstring
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmAlguAtskaites.IGrid2.Cells(frmAlguAtskaites.IGrid2.CurRow.Index, 0).Value)
360:    dread = cmd.ExecuteReader
9000:   Exit Sub

' Logs the error with the line label from Erl, then returns without rethrowing.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts8", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Each call moves the reader one row and sets the fields as strings; EOF True ends the detail
    ''' rows.
    ''' </summary>
    Private Sub aralgusaraksts8_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo ErrorHandler

20:     Static i As Integer = 1

30:     eArgs.EOF = False

50:     If dread.Read = False Then
            ' A finished report never calls this again, so the reader and command are released
            ' here.
            dread.Close()
            cmd.Dispose()
60:         eArgs.EOF = True
70:         Exit Sub
        End If

101:    Fields("Kods").Value = CStr(dread("Kods"))
102:    Fields("Summa").Value = CStr(dread("Summa"))

9000:   Exit Sub

ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts8", "aralgusaraksts8_FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
        ' The reader may be unset or already closed, depending on where the error happened.
        If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
        cmd.Dispose()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Page layout is set to portrait through the arDruka helper.
    ''' </summary>
    Private Sub aralgusaraksts8_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportStart

10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)
        Exit Sub

ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts8", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
