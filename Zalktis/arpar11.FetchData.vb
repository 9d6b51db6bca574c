Imports Zalktis
Imports GrapeCity.ActiveReports.Document
Partial Public Class arpar11
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Row cursor into frmpar11.IGrid1; it starts at 0, moves up one row per FetchData call, and is
    ''' not reset anywhere in this class.
    ''' </summary>
    Dim dz As Integer

    ''' <summary>
    ''' Each call copies grid row dz into fields 1 to 8, with field 1 holding the 1-based row
    ''' number. With 3 rows, calls fill rows 0 to 2 and the fourth call sets EOF. Columns 0 to 2 and
    ''' 6 are copied as text, columns 3 to 5 as raw values.
    ''' </summary>
    Private Sub arpar11_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo err_

30:     eArgs.EOF = False

50:     If dz > frmpar11.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Me.Fields("1").Value = dz + 1
103:    Me.Fields("2").Value = frmpar11.IGrid1.Cells(dz, 0).Text
110:    Me.Fields("3").Value = frmpar11.IGrid1.Cells(dz, 1).Text
120:    Me.Fields("4").Value = frmpar11.IGrid1.Cells(dz, 2).Text
130:    Me.Fields("5").Value = frmpar11.IGrid1.Cells(dz, 3).Value
140:    Me.Fields("6").Value = frmpar11.IGrid1.Cells(dz, 4).Value
150:    Me.Fields("7").Value = frmpar11.IGrid1.Cells(dz, 5).Value
160:    Me.Fields("8").Value = frmpar11.IGrid1.Cells(dz, 6).Text

220:    dz = dz + 1

9000:   Exit Sub
' The error is logged with its line number from Erl, and EOF is set so the report stops asking for
' records.
err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)

9060:   eArgs.EOF = True

    End Sub

    ''' <summary>
    ''' Runs before any FetchData call, passing the report to arSetPortrets.
    ''' </summary>
    Private Sub arpar11_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo err_

100:    Call Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
' The error is logged and cleared, and report generation continues.
err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)

9040:   Call Err.Clear()

    End Sub
End Class
