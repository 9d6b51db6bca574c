''' <summary>
''' The settings frmDatuImportsNoCostPocket posts its imported documents with, one row per key it reads
''' per user (GetMultiKeyValuesbyUserID): the caption and the value, which is edited in the grid and
''' saved under the same key.
''' </summary>
Public Class frmDatuImportsNoCostPocketUzstadijumi

    ''' <summary>
    ''' Shows the CostPocket import's posting settings in a two-column grid and saves them for the
    ''' current user. Load reads the values of all keys in Atslegas with one call and adds one row
    ''' per key, with the caption from Nosaukumi at the same index. Save commits the grid edit,
    ''' writes row i back under key i, then closes the window. Atslegas and Nosaukumi are paired by
    ''' position, so they must keep the same length and order; the keys ending "--1" go with the
    ''' "bez PVN" captions.
    ''' </summary>
    Private ReadOnly Atslegas As String() = {"costpocketrekini-pakprece-debets-5",
                                            "costpocketrekini-pakprece-kredits-5",
                                            "costpocketrekini-pvn-debets-5",
                                            "costpocketrekini-pvn-kredits-5",
                                            "costpocketrekini-pakprece-debets-12",
                                            "costpocketrekini-pakprece-kredits-12",
                                            "costpocketrekini-pvn-debets-12",
                                            "costpocketrekini-pvn-kredits-12",
                                            "costpocketrekini-pakprece-debets-21",
                                            "costpocketrekini-pakprece-kredits-21",
                                            "costpocketrekini-pvn-debets-21",
                                            "costpocketrekini-pvn-kredits-21",
                                            "costpocketrekini-pakprece-debets--1",
                                            "costpocketrekini-pakprece-kredits--1"}

    Private ReadOnly Nosaukumi As String() = {"Preces/pakalpojumi, PVN 5%: debets",
                                             "Preces/pakalpojumi, PVN 5%: kredīts",
                                             "PVN 5%: debets",
                                             "PVN 5%: kredīts",
                                             "Preces/pakalpojumi, PVN 12%: debets",
                                             "Preces/pakalpojumi, PVN 12%: kredīts",
                                             "PVN 12%: debets",
                                             "PVN 12%: kredīts",
                                             "Preces/pakalpojumi, PVN 21%: debets",
                                             "Preces/pakalpojumi, PVN 21%: kredīts",
                                             "PVN 21%: debets",
                                             "PVN 21%: kredīts",
                                             "Preces/pakalpojumi bez PVN: debets",
                                             "Preces/pakalpojumi bez PVN: kredīts"}

    Private Sub frmDatuImportsNoCostPocketUzstadijumi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Vertibas(i) is read for each key index, so the loop relies on the returned array
            ' being in Atslegas order and no shorter than it.
            Dim Vertibas As String() = DatuIegūšana.GetMultiKeyValuesbyUserID(Atslegas)
            ' Clearing first keeps row i equal to key i, which the save loop depends on.
            Dgv.Rows.Clear()
            For i As Integer = 0 To Atslegas.Length - 1
                Dgv.Rows.Add(Nosaukumi(i), Vertibas(i))
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoCostPocketUzstadijumi_Load", ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' EndEdit commits a cell that is still being edited, so the value typed last is saved
            ' as well.
            Dgv.EndEdit()
            For i As Integer = 0 To Atslegas.Length - 1
                ' Convert.ToString turns an empty cell (Nothing) into an empty string, so a
                ' cleared value is saved as "". If an exception is raised part way, the keys
                ' already written stay saved and the window stays open.
                DatuIevade.SetAtslegaByUserID(Atslegas(i), Convert.ToString(Dgv.Rows(i).Cells("Vertiba").Value))
            Next
            Me.Close()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoCostPocketUzstadijumi btn_Save_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
