''' <summary>
''' The settings frmDatuImportsNoUniFiedPost posts its imported documents with, one row per key it reads
''' per user (GetMultiKeyValuesbyUserID): the caption and the value, which is edited in the grid and
''' saved under the same key.
''' </summary>
Public Class frmDatuImportsNoUnifiedPostUzstadijumi

    ''' <summary>
    ''' Each key is read and saved for the current user, and the key at index i belongs to the
    ''' caption at index i in Nosaukumi and to grid row i, so both arrays must keep the same length
    ''' and order.
    ''' </summary>
    Private ReadOnly Atslegas As String() = {"unifiedpost-ienakrekizdevumukonts",
                                            "unifiedpost-ienakrekpvnkonts",
                                            "unifiedpost-ienakrekkreditakonts",
                                            "unifiedpost-ienakrekizdevumukonts0",
                                            "unifiedpost-ienakrekpvnkonts0",
                                            "unifiedpost-ienakrekkreditakonts0",
                                            "unifiedpost-ienakrekizdevumukontsneapliek",
                                            "unifiedpost-ienakrekkreditakontsneapliek",
                                            "unifiedpost-ienakrekizdevumukontsnepiemero",
                                            "unifiedpost-ienakrekkreditakontsnepiemero",
                                            "unifiedpost-pirksreversaispvn_izdevkonts",
                                            "unifiedpost-pirksreversaispvn_kreditakonts",
                                            "unifiedpost-pirksreversaispvn_debetsPVN",
                                            "unifiedpost-pirksreversaispvn_kreditsPVN",
                                            "unifiedpost-izejrekdebetakonts",
                                            "unifiedpost-izejrekrealizacijaskonts",
                                            "unifiedpost-izejrekpvnkonts",
                                            "unifiedpost-real0_debetskonts",
                                            "unifiedpost-real0_realkonts",
                                            "unifiedpost-real0_pvnkonts",
                                            "unifiedpost-realneapliek_debetskonts",
                                            "unifiedpost-realneapliek_realkonts",
                                            "unifiedpost-realnepiemero_debetskonts",
                                            "unifiedpost-realnepiemero_realkonts",
                                            "unifiedpost-Realreverspvn_deb",
                                            "unifiedpost-Realreverspvn_real"}

    ''' <summary>
    ''' These captions are only shown and never saved. Both loops run to Atslegas.Length, so a key
    ''' added without a caption at the same index makes Nosaukumi(i) throw inside the Try.
    ''' </summary>
    Private ReadOnly Nosaukumi As String() = {"Ienākošie rēķini: izdevumu konts",
                                             "Ienākošie rēķini: PVN konts",
                                             "Ienākošie rēķini: kredīta konts",
                                             "Ienākošie rēķini, PVN 0%: izdevumu konts",
                                             "Ienākošie rēķini, PVN 0%: PVN konts",
                                             "Ienākošie rēķini, PVN 0%: kredīta konts",
                                             "Ienākošie rēķini, neapliekami: izdevumu konts",
                                             "Ienākošie rēķini, neapliekami: kredīta konts",
                                             "Ienākošie rēķini, PVN nepiemēro: izdevumu konts",
                                             "Ienākošie rēķini, PVN nepiemēro: kredīta konts",
                                             "Pirkšana, apgrieztais PVN: izdevumu konts",
                                             "Pirkšana, apgrieztais PVN: kredīta konts",
                                             "Pirkšana, apgrieztais PVN: PVN debets",
                                             "Pirkšana, apgrieztais PVN: PVN kredīts",
                                             "Izejošie rēķini: debeta konts",
                                             "Izejošie rēķini: realizācijas konts",
                                             "Izejošie rēķini: PVN konts",
                                             "Realizācija, PVN 0%: debeta konts",
                                             "Realizācija, PVN 0%: realizācijas konts",
                                             "Realizācija, PVN 0%: PVN konts",
                                             "Realizācija, neapliekama: debeta konts",
                                             "Realizācija, neapliekama: realizācijas konts",
                                             "Realizācija, PVN nepiemēro: debeta konts",
                                             "Realizācija, PVN nepiemēro: realizācijas konts",
                                             "Realizācija, apgrieztais PVN: debeta konts",
                                             "Realizācija, apgrieztais PVN: realizācijas konts"}

    Private Sub frmDatuImportsNoUnifiedPostUzstadijumi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' All values come back in one call, and the loop takes Vertibas(i) as the value of
            ' Atslegas(i).
            Dim Vertibas As String() = DatuIegūšana.GetMultiKeyValuesbyUserID(Atslegas)
            ' Clearing first makes the rows start at index 0, so row i lines up with key i, which
            ' the save loop relies on.
            Dgv.Rows.Clear()
            For i As Integer = 0 To Atslegas.Length - 1
                ' The first cell holds the caption and the second holds the stored value. Saving
                ' reads the value back from the "Vertiba" cell of the same row.
                Dgv.Rows.Add(Nosaukumi(i), Vertibas(i))
            Next
        Catch ex As Exception
            ' If the read fails, the error is reported and the grid keeps any rows added before
            ' the failure.
            ErrorSystem.KludaEx("frmDatuImportsNoUnifiedPostUzstadijumi_Load", ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' EndEdit commits the cell still being edited. Without it, a value typed but not yet
            ' left would not reach the cell's Value and the old text would be saved.
            Dgv.EndEdit()
            For i As Integer = 0 To Atslegas.Length - 1
                ' Values are matched to keys by row position, so reordering the rows would store
                ' them under the wrong keys. Convert.ToString turns an empty cell (Nothing or
                ' DBNull) into "", which is saved as an empty value.
                DatuIevade.SetAtslegaByUserID(Atslegas(i), Convert.ToString(Dgv.Rows(i).Cells("Vertiba").Value))
            Next
            ' The form closes only after the loop has saved every key. If one save throws, the
            ' loop stops there, the keys before it stay saved, and the form stays open.
            Me.Close()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoUnifiedPostUzstadijumi btn_Save_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        ' Closing here saves nothing, so any edits in the grid are dropped.
        Me.Close()
    End Sub

End Class
