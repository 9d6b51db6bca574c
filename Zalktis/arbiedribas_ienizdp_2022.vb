' Builds a printable statement by copying values already shown on the form
' frmbiedribas_ienizdp_2022 into the labels of an ActiveReports section report. DataInitialize
' fills the header first: the currency unit, the reporting period taken from the form's two date
' pickers, and the company name, registration number and address looked up by key. It then copies
' the displayed text of the grid cells in columns PP and IPP for each row code (IE-1 to IE-8, the
' IZ rows, ST-12, ST-12-T) into fixed labels. ReportStart sets portrait page layout. Because the
' report reads the form's default instance directly, that form and its grid must be filled before
' the report runs.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Partial Public Class arbiedribas_ienizdp_2022
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Label15 and Label16 receive the PP and IPP text of grid row IZ-11.
    ''' </summary>
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label18 and Label19 receive the PP and IPP text of grid row ST-12.
    ''' </summary>
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label

    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Private fields such as this one can be reached only inside this class, while the Friend
    ''' labels can also be set by other code in the same assembly.
    ''' </summary>
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label23 takes IE-6 PP and Label24 takes IE-6 IPP, so row IE-6 uses labels from this block.
    ''' </summary>
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' For row IZ-1 the order is reversed: Label28 holds PP and Label27 holds IPP, so swapping
    ''' these declarations does not swap the printed columns.
    ''' </summary>
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label34 holds IZ-2-1 PP, while its IPP value goes to Label38 rather than the next label
    ''' number.
    ''' </summary>
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' From Label39 to Label48 the labels go in consecutive pairs, PP then IPP, for rows IZ-2-2
    ''' through IZ-2-6.
    ''' </summary>
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Row IZ-2 is reversed like IZ-1: Label52 holds PP and Label51 holds IPP.
    ''' </summary>
    Friend WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label55 and Label56 receive the PP and IPP text of row ST-12-T.
    ''' </summary>
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Runs when the report begins binding data and sets each label's text once. Grid cells are
    ''' read by row code and column key, and their displayed Text is copied, so any formatting the
    ''' grid applies is printed as is. The period string relies on escaped characters, which become
    ''' a literal "gada". For 5 March 2022 the format gives "2022.gada 05.", and Dažādi.Menesis(3)
    ''' is appended to it. The address joins street, a comma, city, a space and postal ID, so an
    ''' empty key still leaves its separators in place. The numeric line labels exist so that Erl
    ''' can report where a failure happened.
    ''' </summary>
    Private Sub arbiedribas_ienizdp_2022_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Label_Err
100:    Label154.Text = "Mērvienība: " & Sistēmdati.BilancesValuta

200:    Label312.Text = "Pārskata periods: " & frmbiedribas_ienizdp_2022.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Dažādi.Menesis(frmbiedribas_ienizdp_2022.DateTimePicker1.Value.Month) & " - " & frmbiedribas_ienizdp_2022.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Dažādi.Menesis(frmbiedribas_ienizdp_2022.DateTimePicker2.Value.Month)

280:    Label158.Text = DatuIegūšana.GetAtslega("Company")
290:    Label152.Text = DatuIegūšana.GetAtslega("NMR")
300:    Label141.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & " " & DatuIegūšana.GetAtslega("PostalID")

500:
510:    Label164.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-1", "PP").Text
520:    Label169.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-1", "IPP").Text
530:
540:    Label170.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-2", "PP").Text
550:    Label173.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-2", "IPP").Text
560:
570:    Label176.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-3", "PP").Text
580:    Label179.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-3", "IPP").Text
590:
600:    Label185.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-4", "PP").Text
610:    Label182.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-4", "IPP").Text
620:
630:    Label188.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-5", "PP").Text
640:    Label191.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-5", "IPP").Text
660:    Label23.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-6", "PP").Text
670:    Label24.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-6", "IPP").Text
671:
672:    Label197.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-7", "PP").Text
673:    Label203.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-7", "IPP").Text
680:
690:    Label209.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-8", "PP").Text
700:    Label212.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IE-8", "IPP").Text
710:
731:    Label28.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1", "PP").Text
732:    Label27.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1", "IPP").Text
740:
750:    Label227.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-1", "PP").Text
760:    Label1.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-1", "IPP").Text
770:
780:    Label2.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-2", "PP").Text
790:    Label3.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-2", "IPP").Text
800:
810:    Label4.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-3", "PP").Text
820:    Label5.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-3", "IPP").Text
830:
840:    Label6.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-4", "PP").Text
850:    Label7.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-4", "IPP").Text
860:
870:    Label9.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-5", "PP").Text
880:    Label10.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-5", "IPP").Text
890:
900:    Label11.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-6", "PP").Text
910:    Label12.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-1-6", "IPP").Text
931:    Label52.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2", "PP").Text
932:    Label51.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2", "IPP").Text
940:
950:    Label34.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-1", "PP").Text
960:    Label38.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-1", "IPP").Text
970:
980:    Label39.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-2", "PP").Text
990:    Label40.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-2", "IPP").Text
1000:
1010:   Label41.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-3", "PP").Text
1020:   Label42.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-3", "IPP").Text
1030:
1040:   Label43.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-4", "PP").Text
1050:   Label44.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-4", "IPP").Text
1060:
1070:   Label45.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-5", "PP").Text
1080:   Label46.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-5", "IPP").Text
1090:
1100:   Label47.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-6", "PP").Text
1110:   Label48.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-2-6", "IPP").Text
1920:
1930:   Label13.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-10", "PP").Text
1940:   Label14.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-10", "IPP").Text
1950:
1960:   Label15.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-11", "PP").Text
1970:   Label16.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("IZ-11", "IPP").Text
1980:
1990:   Label18.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("ST-12", "PP").Text
2000:   Label19.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("ST-12", "IPP").Text
2990:   Label55.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("ST-12-T", "PP").Text
3000:   Label56.Text = frmbiedribas_ienizdp_2022.IGrid1.Cells("ST-12-T", "IPP").Text
3100:
3110:   Label388.Text = Dažādi.ZalktisVersija()
9000:   Exit Sub
Label_Err:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arbiedribas_ienizdp", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' ActiveReports raises ReportStart before DataInitialize, so the page orientation is fixed
    ''' before any label text is filled in.
    ''' </summary>
    Private Sub arbiedribas_ienizdp_2022_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Label_Err

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
' Errors from arSetPortrets are logged through Kluda under the ReportStart name with their Erl
' value and then cleared, so report generation carries on with the default page settings.
Label_Err:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arbiedribas_ienizdp", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
