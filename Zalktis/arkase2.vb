' Produces a cash-account report from a UNION of three grouped queries over Hrono, Hronokont and
' Personal, using the account selected in frmkasear. DataInitialize sets the header labels,
' declares six unbound fields and opens a data reader. FetchData then moves one row per call into
' those fields, and closes the reader and disposes the command once no rows remain. Both methods
' share the cmd and dread fields, so the reader must be opened before the first fetch.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Aggregates
Imports System.Drawing.Printing
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arkase2
#Region "Main"
    ''' <summary>
    ''' The command is created with empty text; DataInitialize fills it in and FetchData disposes it
    ''' when the data ends or fails.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Opened in DataInitialize and read forward only, one row per FetchData call.
    ''' </summary>
    Dim dread As OleDb.OleDbDataReader

    ''' <summary>
    ''' The three UNION branches cover the account being on the debit side only, the credit side
    ''' only, or both sides. In the last case the same sum fills both Debets and Kredits. Only rows
    ''' dated after 2:00 PM on the first picker day and before 4:00 PM on the second are kept.
    ''' Combo2 indexes 0 to 2 filter on T; any other index adds no filter.
    ''' </summary>
    Private Sub arkase2_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
20:     Dim sSQL As String

110:    Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
130:    Label9.Text = DatuIegūšana.GetAtslega("Company")
140:    Label10.Text = DatuIegūšana.GetAtslega("NMR")
150:    Label3.Text = Dažādi.ZalktisVersija()

160:    Label11.Text = frmkasear.Combo1.Text
170:    Label19.Text = frmkasear.Combo1.Tag
180:    Label4.Text = "laikā no " & frmkasear.DateTimePicker1.Value.ToString("dd/MM/yyyy") & " līdz " & frmkasear.DateTimePicker2.Value.ToString("dd/MM/yyyy")

230:    Me.Fields.Add("1")
240:    Me.Fields.Add("2")
250:    Me.Fields.Add("3")
260:    Me.Fields.Add("4")
270:    Me.Fields.Add("5")
280:    Me.Fields.Add("6")

300:    sSQL = "SELECT Hrono.HronoID, Hrono.Tips as T, Datums AS Datums, Docnr AS Numurs, "
310:    sSQL = sSQL & " Name + ' ' + Vards AS Klients, Pamatojums, Sum(Hronokont.Summa) AS Debets, 0 AS Kredits "
320:    sSQL = sSQL & " FROM Hrono, Hronokont, Personal "
330:    sSQL = sSQL & " WHERE DKonts = ?"
340:    sSQL = sSQL & " AND KKonts <> ?"
350:    sSQL = sSQL & " AND Hrono.HronoID = Hronokont.HronoID"
360:    sSQL = sSQL & " AND Hrono.Kontets = 1"
370:    sSQL = sSQL & " AND Hrono.PersonalID = Personal.PersonalID"
380:    sSQL = sSQL & " AND Hrono.Datums > #"
390:    sSQL = sSQL & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
400:    sSQL = sSQL & " AND Hrono.Datums < #"
410:    sSQL = sSQL & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
420:    sSQL = sSQL & " GROUP BY Hrono.HronoID, Hrono.Tips, Datums, Docnr, Name, Vards, Pamatojums "

500:    sSQL = sSQL & "UNION ALL SELECT Hrono.HronoID, Hrono.Tips as T, Datums AS Datums, Docnr AS Numurs, "
510:    sSQL = sSQL & " Name + ' ' + Vards AS Klients, Pamatojums, 0 AS Debets, Sum(Hronokont.Summa) AS Kredits "
520:    sSQL = sSQL & " FROM Hrono, Hronokont, Personal "
530:    sSQL = sSQL & " WHERE DKonts <> ?"
540:    sSQL = sSQL & " AND KKonts = ?"
550:    sSQL = sSQL & " AND Hrono.HronoID = Hronokont.HronoID"
560:    sSQL = sSQL & " AND Hrono.Kontets = 1"
570:    sSQL = sSQL & " AND Hrono.PersonalID = Personal.PersonalID"
580:    sSQL = sSQL & " AND Hrono.Datums > #"
590:    sSQL = sSQL & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
600:    sSQL = sSQL & " AND Hrono.Datums < #"
610:    sSQL = sSQL & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
620:    sSQL = sSQL & " GROUP BY Hrono.HronoID, Hrono.Tips, Datums, Docnr, Name, Vards, Pamatojums "

