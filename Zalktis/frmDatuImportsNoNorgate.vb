''' <summary>
''' Datu imports no Norgate/Tilde: the same sales documents as frmDatuImportsNoSales7, with the
''' same grid, checks and posting, read from an XML file instead: the root element Dokumenti holds
''' one Dokuments element per document, whose child elements are named as the grid's columns.
''' </summary>
Public Class frmDatuImportsNoNorgate

    Protected Overrides ReadOnly Property FailaVirsraksts As String = "Norgate/Tilde dokumentu xml faila izvēle importēšanai"
    Protected Overrides ReadOnly Property FailaFiltrs As String = "Datu fails (*.xml)|*.xml"
    Protected Overrides ReadOnly Property Sistema As String = "Norgate/Tilde"

    ''' <summary>
    ''' The Dokuments rows of the file; Nothing, after the program's message, when the file is no
    ''' Dokumenti file or lacks a column every document needs.
    ''' </summary>
    Protected Overrides Function NolasitFailu(Fails As String) As DataTable
        Using DS As New DataSet
            DS.ReadXml(Fails)
            If DS.DataSetName <> "Dokumenti" OrElse Not DS.Tables.Contains("Dokuments") Then
                MessageBox.Show("Šis nav Norgate/Tilde datu fails: tajā nav elementu Dokumenti un Dokuments.", Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
            If Not PareizasKolonnas(DS.Tables("Dokuments")) Then Return Nothing
            Return DS.Tables("Dokuments").Copy()
        End Using
    End Function

End Class
