' Wires the main form's menu items for log views, imports from outside systems, administrator
' tools and other information to their handlers, most of which pass a form instance to
' Zalktis_Citi.Dažādi.ParaditF. One handler instead sends a fixed SQL query to
' Dažādi.EksportsuzxlsX. Error handling differs by group. The log, import and administrator
' handlers report failures to ErrorSystem.KludaEx along with their own name as text. The later
' handlers log through Zalktis_Ex.Logs on the FileDbPaz channel or have no Try block at all.
Partial Friend Class frmMain
    Inherits Form

#Region "Log Files"
    Private Sub LietotājuAutentifikācijasŽurnālsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LietotājuAutentifikācijasŽurnālsToolStripMenuItem.Click
        Try
            ' The form instance is passed as it stands, so this handler does not choose whether a
            ' new form is created or an open one is reused.
            Call Zalktis_Citi.Dažādi.ParaditF(frmlietotajuAutZurn)
        Catch ex As Exception
            ' The first argument is a literal copy of the handler's name, so it must be edited by
            ' hand if the method is renamed, or reports will name the old handler.
            Call Zalktis_Citi.ErrorSystem.KludaEx("LietotājuAutentifikācijasŽurnālsToolStripMenuItem_Click", ex)

        End Try
    End Sub

    Private Sub LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem.Click
        Try
            Call Zalktis_Citi.Dažādi.ParaditF(frmlietotajuDatuIzmZurn)
        Catch ex As Exception
            Call Zalktis_Citi.ErrorSystem.KludaEx("LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem_Click", ex)

        End Try
    End Sub

#End Region

#Region "Imports no ārējām sistēmām"
    Private Sub DatuImportsNoObratecToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoObratecToolStripMenuItem.Click
        Try
            ' Same pattern as the log handlers: open the import form and report any failure to
            ' KludaEx under this handler's name.
            Call Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoObratec)
        Catch ex As Exception
            Call Zalktis_Citi.ErrorSystem.KludaEx("DatuImportsNoObratecToolStripMenuItem_Click", ex)
        End Try
    End Sub


    Private Sub DatuImportsNoMozelloToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoMozelloToolStripMenuItem.Click
        Try
            Call Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoMozello)
        Catch ex As Exception
            Call Zalktis_Citi.ErrorSystem.KludaEx("DatuImportsNoMozelloToolStripMenuItem_Click", ex)
        End Try
    End Sub


    Private Sub DaturēķinuImportsNoCostPocketToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaturēķinuImportsNoCostPocketToolStripMenuItem.Click
        Try
            Call Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoCostPocket)
        Catch ex As Exception
            Call Zalktis_Citi.ErrorSystem.KludaEx("DaturēķinuImportsNoCostPocketToolStripMenuItem_Click", ex)
        End Try
    End Sub

    Private Sub DatuImportsNoPayTraqToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoPayTraqToolStripMenuItem.Click
        Try
            ' The form name is spelled differently from the menu item's name, so searching for one
            ' spelling will not find the other.
            Call Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoPayTaq)
        Catch ex As Exception
            Call Zalktis_Citi.ErrorSystem.KludaEx("DatuImportsNoPayTraqToolStripMenuItem_Click", ex)
        End Try
    End Sub


#End Region

