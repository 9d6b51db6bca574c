''' <summary>
''' Ziņas par izmaksām fiziskām personām: the summary of the month's payments to natural persons that
''' aralguatskaitesZinasparIzmFP prints, in the layout of frmCitasIzmaksas (whose columns and tax
''' month it takes): the other payments of the month (Nealga) and the royalties of the royalty lists
''' of that month, each under its income code. Read only; the payments are entered in their own
''' windows.
''' </summary>
Friend Class frmalguatskaitesZinasParIzmFP
    Inherits frmCitasIzmaksas

    Private Sub frmalguatskaitesZinasParIzmFP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Ziņas par izmaksām fiziskām personām"
        IGrid1.ReadOnly = True
        For Each b In {ToolStripButton1, ToolStripButton2, ToolStripButton3}
            b.Visible = False
        Next
        Label3.Visible = False
        ComboBox3.Visible = False
    End Sub

    ''' <summary>The month's other payments, then a row for each royalty payout of the month.</summary>
    Friend Overrides Sub Atlasit()
        MyBase.Atlasit()
        For Each r As DataRow In DAL.GetDataTable(Name, "SELECT AlgaAutorligumuIzmaksa.*, Vards + ' ' + Name AS VU, NmrNr, IzmMenesis FROM AlgaAutorligumuIzmaksa, AlgaAutorligumuIzmaksuSaraksts, Personal " &
                                                 "WHERE AlgaAutorligumuIzmaksa.AlgaAutorligumuIzmaksuSarakstsID = AlgaAutorligumuIzmaksuSaraksts.AlgaAutorligumuIzmaksuSarakstsID " &
                                                 "AND AlgaAutorligumuIzmaksa.PersonalID = Personal.PersonalID AND YEAR(AprMenesis) = ? AND MONTH(AprMenesis) = ? ORDER BY Name, Vards",
                                                 {"@Gads", "@Menesis"}, New Object() {Menesis.Year, Menesis.Month}).Rows
            Dim i = Rinda(CInt(r("PersonalID")), CStr(r("VU")), Convert.ToString(r("NmrNr")))
            Dim izdevumi = Dažādi.Apalot(CDec(r("Summa")) * CDec(r("AttaisnotoIzdevumuLikme")) * 0.01D)
            IGrid1.Cells(i, 2).Value = CInt(r("IINKods"))
            IGrid1.Cells(i, "KodsTeksts").Value = "Autoratlīdzība"
            IGrid1.Cells(i, 5).Value = CDate(r("IzmMenesis")).Date
            IGrid1.Cells(i, 6).Value = CDec(r("Summa"))
            IGrid1.Cells(i, 8).Value = CDec(r("NeapliekamieMinimumi"))
            IGrid1.Cells(i, 11).Value = CDec(r("AprekVSAOI"))
            IGrid1.Cells(i, 15).Value = izdevumi
            IGrid1.Cells(i, 16).Value = Math.Max(CDec(r("Summa")) - izdevumi - CDec(r("NeapliekamieMinimumi")) - CDec(r("AprekVSAOI")), 0D)
            IGrid1.Cells(i, 17).Value = CDec(r("AprekIIN"))
            Kodi(i)
        Next
    End Sub

    Friend Overrides Function Izdruka() As GrapeCity.ActiveReports.SectionReport
        Dim atskaite As New aralguatskaitesZinasparIzmFP
        atskaite.Run()
        Return atskaite
    End Function

End Class
