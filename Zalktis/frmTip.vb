Imports System.Windows.Forms
Friend Class FrmTip
    Inherits System.Windows.Forms.Form

    Private Sub frmTip_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
        ' The window closes as soon as it loses activation.
        Close()
    End Sub
    ''' <summary>
    ''' Escape (code 27) closes and disposes the form, while a key whose code is 0 is marked handled
    ''' so it is not processed further; any error is silently ignored.
    ''' </summary>
    Private Sub frmTip_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Int32
        Try
            KeyAscii = Asc(eventArgs.KeyChar)
20:         If KeyAscii = 27 Then
                Close()
                Me.Dispose()
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on changes to Text1, not Label1, and it stops advancing
    ''' the bar once the value reaches 100.
    ''' </summary>
    Private Sub Label1_TextChanged(sender As Object, e As EventArgs) Handles Text1.TextChanged
        Try
            ' Each text change adds 5, so 20 changes take the bar from 0 to 100.
            If ProgressBar1.Value < 100 Then
                ProgressBar1.Value += 5
            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
