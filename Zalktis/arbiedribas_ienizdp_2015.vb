' Fills a section report for a period statement by copying already-computed values from an open
' form into its labels when data initialization fires, and sets page orientation when the report
' starts. DataInitialize reads frmbiedribas_ienizdp_2015: its two date pickers give the period
' text, and rows 0 through 17 of its IGrid1 each give a value pair, with column "PP" going to one
' label and "IPP" to its partner. The company name, the "NMR" key and the street, city and postal
' parts of the address come from stored keys, and the unit comes from Sistēmdati.BilancesValuta.
' In the period format the backslashes make the letters literal, so a start date of 2015-03-01
' prints "2015.gada 01." followed by whatever Menesis returns for month 3. The grid must already
' hold at least 18 rows when the report runs, or the first missing row ends the fill with a logged
' error.
Partial Public Class arbiedribas_ienizdp_2015
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Label15 and Label16 receive the PP and IPP texts of grid row 16 (section S), and Label18 and
    ''' Label19 those of row 17 (section T); rows are addressed by fixed index, so inserting a grid
    ''' row shifts every mapping after it.
    ''' </summary>
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label23 and Label24 take the PP and IPP texts of grid row 5 (section H), which sits between
    ''' sections whose values go to labels in the hundreds series.
    ''' </summary>
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label

    '
    ' REPORTS - īpašie datu mainīgie un funkcijas (Reportam atšķirīgi atkarībā no tā tipa)
    '
    ' Šis ir daļējs modulis, kurā ir mainīgie un funkcijas, kuras raksturīgas tieši šī reporta apstrādei
    '
#Region " Reporta datu notikumu funkcijas "

    ' Notikums tiek izsaukts, kad beidzas reporta datu(SQL) ielāde, bet pirms reports tiek palaists(iebarots ar datiem)
    Private Sub arbiedribas_ienizdp_2015_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs)

        '-  - - -    L O K A L I    - - -
        Dim i As Short
        '-

10:     On Error GoTo Kluda
        '
        ' Un tad ar formas vadību
        '
100:    Label154.Text = "Mērvienība: " & Sistēmdati.BilancesValuta

200:    Label312.Text = "Pārskata periods: " & frmbiedribas_ienizdp_2015.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis_Citi.Dažādi.Menesis(frmbiedribas_ienizdp_2015.DateTimePicker1.Value.Month) & " - " & frmbiedribas_ienizdp_2015.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis_Citi.Dažādi.Menesis(frmbiedribas_ienizdp_2015.DateTimePicker2.Value.Month)

280:    Label158.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
290:    Label152.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
300:    Label141.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")

        '
500:    ' Peļņa vai zaudējumi no nepārtrauktajiem pamatdarbības veidiem
        '
510:    Label164.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(0, "PP").Text
520:    Label169.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(0, "IPP").Text

530:    ' D
540:    Label170.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(1, "PP").Text
550:    Label173.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(1, "IPP").Text

560:    ' E
570:    Label176.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(2, "PP").Text
580:    Label179.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(2, "IPP").Text

590:    ' F
600:    Label185.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(3, "PP").Text
610:    Label182.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(3, "IPP").Text

620:    ' G
630:    Label188.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(4, "PP").Text
640:    Label191.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(4, "IPP").Text

        ' H
660:    Label23.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(5, "PP").Text
670:    Label24.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(5, "IPP").Text

671:    ' I
672:    Label197.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(6, "PP").Text
673:    Label203.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(6, "IPP").Text

680:    ' J
690:    Label209.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(7, "PP").Text
700:    Label212.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(7, "IPP").Text

710:    ' K
720:    Label221.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(8, "PP").Text
730:    Label218.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(8, "IPP").Text

740:    ' L
750:    Label227.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(9, "PP").Text
760:    Label1.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(9, "IPP").Text

770:    ' M
780:    Label2.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(10, "PP").Text
790:    Label3.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(10, "IPP").Text

800:    ' N
810:    Label4.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(11, "PP").Text
820:    Label5.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(11, "IPP").Text

830:    ' O
840:    Label6.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(12, "PP").Text
850:    Label7.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(12, "IPP").Text

860:    ' P
870:    Label9.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(13, "PP").Text
880:    Label10.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(13, "IPP").Text

890:    ' Q
900:    Label11.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(14, "PP").Text
910:    Label12.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(14, "IPP").Text

920:    ' R
930:    Label13.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(15, "PP").Text
940:    Label14.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(15, "IPP").Text

950:    ' S
960:    Label15.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(16, "PP").Text
970:    Label16.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(16, "IPP").Text

980:    ' T
990:    Label18.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(17, "PP").Text
1000:   Label19.Text = frmbiedribas_ienizdp_2015.IGrid1.Cells(17, "IPP").Text

1100:
1110:   Label388.Text = Zalktis_Citi.Dažādi.ZalktisVersija()

        ' END OF DATA INITIALIZE NOTIKUMS
9000:   Exit Sub
' On any error the handler logs the source name "arbiedribas_ienizdp", the event name, the
' numbered line from Erl and the error details, then clears Err and leaves the sub, so labels
' after the failing line stay unfilled, earlier ones keep their new text, and the event still
' returns normally to the report.
Kluda:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arbiedribas_ienizdp", "DataInitialize", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Only applies the orientation through arSetPortrets, passing the report itself, under the
    ''' same numbered-line error handling as DataInitialize.
    ''' </summary>
    Private Sub arbiedribas_ienizdp_2015_ReportStart(sender As Object, e As EventArgs)
10:     On Error GoTo Kluda
        ' Noliek pareizu orientāciju
100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
' Same logging pattern as DataInitialize with "ReportStart" as the event name; a failure here is
' logged and cleared, so the report goes on with whatever orientation it already had.
Kluda:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arbiedribas_ienizdp", "ReportStart", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

#End Region


End Class
