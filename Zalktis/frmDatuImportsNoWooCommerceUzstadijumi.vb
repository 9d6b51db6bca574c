''' <summary>
''' The settings frmDatuImportsNoWooCommerce posts its imported documents with, one row per key it reads
''' per user (GetMultiKeyValuesbyUserID): the caption and the value, which is edited in the grid and
''' saved under the same key.
''' </summary>
Public Class frmDatuImportsNoWooCommerceUzstadijumi

    ''' <summary>
    ''' These keys are stored per user, and key i pairs with caption i and with grid row i, so both
    ''' arrays must keep the same order and length.
    ''' </summary>
    Private ReadOnly Atslegas As String() = {"woocommercerekini-pakprece-debets-21",
                                            "woocommercerekini-pakprece-kredits-21",
                                            "woocommercerekini-pvn-debets-21",
                                            "woocommercerekini-pvn-kredits-21"}

    Private ReadOnly Nosaukumi As String() = {"Preces/pakalpojumi, PVN 21%: debets",
                                             "Preces/pakalpojumi, PVN 21%: kredīts",
                                             "PVN 21%: debets",
                                             "PVN 21%: kredīts"}

    Private Sub frmDatuImportsNoWooCommerceUzstadijumi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Vertibas(i) is taken as the stored value of Atslegas(i).
            Dim Vertibas As String() = DatuIegūšana.GetMultiKeyValuesbyUserID(Atslegas)
            Dgv.Rows.Clear()
            For i As Integer = 0 To Atslegas.Length - 1
                Dgv.Rows.Add(Nosaukumi(i), Vertibas(i))
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoWooCommerceUzstadijumi_Load", ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' EndEdit commits a cell still being edited, so a value typed into it is saved too.
            Dgv.EndEdit()
            For i As Integer = 0 To Atslegas.Length - 1
                ' Rows are matched to keys by position, and an empty cell is saved as "".
                DatuIevade.SetAtslegaByUserID(Atslegas(i), Convert.ToString(Dgv.Rows(i).Cells("Vertiba").Value))
            Next
            ' The form closes only after all four keys are saved. If one throws, the form stays
            ' open.
            Me.Close()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoWooCommerceUzstadijumi btn_Save_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
