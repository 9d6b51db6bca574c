' Builds a report of lines for report code 250. DataInitialize reads each matching report line
' joined to its account and works out the line's amount from the account's turnovers over the two
' dates picked on frmpar02v2. It stores every column in parallel class-level arrays. FetchData
' then hands those arrays to the report one row per call, so the arrays must be filled in
' DataInitialize before any fetch. ReportStart passes the report to
' Zalktis_Citi.arDruka.arSetPortrets, and each handler sends errors to ErrorSystem.Kluda.
Imports Zalktis
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Data.OleDb
Public Class arpar02v2_atsifr


    ''' <summary>
    ''' Reads the report lines in Parskveids order and works out Summa from the Skaitisana code. "A"
    ''' is tested before "S", "D" before "K", and "+" before "-". For "A", Saldoapr with DTA or KTA
    ''' gives the amount directly. For "S", both DTB and KTB are fetched and only a positive excess
    ''' on the chosen side is kept. For example, DTkopa=500 and KTkopa=200 give 300 for "SD+", -300
    ''' for "SD-" and 0 for "SK+". A code with none of these letters leaves Summa at 0.
    ''' </summary>
    Private Sub arpar02v2_atsifr_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo EndSub

50:     Dim DB2est As New OleDbCommand("", DBcnn)
51:     Dim DB2reader As OleDbDataReader
52:     Dim i As Integer = 0
53:     Dim datums1 As Date = frmpar02v2.DateTimePicker1.Value
54:     Dim datums2 As Date = frmpar02v2.DateTimePicker2.Value
56:     Dim DTkopa As Decimal

        'uzņēmuma nosaukums
100:    Label158.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
        'uzņēmuma reģ. nr.
110:    Label152.Text = "Reģ.Nr. " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
        'pārskata periods
120:    Label312.Text = "Pārskata periods: " & frmpar02v2.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis_Citi.Dažādi.Menesis(frmpar02v2.DateTimePicker1.Value.Month) & " - " & frmpar02v2.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis_Citi.Dažādi.Menesis(frmpar02v2.DateTimePicker2.Value.Month)


150:    DB2est.CommandText = ("Select * FROM Parskats, Parskchild, Account  WHERE Parskatkods=250 " & _
                              " AND Parskats.ParskID=Parskchild.ParskID " & _
                              " AND Parskkonts=Konts " & _
                              " ORDER BY Parskveids")

160:    DB2reader = DB2est.ExecuteReader

170:    Do While DB2reader.Read
200:        Numurs(i) = DB2reader.Item("Parskrinda1")
210:        RindaNosaukums(i) = DB2reader.Item("Parskrinda2")
211:        ParskID(i) = DB2reader.Item("Parskats.ParskID")
220:        Konts(i) = DB2reader.Item("Parskkonts")
221:        KontsNosaukums(i) = DB2reader.Item("Nosaukums")
230:        Skaitisana(i) = DB2reader.Item("Skaitisana")

540:        If InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "A") > 0 Then
550:            If InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "D") > 0 Then
560:                If InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "+") > 0 Then
570:                    Summa(i) = Zalktis_DB.DatuIegūšana.Saldoapr("DTA", DB2reader.Item("Parskkonts"), datums1, datums2, "Ls", -1)
580:                ElseIf InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "-") > 0 Then
590:                    Summa(i) = -Zalktis_DB.DatuIegūšana.Saldoapr("DTA", DB2reader.Item("Parskkonts"), datums1, datums2, "Ls", -1)
600:                End If
610:            ElseIf InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "K") > 0 Then
620:                If InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "+") > 0 Then
630:                    Summa(i) = Zalktis_DB.DatuIegūšana.Saldoapr("KTA", DB2reader.Item("Parskkonts"), datums1, datums2, "Ls", -1)
640:                ElseIf InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "-") > 0 Then
650:                    Summa(i) = -Zalktis_DB.DatuIegūšana.Saldoapr("KTA", DB2reader.Item("Parskkonts"), datums1, datums2, "Ls", -1)
660:                End If
670:            End If
680:        ElseIf InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "S") > 0 Then
690:            DTkopa = Zalktis_DB.DatuIegūšana.Saldoapr("DTB", DB2reader.Item("Parskkonts"), datums1, datums2, "Ls", -1)
710:            Dim KTkopa As Decimal = Zalktis_DB.DatuIegūšana.Saldoapr("KTB", DB2reader.Item("Parskkonts"), datums1, datums2, "Ls", -1)
720:            If InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "D") > 0 Then
730:                If InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "+") > 0 Then
740:                    Summa(i) = IIf(DTkopa > KTkopa, DTkopa - KTkopa, 0)
750:                ElseIf InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "-") > 0 Then
760:                    Summa(i) = -CDec(IIf(DTkopa > KTkopa, DTkopa - KTkopa, 0))
770:                End If
780:            ElseIf InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "K") > 0 Then
790:                If InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "+") > 0 Then
800:                    Summa(i) = IIf(KTkopa > DTkopa, KTkopa - DTkopa, 0)
810:                ElseIf InStr(UCase(CStr(DB2reader.Item("Skaitisana"))), "-") > 0 Then
820:                    Summa(i) = -CDec(IIf(KTkopa > DTkopa, KTkopa - DTkopa, 0))
830:                End If
840:            End If

850:        End If

860:        i = i + 1
870:        If i = Apjoms Then
                ' Stops after Apjoms rows (400), so the reader never writes past the arrays.
                Exit Do
            End If
880:    Loop

950:    DB2reader.Close()
960:    DB2est.Dispose()

        ' Declares the field names that FetchData fills by name; the names must match the keys
        ' used there.
        Me.Fields.Add("Numurs")
        Me.Fields.Add("RindaNosaukums")
        Me.Fields.Add("ParskID")
        Me.Fields.Add("Konts")
        Me.Fields.Add("KontsNosaukums")
        Me.Fields.Add("Skaitisana")
        Me.Fields.Add("Summa")

9000:   Exit Sub

' Any runtime error in the handler jumps here. Kluda records it with the Erl line number, and then
' the database objects are released.
EndSub:
9010:   Zalktis_Citi.ErrorSystem.Kluda("arpar02v2_atsifr", "arpar02v2_atsifr_DataInitialize", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
        ' The reader may never have been opened if the error came before ExecuteReader, so it is
        ' checked before Close.
        If Not DB2reader Is Nothing AndAlso Not DB2reader.IsClosed Then DB2reader.Close()
        DB2est.Dispose()

    End Sub


    ''' <summary>
    ''' All arrays below are declared with upper bound Apjoms. DataInitialize fills them from index
    ''' 0, and FetchData reads them in the same order.
    ''' </summary>
    Dim Apjoms As Integer = 400
    ''' <summary>
    ''' Slots past the last loaded row stay Nothing, and in VB Nothing equals "". FetchData uses
    ''' this as its end-of-data marker.
    ''' </summary>
    Dim Numurs(Apjoms) As String
    Dim RindaNosaukums(Apjoms) As String
    Dim ParskID(Apjoms) As String
    Dim Konts(Apjoms) As String
    Dim KontsNosaukums(Apjoms) As String
    Dim Skaitisana(Apjoms) As String
    ''' <summary>
    ''' Decimal slots default to 0, which is the amount kept when no Skaitisana rule matches.
    ''' </summary>
    Dim Summa(Apjoms) As Decimal

    ''' <summary>
    ''' Called by the report once per row. Each call copies the array entries at the current index
    ''' into the report fields, until an empty Numurs ends the data.
    ''' </summary>
    Private Sub arpar02v2_atsifr_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        '
        '******************************************************************
        '       Atskaite par02v2_atsifr
        '*******************************************************************
        '
