' Builds a report's data by reading the rows of report definition 201, joined with their accounts,
' into parallel arrays. Each row's amount comes from its Skaitisana code through Saldoapr. The
' arrays are then fed to the report one row at a time. DataInitialize fills the arrays and
' registers the fields, and FetchData then walks the same arrays with its own counter until it
' finds an empty Numurs. Each handler logs errors through Kluda and recovers instead of passing
' them on.
Imports System.Data.OleDb
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arpar02v1_atsifr

    ''' <summary>
    ''' Caps the rows read. The arrays below have upper bound Apjoms, so they hold Apjoms + 1 slots
    ''' and the last is never filled, leaving a Nothing that FetchData reads as the end of data.
    ''' </summary>
    Dim Apjoms As Integer = 400

    ''' <summary>
    ''' Parallel arrays: index i of each holds one query row, and Summa(i) stays 0 when the row's
    ''' code matches no branch.
    ''' </summary>
    Dim Numurs(Apjoms) As String
    Dim RindaNosaukums(Apjoms) As String
    Dim ParskID(Apjoms) As String
    Dim Konts(Apjoms) As String
    Dim KontsNosaukums(Apjoms) As String
    Dim Skaitisana(Apjoms) As String
    Dim Summa(Apjoms) As Decimal


    ''' <summary>
    ''' Runs the query, fills the arrays with up to Apjoms rows and adds the fields that FetchData
    ''' writes to. On an error it jumps to the handler, which logs and closes the reader but skips
    ''' Fields.Add.
    ''' </summary>
    Private Sub arpar02v1_atsifr_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize


10:     On Error GoTo ErrorHandler

50:     Dim cmd As New OleDbCommand("", DBcnn)

51:     Dim RsIemaksas As OleDbDataReader

52:     Dim i As Integer = 0

53:     Dim Start As Date = frmpar02v1.DateTimePicker1.Value
54:     Dim Enddate As Date = frmpar02v1.DateTimePicker2.Value

56:     Dim D1, D2 As Decimal

100:    Label158.Text = GetAtslega("Company")
110:    Label152.Text = "Reģ.Nr. " & GetAtslega("NMR")
120:    Label312.Text = "Pārskata periods: " & frmpar02v1.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Menesis(frmpar02v1.DateTimePicker1.Value.Month) & " - " & frmpar02v1.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Menesis(frmpar02v1.DateTimePicker2.Value.Month)


150:    cmd.CommandText = "Select * FROM Parskats, Parskchild, Account " & _
            " WHERE Parskatkods=201 " & _
            " AND Parskats.ParskID=Parskchild.ParskID " & _
            " AND Parskkonts=Konts " & _
            " ORDER BY Parskveids, Parskats.ParskID"

160:    RsIemaksas = cmd.ExecuteReader

170:    While RsIemaksas.Read

200:        Numurs(i) = RsIemaksas.Item("Parskrinda1")
210:        RindaNosaukums(i) = RsIemaksas.Item("Parskrinda2")
211:        ParskID(i) = RsIemaksas.Item("Parskats.ParskID")
220:        Konts(i) = RsIemaksas.Item("Parskkonts")
221:        KontsNosaukums(i) = RsIemaksas.Item("Nosaukums")
230:        Skaitisana(i) = RsIemaksas.Item("Skaitisana")

540:        If InStr(UCase(RsIemaksas.Item("Skaitisana")), "A") > 0 Then

550:            If InStr(UCase(RsIemaksas.Item("Skaitisana")), "D") > 0 Then ' 1 aktivi

560:                If InStr(UCase(RsIemaksas.Item("Skaitisana")), "+") > 0 Then

570:                    Summa(i) = Saldoapr("DTA", RsIemaksas.Item("Parskkonts"), Start, Enddate, "Ls", -1)

580:                Else
                        If InStr(UCase(RsIemaksas.Item("Skaitisana")), "-") > 0 Then

590:                        Summa(i) = -Saldoapr("DTA", RsIemaksas.Item("Parskkonts"), Start, Enddate, "Ls", -1)

600:                    End If
                    End If

610:            Else
                    ' D is tested before K, and + before -, so a code holding both letters of a
                    ' pair takes the first match.
                    If InStr(UCase(RsIemaksas.Item("Skaitisana")), "K") > 0 Then

620:                    If InStr(UCase(RsIemaksas.Item("Skaitisana")), "+") > 0 Then

630:                        Summa(i) = Saldoapr("KTA", RsIemaksas.Item("Parskkonts"), Start, Enddate, "Ls", -1)

640:                    Else
                            If InStr(UCase(RsIemaksas.Item("Skaitisana")), "-") > 0 Then

650:                            Summa(i) = -Saldoapr("KTA", RsIemaksas.Item("Parskkonts"), Start, Enddate, "Ls", -1)

660:                        End If
                        End If

670:                End If
                End If
680:        Else

                ' Reached only when the code has no A, so a code with both A and S takes the A
                ' branch. Example: D1 = 500 and D2 = 200 give 300 for S D +, -300 for S D -, and 0
                ' for S K + because D2 does not exceed D1.
                If InStr(UCase(RsIemaksas.Item("Skaitisana")), "S") > 0 Then 'sald-patiesa vērtība

690:                D1 = Saldoapr("DTB", RsIemaksas.Item("Parskkonts"), Start, Enddate, "Ls", -1)
710:                D2 = Saldoapr("KTB", RsIemaksas.Item("Parskkonts"), Start, Enddate, "Ls", -1)

720:                If InStr(UCase(RsIemaksas.Item("Skaitisana")), "D") > 0 Then

730:                    If InStr(UCase(RsIemaksas.Item("Skaitisana")), "+") > 0 Then

740:                        Summa(i) = IIf(D1 > D2, D1 - D2, 0)

750:                    Else
                            If InStr(UCase(RsIemaksas.Item("Skaitisana")), "-") > 0 Then

760:                            Summa(i) = -CDec(IIf(D1 > D2, D1 - D2, 0))

770:                        End If
                        End If

780:                Else
                        If InStr(UCase(RsIemaksas.Item("Skaitisana")), "K") > 0 Then

790:                        If InStr(UCase(RsIemaksas.Item("Skaitisana")), "+") > 0 Then

800:                            Summa(i) = IIf(D2 > D1, D2 - D1, 0)

810:                        Else
                                If InStr(UCase(RsIemaksas.Item("Skaitisana")), "-") > 0 Then

820:                                Summa(i) = -CDec(IIf(D2 > D1, D2 - D1, 0))

830:                            End If
                            End If

840:                    End If
                    End If

850:            End If

            End If

860:        i = i + 1

870:        If i = Apjoms Then Exit While

880:    End While

950:    RsIemaksas.Close()

960:    cmd.Dispose()


        ' These names must match the keys that FetchData uses with Fields.Item.
        Me.Fields.Add("Numurs")
        Me.Fields.Add("RindaNosaukums")
        Me.Fields.Add("ParskID")
        Me.Fields.Add("Konts")
        Me.Fields.Add("KontsNosaukums")
        Me.Fields.Add("Skaitisana")
        Me.Fields.Add("Summa")


9000:   Exit Sub

' Erl reports the numeric label of the failing line, which is why the statements carry labels.
ErrorHandler:

9010:   Kluda("arpar02v1_atsifr", "arpar02v1_atsifr_DataInitialize", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)

9020:   Err.Clear()

        ' The reader is still Nothing if the error came before ExecuteReader, hence the check
        ' before closing.
        If Not RsIemaksas Is Nothing AndAlso Not RsIemaksas.IsClosed Then RsIemaksas.Close()
        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Called once per report row. It copies one array slot into the fields and sets EOF when the
    ''' slots run out.
    ''' </summary>
    Private Sub arpar02v1_atsifr_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo ErrorHandler
        ' Static keeps the position between calls, so each call moves to the next slot.
        Static i As Integer

30:     eArgs.EOF = False


50:     If Numurs(i) = "" Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

        ' In VB an unfilled Numurs slot holds Nothing, which compares equal to an empty string, so
        ' the check above ends the data at the first unfilled slot.
        Fields.Item("Numurs").Value = Numurs(i)
        Fields.Item("RindaNosaukums").Value = RindaNosaukums(i)
        Fields.Item("ParskID").Value = ParskID(i)
        Fields.Item("Konts").Value = Konts(i)
        Fields.Item("KontsNosaukums").Value = KontsNosaukums(i)
        Fields.Item("Skaitisana").Value = Skaitisana(i)
        Fields.Item("Summa").Value = Summa(i)
        i = i + 1

9000:   Exit Sub

ErrorHandler:

9010:   Kluda("arpar02v1_atsifr", "arpar02v1_atsifr_FetchData", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)

9020:   Err.Clear()

        ' Ending the data on error stops the report from calling again on the same failing slot.
        eArgs.EOF = True

    End Sub

    ''' <summary>
    ''' Passes the report to arDruka.arSetPortrets, and logs any error the same way as the other
    ''' handlers.
    ''' </summary>
    Private Sub arpar02v1_atsifr_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportStart


10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub

ErrorHandler:

9030:   Kluda("arpar02v1_atsifr", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)

9040:   Err.Clear()

    End Sub
End Class
