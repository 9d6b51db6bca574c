''' <summary>
''' Nodokļu un finansu pārskati: opens the form of each tax or financial statement, where its period is
''' chosen, the statement computed from the ledger and the account links of frmfinkont, and printed.
''' </summary>
Friend Class frmfin

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        ParaditF(VatReportForm)
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        ParaditF(frmpvn08)
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        ParaditF(frmpvn09)
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        ParaditF(frmPVNzurn_v2)
    End Sub

    Private Sub Command5_Click(sender As Object, e As EventArgs) Handles Command5.Click
        ParaditF(frmSaimnZurnals)
    End Sub

    Private Sub Command6_Click(sender As Object, e As EventArgs) Handles Command6.Click
        ParaditF(frmSaimnZurnals_2018)
    End Sub

    Private Sub Command7_Click(sender As Object, e As EventArgs) Handles Command7.Click
        ParaditF(frmSaimnZurnals_2022)
    End Sub

    Private Sub Command8_Click(sender As Object, e As EventArgs) Handles Command8.Click
        ParaditF(frmMUzurnals)
    End Sub

    Private Sub Command9_Click(sender As Object, e As EventArgs) Handles Command9.Click
        ParaditF(frmpar11)
    End Sub

    Private Sub Command10_Click(sender As Object, e As EventArgs) Handles Command10.Click
        ParaditF(frmpar001)
    End Sub

    Private Sub Command11_Click(sender As Object, e As EventArgs) Handles Command11.Click
        ParaditF(frmpar001v2)
    End Sub

    Private Sub Command12_Click(sender As Object, e As EventArgs) Handles Command12.Click
        ParaditF(frmpar001v3)
    End Sub

    Private Sub Command13_Click(sender As Object, e As EventArgs) Handles Command13.Click
        ParaditF(frmpar011)
    End Sub

    Private Sub Command14_Click(sender As Object, e As EventArgs) Handles Command14.Click
        ParaditF(frmpar011v2)
    End Sub

    Private Sub Command15_Click(sender As Object, e As EventArgs) Handles Command15.Click
        ParaditF(frmpar02)
    End Sub

    Private Sub Command16_Click(sender As Object, e As EventArgs) Handles Command16.Click
        ParaditF(frmpar02v1)
    End Sub

    Private Sub Command17_Click(sender As Object, e As EventArgs) Handles Command17.Click
        ParaditF(frmpar02v2)
    End Sub

    Private Sub Command18_Click(sender As Object, e As EventArgs) Handles Command18.Click
        ParaditF(frmbiedribas_bilance_2022)
    End Sub

    Private Sub Command19_Click(sender As Object, e As EventArgs) Handles Command19.Click
        ParaditF(frmbiedribas_ienizdp_2022)
    End Sub

End Class