10:     On Error GoTo EndSub


        ' Static keeps the row index between FetchData calls, so each call moves on to the next
        ' stored line instead of starting at 0 again.
        Static i As Integer = 0

30:     eArgs.EOF = False
        '
50:     If Numurs(i) = "" Then
            'rādīt līdz EOF
60:         eArgs.EOF = True
70:         Exit Sub
        End If

        ' The values are assigned to the fields that DataInitialize added, in the same column
        ' order.
        Me.Fields("Numurs").Value = Numurs(i)
        Me.Fields("RindaNosaukums").Value = RindaNosaukums(i)
        Me.Fields("ParskID").Value = ParskID(i)
        Me.Fields("Konts").Value = Konts(i)
        Me.Fields("KontsNosaukums").Value = KontsNosaukums(i)
        Me.Fields("Skaitisana").Value = Skaitisana(i)
        Me.Fields("Summa").Value = Summa(i)
        ' The index moves forward only after a row has been handed over; the EOF path above exits
        ' before this line.
        i = i + 1

9000:   Exit Sub

EndSub:
9010:   Zalktis_Citi.ErrorSystem.Kluda("arpar02v2_atsifr", "arpar02v1_atsifr_FetchData", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
        eArgs.EOF = True

    End Sub


    ''' <summary>
    ''' Runs once before rendering and hands the report to arSetPortrets for its print settings.
    ''' </summary>
    Private Sub arpar02v2_atsifr_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo EndSub

100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
' Errors here are logged under the name ReportStart, and the report continues without stopping.
EndSub:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpar02v2_atsifr", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
