' Prints the rows of the splash form's grid as a report. DataInitialize registers two unbound
' fields, ReportStart applies portrait setup, and each FetchData call copies one grid row into the
' fields, advancing a shared row counter.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Ex

Partial Public Class arSplash
    Inherits GrapeCity.ActiveReports.SectionReport
    Private Sub arSplash_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
        Try

            Me.Label20.Text = Dažādi.ZalktisVersija()
            Me.Fields.Add("1")
            Me.Fields.Add("2")
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "ar_DataInitialize", Logs.Channels.FileDbPaz)
        End Try
    End Sub
    ''' <summary>
    ''' Index of the next grid row to read. It starts at zero and nothing here resets it, so running
    ''' the same instance again yields no rows.
    ''' </summary>
    Dim hi As Integer
    Private Sub arSplash_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData
        Try
            eArgs.EOF = False
            ' With 3 rows, hi reaches 3 and 3 > 2 ends the data.
            If hi > frmSplash.IGrid1.Rows.Count - 1 Then
                eArgs.EOF = True
                Exit Sub
            End If
            Me.Fields("1").Value = frmSplash.IGrid1.Cells(hi, "2").Value
            Me.Fields("2").Value = frmSplash.IGrid1.Cells(hi, "FailaCels").Value
            hi += 1
        Catch ex As Exception
            eArgs.EOF = True
            Logs.WriterExceptionLogRecord(ex, "ar_FetchData", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub arSplash_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ReportStart
        Try
            arDruka.arSetPortrets(Me)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "ar_FetchData", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
