''' <summary>
''' The settings of the fixed-asset reports, opened by frmplatskaites' Button9: the three members
''' of the inventory commission who sign the asset inventory act (keys frmplatskaites-invkom-1
''' to -3, each the PersonalID of an employee; empty when none is chosen).
''' </summary>
Friend Class frmplUzstadijumi

    Private ReadOnly Atslegas As String() = {"frmplatskaites-invkom-1", "frmplatskaites-invkom-2", "frmplatskaites-invkom-3"}

    Private Function Izveles() As ComboBox()
        Return {ComboBox1, ComboBox2, ComboBox3}
    End Function

    Private Sub frmplUzstadijumi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim vertibas As String() = DatuIegūšana.GetMultiKeyValues(Atslegas)
            For i As Integer = 0 To 2
                Dim darbinieki As DataTable = DB.GetDarbiniekiAktivs(Me.Name)
                darbinieki.Rows.InsertAt(darbinieki.NewRow(), 0)
                darbinieki.Rows(0)("PersonalID") = 0
                darbinieki.Rows(0)("VU") = ""
                Izveles()(i).DisplayMember = "VU"
                Izveles()(i).ValueMember = "PersonalID"
                Izveles()(i).DataSource = darbinieki
                Izveles()(i).SelectedValue = CInt(Val(vertibas(i)))
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplUzstadijumi_Load", ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            For i As Integer = 0 To 2
                Dim ID As Integer = CInt(If(Izveles()(i).SelectedValue, 0))
                DatuIevade.SetAtslega(Atslegas(i), If(ID > 0, CStr(ID), ""))
            Next
            Me.Close()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplUzstadijumi btn_Save_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
