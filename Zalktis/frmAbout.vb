''' <summary>
''' Logi → Par programmu: the program's name and version, where it runs from and the database that
''' is open.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
        Label2.Text = "Programmas versija: " & My.Application.Info.Version.ToString() & Environment.NewLine &
            "Programmas ceļš: " & My.Application.Info.DirectoryPath & Environment.NewLine &
            "Net.Framework: " & Environment.Version.ToString() & Environment.NewLine &
            "OS: " & Environment.OSVersion.ToString() & Environment.NewLine & Environment.NewLine &
            "Datubāzes fails: " & Sistēmdati.DBFails & Environment.NewLine &
            "Uzņēmums: " & Sistēmdati.DBFirma & Environment.NewLine &
            "Lietotājs: " & Sistēmdati.LietName
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
