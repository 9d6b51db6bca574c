' Prints a one-page ActiveReports report built from the values currently shown on frmvalkurss,
' headed by company details read by key. DataInitialize copies those values into labels, FetchData
' ends the data at once, and ReportStart sets the page layout. Errors in either handler go to
' ErrorSystem.Kluda with the numbered line that failed.
Imports Zalktis.Zalktis_Citi

Public Class arvalkurss
    ''' <summary>
    ''' frmvalkurss must already be filled, since grid rows 0 to 5 are read by position. CDec values
    ''' show two decimals, so 1234.5 prints as "1234.50". Label22 uses Val, which keeps only a
    ''' leading number: "840 USD" gives "840".
    ''' </summary>
    Private Sub arvalkurss_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

140:    Label1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
150:    Label2.Text = "Reģistrācijas Nr." & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
151:    Label3.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")


180:    Label9.Text = frmvalkurss.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd.") & Menesis(frmvalkurss.DateTimePicker1.Value.Month)
190:    Label13.Text = frmvalkurss.Combo1.Text
200:    Label6.Text = CDec(frmvalkurss.IGrid1.Cells(0, 1).Value).ToString("0.00") & " " & frmvalkurss.IGrid1.Cells(0, 2).Text
210:    Label14.Text = CDec(frmvalkurss.IGrid1.Cells(1, 1).Value).ToString("0.00")
220:    Label21.Text = CStr(frmvalkurss.IGrid1.Cells(2, 1).Value) & " " & CStr(frmvalkurss.IGrid1.Cells(2, 2).Value)
230:    Label20.Text = CDec(frmvalkurss.IGrid1.Cells(3, 1).Value).ToString("0.00")
240:    Label23.Text = frmvalkurss.IGrid1.Cells(5, 1).Text
250:    Label24.Text = CDec(frmvalkurss.IGrid1.Cells(4, 1).Value).ToString("0.00")
260:    Label22.Text = CStr(Val(frmvalkurss.Combo1.Text)) & " valūtas kursa starpība"
270:    If frmvalkurss.IGrid2.Visible Then
            Label11.Text = frmvalkurss.IGrid2.Cells(0, 0).Text
        Else
            ' Clears the label when IGrid2 is hidden, so no earlier text prints.
            Label11.Text = ""
        End If


300:    Label15.Text = "Pēc valūtas kursa faktiskā vērtība, " & Sistēmdati.BilancesValuta & ":"
310:    Label19.Text = "Summa, " & Sistēmdati.BilancesValuta
320:    Label7.Text = "Kontā summas atlikums bilances valūtā, " & Sistēmdati.BilancesValuta & ":"

9000:   Exit Sub
' Erl passes the numbered line that failed, such as 200, to the error log.
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
    End Sub


    Private Sub arvalkurss_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        ' Setting EOF on the first fetch means no source rows are read, so the detail section
        ' prints once.
        eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Sets portrait orientation through arDruka before the report renders.
    ''' </summary>
    Private Sub arvalkurss_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
' Logs the error and clears Err, so it does not propagate.
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
