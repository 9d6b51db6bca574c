''' <summary>
''' The settings frmDatuImportsNoMozello posts its imported documents with, one row per key it reads
''' for the whole company (GetMultiKeyValues): the caption and the value, which is edited in the grid and
''' saved under the same key.
''' </summary>
Public Class frmDatuImportsNoMozelloUzstadijumi

    ''' <summary>
    ''' Shows the Mozello import's posting settings in a grid and saves them for the whole company.
    ''' Load adds one row per key, with the caption at the same index of Nosaukumi. Save commits the
    ''' grid edit, writes row i under key i and closes. Because of this, both arrays must keep the
    ''' same length and order.
    ''' </summary>
    Private ReadOnly Atslegas As String() = {"Mozellorekini-pakprece-debets",
                                            "Mozellorekini-pakprece-kredits",
                                            "Mozellorekini-pvn-debets",
                                            "Mozellorekini-pvn-kredits",
                                            "Mozellorekini-pakprecebezpvn-debets",
                                            "Mozellorekini-pakprecebezpvn-kredits",
                                            "Mozellorekini-pamatojums"}

    ''' <summary>
    ''' The last caption is the posting's text, not an account; it is stored the same way as the
    ''' others, as typed.
    ''' </summary>
    Private ReadOnly Nosaukumi As String() = {"Preces/pakalpojumi ar PVN: debets",
                                             "Preces/pakalpojumi ar PVN: kredīts",
                                             "PVN: debets",
                                             "PVN: kredīts",
                                             "Preces/pakalpojumi bez PVN: debets",
                                             "Preces/pakalpojumi bez PVN: kredīts",
                                             "Grāmatojuma pamatojums"}

    Private Sub frmDatuImportsNoMozelloUzstadijumi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The loop relies on the returned values being in key order and no fewer than the
            ' keys.
            Dim Vertibas As String() = DatuIegūšana.GetMultiKeyValues(Atslegas)
            Dgv.Rows.Clear()
            For i As Integer = 0 To Atslegas.Length - 1
                Dgv.Rows.Add(Nosaukumi(i), Vertibas(i))
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoMozelloUzstadijumi_Load", ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' EndEdit commits the cell still in edit, and Convert.ToString saves an empty cell as
            ' an empty string.
            Dgv.EndEdit()
            For i As Integer = 0 To Atslegas.Length - 1
                DatuIevade.SetAtslega(Atslegas(i), Convert.ToString(Dgv.Rows(i).Cells("Vertiba").Value))
            Next
            Me.Close()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoMozelloUzstadijumi btn_Save_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