#Region "Administratora rīki"
    ''' <summary>
    ''' Kontu atlikumi: the list of opening balances (Hrono Tips 100), from which
    ''' FrmSakumaatlikjauns enters and changes them.
    ''' </summary>
    Private Sub mnuatlik_Click(sender As Object, e As EventArgs) Handles mnuatlik.Click
        Try
            Call Zalktis_Citi.Dažādi.ParaditF(frmSakumaatlik)
        Catch ex As Exception
            Call Zalktis_Citi.ErrorSystem.KludaEx("mnuatlik_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Datu ierakstīšana failos revīzijas (audita) veikšanai: the journal of every posted entry, a
    ''' row a posting line with its document, partner, accounts and amounts, written to the Excel
    ''' file the user names through Dažādi.EksportsuzxlsX.
    ''' </summary>
    Private Sub mnueksp_Click(sender As Object, e As EventArgs) Handles mnueksp.Click
        Try
            ' The INNER JOIN keeps only entries that have posting lines, and the LEFT JOIN keeps
            ' entries with no partner, whose partner columns come back Null. Only entries with
            ' Kontets = 1 are selected. For example, an entry with two Hronokont lines gives two
            ' rows that share Nr, Datums and Dokuments but differ in Debets, Kredits and the
            ' amounts. The ORDER BY sorts rows by date, then by entry, then by line.
            Call Zalktis_Citi.Dažādi.EksportsuzxlsX("SELECT Hrono.HronoID AS Nr, Hrono.Datums, Hrono.DocName AS Dokuments, Hrono.Docnr AS DokNr, Hrono.Pamatojums, " &
                                                   "Personal.Name AS Partneris, Personal.Vards AS PartneraVards, Personal.NmrNr AS PartneraRegNr, " &
                                                   "Hronokont.DKonts AS Debets, Hronokont.KKonts AS Kredits, Hrono.Valutaskods AS Valuta, Hronokont.Summa, Hronokont.SummaLVL AS SummaBilancesValuta " &
                                                   "FROM (Hrono INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID) LEFT JOIN Personal ON Hrono.PersonalID = Personal.PersonalID " &
                                                   "WHERE Hrono.Kontets = 1 ORDER BY Hrono.Datums, Hrono.HronoID, Hronokont.HronokontID", "mnueksp_Click")
        Catch ex As Exception
            Call Zalktis_Citi.ErrorSystem.KludaEx("mnueksp_Click", ex)
        End Try
    End Sub
#End Region

#Region "Citas informācijas"
    Private Sub ReģistrsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReģistrsToolStripMenuItem.Click
        ' There is no Try block here, so an exception from ParaditF leaves the handler and is not
        ' passed to KludaEx or the log.
        Call Zalktis_Citi.Dažādi.ParaditF(frmierlog)
    End Sub

    Private Sub PamataInformācijaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PamataInformācijaToolStripMenuItem.Click
        Call Zalktis_Citi.Dažādi.ParaditF(frmierlogpamatinfo)
    End Sub

#End Region

    ''' <summary>
    ''' Like the other handlers in this region, this one has no error handling of its own.
    ''' </summary>
    Private Sub DatuImportsNoUniFiedPostToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoUniFiedPostToolStripMenuItem.Click
        Call Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoUniFiedPost)
    End Sub

    Private Sub SistēmaNr1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SistemaNr1ToolStripMenuItem.Click
        Call Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoSis01)
    End Sub

    Private Sub DatuImportsNoWooCommerceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoWooCommerceToolStripMenuItem.Click
        Call Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoWooCommerce)
    End Sub

    Private Sub SistēmaNrToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SistemaNr2ToolStripMenuItem.Click
        Try
            Call Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoSis02)
        Catch ex As Exception
            ' Unlike the KludaEx handlers, this one writes the exception to the FileDbPaz log
            ' channel with an empty context string, so the entry does not name the handler.
            Call Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub InformācijasPanelisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformācijasPanelisToolStripMenuItem.Click
        Try
            Call Zalktis_Citi.Dažādi.ParaditF(frmInfoPanel)
        Catch ex As Exception
            ' The empty second argument likewise leaves this log record without a context label.
            Call Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub



    Private Sub mnuImportsnoEstionia12xmlfile_Click(sender As Object, e As EventArgs) Handles mnuImportsnoEstionia12xmlfile.Click
        Try
            Call Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoEstonia12xml)
        Catch ex As Exception
            ' This handler does pass a context label, so its log records can be told apart from
            ' the two handlers above that log with an empty string.
            Call Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "ImportfromEstonia12xmlfaila", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
