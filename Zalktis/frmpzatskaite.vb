''' <summary>
''' Noliktavas atskaites: opens the form of each warehouse report (frmpz01 to frmpz05), where its
''' selection is made and the report printed.
''' </summary>
Friend Class frmpzatskaite

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        ParaditF(frmpz01)
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        ParaditF(frmpz02)
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        ParaditF(frmpz03)
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        ParaditF(frmpz04)
    End Sub

    Private Sub Command5_Click(sender As Object, e As EventArgs) Handles Command5.Click
        ParaditF(frmpz05)
    End Sub

End Class