700:    sSQL = sSQL & "UNION ALL SELECT Hrono.HronoID, Hrono.Tips as T, Datums AS Datums, Docnr AS Numurs, "
710:    sSQL = sSQL & " Name + ' ' + Vards AS Klients, Pamatojums, Sum(Hronokont.Summa) AS Debets, Sum(Hronokont.Summa) AS Kredits "
720:    sSQL = sSQL & " FROM Hrono, Hronokont, Personal "
730:    sSQL = sSQL & " WHERE DKonts = ?"
740:    sSQL = sSQL & " AND KKonts = ?"
750:    sSQL = sSQL & " AND Hrono.HronoID = Hronokont.HronoID"
760:    sSQL = sSQL & " AND Hrono.Kontets = 1"
770:    sSQL = sSQL & " AND Hrono.PersonalID = Personal.PersonalID"
780:    sSQL = sSQL & " AND Hrono.Datums > #"
790:    sSQL = sSQL & frmkasear.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
800:    sSQL = sSQL & " AND Hrono.Datums < #"
810:    sSQL = sSQL & frmkasear.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
820:    sSQL = sSQL & " GROUP BY Hrono.HronoID, Hrono.Tips, Datums, Docnr, Name, Vards, Pamatojums "

830:    sSQL = "SELECT * FROM (" & sSQL & ") "

840:    If frmkasear.Combo2.SelectedIndex = 0 Then sSQL = sSQL & "WHERE (T = 4) OR (T = 5) "
850:    If frmkasear.Combo2.SelectedIndex = 1 Then sSQL = sSQL & "WHERE T = 4 "
860:    If frmkasear.Combo2.SelectedIndex = 2 Then sSQL = sSQL & "WHERE T = 5 "

870:    sSQL = sSQL & " ORDER BY Datums, Numurs"
880:    Me.cmd.CommandText = sSQL
        ' The command is a field, so its parameters are cleared to leave exactly the six this
        ' query needs.
        Me.cmd.Parameters.Clear()
        ' OleDb binds "?" by position. The query has six placeholders, and all of them get the
        ' same account value, so only the count matters.
        For i As Integer = 1 To 6
            ' The account value is looked up by Combo1's selected index. If that index is -1 or
            ' past the list, the lookup raises an error and control jumps to ErrorHandler.
            Me.cmd.Parameters.AddWithValue("?", frmkasear.KontsSarakstsPieCombo1(frmkasear.Combo1.SelectedIndex))
        Next
890:    dread = cmd.ExecuteReader

9000:   Exit Sub
' Errors are logged with the numbered line from Erl and then cleared. dread may then stay
' unopened, so the first FetchData call fails, and its handler ends the report.
ErrorHandler:
9030:   ErrorSystem.Kluda(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodInfo.GetCurrentMethod.Name, "ActiveReport_DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Each call supplies one record. When Read returns False, setting EOF ends the report, and the
    ''' reader and command are released.
    ''' </summary>
    Private Sub arkase2_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
30:     eArgs.EOF = False

50:     If Not dread.Read Then
60:         eArgs.EOF = True
70:         dread.Close()
80:         cmd.Dispose()
90:         Exit Sub
        End If

100:    Me.Fields.Item("1").Value = CDate(dread.Item("Datums"))
110:    Me.Fields.Item("2").Value = dread.Item("Numurs").ToString()
120:    Me.Fields.Item("3").Value = dread.Item("Klients").ToString()
130:    Me.Fields.Item("4").Value = dread.Item("Pamatojums").ToString()
140:    Me.Fields.Item("5").Value = CDec(dread.Item("Debets"))
150:    Me.Fields.Item("6").Value = CDec(dread.Item("Kredits"))
160:
9000:   Exit Sub
' Any read or conversion failure, such as CDate or CDec on a null column, is logged. EOF is set so
' the report stops instead of fetching again. The null check covers a reader that DataInitialize
' never opened.
ErrorHandler:
9030:   ErrorSystem.Kluda(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodInfo.GetCurrentMethod.Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
9062:   If dread IsNot Nothing Then dread.Close()
9064:   cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Page setup is passed on to arDruka.arSetPortrets; DataInitialize separately sets the
    ''' orientation to portrait.
    ''' </summary>
    Private Sub arkase2_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
' The failure is only logged, and the report continues with whatever page settings it has.
ErrorHandler:
9030:   ErrorSystem.Kluda(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodInfo.GetCurrentMethod.Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

#End Region

End Class
