''' <summary>
''' The settings frmDatuImportsNoEstonia12xml posts its imported documents with, one row per key it reads
''' per user (GetMultiKeyValuesbyUserID): the caption and the value, which is edited in the grid and
''' saved under the same key.
''' </summary>
Public Class frmDatuImportsNoEstonia12xmlUzstadijumi

    ''' <summary>
    ''' Shows the Estonia12 XML import's posting settings in a grid and saves them for the current
    ''' user. Load reads all keys with one call and adds one row per key, with the caption from
    ''' Nosaukumi at the same index. Save commits the grid edit, writes row i under key i and
    ''' closes. The 23 keys and 23 captions are paired by position, so an entry added to one array
    ''' needs one at the same place in the other. The first fourteen keys are for purchases and the
    ''' nine ending in "-pard" are for sales; keys with "--1" go with the "bez PVN" captions.
    ''' </summary>
    Private ReadOnly Atslegas As String() = {"Estonia12xmlrekini-pakprece-debets-5",
                                            "Estonia12xmlrekini-pakprece-kredits-5",
                                            "Estonia12xmlrekini-pvn-debets-5",
                                            "Estonia12xmlrekini-pvn-kredits-5",
                                            "Estonia12xmlrekini-pakprece-debets-12",
                                            "Estonia12xmlrekini-pakprece-kredits-12",
                                            "Estonia12xmlrekini-pvn-debets-12",
                                            "Estonia12xmlrekini-pvn-kredits-12",
                                            "Estonia12xmlrekini-pakprece-debets-21",
                                            "Estonia12xmlrekini-pakprece-kredits-21",
                                            "Estonia12xmlrekini-pvn-debets-21",
                                            "Estonia12xmlrekini-pvn-kredits-21",
                                            "Estonia12xmlrekini-pakprece-debets--1",
                                            "Estonia12xmlrekini-pakprece-kredits--1",
                                            "Estonia12xmlrekini-pakprece-debets-5-pard",
                                            "Estonia12xmlrekini-pakprece-kredits-5-pard",
                                            "Estonia12xmlrekini-pvn-kredits-5-pard",
                                            "Estonia12xmlrekini-pakprece-kredits-12-pard",
                                            "Estonia12xmlrekini-pvn-kredits-12-pard",
                                            "Estonia12xmlrekini-pakprece-kredits-21-pard",
                                            "Estonia12xmlrekini-pvn-kredits-21-pard",
                                            "Estonia12xmlrekini-pakprece-debets--1-pard",
                                            "Estonia12xmlrekini-pakprece-kredits--1-pard"}

    ''' <summary>
    ''' The sales keys include goods debit keys only for 5% and for goods without VAT, and no VAT
    ''' debit keys. The captions of the purchase goods debit keys for 12% and 21%, and of all three
    ''' VAT debit keys, say that they also serve sales. Editing one of those rows therefore changes
    ''' the account for both directions, as far as the captions describe.
    ''' </summary>
    Private ReadOnly Nosaukumi As String() = {"Pirkšana, preces, PVN 5%: debets",
                                             "Pirkšana, preces, PVN 5%: kredīts",
                                             "PVN 5%: debets (pirkšanai un pārdošanai)",
                                             "Pirkšana, PVN 5%: kredīts",
                                             "Pirkšana, preces, PVN 12%: debets (arī pārdošanai)",
                                             "Pirkšana, preces, PVN 12%: kredīts",
                                             "PVN 12%: debets (pirkšanai un pārdošanai)",
                                             "Pirkšana, PVN 12%: kredīts",
                                             "Pirkšana, preces, PVN 21%: debets (arī pārdošanai)",
                                             "Pirkšana, preces, PVN 21%: kredīts",
                                             "PVN 21%: debets (pirkšanai un pārdošanai)",
                                             "Pirkšana, PVN 21%: kredīts",
                                             "Pirkšana, preces bez PVN: debets",
                                             "Pirkšana, preces bez PVN: kredīts",
                                             "Pārdošana, preces, PVN 5%: debets",
                                             "Pārdošana, preces, PVN 5%: kredīts",
                                             "Pārdošana, PVN 5%: kredīts",
                                             "Pārdošana, preces, PVN 12%: kredīts",
                                             "Pārdošana, PVN 12%: kredīts",
                                             "Pārdošana, preces, PVN 21%: kredīts",
                                             "Pārdošana, PVN 21%: kredīts",
                                             "Pārdošana, preces bez PVN: debets",
                                             "Pārdošana, preces bez PVN: kredīts"}

    Private Sub frmDatuImportsNoEstonia12xmlUzstadijumi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
            ErrorSystem.KludaEx("frmDatuImportsNoEstonia12xmlUzstadijumi_Load", ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' EndEdit commits a cell still being edited, so the value typed last is saved too.
            Dgv.EndEdit()
            For i As Integer = 0 To Atslegas.Length - 1
                ' Convert.ToString saves an empty cell as "". If an exception is raised part way,
                ' the keys already written stay saved and the window stays open.
                DatuIevade.SetAtslegaByUserID(Atslegas(i), Convert.ToString(Dgv.Rows(i).Cells("Vertiba").Value))
            Next
            Me.Close()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoEstonia12xmlUzstadijumi btn_Save_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
