''' <summary>
''' Sistēma → Lietotāji → Labot (frmDBUsers.Button2): after the name, surname and role prompts the
''' program asks "Vai saglabāt izmaiņas?" through DMsg, and only Yes saves the edit.
''' </summary>
<Collection("Database")>
Public Class UserEditQuestionTests
    Inherits CompanyDatabase

    <Theory>
    <InlineData(DialogResult.Yes, "Kārlis")>
    <InlineData(DialogResult.No, "Jānis")>
    Public Sub OnlyYesToTheSaveQuestionSavesTheEdit(answer As DialogResult, savedName As String)
        Sistēmdati.LietID = LoginData.AddFirstAdminLietotajs("admin@example.lv", "Jānis", "Bērziņš", "x")
        ' Answers each dialog the edit opens: the new name in the first prompt, OK to the others,
        ' the answer under test to the DMsg question.
        Using form As New frmDBUsers, user As New Dialogi With {.Atbilde = answer}
            user.Ievades.Enqueue("Kārlis")
            form.Show()
            form.IGrid1.CurRow = form.IGrid1.Rows(0)
            form.Button2.PerformClick()
            Assert.Contains("Vai saglabāt izmaiņas?", user.Teksti(3))
        End Using

        Assert.Equal(savedName, DAL.SelectScalar("tests", "SELECT Vards FROM Lietotajs WHERE LietotajsID = ?", {"@ID"}, {Sistēmdati.LietID}))
    End Sub

End Class
