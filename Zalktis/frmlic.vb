Imports Msg.DMsg

''' <summary>
''' The licence window frmMain_Load shows when Licencēšana.Derigalicence finds no valid licence; the
''' program ends once it is closed. The licence numbers and code the user has received are kept in
''' the settings that FailuSistēma.LicInfoInRegister and Derigalicence read; Derigalicence alone
''' judges them.
''' </summary>
Public Class frmlic

    ''' <summary>
    ''' Major and minor version are each padded to four digits and joined, so version 3.12 gives
    ''' "00030012". The three settings are named with this prefix plus "1", "2" and "3", which gives
    ''' each major.minor version its own licence entries.
    ''' </summary>
    Private ReadOnly Atslega As String = My.Application.Info.Version.Major.ToString("0000") & My.Application.Info.Version.Minor.ToString("0000")

    Private Sub frmlic_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Zalktis_Citi.Dažādi.ZalktisVersija() & " - licence"
        Label1.Text = "Šai programmas versijai nav derīgas licences." & Environment.NewLine &
            "Ievadiet saņemtos licences numurus un kodu, saglabājiet tos un palaidiet programmu vēlreiz." & Environment.NewLine & Environment.NewLine &
            "Programmas versija: " & My.Application.Info.Version.ToString() & Environment.NewLine &
            "Dators: " & Zalktis_Citi.FailuSistēma.GetMachineGuid()
        ' The three stored entries, two numbers and the code, prefill the fields, so the user
        ' starts from what was last saved.
        Dim Licence As String() = Zalktis_Citi.FailuSistēma.LicInfoInRegister(Zalktis_Citi.FailuSistēma.ProgName.Zalktis, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        TextBox1.Text = Licence(0)
        TextBox2.Text = Licence(1)
        TextBox3.Text = Licence(2)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Passing Nothing to TryParse discards the parsed value. The check only stops non-integer
        ' numbers or an empty code from being stored.
        If Not Integer.TryParse(TextBox1.Text.Trim(), Nothing) OrElse Not Integer.TryParse(TextBox2.Text.Trim(), Nothing) OrElse TextBox3.Text.Trim() = "" Then
            ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Licences numuriem jābūt skaitļiem un kods nedrīkst būt tukšs!", MsgButtons.OK, MsgIcons.Warning, "")
            Exit Sub
        End If
        ' The values are stored before Derigalicence runs because it reads them from the settings,
        ' not from the fields. A licence judged invalid therefore stays saved.
        SaveSetting("Quarevel", "Zalktis", Atslega & "1", TextBox1.Text.Trim())
        SaveSetting("Quarevel", "Zalktis", Atslega & "2", TextBox2.Text.Trim())
        SaveSetting("Quarevel", "Zalktis", Atslega & "3", TextBox3.Text.Trim())
        ' On a valid licence the window closes, and the program must be started again.
        If Zalktis_C.Citi.Licencēšana.Derigalicence() Then
            ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Licence ir derīga. Palaidiet programmu vēlreiz!", MsgButtons.OK, MsgIcons.Information, "")
            Me.Close()
        Else
            ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Ievadītā licence nav derīga šai programmas versijai!", MsgButtons.OK, MsgIcons.Error, "")
        End If
    End Sub

End Class
