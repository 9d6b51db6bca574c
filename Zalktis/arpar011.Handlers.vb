' Fills an ActiveReports section report with header details and pairs of figures taken from the
' form frmpar011, and sets the page layout when the report starts. DataInitialize reads the
' balance currency from Sistēmdati, the period from two date pickers on the form, company details
' through DatuIegūšana.GetAtslega keys, and then values from the form's IGrid1. For each row key,
' such as "1" to "20" or sub-rows like "5a" and "6d", it copies column "5" and column "6" into two
' fixed labels. The form must therefore be open with its grid filled before the report runs. Both
' handlers use numbered VB line labels so that Erl can report where a failure happened to
' ErrorSystem.Kluda.
Imports Zalktis

Partial Public Class arpar011
    Inherits GrapeCity.ActiveReports.SectionReport


    ''' <summary>
    ''' Each step only assigns label text, so the order matters only for error reporting. The date
    ''' format escapes g, a, d, a, so the literal word "gada" appears between the year and the day.
    ''' The result of Dažādi.Menesis for the month number follows the day. Grid cells are addressed
    ''' by string row and column keys, not by position. Adding a report row means adding a grid row
    ''' key and a label pair here.
    ''' </summary>
    Private Sub arpar011_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Errs

50:     Label154.Text = "Mērvienība: " & Sistēmdati.BilancesValuta

200:    Label312.Text = "Pārskata periods: " & frmpar011.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Dažādi.Menesis(frmpar011.DateTimePicker1.Value.Month) & " - " & frmpar011.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Dažādi.Menesis(frmpar011.DateTimePicker2.Value.Month)

280:    Label158.Text = DatuIegūšana.GetAtslega("Company")
290:    Label152.Text = DatuIegūšana.GetAtslega("NMR")
300:    Label141.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & " " & DatuIegūšana.GetAtslega("PostalID")
310:    Label130.Text = DatuIegūšana.GetAtslega("Phone")

500:
510:    Label164.Text = frmpar011.IGrid1.Cells("1", "5").Text
520:    Label169.Text = frmpar011.IGrid1.Cells("1", "6").Text

530:
540:    Label170.Text = frmpar011.IGrid1.Cells("2", "5").Text
550:    Label173.Text = frmpar011.IGrid1.Cells("2", "6").Text

560:
570:    Label176.Text = frmpar011.IGrid1.Cells("3", "5").Text
580:    Label179.Text = frmpar011.IGrid1.Cells("3", "6").Text

590:
600:    Label185.Text = frmpar011.IGrid1.Cells("4", "5").Text
610:    Label182.Text = frmpar011.IGrid1.Cells("4", "6").Text

620:
630:    Label188.Text = frmpar011.IGrid1.Cells("5", "5").Text
640:    Label191.Text = frmpar011.IGrid1.Cells("5", "6").Text

650:
660:    Label197.Text = frmpar011.IGrid1.Cells("5a", "5").Text
670:    Label203.Text = frmpar011.IGrid1.Cells("5a", "6").Text

680:
690:    Label209.Text = frmpar011.IGrid1.Cells("5b", "5").Text
700:    Label212.Text = frmpar011.IGrid1.Cells("5b", "6").Text

710:
720:    Label221.Text = frmpar011.IGrid1.Cells("6", "5").Text
730:    Label218.Text = frmpar011.IGrid1.Cells("6", "6").Text

740:
750:    Label227.Text = frmpar011.IGrid1.Cells("6a", "5").Text
760:    Label1.Text = frmpar011.IGrid1.Cells("6a", "6").Text

770:
780:    Label2.Text = frmpar011.IGrid1.Cells("6b", "5").Text
790:    Label3.Text = frmpar011.IGrid1.Cells("6b", "6").Text

800:
810:    Label4.Text = frmpar011.IGrid1.Cells("6c", "5").Text
820:    Label5.Text = frmpar011.IGrid1.Cells("6c", "6").Text

830:
840:    Label6.Text = frmpar011.IGrid1.Cells("6d", "5").Text
850:    Label7.Text = frmpar011.IGrid1.Cells("6d", "6").Text

860:
870:    Label9.Text = frmpar011.IGrid1.Cells("7", "5").Text
880:    Label10.Text = frmpar011.IGrid1.Cells("7", "6").Text

890:
900:    Label11.Text = frmpar011.IGrid1.Cells("7a", "5").Text
910:    Label12.Text = frmpar011.IGrid1.Cells("7a", "6").Text

920:
930:    Label13.Text = frmpar011.IGrid1.Cells("7b", "5").Text
940:    Label14.Text = frmpar011.IGrid1.Cells("7b", "6").Text

950:
960:    Label15.Text = frmpar011.IGrid1.Cells("8", "5").Text
970:    Label16.Text = frmpar011.IGrid1.Cells("8", "6").Text

980:
990:    Label18.Text = frmpar011.IGrid1.Cells("9", "5").Text
1000:   Label19.Text = frmpar011.IGrid1.Cells("9", "6").Text

1040:
1050:   Label22.Text = frmpar011.IGrid1.Cells("10", "5").Text
1060:   Label23.Text = frmpar011.IGrid1.Cells("10", "6").Text

1070:
1080:   Label25.Text = frmpar011.IGrid1.Cells("11", "5").Text
1090:   Label26.Text = frmpar011.IGrid1.Cells("11", "6").Text

1100:
1110:   Label27.Text = frmpar011.IGrid1.Cells("12", "5").Text
1120:   Label28.Text = frmpar011.IGrid1.Cells("12", "6").Text

1130:
1140:   Label31.Text = frmpar011.IGrid1.Cells("13", "5").Text
1150:   Label33.Text = frmpar011.IGrid1.Cells("13", "6").Text

1160:
1170:   Label36.Text = frmpar011.IGrid1.Cells("14", "5").Text
1180:   Label37.Text = frmpar011.IGrid1.Cells("14", "6").Text

1190:
1200:   Label40.Text = frmpar011.IGrid1.Cells("15", "5").Text
1210:   Label41.Text = frmpar011.IGrid1.Cells("15", "6").Text

1220:
1230:   Label44.Text = frmpar011.IGrid1.Cells("16", "5").Text
1240:   Label45.Text = frmpar011.IGrid1.Cells("16", "6").Text

1250:
1260:   Label48.Text = frmpar011.IGrid1.Cells("17", "5").Text
1270:   Label49.Text = frmpar011.IGrid1.Cells("17", "6").Text

1280:
1290:   Label52.Text = frmpar011.IGrid1.Cells("18", "5").Text
1300:   Label53.Text = frmpar011.IGrid1.Cells("18", "6").Text

1310:
1320:   Label56.Text = frmpar011.IGrid1.Cells("19", "5").Text
1330:   Label57.Text = frmpar011.IGrid1.Cells("19", "6").Text

1340:
1350:   Label60.Text = frmpar011.IGrid1.Cells("20", "5").Text
1360:   Label61.Text = frmpar011.IGrid1.Cells("20", "6").Text

1500:
1510:   Label388.Text = Dažādi.ZalktisVersija()

9000:   Exit Sub
' Erl returns the last numbered label reached before the failure, so every statement keeps a
' unique number. After logging and clearing, the sub ends without resuming. Labels after the
' failing step keep their design-time text.
Errs:
9030:   ErrorSystem.Kluda("arpar011", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Passes the report itself to arDruka.arSetPortrets, which applies the page setup to this
    ''' report instance.
    ''' </summary>
    Private Sub arpar011_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Errs
100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
' The error is logged and cleared rather than rethrown, so the event returns normally to the
' report engine even when page setup fails.
Errs:
9030:   ErrorSystem.Kluda("arpar011", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
