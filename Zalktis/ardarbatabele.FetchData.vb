' Fills a section report one row at a time from a data reader `dread` and command `cmd` that are
' opened elsewhere before the report runs. Each FetchData call reads one row and copies the
' Darbinieks column and the day columns D1 to D31 into report fields, blanking any day whose text
' is exactly "0". It also adds up ST and DI for that row. When the reader runs out of rows, or any
' step fails, the reader is closed, the command is disposed and EOF is set so the report stops.
' ReportStart passes the report to arSetAinava before any rows are fetched.
Imports System.Data.OleDb
Partial Public Class ardarbatabele
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Called once per detail row. Any value that cannot be converted, such as a DBNull in a column
    ''' passed to CStr, jumps to Kluda and ends the report there.
    ''' </summary>
    Private Sub ardarbatabele_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kluda

20:     Dim ST As Decimal
        ' Both are locals, so they start at zero on each call and hold totals for the current row
        ' only. For example, D1 = "8", D2 = "0", D3 = "4" and the rest "0" give ST = 12 and DI =
        ' 2, since DI counts only days whose Val is above zero.
        Dim DI As Decimal

30:     eArgs.EOF = False

50:     If dread.Read() Then

110:        Me.Fields("Darbinieks").Value = CStr(dread.Item("Darbinieks"))
120:        Me.Fields("D1").Value = IIf(CStr(dread.Item("D1")) = "0", "", CStr(dread.Item("D1")))
130:        Me.Fields("D2").Value = IIf(CStr(dread.Item("D2")) = "0", "", CStr(dread.Item("D2")))
140:        Me.Fields("D3").Value = IIf(CStr(dread.Item("D3")) = "0", "", CStr(dread.Item("D3")))
150:        Me.Fields("D4").Value = IIf(CStr(dread.Item("D4")) = "0", "", CStr(dread.Item("D4")))
160:        Me.Fields("D5").Value = IIf(CStr(dread.Item("D5")) = "0", "", CStr(dread.Item("D5")))
170:        Me.Fields("D6").Value = IIf(CStr(dread.Item("D6")) = "0", "", CStr(dread.Item("D6")))
180:        Me.Fields("D7").Value = IIf(CStr(dread.Item("D7")) = "0", "", CStr(dread.Item("D7")))
190:        Me.Fields("D8").Value = IIf(CStr(dread.Item("D8")) = "0", "", CStr(dread.Item("D8")))
200:        Me.Fields("D9").Value = IIf(CStr(dread.Item("D9")) = "0", "", CStr(dread.Item("D9")))
210:        Me.Fields("D10").Value = IIf(CStr(dread.Item("D10")) = "0", "", CStr(dread.Item("D10")))
220:        Me.Fields("D11").Value = IIf(CStr(dread.Item("D11")) = "0", "", CStr(dread.Item("D11")))
230:        Me.Fields("D12").Value = IIf(CStr(dread.Item("D12")) = "0", "", CStr(dread.Item("D12")))
231:        Me.Fields("D13").Value = IIf(CStr(dread.Item("D13")) = "0", "", CStr(dread.Item("D13")))
232:        Me.Fields("D14").Value = IIf(CStr(dread.Item("D14")) = "0", "", CStr(dread.Item("D14")))
240:        Me.Fields("D15").Value = IIf(CStr(dread.Item("D15")) = "0", "", CStr(dread.Item("D15")))
250:        Me.Fields("D16").Value = IIf(CStr(dread.Item("D16")) = "0", "", CStr(dread.Item("D16")))
260:        Me.Fields("D17").Value = IIf(CStr(dread.Item("D17")) = "0", "", CStr(dread.Item("D17")))
270:        Me.Fields("D18").Value = IIf(CStr(dread.Item("D18")) = "0", "", CStr(dread.Item("D18")))
280:        Me.Fields("D19").Value = IIf(CStr(dread.Item("D19")) = "0", "", CStr(dread.Item("D19")))
290:        Me.Fields("D20").Value = IIf(CStr(dread.Item("D20")) = "0", "", CStr(dread.Item("D20")))
300:        Me.Fields("D21").Value = IIf(CStr(dread.Item("D21")) = "0", "", CStr(dread.Item("D21")))
310:        Me.Fields("D22").Value = IIf(CStr(dread.Item("D22")) = "0", "", CStr(dread.Item("D22")))
320:        Me.Fields("D23").Value = IIf(CStr(dread.Item("D23")) = "0", "", CStr(dread.Item("D23")))
330:        Me.Fields("D24").Value = IIf(CStr(dread.Item("D24")) = "0", "", CStr(dread.Item("D24")))
340:        Me.Fields("D25").Value = IIf(CStr(dread.Item("D25")) = "0", "", CStr(dread.Item("D25")))
350:        Me.Fields("D26").Value = IIf(CStr(dread.Item("D26")) = "0", "", CStr(dread.Item("D26")))
360:        Me.Fields("D27").Value = IIf(CStr(dread.Item("D27")) = "0", "", CStr(dread.Item("D27")))
370:        Me.Fields("D28").Value = IIf(CStr(dread.Item("D28")) = "0", "", CStr(dread.Item("D28")))
380:        Me.Fields("D29").Value = IIf(CStr(dread.Item("D29")) = "0", "", CStr(dread.Item("D29")))
390:        Me.Fields("D30").Value = IIf(CStr(dread.Item("D30")) = "0", "", CStr(dread.Item("D30")))
400:        Me.Fields("D31").Value = IIf(CStr(dread.Item("D31")) = "0", "", CStr(dread.Item("D31")))

            ' Summu aprēķins
420:        For I As Integer = 1 To 31
430:            ST += CDec(Val(dread.Item("D" & CStr(I))))
440:            DI += CInt(IIf(Val(dread.Item("D" & CStr(I))) > 0, 1, 0))
450:        Next

500:        Me.Fields("ST").Value = ST
510:        Me.Fields("DI").Value = DI

        Else
51:         dread.Close()
53:         cmd.Dispose()
60:         eArgs.EOF = True
        End If

9000:   Exit Sub
' Logs the error with the method name and the Erl line label, then releases the reader and command
' and sets EOF. This stops the report instead of fetching again from a reader in an unknown state.
Kluda:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, Reflection.MethodBase.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9050:   If dread IsNot Nothing Then dread.Close()
9055:   If cmd IsNot Nothing Then cmd.Dispose()
9060:   eArgs.EOF = True
    End Sub
    ''' <summary>
    ''' Runs before the first FetchData, so the report is passed to arSetAinava before any rows are
    ''' laid out.
    ''' </summary>
    Private Sub ardarbatabele_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kluda

100:    Call Zalktis_Citi.arDruka.arSetAinava(Me)

9000:   Exit Sub
' Errors here are logged and cleared only, and the report still goes on to fetch its data.
Kluda:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, Reflection.MethodBase.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
