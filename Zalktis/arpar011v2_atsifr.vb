' Builds the lines of report code 212. DataInitialize reads each report-line-to-account mapping
' joined with the account table, works out a current-period amount and a one-year-earlier amount
' for each row, and keeps the results in the parallel arrays below under a shared index. It then
' registers one report field per array. FetchData hands the rows back one per call until it meets
' a blank row number, so DataInitialize must run first. The arrays are the only state the handlers
' share.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arpar011v2_atsifr
    ''' <summary>
    ''' Each array is declared with upper bound Apjoms, so it has Apjoms + 1 slots. The loading loop
    ''' fills at most Apjoms of them, which always leaves at least one Numurs slot unset for
    ''' FetchData to stop on.
    ''' </summary>
    Dim Apjoms As Integer = 300
    Dim Numurs(Apjoms) As String
    Dim RindaNosaukums(Apjoms) As String
    Dim ParskID(Apjoms) As String
    Dim Konts(Apjoms) As String
    Dim KontsNosaukums(Apjoms) As String
    Dim Skaitisana(Apjoms) As String
    ''' <summary>
    ''' Current-period amount per row. It stays 0 when the Skaitisana code matches none of the
    ''' letter branches.
    ''' </summary>
    Dim Summa(Apjoms) As Decimal
    ''' <summary>
    ''' The same calculation over the date range moved back one year.
    ''' </summary>
    Dim Summa1(Apjoms) As Decimal

    ''' <summary>
    ''' Letter tests on the upper-cased Skaitisana code choose the calculation: A is checked before
    ''' S, D before K, and + before -. With A, the amount is Saldoapr with DTA or KTA, negated for
    ''' -. With S, the DTB and KTB results are netted and only a positive excess on the requested
    ''' side counts. For example, Db 500 and Kr 200 give 300 for an S, D, + code and 0 for an S, K,
    ''' + code.
    ''' </summary>
    Private Sub arpar011v2_atsifr_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo err_

50:     Using cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)
51:         Dim Reader As OleDb.OleDbDataReader
52:         Dim i As Integer = 0
            ' Sakuma1 and Beigu1 are the same range moved back one year. When Check1 is checked,
            ' both end dates are pulled back by one more day.
            Dim Sakuma, Beigu, Sakuma1, Beigu1 As Date

53:         Sakuma = frmpar011v2.DateTimePicker1.Value
54:         Beigu = frmpar011v2.DateTimePicker2.Value
55:         Sakuma1 = DateAdd(DateInterval.Year, -1, frmpar011v2.DateTimePicker1.Value)
56:         Beigu1 = DateAdd(DateInterval.Year, -1, frmpar011v2.DateTimePicker2.Value)
57:         If frmpar011v2.Check1.CheckState = CheckState.Checked Then Beigu = DateAdd(DateInterval.Day, -1, Beigu)
58:         If frmpar011v2.Check1.CheckState = CheckState.Checked Then Beigu1 = DateAdd(DateInterval.Day, -1, Beigu1)
61:
100:        Label158.Text = GetAtslega("Company")
110:        Label152.Text = "Reģ.Nr. " & GetAtslega("NMR")
120:        Label312.Text = "Pārskata periods: " & frmpar011v2.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Menesis(frmpar011v2.DateTimePicker1.Value.Month) & " - " & frmpar011v2.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Menesis(frmpar011v2.DateTimePicker2.Value.Month)

150:        cmd.CommandText = "Select * FROM Parskats, Parskchild, Account  WHERE Parskatkods=212 " _
                & " AND Parskats.ParskID=Parskchild.ParskID " _
                & " AND Parskkonts = Konts " _
                & " ORDER BY Parskveids"

160:        Reader = cmd.ExecuteReader()
170:        Do While Reader.Read
200:            Numurs(i) = Reader("Parskrinda1")
210:            RindaNosaukums(i) = Reader("Parskrinda2")
211:            ParskID(i) = Reader("Parskats.ParskID")
220:            Konts(i) = Reader("Parskkonts")
221:            KontsNosaukums(i) = Reader("Nosaukums")
230:            Skaitisana(i) = Reader("Skaitisana")


540:            If InStr(UCase(CStr(Reader("Skaitisana"))), "A") > 0 Then 'Aktīvs
550:                If InStr(UCase(CStr(Reader("Skaitisana"))), "D") > 0 Then 'Aktīvs - debets
560:                    If InStr(UCase(CStr(Reader("Skaitisana"))), "+") > 0 Then 'Aktīvs - debets +
570:                        Summa(i) = Saldoapr("DTA", Reader("Parskkonts"), Sakuma, Beigu, "Ls", -1)
571:                        Summa1(i) = Saldoapr("DTA", Reader("Parskkonts"), Sakuma1, Beigu1, "Ls", -1)
580:                    ElseIf InStr(UCase(CStr(Reader("Skaitisana"))), "-") > 0 Then ' Aktīvs - debets -
590:                        Summa(i) = -Saldoapr("DTA", Reader("Parskkonts"), Sakuma, Beigu, "Ls", -1)
591:                        Summa1(i) = -Saldoapr("DTA", Reader("Parskkonts"), Sakuma1, Beigu1, "Ls", -1)
600:                    End If
610:                ElseIf InStr(UCase(CStr(Reader("Skaitisana"))), "K") > 0 Then 'Aktīvs- kredīts
620:                    If InStr(UCase(CStr(Reader("Skaitisana"))), "+") > 0 Then 'Aktīvs- kredīts +
630:                        Summa(i) = Saldoapr("KTA", Reader("Parskkonts"), Sakuma, Beigu, "Ls", -1)
631:                        Summa1(i) = Saldoapr("KTA", Reader("Parskkonts"), Sakuma1, Beigu1, "Ls", -1)
640:                    ElseIf InStr(UCase(CStr(Reader("Skaitisana"))), "-") > 0 Then 'Aktīvs- kredīts -
650:                        Summa(i) = -Saldoapr("KTA", Reader("Parskkonts"), Sakuma, Beigu, "Ls", -1)
651:                        Summa1(i) = -Saldoapr("KTA", Reader("Parskkonts"), Sakuma1, Beigu1, "Ls", -1)
660:                    End If
670:                End If
680:            ElseIf InStr(UCase(CStr(Reader("Skaitisana"))), "S") > 0 Then 'Saldo
690:                Dim Db As Decimal = Saldoapr("DTB", Reader("Parskkonts"), Sakuma, Beigu, "Ls", -1)
710:                Dim Kr As Decimal = Saldoapr("KTB", Reader("Parskkonts"), Sakuma, Beigu, "Ls", -1)
711:                Dim Db1 As Decimal = Saldoapr("DTB", Reader("Parskkonts"), Sakuma1, Beigu1, "Ls", -1)
712:                Dim Kr1 As Decimal = Saldoapr("KTB", Reader("Parskkonts"), Sakuma1, Beigu1, "Ls", -1)

720:                If InStr(UCase(CStr(Reader("Skaitisana"))), "D") > 0 Then 'Saldo - debets
730:                    If InStr(UCase(CStr(Reader("Skaitisana"))), "+") > 0 Then 'Saldo - debets+
740:                        Summa(i) = IIf(Db > Kr, Db - Kr, 0)
741:                        Summa1(i) = IIf(Db1 > Kr1, Db1 - Kr1, 0)
750:                    ElseIf InStr(UCase(CStr(Reader("Skaitisana"))), "-") > 0 Then 'Saldo- debets -
760:                        Summa(i) = -CDec(IIf(Db > Kr, Db - Kr, 0))
761:                        Summa1(i) = -CDec(IIf(Db1 > Kr1, Db1 - Kr1, 0))
770:                    End If
780:                ElseIf InStr(UCase(CStr(Reader("Skaitisana"))), "K") > 0 Then 'Saldo - kredīts
790:                    If InStr(UCase(CStr(Reader("Skaitisana"))), "+") > 0 Then 'Saldo - kredīts +
800:                        Summa(i) = IIf(Kr > Db, Kr - Db, 0)
801:                        Summa1(i) = IIf(Kr1 > Db1, Kr1 - Db1, 0)
810:                    ElseIf InStr(UCase(CStr(Reader("Skaitisana"))), "-") > 0 Then 'Saldo - kredīts -
820:                        Summa(i) = -CDec(IIf(Kr > Db, Kr - Db, 0))
821:                        Summa1(i) = -CDec(IIf(Kr1 > Db1, Kr1 - Db1, 0))
830:                    End If
840:                End If
850:            End If
860:            i = i + 1
870:            If i = Apjoms Then Exit Do
880:        Loop

950:        Reader.Close()
960:    End Using

1000:   Me.Fields.Add("Numurs")
1010:   Me.Fields.Add("RindaNosaukums")
1020:   Me.Fields.Add("ParskID")
1030:   Me.Fields.Add("Konts")
1040:   Me.Fields.Add("KontsNosaukums")
1050:   Me.Fields.Add("Skaitisana")
1060:   Me.Fields.Add("Summa")
1070:   Me.Fields.Add("Summa1")

9000:   Exit Sub
err_:
        Dim KludasRinda As Integer = Erl
9010:   Kluda("arpar011v2_atsifr", "arpar01_atsifr_DataInitialize", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
        ' Erl holds the numeric label of the failing line. An error before label 1000 (the query
        ' or a calculation) resumes at the Fields.Add block so the fields still get registered. An
        ' error from label 1000 on only gets logged, and the handler ends.
        If KludasRinda < 1000 Then Resume 1000
    End Sub

    ''' <summary>
    ''' A row whose Numurs is empty or unset marks the end of the data, so a blank Parskrinda1 in
    ''' the loaded rows would also end the report at that row.
    ''' </summary>
    Private Sub arpar011v2_atsifr_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo err_
        ' Static keeps the read position between FetchData calls on this report instance.
        Static ii As Integer = 0
30:     eArgs.EOF = False
50:     If Numurs(ii) = "" Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

        Me.Fields("Numurs").Value = Numurs(ii)
        Me.Fields("RindaNosaukums").Value = RindaNosaukums(ii)
        Me.Fields("ParskID").Value = ParskID(ii)
        Me.Fields("Konts").Value = Konts(ii)
        Me.Fields("KontsNosaukums").Value = KontsNosaukums(ii)
        Me.Fields("Skaitisana").Value = Skaitisana(ii)
        Me.Fields("Summa").Value = Summa(ii)
        Me.Fields("Summa1").Value = Summa1(ii)
        ' The position advances only after every field has been copied, so the next call reads the
        ' following row.
        ii = ii + 1
9000:   Exit Sub
err_:
9010:   Kluda("arpar011v2_atsifr", "arpar01_atsifr_FetchData", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
        ' Any error ends the data stream instead of retrying the same row.
        eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Passes the report to arSetPortrets; any error is logged through Kluda and cleared.
    ''' </summary>
    Private Sub arpar011v2_atsifr_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo err_
100:    arSetPortrets(Me)
9000:   Exit Sub
err_:
9030:   Kluda("arpar011v2_atsifr", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


End Class
