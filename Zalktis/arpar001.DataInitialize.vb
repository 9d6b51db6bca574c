' Fills the header and body labels of an ActiveReports section report from state held elsewhere:
' the balance currency in Globals.Sistēmdati, the two period pickers and the grid on the frmpar001
' form instance, and company details fetched by key through DatuIegūšana.GetAtslega. The form must
' therefore be loaded and its grid filled before this report runs. Both event handlers use
' numbered lines so that Erl can pass the failing line number to ErrorSystem.Kluda, together with
' the report and handler names.
Option Strict Off 
Option Explicit On 

Partial Public Class arpar001
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Copies grid rows 0 to 18 into one label pair per row, taking the column keyed "5" and the
    ''' column keyed "6", so the grid needs at least 19 rows. Each period date prints as the year,
    ''' the escaped literal "gada", the day and a period, followed by the month text that Menesis
    ''' returns for that date's month.
    ''' </summary>
    Private Sub arpar001_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

50:     Me.Label154.Text = "Mērvienība: " & Globals.Sistēmdati.BilancesValuta
        'PĀRSKATA PERIODS
200:    Me.Label312.Text = "Pārskata periods: " & frmpar001.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis.Zalktis_Citi.Dažādi.Menesis(frmpar001.DateTimePicker1.Value.Month) & " - " & frmpar001.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis.Zalktis_Citi.Dažādi.Menesis(frmpar001.DateTimePicker2.Value.Month)

280:    Me.Label158.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
290:    Me.Label152.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")

300:    Me.Label141.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
310:    Me.Label130.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Phone")

500:
510:    Me.Label164.Text = frmpar001.IGrid1.Cells(0, "5").Text
520:    Me.Label169.Text = frmpar001.IGrid1.Cells(0, "6").Text

530:
540:    Me.Label170.Text = frmpar001.IGrid1.Cells(1, "5").Text
550:    Me.Label173.Text = frmpar001.IGrid1.Cells(1, "6").Text

560:
570:    Me.Label176.Text = frmpar001.IGrid1.Cells(2, "5").Text
580:    Me.Label179.Text = frmpar001.IGrid1.Cells(2, "6").Text

590:
600:    Me.Label185.Text = frmpar001.IGrid1.Cells(3, "5").Text
610:    Me.Label182.Text = frmpar001.IGrid1.Cells(3, "6").Text

620:
630:    Me.Label188.Text = frmpar001.IGrid1.Cells(4, "5").Text
640:    Me.Label191.Text = frmpar001.IGrid1.Cells(4, "6").Text

650:
660:    Me.Label197.Text = frmpar001.IGrid1.Cells(5, "5").Text
670:    Me.Label203.Text = frmpar001.IGrid1.Cells(5, "6").Text

680:
690:    Me.Label209.Text = frmpar001.IGrid1.Cells(6, "5").Text
700:    Me.Label212.Text = frmpar001.IGrid1.Cells(6, "6").Text

710:
720:    Me.Label221.Text = frmpar001.IGrid1.Cells(7, "5").Text
730:    Me.Label218.Text = frmpar001.IGrid1.Cells(7, "6").Text

740:
750:    Me.Label227.Text = frmpar001.IGrid1.Cells(8, "5").Text
760:    Me.Label1.Text = frmpar001.IGrid1.Cells(8, "6").Text

770:
780:    Me.Label2.Text = frmpar001.IGrid1.Cells(9, "5").Text
790:    Me.Label3.Text = frmpar001.IGrid1.Cells(9, "6").Text

800:
810:    Me.Label4.Text = frmpar001.IGrid1.Cells(10, "5").Text
820:    Me.Label5.Text = frmpar001.IGrid1.Cells(10, "6").Text

830:
840:    Me.Label6.Text = frmpar001.IGrid1.Cells(11, "5").Text
850:    Me.Label7.Text = frmpar001.IGrid1.Cells(11, "6").Text

860:
870:    Me.Label9.Text = frmpar001.IGrid1.Cells(12, "5").Text
880:    Me.Label10.Text = frmpar001.IGrid1.Cells(12, "6").Text

890:
900:    Me.Label11.Text = frmpar001.IGrid1.Cells(13, "5").Text
910:    Me.Label12.Text = frmpar001.IGrid1.Cells(13, "6").Text

920:
930:    Me.Label13.Text = frmpar001.IGrid1.Cells(14, "5").Text
940:    Me.Label14.Text = frmpar001.IGrid1.Cells(14, "6").Text

950:
960:    Me.Label15.Text = frmpar001.IGrid1.Cells(15, "5").Text
970:    Me.Label16.Text = frmpar001.IGrid1.Cells(15, "6").Text

980:
990:    Me.Label18.Text = frmpar001.IGrid1.Cells(16, "5").Text
1000:   Me.Label19.Text = frmpar001.IGrid1.Cells(16, "6").Text

1040:
1050:   Me.Label22.Text = frmpar001.IGrid1.Cells(17, "5").Text
1060:   Me.Label23.Text = frmpar001.IGrid1.Cells(17, "6").Text

1070:
1080:   Me.Label25.Text = frmpar001.IGrid1.Cells(18, "5").Text
1090:   Me.Label26.Text = frmpar001.IGrid1.Cells(18, "6").Text

1100:
1110:   Me.Label388.Text = Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija()
9000:   Exit Sub
' A failure jumps here and every assignment after it is skipped, so later labels keep their
' designer text. For example, a failure while reading row 1 column "5" is reported with Erl 540.
' The error is then cleared rather than rethrown, so the report still renders.
ErrorHandler:
9030:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("arpar001", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Hands the report itself to arSetPortrets when the report starts.
    ''' </summary>
    Private Sub arpar001_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    Zalktis.Zalktis_Citi.arDruka.arSetPortrets(Me)
9000:   Exit Sub
' Logs the same way as DataInitialize, under the name "ReportStart".
ErrorHandler:
9030:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("arpar001", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
