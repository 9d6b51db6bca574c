' Builds a report of account figures from report definition 210, showing one row per account line.
' When data is initialized, it reads the definition rows, computes each row's amount from its
' Skaitisana code and the chosen period, and stores everything in parallel arrays. FetchData then
' hands out those arrays one row at a time until it reaches an unfilled slot. Each handler logs
' errors through Kluda and clears them, so the report does not stop.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_Citi.ErrorSystem
Imports Zalktis.Zalktis_DB.DatuIegūšana

Public Class arpar011_atsifr
    ''' <summary>
    ''' Apjoms caps how many rows are read. Dim (Apjoms) gives Apjoms+1 slots, and the read loop
    ''' stops at Apjoms, so at least the last slot stays Nothing. FetchData relies on that slot to
    ''' end the report.
    ''' </summary>
    Dim Apjoms As Integer = 300
    ''' <summary>
    ''' The arrays run in parallel: the same index holds one report row across all of them.
    ''' DataInitialize fills them and FetchData reads them in the same order.
    ''' </summary>
    Dim Numurs(Apjoms) As String
    Dim RindaNosaukums(Apjoms) As String
    Dim ParskID(Apjoms) As String
    Dim Konts(Apjoms) As String
    Dim KontsNosaukums(Apjoms) As String
    Dim Skaitisana(Apjoms) As String
    ''' <summary>
    ''' A code containing A or S but no matching D/K and +/- combination leaves Summa at its default
    ''' of 0.
    ''' </summary>
    Dim Summa(Apjoms) As Decimal

    ''' <summary>
    ''' If Check1 is ticked, the end date used for the sums moves back one day, but the header
    ''' period label still shows the raw picker dates. With an S code, if DTB=500 and KTB=200, then
    ''' SD+ gives 300, SD- gives -300 and SK+ gives 0. A codes take one Saldoapr figure directly,
    ''' with the sign set by + or -.
    ''' </summary>
    Private Sub arpar011_atsifr_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

10:     On Error GoTo Err_

50:     Dim Kom As New OleDb.OleDbCommand("", DBcnn)
51:     Dim Dati As OleDb.OleDbDataReader
52:     Dim i As Integer = 0
53:     Dim d1 As Date = frmpar011.DateTimePicker1.Value
54:     Dim d2 As Date = frmpar011.DateTimePicker2.Value

55:     If frmpar011.Check1.CheckState = CheckState.Checked Then d2 = DateAdd(DateInterval.Day, -1, d2)
56:
100:    Label158.Text = GetAtslega("Company")

110:    Label152.Text = "Reģ.Nr. " + GetAtslega("NMR")
120:    Label312.Text = "Pārskata periods: " + frmpar011.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") + Menesis(frmpar011.DateTimePicker1.Value.Month) + " - " + frmpar011.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") + Menesis(frmpar011.DateTimePicker2.Value.Month)

150:    Kom.CommandText = "Select * FROM Parskats, Parskchild, Account " & _
                         " WHERE Parskatkods=210 " & _
                         " AND Parskats.ParskID=Parskchild.ParskID " & _
                         " AND Parskkonts=Konts " & _
                         " ORDER BY Parskveids"

160:    Dati = Kom.ExecuteReader
170:    Do While Dati.Read
200:        Numurs(i) = Dati("Parskrinda1")
210:        RindaNosaukums(i) = Dati("Parskrinda2")
211:        ParskID(i) = Dati("Parskats.ParskID")
220:        Konts(i) = Dati("Parskkonts")
221:        KontsNosaukums(i) = Dati("Nosaukums")
230:        Skaitisana(i) = Dati("Skaitisana")
540:        If InStr(UCase(Dati("Skaitisana")), "A") > 0 Then
550:            If InStr(UCase(Dati("Skaitisana")), "D") > 0 Then
560:                If InStr(UCase(Dati("Skaitisana")), "+") > 0 Then
570:                    Summa(i) = Saldoapr("DTA", Dati("Parskkonts"), d1, d2, "Ls", -1)
580:                ElseIf InStr(UCase(Dati("Skaitisana")), "-") > 0 Then
590:                    Summa(i) = -Saldoapr("DTA", Dati("Parskkonts"), d1, d2, "Ls", -1)
600:                End If
610:            ElseIf InStr(UCase(Dati("Skaitisana")), "K") > 0 Then
620:                If InStr(UCase(Dati("Skaitisana")), "+") > 0 Then
630:                    Summa(i) = Saldoapr("KTA", Dati("Parskkonts"), d1, d2, "Ls", -1)
640:                ElseIf InStr(UCase(Dati("Skaitisana")), "-") > 0 Then
650:                    Summa(i) = -Saldoapr("KTA", Dati("Parskkonts"), d1, d2, "Ls", -1)
660:                End If
670:            End If
680:        ElseIf InStr(UCase(Dati("Skaitisana")), "S") > 0 Then
690:            Dim DTB As Decimal = Saldoapr("DTB", Dati("Parskkonts"), d1, d2, "Ls", -1)
710:            Dim KTB As Decimal = Saldoapr("KTB", Dati("Parskkonts"), d1, d2, "Ls", -1)
720:            If InStr(UCase(Dati("Skaitisana")), "D") > 0 Then
730:                If InStr(UCase(Dati("Skaitisana")), "+") > 0 Then
740:                    Summa(i) = IIf(DTB > KTB, DTB - KTB, 0)
750:                ElseIf InStr(UCase(Dati("Skaitisana")), "-") > 0 Then
760:                    Summa(i) = -CDec(IIf(DTB > KTB, DTB - KTB, 0))
770:                End If
780:            ElseIf InStr(UCase(Dati("Skaitisana")), "K") > 0 Then
790:                If InStr(UCase(Dati("Skaitisana")), "+") > 0 Then
800:                    Summa(i) = IIf(KTB > DTB, KTB - DTB, 0)
810:                ElseIf InStr(UCase(Dati("Skaitisana")), "-") > 0 Then
820:                    Summa(i) = -CDec(IIf(KTB > DTB, KTB - DTB, 0))
830:                End If
840:            End If
850:        End If
860:        i = i + 1
870:        If i = Apjoms Then Exit Do
880:    Loop

950:    Dati.Close()
960:    Kom.Dispose()

        ' The fields are registered after loading, and their names must match the ones FetchData
        ' assigns.
        Me.Fields.Add("Numurs")
        Me.Fields.Add("RindaNosaukums")
        Me.Fields.Add("ParskID")
        Me.Fields.Add("Konts")
        Me.Fields.Add("KontsNosaukums")
        Me.Fields.Add("Skaitisana")
        Me.Fields.Add("Summa")

9000:   Exit Sub
' After logging, the reader and command are closed here, because the normal path that closes them
' was skipped.
Err_:
9010:   Kluda("arpar011_atsifr", "arpar011_atsifr_DataInitialize", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
        ' The checks are needed because the error may occur before the reader was opened.
        If Not Dati Is Nothing AndAlso Not Dati.IsClosed Then Dati.Close()
        If Not Kom Is Nothing Then Kom.Dispose()
    End Sub

    Private Sub arpar011_atsifr_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo Err_

        ' Static keeps the row position between FetchData calls, one call per row. In VB, an
        ' unfilled Nothing slot compares equal to "", which signals EOF.
        Static i As Integer = 0
30:     eArgs.EOF = False

50:     If Numurs(i) = "" Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

        Me.Fields("Numurs").Value = Numurs(i)
        Me.Fields("RindaNosaukums").Value = RindaNosaukums(i)
        Me.Fields("ParskID").Value = ParskID(i)
        Me.Fields("Konts").Value = Konts(i)
        Me.Fields("KontsNosaukums").Value = KontsNosaukums(i)
        Me.Fields("Skaitisana").Value = Skaitisana(i)
        Me.Fields("Summa").Value = Summa(i)

        ' Advancing the index here makes the next FetchData call return the following stored row.
        i = i + 1

9000:   Exit Sub
Err_:
9010:   Kluda("arpar011_atsifr", "arpar011_atsifr_FetchData", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Before rendering, the report is passed to arDruka.arSetPortrets. Errors are logged the same
    ''' way as in the other handlers.
    ''' </summary>
    Private Sub arpar011_atsifr_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

10:     On Error GoTo Err_

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
Err_:
9030:   Kluda("arpar011_atsifr", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
