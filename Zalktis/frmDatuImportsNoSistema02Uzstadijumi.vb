''' <summary>
''' The settings frmDatuImportsNoSis02 posts its imported documents with, one row per key it reads
''' per user (GetMultiKeyValuesbyUserID): the caption and the value, which is edited in the grid and
''' saved under the same key.
''' </summary>
Public Class frmDatuImportsNoSistema02Uzstadijumi

    ''' <summary>
    ''' Ten keys read and written by position: four goods and VAT account pairs, the 0% pairs
    ''' captioned for EU supplies, plus one debit and credit pair for the extra amounts named in the
    ''' last two captions.
    ''' </summary>
    Private ReadOnly Atslegas As String() = {"frmdatuimportsno_s02-prece-d21",
                                            "frmdatuimportsno_s02-prece-k21",
                                            "frmdatuimportsno_s02-pvn-d21",
                                            "frmdatuimportsno_s02-pvn-k21",
                                            "frmdatuimportsno_s02-prece-d0",
                                            "frmdatuimportsno_s02-prece-k0",
                                            "frmdatuimportsno_s02-pvn-d0",
                                            "frmdatuimportsno_s02-pvn-k0",
                                            "frmdatuimportsno_s02-d-ext",
                                            "frmdatuimportsno_s02-k-ext"}

    ''' <summary>
    ''' Same length and order as Atslegas; Load reads Nosaukumi(i) for each key index.
    ''' </summary>
    Private ReadOnly Nosaukumi As String() = {"Preces/pakalpojumi ar PVN: debets",
                                             "Preces/pakalpojumi ar PVN: kredīts",
                                             "PVN: debets",
                                             "PVN: kredīts",
                                             "Piegādes ES, PVN 0%, preces/pakalpojumi: debets",
                                             "Piegādes ES, PVN 0%, preces/pakalpojumi: kredīts",
                                             "Piegādes ES, PVN 0%, PVN: debets",
                                             "Piegādes ES, PVN 0%, PVN: kredīts",
                                             "Papildu summas (net_t1ex1, net_penalt): debets",
                                             "Papildu summas (net_t1ex1, net_penalt): kredīts"}

    Private Sub frmDatuImportsNoSistema02Uzstadijumi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' One value per key, in key order; this ByUserID read matches the SetAtslegaByUserID
            ' write in btn_Save_Click.
            Dim Vertibas As String() = DatuIegūšana.GetMultiKeyValuesbyUserID(Atslegas)
            Dgv.Rows.Clear()
            For i As Integer = 0 To Atslegas.Length - 1
                ' Row i is built from caption i and value i, so after the clear the grid's row
                ' order is the key order the save loop expects.
                Dgv.Rows.Add(Nosaukumi(i), Vertibas(i))
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoSistema02Uzstadijumi_Load", ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' Pushes the value still in the editor into the cell before the loop reads it.
            Dgv.EndEdit()
            For i As Integer = 0 To Atslegas.Length - 1
                ' Convert.ToString gives an empty string for an empty cell, so clearing a value
                ' saves an empty string under that key.
                DatuIevade.SetAtslegaByUserID(Atslegas(i), Convert.ToString(Dgv.Rows(i).Cells("Vertiba").Value))
            Next
            ' Closes only when all ten writes succeed; a failure midway keeps the keys already
            ' written.
            Me.Close()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoSistema02Uzstadijumi btn_Save_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
