''' <summary>
''' Sistēma → Lietotāji → Labot (frmDBUsers.Button2): after the name, surname and role prompts the
''' program asks "Vai saglabāt izmaiņas?" through DMsg, and only Yes saves the edit.
''' </summary>
<Collection("Database")>
Public Class UserEditQuestionTests
    Inherits CompanyDatabase

    <Theory>
    <InlineData("Jā", "Kārlis")>
    <InlineData("Nē", "Jānis")>
    Public Sub OnlyYesToTheSaveQuestionSavesTheEdit(answer As String, savedName As String)
        Sistēmdati.LietID = LoginData.AddFirstAdminLietotajs("admin@example.lv", "Jānis", "Bērziņš", "x")
        Dim question As String = Nothing
        ' Answers each dialog the edit opens: the new name in the first prompt, OK to the others,
        ' the answer under test to the DMsg question.
        Dim user As New Timer With {.Interval = 50}
        AddHandler user.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                If dialog Is Nothing Then Return
                Dim buttons = Controls(dialog).OfType(Of Button)().ToList()
                Dim choice = buttons.FirstOrDefault(Function(b) b.Text = answer)
                If choice IsNot Nothing Then
                    question = String.Join(" ", Controls(dialog).OfType(Of Label)().Select(Function(l) l.Text))
                Else
                    If dialog.Text = "Vārda labojums" Then Controls(dialog).OfType(Of TextBox)().First().Text = "Kārlis"
                    choice = buttons.First(Function(b) b.DialogResult = DialogResult.OK)
                End If
                choice.PerformClick()
            End Sub
        Using form As New frmDBUsers
            form.Show()
            form.IGrid1.CurRow = form.IGrid1.Rows(0)
            user.Start()
            form.Button2.PerformClick()
            user.Stop()
        End Using

        Assert.Contains("Vai saglabāt izmaiņas?", question)
        Assert.Equal(savedName, DAL.SelectScalar("tests", "SELECT Vards FROM Lietotajs WHERE LietotajsID = ?", {"@ID"}, {Sistēmdati.LietID}))
    End Sub

    Private Shared Function Controls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

End Class
