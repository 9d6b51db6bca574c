' Fills the report's rows from the grid IGrid1 on frmkvits, one grid row per FetchData call, using
' the shared counter kw as the next row index, which must point at the first row before the report
' runs. Each call copies grid columns 1 to 7 into named fields and advances kw. Errors go to Kluda
' with the Erl line number.
Option Explicit On
Option Strict Off
Imports GrapeCity.ActiveReports.Globalization
Imports Zalktis.Zalktis_Citi
Imports GrapeCity.ActiveReports.Controls

Partial Public Class arkvits
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' With three grid rows, Count - 1 is 2, so kw 0, 1 and 2 give rows numbered 1 to 3, and kw 3
    ''' sets EOF.
    ''' </summary>
    Private Sub arkvits_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False

50:     If (frmkvits.IGrid1.Rows.Count - 1) < kw Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If


103:    Me.Fields.Item("nr").Value = kw + 1

110:    Me.Fields.Item("Nosaukums").Value = frmkvits.IGrid1.Cells(kw, 1).Text
120:    Me.Fields.Item("PreceID").Value = " "
130:    Me.Fields.Item("Vieniba").Value = CStr(frmkvits.IGrid1.Cells(kw, 2).Value)
140:    Me.Fields.Item("Daudzums").Value = CStr(frmkvits.IGrid1.Cells(kw, 3).Value)
150:    Me.Fields.Item("Cena").Value = CStr(frmkvits.IGrid1.Cells(kw, 4).Value)
160:    Me.Fields.Item("Summa").Value = CStr(frmkvits.IGrid1.Cells(kw, 5).Value)
170:    Me.Fields.Item("Atlaide").Value = CStr(frmkvits.IGrid1.Cells(kw, 6).Value)
180:    Me.Fields.Item("Summaa").Value = CStr(frmkvits.IGrid1.Cells(kw, 7).Value)
220:    kw = kw + 1
9000:   Exit Sub
' Setting EOF stops fetching, so a failing row cannot make the report fetch again forever.
ErrorHandler:
9030:   Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & _
           Reflection.MethodInfo.GetCurrentMethod.Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub

    ''' <summary>
    ''' Runs once before any FetchData and passes this report to arDruka.arSetPortrets.
    ''' </summary>
    Private Sub arkvits_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub

' The error is logged and cleared, and the report still runs.
ErrorHandler:
9030:   Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & _
         Reflection.MethodInfo.GetCurrentMethod.Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub


End Class
