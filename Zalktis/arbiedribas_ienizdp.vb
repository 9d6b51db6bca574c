' Fills a fixed-layout section report with header data and two columns of figures taken from the
' open frmbiedribas_ienizdp form. ReportStart hands the report to arDruka.arSetPortrets for page
' setup, and DataInitialize copies the values into labels. Each handler traps errors through
' numbered lines and reports them to ErrorSystem.Kluda instead of throwing.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Partial Public Class arbiedribas_ienizdp
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The report period is built from the form's two date pickers, each formatted as year, the
    ''' escaped literal "gada", then the day, followed by Dažādi.Menesis of that date's month
    ''' number. Page one then copies grid rows 0 to 16 as text, column "PP" into the first label of
    ''' each pair and "IPP" into the second, so the grid must have at least 17 rows. A shorter grid
    ''' raises an error that jumps to Err_, leaving every later label unset.
    ''' </summary>
    Private Sub arbiedribas_ienizdp_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs)
10:     On Error GoTo Err_

100:    Label154.Text = "Mērvienība: " & Sistēmdati.BilancesValuta
200:    Label312.Text = "Pārskata periods: " & frmbiedribas_ienizdp.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Dažādi.Menesis(frmbiedribas_ienizdp.DateTimePicker1.Value.Month) & " - " & frmbiedribas_ienizdp.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Dažādi.Menesis(frmbiedribas_ienizdp.DateTimePicker2.Value.Month)
280:    Label158.Text = DatuIegūšana.GetAtslega("Company")
290:    Label152.Text = DatuIegūšana.GetAtslega("NMR")
300:    Label141.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & " " & DatuIegūšana.GetAtslega("PostalID")

500:    '---------------------1.lapa
510:    Label164.Text = frmbiedribas_ienizdp.IGrid1.Cells(0, "PP").Text
520:    Label169.Text = frmbiedribas_ienizdp.IGrid1.Cells(0, "IPP").Text
530:
540:    Label170.Text = frmbiedribas_ienizdp.IGrid1.Cells(1, "PP").Text
550:    Label173.Text = frmbiedribas_ienizdp.IGrid1.Cells(1, "IPP").Text
560:
570:    Label176.Text = frmbiedribas_ienizdp.IGrid1.Cells(2, "PP").Text
580:    Label179.Text = frmbiedribas_ienizdp.IGrid1.Cells(2, "IPP").Text
590:
600:    Label185.Text = frmbiedribas_ienizdp.IGrid1.Cells(3, "PP").Text
610:    Label182.Text = frmbiedribas_ienizdp.IGrid1.Cells(3, "IPP").Text
620:
630:    Label188.Text = frmbiedribas_ienizdp.IGrid1.Cells(4, "PP").Text
640:    Label191.Text = frmbiedribas_ienizdp.IGrid1.Cells(4, "IPP").Text
650:
660:    Label197.Text = frmbiedribas_ienizdp.IGrid1.Cells(5, "PP").Text
670:    Label203.Text = frmbiedribas_ienizdp.IGrid1.Cells(5, "IPP").Text
680:
690:    Label209.Text = frmbiedribas_ienizdp.IGrid1.Cells(6, "PP").Text
700:    Label212.Text = frmbiedribas_ienizdp.IGrid1.Cells(6, "IPP").Text
710:
720:    Label221.Text = frmbiedribas_ienizdp.IGrid1.Cells(7, "PP").Text
730:    Label218.Text = frmbiedribas_ienizdp.IGrid1.Cells(7, "IPP").Text
740:
750:    Label227.Text = frmbiedribas_ienizdp.IGrid1.Cells(8, "PP").Text
760:    Label1.Text = frmbiedribas_ienizdp.IGrid1.Cells(8, "IPP").Text
770:
780:    Label2.Text = frmbiedribas_ienizdp.IGrid1.Cells(9, "PP").Text
790:    Label3.Text = frmbiedribas_ienizdp.IGrid1.Cells(9, "IPP").Text
800:
810:    Label4.Text = frmbiedribas_ienizdp.IGrid1.Cells(10, "PP").Text
820:    Label5.Text = frmbiedribas_ienizdp.IGrid1.Cells(10, "IPP").Text
830:
840:    Label6.Text = frmbiedribas_ienizdp.IGrid1.Cells(11, "PP").Text
850:    Label7.Text = frmbiedribas_ienizdp.IGrid1.Cells(11, "IPP").Text
860:
870:    Label9.Text = frmbiedribas_ienizdp.IGrid1.Cells(12, "PP").Text
880:    Label10.Text = frmbiedribas_ienizdp.IGrid1.Cells(12, "IPP").Text
890:
900:    Label11.Text = frmbiedribas_ienizdp.IGrid1.Cells(13, "PP").Text
910:    Label12.Text = frmbiedribas_ienizdp.IGrid1.Cells(13, "IPP").Text
920:
930:    Label13.Text = frmbiedribas_ienizdp.IGrid1.Cells(14, "PP").Text
940:    Label14.Text = frmbiedribas_ienizdp.IGrid1.Cells(14, "IPP").Text
950:
960:    Label15.Text = frmbiedribas_ienizdp.IGrid1.Cells(15, "PP").Text
970:    Label16.Text = frmbiedribas_ienizdp.IGrid1.Cells(15, "IPP").Text
980:
990:    Label18.Text = frmbiedribas_ienizdp.IGrid1.Cells(16, "PP").Text
1000:   Label19.Text = frmbiedribas_ienizdp.IGrid1.Cells(16, "IPP").Text

1100:   '-------------------Kājene
1110:   Label388.Text = Dažādi.ZalktisVersija()


9000:   Exit Sub
' Erl() returns the numeric label of the failing statement, so the line numbers are what make the
' report locate the error. Once Err.Clear runs, the sub ends normally and the report continues
' with whatever labels were already filled.
Err_:
9030:   ErrorSystem.Kluda("arbiedribas_ienizdp", "DataInitialize", Erl(), Err().Number, Err().Source, Err().Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Applies the page setup through arDruka.arSetPortrets on this report instance and does
    ''' nothing else.
    ''' </summary>
    Private Sub arbiedribas_ienizdp_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs)
10:     On Error GoTo Err_

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
' Uses the same reporting pattern as DataInitialize, tagged "ReportStart", so a failed page setup
' is logged and the report still runs.
Err_:
9030:   ErrorSystem.Kluda("arbiedribas_ienizdp", "ReportStart", Erl(), Err().Number, Err().Source, Err().Description)
9040:   Err.Clear()
    End Sub

End Class
