''' <summary>
''' The settings frmDatuImportsNoEdiSoft posts its imported documents with, one row per key it reads
''' for the whole company (GetMultiKeyValues): the caption and the value, which is edited in the grid and
''' saved under the same key.
''' </summary>
Public Class frmDatuImportsNoEdiSoft01

    ''' <summary>
    ''' Shows the EdiSoft import's posting settings in a grid and saves them for the whole company,
    ''' not per user. Load fills one row per key, with the caption at the same index of Nosaukumi.
    ''' Save commits the grid edit, writes row i under key i and closes. Both arrays are paired by
    ''' position, so they must keep the same length and order.
    ''' </summary>
    Private ReadOnly Atslegas As String() = {"frmDatuImportsNoEdiSoft-dkonts",
                                            "frmDatuImportsNoEdiSoft-kkontspvn",
                                            "frmDatuImportsNoEdiSoft-kkontsienemumi",
                                            "frmDatuImportsNoEdiSoft-dkontsprecunor",
                                            "frmDatuImportsNoEdiSoft-kkontsnoliktaava",
                                            "frmDatuImportsNoEdiSoft-kontet",
                                            "frmDatuImportsNoEdiSoft-datums",
                                            "frmDatuImportsNoEdiSoft-cena"}

    ''' <summary>
    ''' The last three captions list the codes the import expects, such as 1 or 0 for posting. The
    ''' grid saves whatever text is typed; nothing is checked here.
    ''' </summary>
    Private ReadOnly Nosaukumi As String() = {"Norēķini ar pasūtītājiem: debeta konts",
                                             "PVN: kredīta konts",
                                             "Ieņēmumi: kredīta konts",
                                             "Preču norakstīšana: debeta konts",
                                             "Noliktava: kredīta konts",
                                             "Kontēt dokumentus (1 - jā, 0 - nē)",
                                             "Dokumenta datums (1 - importa datums, 0 - pasūtījuma datums)",
                                             "Cena (0 - nulle, 1 - pārdošanas cena, 2 - cena 1, 3 - cena 2, 4 - cena 3)"}

    Private Sub frmDatuImportsNoEdiSoft01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The loop relies on the returned values being in key order.
            Dim Vertibas As String() = DatuIegūšana.GetMultiKeyValues(Atslegas)
            Dgv.Rows.Clear()
            For i As Integer = 0 To Atslegas.Length - 1
                Dgv.Rows.Add(Nosaukumi(i), Vertibas(i))
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoEdiSoft01_Load", ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' EndEdit commits the cell still in edit, and Convert.ToString saves an empty cell as
            ' an empty string. Row i is written under key i, as Load added them.
            Dgv.EndEdit()
            For i As Integer = 0 To Atslegas.Length - 1
                DatuIevade.SetAtslega(Atslegas(i), Convert.ToString(Dgv.Rows(i).Cells("Vertiba").Value))
            Next
            Me.Close()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoEdiSoft01 btn_Save_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
