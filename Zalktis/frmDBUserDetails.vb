Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Msg.DMsg

''' <summary>
''' A new user of the database (frmDBUsers → Pielikt): the administrator enters the name, e-mail
''' address, role and password; LoginData.AddNewUser stores it and writes its history and event.
''' The checks are those frmDBUsers makes when the same data are changed.
''' </summary>
Public Class frmDBUserDetails

    Private Sub frmDBUserDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The items follow the role codes 0, 1, 2, as in frmDBUsers.
        ComboBox1.SelectedIndex = Loma.Lietotājs
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If LoginData.CheckLoma(Sistēmdati.LietID) <> Loma.Administrators Then
                ShowMessage(ZalktisVersija(), "Tikai administrators var pievienot jauna lietotāja datus!", MsgButtons.OK, MsgIcons.Warning, "")
                Exit Sub
            End If
            Dim Vards As String = TextBox1.Text.Trim()
            Dim Uzvards As String = TextBox2.Text.Trim()
            Dim EMail As String = TextBox3.Text.Trim()
            If Vards.Length < 3 OrElse Uzvards.Length < 3 Then
                ShowMessage(ZalktisVersija(), "Jūs ievadījāt ļoti īsu vārdu vai uzvārdu." + Environment.NewLine + "Nepieciešams garāks!", MsgButtons.OK, MsgIcons.Warning, "")
                Exit Sub
            End If
            If Not DerigaEAdrese(EMail) Then
                ShowMessage(ZalktisVersija(), "Jūsu ievadītā email adrese " + EMail + " nav derīga!", MsgButtons.OK, MsgIcons.Error, "")
                Exit Sub
            End If
            If TextBox4.Text <> TextBox5.Text Then
                ShowMessage(ZalktisVersija(), "Abās paroles ailēs ievadītās paroles nesakrīt!", MsgButtons.OK, MsgIcons.Error, "")
                Exit Sub
            End If
            If Zalktis_C.Class2.CheckPassword(TextBox4.Text) = False Then
                ShowMessage(ZalktisVersija(), "Jūsu ievadītā parole nav derīga!" + Environment.NewLine +
                            "Parolē nedrīkst ievadīt tukšu simbolu. Paroles garumam ir jābūt vismaz ar 5-20 burtiem, cipariem vai simboliem", MsgButtons.OK, MsgIcons.Error, "")
                Exit Sub
            End If
            ' AddNewUser refuses an address another user already has, with its own message.
            If LoginData.AddNewUser(EMail, Vards, Uzvards, SHA.GeneratePasswordHash(TextBox4.Text.Trim()), ComboBox1.SelectedIndex) <> -1 Then
                ShowMessage(ZalktisVersija(), "Jauns lietotājs pievienots!", MsgButtons.OK, MsgIcons.Information, "")
                Me.Close()
            End If
        Catch ex As Exception
            ErrorSystem.KludaEx("Button1_Click", ex)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
