''' <summary>
''' The settings frmDatuImportsNoPayTaq posts its imported documents with, one row per key it reads
''' for the whole company (GetMultiKeyValues): the caption and the value, which is edited in the grid and
''' saved under the same key.
''' </summary>
Public Class frmDatuImportsNoPayTaqUzstadijumi

    ''' <summary>
    ''' Keys under which the values are read and saved, one grid row each; index i here belongs with
    ''' index i of Nosaukumi and of the values GetMultiKeyValues returns, so adding, removing or
    ''' moving a key needs the same change in Nosaukumi. The seven sales keys come first, then the
    ''' seven purchase keys in the same pattern.
    ''' </summary>
    Private ReadOnly Atslegas As String() = {"PayTaqrekini-pakprece-debets",
                                            "PayTaqrekini-pakprece-kredits",
                                            "PayTaqrekini-pvn-debets",
                                            "PayTaqrekini-pvn-kredits",
                                            "PayTaqrekini-pakprecebezpvn-debets",
                                            "PayTaqrekini-pakprecebezpvn-kredits",
                                            "PayTaqrekini-pamatojums",
                                            "PayTaqrekini-pirkspakprece-debets",
                                            "PayTaqrekini-pirkspakprece-kredits",
                                            "PayTaqrekini-pirkspvn-debets",
                                            "PayTaqrekini-pirkspvn-kredits",
                                            "PayTaqrekini-pirkspakprecebezpvn-debets",
                                            "PayTaqrekini-pirkspakprecebezpvn-kredits",
                                            "PayTaqrekini-pirkspamatojums"}

    ''' <summary>
    ''' Captions for the grid's first column, with as many entries as Atslegas and in the same
    ''' order, since Load reads Nosaukumi(i) for every index of Atslegas.
    ''' </summary>
    Private ReadOnly Nosaukumi As String() = {"Pārdošanas rēķini: Preces/pakalpojumi ar PVN: debets",
                                             "Pārdošanas rēķini: Preces/pakalpojumi ar PVN: kredīts",
                                             "Pārdošanas rēķini: PVN: debets",
                                             "Pārdošanas rēķini: PVN: kredīts",
                                             "Pārdošanas rēķini: Preces/pakalpojumi bez PVN: debets",
                                             "Pārdošanas rēķini: Preces/pakalpojumi bez PVN: kredīts",
                                             "Pārdošanas rēķini: Grāmatojuma pamatojums",
                                             "Pirkšanas rēķini: Preces/pakalpojumi ar PVN: debets",
                                             "Pirkšanas rēķini: Preces/pakalpojumi ar PVN: kredīts",
                                             "Pirkšanas rēķini: PVN: debets",
                                             "Pirkšanas rēķini: PVN: kredīts",
                                             "Pirkšanas rēķini: Preces/pakalpojumi bez PVN: debets",
                                             "Pirkšanas rēķini: Preces/pakalpojumi bez PVN: kredīts",
                                             "Pirkšanas rēķini: Grāmatojuma pamatojums"}

    Private Sub frmDatuImportsNoPayTaqUzstadijumi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim Vertibas As String() = DatuIegūšana.GetMultiKeyValues(Atslegas)
            ' Clearing first keeps grid row i paired with key i, which btn_Save_Click relies on
            ' when it reads Dgv.Rows(i).
            Dgv.Rows.Clear()
            For i As Integer = 0 To Atslegas.Length - 1
                Dgv.Rows.Add(Nosaukumi(i), Vertibas(i))
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoPayTaqUzstadijumi_Load", ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' Commits the cell still being edited; without this the last typed text would not yet
            ' be in Value and the old value would be saved.
            Dgv.EndEdit()
            For i As Integer = 0 To Atslegas.Length - 1
                ' Convert.ToString turns an empty cell (Nothing or DBNull) into an empty string,
                ' so a cleared value is saved as an empty string; the text is stored as typed.
                DatuIevade.SetAtslega(Atslegas(i), Convert.ToString(Dgv.Rows(i).Cells("Vertiba").Value))
            Next
            ' The window closes only after every key is written; if a write throws, the keys
            ' before it stay saved and the window stays open.
            Me.Close()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoPayTaqUzstadijumi btn_Save_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        ' Writes nothing, so any edits not yet saved are dropped.
        Me.Close()
    End Sub

End Class
