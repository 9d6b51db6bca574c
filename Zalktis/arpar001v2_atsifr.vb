' Builds a per-account breakdown of report code 211. DataInitialize runs one query that joins
' report lines, their linked accounts and account names. For each row it works out an amount for
' the chosen period and for the same dates a year earlier, and stores everything in parallel
' arrays that share one index. FetchData then hands out one array slot per detail row until it
' reaches a slot with no line number. The arrays are the only state the handlers share, so
' DataInitialize must fill them before the first FetchData call.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' The breakdown frmpar001v2 prints: each line of the profit-and-loss statement (report code 211, the same
''' lines frmpar001v2 sums) with the accounts linked to it and their amounts for the period and the year
''' before. Written after arpar001v3_atsifr, which gives the same breakdown for frmpar001v3.
''' </summary>
Public Class arpar001v2_atsifr
    ''' <summary>
    ''' New String(Apjoms) gives Apjoms + 1 slots (0 to 300). The fill loop stops after 300 rows, so
    ''' slot 300 is never written and acts as the end marker for FetchData.
    ''' </summary>
    Dim Apjoms As Integer = 300
    Dim Numurs As String() = New String(Apjoms) {}
    Dim RindaNosaukums As String() = New String(Apjoms) {}
    Dim ParskID As String() = New String(Apjoms) {}
    Dim Konts As String() = New String(Apjoms) {}
    Dim KontsNosaukums As String() = New String(Apjoms) {}
    Dim Skaitisana As String() = New String(Apjoms) {}
    ''' <summary>
    ''' Current-period amount per slot. Slots never reached, and rows whose Skaitisana has neither
    ''' "+" nor "-", keep the Decimal default 0.
    ''' </summary>
    Dim Summa As Decimal() = New Decimal(Apjoms) {}
    ''' <summary>
    ''' Same calculation for the period moved back one year with DateAdd.
    ''' </summary>
    Dim Summa1 As Decimal() = New Decimal(Apjoms) {}
    Private Sub arpar001v2_atsifr_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize

10:     On Error GoTo Kluda

50:     Dim MyCommand As New OleDb.OleDbCommand("", DBcnn)
51:     Dim MyReader2 As OleDb.OleDbDataReader
52:     Dim i As Integer = 0

53:     Dim d1 As Date = frmpar001v2.DateTimePicker1.Value
54:     Dim d2 As Date = frmpar001v2.DateTimePicker2.Value
55:     Dim id1 As Date = DateAdd(DateInterval.Year, -1, frmpar001v2.DateTimePicker1.Value)
56:     Dim id2 As Date = DateAdd(DateInterval.Year, -1, frmpar001v2.DateTimePicker2.Value)

57:     If frmpar001v2.Check1.CheckState = CheckState.Checked Then
            ' With Check1 ticked the period ends one day earlier, for example 1 Jan to 31 Dec
            ' becomes 1 Jan to 30 Dec.
            d2 = DateAdd(DateInterval.Day, -1, d2)
        End If
58:     If frmpar001v2.Check1.CheckState = CheckState.Checked Then
            ' The previous-year end moves back as well, so both amount columns cover matching
            ' spans.
            id2 = DateAdd(DateInterval.Day, -1, id2)
        End If


100:    Label158.Text = DatuIegūšana.GetAtslega("Company")
110:    Label152.Text = "Reģ.Nr. " & DatuIegūšana.GetAtslega("NMR")
120:    Label312.Text = "Pārskata periods: " & frmpar001v2.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Dažādi.Menesis(frmpar001v2.DateTimePicker1.Value.Month) _
                        & " - " & frmpar001v2.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Dažādi.Menesis(frmpar001v2.DateTimePicker2.Value.Month)

        '  tekosie dati masīvā

Nakamais:
150:    MyCommand.CommandText = "Select * FROM Parskats, Parskchild, Account " _
                              & " WHERE Parskatkods=211 " _
                              & " AND Parskats.ParskID=Parskchild.ParskID " _
                              & " AND Parskkonts = Konts " _
                              & " ORDER BY Parskveids"
160:    MyReader2 = MyCommand.ExecuteReader

170:    Do While MyReader2.Read()

200:        Numurs(i) = MyReader2.Item("Parskrinda1")
210:        RindaNosaukums(i) = MyReader2.Item("Parskrinda2")
211:        ParskID(i) = MyReader2.Item("Parskats.ParskID")
220:        Konts(i) = MyReader2.Item("Parskkonts")
221:        KontsNosaukums(i) = MyReader2.Item("Nosaukums")
230:        Skaitisana(i) = MyReader2.Item("Skaitisana")

            '  Summas to iekavām kurām jāatņem (DTA-KTA)
540:        If InStr(UCase(MyReader2.Item("Skaitisana")), "A") > 0 Then
550:            If InStr(UCase(MyReader2.Item("Skaitisana")), "D") > 0 Then
560:                If InStr(UCase(MyReader2.Item("Skaitisana")), "+") > 0 Then
570:                    Summa(i) = DatuIegūšana.Saldoapr("DTA", MyReader2.Item("Parskkonts"), d1, d2, "Ls", -1)
571:                    Summa1(i) = DatuIegūšana.Saldoapr("DTA", MyReader2.Item("Parskkonts"), id1, id2, "Ls", -1)
580:                ElseIf InStr(UCase(MyReader2.Item("Skaitisana")), "-") > 0 Then
590:                    Summa(i) = -DatuIegūšana.Saldoapr("DTA", MyReader2.Item("Parskkonts"), d1, d2, "Ls", -1)
591:                    Summa1(i) = -DatuIegūšana.Saldoapr("DTA", MyReader2.Item("Parskkonts"), id1, id2, "Ls", -1)
600:                End If
610:            Else
                    ' "K" is tested only when the code has no "D", so a turnover code containing
                    ' both letters is read as debit.
                    If InStr(UCase(MyReader2.Item("Skaitisana")), "K") > 0 Then
620:                    If InStr(UCase(MyReader2.Item("Skaitisana")), "+") > 0 Then
630:                        Summa(i) = DatuIegūšana.Saldoapr("KTA", MyReader2.Item("Parskkonts"), d1, d2, "Ls", -1)
631:                        Summa1(i) = DatuIegūšana.Saldoapr("KTA", MyReader2.Item("Parskkonts"), id1, id2, "Ls", -1)
640:                    ElseIf InStr(UCase(MyReader2.Item("Skaitisana")), "-") > 0 Then
650:                        Summa(i) = -DatuIegūšana.Saldoapr("KTA", MyReader2.Item("Parskkonts"), d1, d2, "Ls", -1)
651:                        Summa1(i) = -DatuIegūšana.Saldoapr("KTA", MyReader2.Item("Parskkonts"), id1, id2, "Ls", -1)
660:                    End If
670:                End If
                End If
680:        Else
                ' Reached only when Skaitisana has no "A", so "A" wins over "S"; a code with
                ' neither leaves both amounts 0. Only the side that exceeds the other counts: with
                ' debit 500 and credit 200, "SD+" gives 300, "SK+" gives 0, and "SD-" gives -300.
                If InStr(UCase(MyReader2.Item("Skaitisana")), "S") > 0 Then

690:                Dim dta As Decimal = DatuIegūšana.Saldoapr("DTB", MyReader2.Item("Parskkonts"), d1, d2, "Ls", -1)
710:                Dim kta As Decimal = DatuIegūšana.Saldoapr("KTB", MyReader2.Item("Parskkonts"), d1, d2, "Ls", -1)

711:                Dim idta As Decimal = DatuIegūšana.Saldoapr("DTB", MyReader2.Item("Parskkonts"), id1, id2, "Ls", -1)
712:                Dim ikta As Decimal = DatuIegūšana.Saldoapr("KTB", MyReader2.Item("Parskkonts"), id1, id2, "Ls", -1)

720:                If InStr(UCase(MyReader2.Item("Skaitisana")), "D") > 0 Then
730:                    If InStr(UCase(MyReader2.Item("Skaitisana")), "+") > 0 Then
740:                        Summa(i) = IIf(dta > kta, dta - kta, 0)
741:                        Summa1(i) = IIf(idta > ikta, idta - ikta, 0)
750:                    ElseIf InStr(UCase(MyReader2.Item("Skaitisana")), "-") > 0 Then
760:                        Summa(i) = -CDec(IIf(dta > kta, dta - kta, 0))
761:                        Summa1(i) = -CDec(IIf(idta > ikta, idta - ikta, 0))
770:                    End If
780:                Else
                        ' Credit side of the balance case, again used only when "D" is absent.
                        If InStr(UCase(MyReader2.Item("Skaitisana")), "K") > 0 Then
790:                        If InStr(UCase(MyReader2.Item("Skaitisana")), "+") > 0 Then
800:                            Summa(i) = IIf(kta > dta, kta - dta, 0)
801:                            Summa1(i) = IIf(ikta > idta, ikta - idta, 0)
810:                        ElseIf InStr(UCase(MyReader2.Item("Skaitisana")), "-") > 0 Then
820:                            Summa(i) = -CDec(IIf(kta > dta, kta - dta, 0))
821:                            Summa1(i) = -CDec(IIf(ikta > idta, ikta - idta, 0))
830:                        End If
840:                    End If
                    End If
850:            End If
            End If

860:        i = i + 1

870:        If i = Apjoms Then
                ' Stopping at Apjoms keeps i inside the arrays and leaves the last slot empty. Any
                ' further query rows are dropped.
                Exit Do
            End If
880:    Loop

950:    MyReader2.Close()
960:    MyCommand.Dispose()


1000:   Fields.Add("Numurs")
1010:   Fields.Add("RindaNosaukums")
1020:   Fields.Add("ParskID")
1030:   Fields.Add("Konts")
1040:   Fields.Add("KontsNosaukums")
1050:   Fields.Add("Skaitisana")
1060:   Fields.Add("Summa")
1070:   Fields.Add("Summa1")


Exitsub:
9000:   Exit Sub

Kluda:
9010:   ErrorSystem.Kluda("arpar001v2_atsifr", "arpar01_atsifr_DataInitialize", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
        ' After a failure inside the loop the reader can still be open, so it is closed here. On
        ' the normal path it was already closed.
        If MyReader2 IsNot Nothing AndAlso Not MyReader2.IsClosed Then MyReader2.Close()

    End Sub

    Private Sub arpar001v2_atsifr_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        '  * Nolasa nākošo sarašta apjomu vai signalizē EOF

10:     On Error GoTo Kluda

        ' Static keeps the cursor between FetchData calls. As a local of an instance method it
        ' belongs to this report instance and nothing resets it, so one instance walks the arrays
        ' once.
        Static i As Integer = 0
30:     eArgs.EOF = False
50:     If Numurs(i) = "" Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
        ' Reaching this line means slot i has a line number. An unfilled slot holds Nothing, which
        ' VB string = treats as equal to "", so it ends the report; a row whose line number is
        ' empty ends it there too.
        Fields("Numurs").Value = Numurs(i)
        Fields("RindaNosaukums").Value = RindaNosaukums(i)
        Fields("ParskID").Value = ParskID(i)
        Fields("Konts").Value = Konts(i)
        Fields("KontsNosaukums").Value = KontsNosaukums(i)
        Fields("Skaitisana").Value = Skaitisana(i)
        Fields("Summa").Value = Summa(i)
        Fields("Summa1").Value = Summa1(i)

        ' The cursor advances only after all eight fields are set.
        i = i + 1

Exitsub:
9000:   Exit Sub

Kluda:
9010:   ErrorSystem.Kluda("arpar001v2_atsifr", "arpar001v2_atsifr_FetchData", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
        ' Because i did not advance, setting EOF stops the report instead of fetching the same
        ' slot again.
        eArgs.EOF = True
    End Sub

    Private Sub arpar001v2_atsifr_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart

10:     On Error GoTo Kluda

100:    arDruka.arSetPortrets(Me)

Exitsub:
9000:   Exit Sub

' A page-setup error is only logged, and the report still runs.
Kluda:
9030:   ErrorSystem.Kluda("arpar001v2_atsifr", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
