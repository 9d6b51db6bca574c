Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' Settings of the reconciliation act and the account statement that frmklientapgr prints
''' (arklientapgr2, arklientapgr2en): the texts after the company name and at the end of the act,
''' kept in Atslega under "frmklientapgr01-1", "-2", "-1en" and "-2en", and the signer of the act,
''' kept per user: "frmklientapgr01-akta-parakstitajsID" 0 = the program user (LietName), 1 = the
''' person named in "frmklientapgr01-akta-parakstitajs", 2 = no signature.
''' </summary>
Friend Class frmklientapgr01

    Private Sub frmklientapgr01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            TextBox1.Text = DatuIegūšana.GetAtslega("frmklientapgr01-1")
            TextBox2.Text = DatuIegūšana.GetAtslega("frmklientapgr01-2")
            TextBox3.Text = DatuIegūšana.GetAtslega("frmklientapgr01-1en")
            TextBox4.Text = DatuIegūšana.GetAtslega("frmklientapgr01-2en")
            TextBox5.Text = DatuIegūšana.GetAtslegaByUserID("frmklientapgr01-akta-parakstitajs")

            ' The reports read the signer with Val, so a missing setting is the program user.
            Select Case CInt(Val(DatuIegūšana.GetAtslegaByUserID("frmklientapgr01-akta-parakstitajsID")))
                Case 1 : RadioButton2.Checked = True
                Case 2 : RadioButton3.Checked = True
                Case Else : RadioButton1.Checked = True
            End Select

        Catch ex As Exception
            ErrorSystem.KludaEx("frmklientapgr01_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the settings and closes the form; the reports read them when they next run.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            DatuIevade.SetAtslega("frmklientapgr01-1", TextBox1.Text)
            DatuIevade.SetAtslega("frmklientapgr01-2", TextBox2.Text)
            DatuIevade.SetAtslega("frmklientapgr01-1en", TextBox3.Text)
            DatuIevade.SetAtslega("frmklientapgr01-2en", TextBox4.Text)
            DatuIevade.SetAtslegaByUserID("frmklientapgr01-akta-parakstitajs", TextBox5.Text)
            DatuIevade.SetAtslegaByUserID("frmklientapgr01-akta-parakstitajsID", If(RadioButton2.Checked, "1", If(RadioButton3.Checked, "2", "0")))

            Me.Close()

        Catch ex As Exception
            ErrorSystem.KludaEx("Button1_Click", ex)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
