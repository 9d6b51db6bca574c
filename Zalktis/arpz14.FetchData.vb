' Feeds an ActiveReports section report row by row from the grid IGrid1 on frmpz14 and fills the
' page labels. FetchData copies one grid row per call into named report fields, with ma as the
' cursor. PageEnd keeps a page count in mb. ReportStart passes the report to
' arDruka.arSetPortrets. Each handler sends errors to ErrorSystem.Kluda.
Imports Zalktis.Zalktis_Citi

Partial Public Class arpz14
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Index of the next grid row to copy; starts at 0 and advances only after a row is copied.
    ''' </summary>
    Private ma As Integer
    ''' <summary>
    ''' Page count used by PageEnd; starts at 0.
    ''' </summary>
    Private mb As Integer

    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' With 3 grid rows, calls with ma = 0, 1 and 2 copy those rows; the call with ma = 3 sets EOF,
    ''' which ends the data.
    ''' </summary>
    Private Sub Arpz14_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        ' 10:
        On Error GoTo Err_
        ' 20:

        ' 30:
        eArgs.EOF = False
        '**************************************************************************************
        '*    Return parameterus priekš nākošā ieraksta
        '*    Current record of fields ma
        '*    Goal:  Set eArgs.EOF=true, kad pēdējais ieraksts

        ' 50:
        If ma > frmpz14.IGrid1.Rows.Count - 1 Then
            ' 60:
            eArgs.EOF = True
            ' 70:
            Exit Sub
        End If
        ' 101:
        Fields("1").Value = frmpz14.IGrid1.Cells(ma, "1").Value                 '1proc.nr.
        ' 110:
        Fields("2").Value = frmpz14.IGrid1.Cells(ma, "2").Text                  'prece
        ' 120:
        Fields("3").Value = frmpz14.IGrid1.Cells(ma, "3").Value                 'me .vien.
        ' 130:
        Fields("4").Value = frmpz14.IGrid1.Cells(ma, "4").Value                 'sas.vien.
        ' 140:
        Fields("5").Value = frmpz14.IGrid1.Cells(ma, "Cena").Value              'cena
        ' 150:
        Fields("6").Value = frmpz14.IGrid1.Cells(ma, "7").Value                 'summa
        ' 160:
        Fields("SummaBIL").Value = frmpz14.IGrid1.Cells(ma, "BilVal").Value                 'summa
        ' 170:
        Fields("Partija").Value = frmpz14.IGrid1.Cells(ma, "Partija").Value                 'Partija

        ' 280:
        ma = ma + 1
        ' 9000:
        Exit Sub
' ma is not advanced after an error, so setting EOF stops the report from requesting the same
' failing row again.
Err_:
        ' 9030:
        Call ErrorSystem.Kluda("arpz14", "FetchData", Erl(), Err().Number, Err().Source, Err().Description)
        ' 9060:
        eArgs.EOF = True
    End Sub
    ''' <summary>
    ''' On the first call mb goes 0 → 1 → 2, and each later call adds 1, so Label92 shows 2, 3, 4
    ''' and so on.
    ''' </summary>
    Private Sub arpz14_PageEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.PageEnd
        ' 10:
        On Error GoTo Err_
        ' 20:

        ' 30:
        If mb = 0 Then mb = 1
        ' 31:
        mb = mb + 1


        ' 40:
        If mb > 1 Then
            ' 50:
            Label91.Text = "Pavadzīme " & Label5.Text
            ' 60:
            Label92.Text = mb
            ' 70:
        Else
            ' 80:
            Label91.Text = " "
            ' 90:
            Label92.Text = " "
            ' 100:
        End If
        ' 9000:
        Exit Sub
' The error is logged and cleared so page rendering continues.
Err_:
        ' 9030:
        Call ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "PageEnd", Erl(), Err().Number, Err().Source, Err().Description)
        ' 9040:
        Err().Clear()
    End Sub
    ''' <summary>
    ''' arSetPortrets receives this report before any data is fetched.
    ''' </summary>
    Private Sub arpz14_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
        ' 10:
        On Error GoTo Err_
        ' 100:
        Call arDruka.arSetPortrets(Me)
        ' 9000:
        Exit Sub
Err_:
        ' 9030:
        Call ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err().Number, Err().Source, Err().Description)
        ' 9040:
        Err().Clear()
    End Sub
End Class
