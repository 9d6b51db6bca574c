''' <summary>
''' The error window: ErrorSystem.Kluda and Logs.WriterExceptionLogRecord (channel FileDbPaz) put
''' the report into Text1 and show it as a dialog; the log entry is written once it is closed.
''' </summary>
Public Class frmzinojums

    Private Sub frmzinojums_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
        Text1.SelectionStart = 0
        Text1.SelectionLength = 0
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Clipboard.SetText(Text1.Text)
        Catch ex As Exception
            ' A clipboard held by another program leaves the text where it is; the window stays open.
        End Try
    End Sub

End Class
