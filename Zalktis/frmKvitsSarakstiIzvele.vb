Public Class frmkvitsSarakstiIzvele
    ''' <summary>
    ''' Opens the frmkvitssaraksti form through ParaditF, then closes this chooser.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Zalktis_Citi.Dažādi.ParaditF(My.Forms.frmkvitssaraksti)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works like Button2 but opens frmkvitsmed instead.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Zalktis_Citi.Dažādi.ParaditF(My.Forms.frmkvitsmed)
        Me.Close()
    End Sub

    Private Sub frmkvitsSarakstiIzvele_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus

    End Sub

    ''' <summary>
    ''' Lets other code close this chooser from outside the form.
    ''' </summary>
    Public Sub Closeit()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the chooser whenever it stops being the active window, so it does not stay open in
    ''' the background.
    ''' </summary>
    Private Sub frmkvitsSarakstiIzvele_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub
End Class
