' Copies figures already shown in the frmpar011v2 grid, plus header text from keyed settings and
' the system data, into the labels of a section report. It does no database reads of its own. The
' report shows whatever cell text the form's grid holds when the report runs, so the numbers stay
' as the grid formatted them. Both event handlers use the same pattern: errors jump to a local
' handler, which logs the report name, event name and Erl() through ErrorSystem.Kluda and then
' clears the error. The form is reached through its default instance, which is the only state the
' report shares with the rest of the program.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Partial Public Class arpar011v2
    Inherits GrapeCity.ActiveReports.SectionReport

	''' <summary>
	''' Gets the column "5" text of grid row 19 in DataInitialize. It is declared WithEvents so that
	''' a handler in this class could attach to it with a Handles clause.
	''' </summary>
	Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "6" text of grid row 19, paired with Label29.
	''' </summary>
	Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "5" text of grid row 20.
	''' </summary>
	Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "6" text of grid row 20, paired with Label36.
	''' </summary>
	Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "5" text of grid row 21.
	''' </summary>
	Private WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "6" text of grid row 21, paired with Label42.
	''' </summary>
	Private WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label126 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label127 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "5" text of grid row 35.
	''' </summary>
	Private WithEvents Label128 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "6" text of grid row 35, paired with Label128.
	''' </summary>
	Private WithEvents Label129 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label131 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label132 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label133 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label134 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "5" text of grid row 36.
	''' </summary>
	Private WithEvents Label135 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "6" text of grid row 36, paired with Label135.
	''' </summary>
	Private WithEvents Label136 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label137 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label138 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label139 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label140 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "5" text of grid row 37, the last row the report reads.
	''' </summary>
	Private WithEvents Label142 As GrapeCity.ActiveReports.SectionReportModel.Label
	''' <summary>
	''' Gets the column "6" text of grid row 37. This is the last grid value copied before the
	''' version label.
	''' </summary>
	Private WithEvents Label143 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Fills every data label from the open frmpar011v2 form, so that form must still exist and its
    ''' IGrid1 must already hold the computed figures. The grid needs at least 38 rows (0 to 37) and
    ''' columns keyed "5" and "6". Each row prints as a pair of labels, the column "5" value and the
    ''' column "6" value. The numbered lines are not decoration: Erl() in the handler reports the
    ''' last numbered line reached, so removing or duplicating numbers makes the error log point to
    ''' the wrong place or to 0.
    ''' </summary>
    Private Sub arpar011v2_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize

10:     On Error GoTo ErrorHandler
50:     Label154.Text = "Mērvienība: " & Sistēmdati.BilancesValuta
200:    Label312.Text = "Pārskata periods: " & frmpar011v2.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Menesis(frmpar011v2.DateTimePicker1.Value.Month) _
                     & " - " & frmpar011v2.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Menesis(frmpar011v2.DateTimePicker2.Value.Month)
280:    Label158.Text = GetAtslega("Company")
290:    Label152.Text = GetAtslega("NMR")
300:    Label141.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & " " & GetAtslega("PostalID")
310:    Label130.Text = GetAtslega("Phone")

500:
510:    Label164.Text = frmpar011v2.IGrid1.Cells(0, "5").Text
520:    Label169.Text = frmpar011v2.IGrid1.Cells(0, "6").Text

530:
540:    Label170.Text = frmpar011v2.IGrid1.Cells(1, "5").Text
550:    Label173.Text = frmpar011v2.IGrid1.Cells(1, "6").Text

560:
570:    Label176.Text = frmpar011v2.IGrid1.Cells(2, "5").Text
580:    Label179.Text = frmpar011v2.IGrid1.Cells(2, "6").Text

590:
600:    Label185.Text = frmpar011v2.IGrid1.Cells(3, "5").Text
610:    Label182.Text = frmpar011v2.IGrid1.Cells(3, "6").Text

620:
630:    Label188.Text = frmpar011v2.IGrid1.Cells(4, "5").Text
640:    Label191.Text = frmpar011v2.IGrid1.Cells(4, "6").Text

650:
660:    Label197.Text = frmpar011v2.IGrid1.Cells(5, "5").Text
670:    Label203.Text = frmpar011v2.IGrid1.Cells(5, "6").Text

680:
690:    Label209.Text = frmpar011v2.IGrid1.Cells(6, "5").Text
700:    Label212.Text = frmpar011v2.IGrid1.Cells(6, "6").Text

710:
720:    Label221.Text = frmpar011v2.IGrid1.Cells(7, "5").Text
730:    Label218.Text = frmpar011v2.IGrid1.Cells(7, "6").Text

740:
750:    Label227.Text = frmpar011v2.IGrid1.Cells(8, "5").Text
760:    Label1.Text = frmpar011v2.IGrid1.Cells(8, "6").Text

770:
780:    Label2.Text = frmpar011v2.IGrid1.Cells(9, "5").Text
790:    Label3.Text = frmpar011v2.IGrid1.Cells(9, "6").Text

800:
810:    Label4.Text = frmpar011v2.IGrid1.Cells(10, "5").Text
820:    Label5.Text = frmpar011v2.IGrid1.Cells(10, "6").Text

830:
840:    Label6.Text = frmpar011v2.IGrid1.Cells(11, "5").Text
850:    Label7.Text = frmpar011v2.IGrid1.Cells(11, "6").Text

860:
870:    Label9.Text = frmpar011v2.IGrid1.Cells(12, "5").Text
880:    Label10.Text = frmpar011v2.IGrid1.Cells(12, "6").Text

890:
900:    Label11.Text = frmpar011v2.IGrid1.Cells(13, "5").Text
910:    Label12.Text = frmpar011v2.IGrid1.Cells(13, "6").Text

920:
930:    Label13.Text = frmpar011v2.IGrid1.Cells(14, "5").Text
940:    Label14.Text = frmpar011v2.IGrid1.Cells(14, "6").Text

950:
960:    Label15.Text = frmpar011v2.IGrid1.Cells(15, "5").Text
970:    Label16.Text = frmpar011v2.IGrid1.Cells(15, "6").Text

980:
990:    Label18.Text = frmpar011v2.IGrid1.Cells(16, "5").Text
1000:   Label19.Text = frmpar011v2.IGrid1.Cells(16, "6").Text

1040:
1050:   Label22.Text = frmpar011v2.IGrid1.Cells(17, "5").Text
1060:   Label23.Text = frmpar011v2.IGrid1.Cells(17, "6").Text

1070:
1080:   Label25.Text = frmpar011v2.IGrid1.Cells(18, "5").Text
1090:   Label26.Text = frmpar011v2.IGrid1.Cells(18, "6").Text

1100:   Label29.Text = frmpar011v2.IGrid1.Cells(19, "5").Text
1110:   Label30.Text = frmpar011v2.IGrid1.Cells(19, "6").Text

1120:   Label36.Text = frmpar011v2.IGrid1.Cells(20, "5").Text
1130:   Label37.Text = frmpar011v2.IGrid1.Cells(20, "6").Text

1140:   Label42.Text = frmpar011v2.IGrid1.Cells(21, "5").Text
1150:   Label43.Text = frmpar011v2.IGrid1.Cells(21, "6").Text

1160:   Label48.Text = frmpar011v2.IGrid1.Cells(22, "5").Text
1170:   Label49.Text = frmpar011v2.IGrid1.Cells(22, "6").Text

1180:   Label54.Text = frmpar011v2.IGrid1.Cells(23, "5").Text
1190:   Label55.Text = frmpar011v2.IGrid1.Cells(23, "6").Text

1200:   Label60.Text = frmpar011v2.IGrid1.Cells(24, "5").Text
1210:   Label61.Text = frmpar011v2.IGrid1.Cells(24, "6").Text

1220:   Label66.Text = frmpar011v2.IGrid1.Cells(25, "5").Text
1230:   Label67.Text = frmpar011v2.IGrid1.Cells(25, "6").Text

1240:   Label72.Text = frmpar011v2.IGrid1.Cells(26, "5").Text
1250:   Label73.Text = frmpar011v2.IGrid1.Cells(26, "6").Text

1260:   Label78.Text = frmpar011v2.IGrid1.Cells(27, "5").Text
1270:   Label79.Text = frmpar011v2.IGrid1.Cells(27, "6").Text

1280:   Label84.Text = frmpar011v2.IGrid1.Cells(28, "5").Text
1290:   Label85.Text = frmpar011v2.IGrid1.Cells(28, "6").Text

1300:   Label92.Text = frmpar011v2.IGrid1.Cells(29, "5").Text
1310:   Label93.Text = frmpar011v2.IGrid1.Cells(29, "6").Text

1320:   Label98.Text = frmpar011v2.IGrid1.Cells(30, "5").Text
1330:   Label99.Text = frmpar011v2.IGrid1.Cells(30, "6").Text

1340:   Label104.Text = frmpar011v2.IGrid1.Cells(31, "5").Text
1350:   Label105.Text = frmpar011v2.IGrid1.Cells(31, "6").Text

1360:   Label110.Text = frmpar011v2.IGrid1.Cells(32, "5").Text
1370:   Label111.Text = frmpar011v2.IGrid1.Cells(32, "6").Text

1380:   Label116.Text = frmpar011v2.IGrid1.Cells(33, "5").Text
1390:   Label117.Text = frmpar011v2.IGrid1.Cells(33, "6").Text

1400:   Label122.Text = frmpar011v2.IGrid1.Cells(34, "5").Text
1410:   Label123.Text = frmpar011v2.IGrid1.Cells(34, "6").Text

1420:   Label128.Text = frmpar011v2.IGrid1.Cells(35, "5").Text
1430:   Label129.Text = frmpar011v2.IGrid1.Cells(35, "6").Text

1440:   Label135.Text = frmpar011v2.IGrid1.Cells(36, "5").Text
1450:   Label136.Text = frmpar011v2.IGrid1.Cells(36, "6").Text

1460:   Label142.Text = frmpar011v2.IGrid1.Cells(37, "5").Text
1470:   Label143.Text = frmpar011v2.IGrid1.Cells(37, "6").Text

5100:
5110:   Label388.Text = ZalktisVersija()

9000:   Exit Sub
' There is no Resume, so after logging, every assignment after the failing line is skipped. Those
' labels keep whatever text they held before. For example, if reading row 30 raised an error,
' Erl() would report 1320. Rows 30 to 37 and the version label would then stay unset. Because
' Err.Clear runs and the sub ends normally, the report still renders with partial data instead of
' stopping.
ErrorHandler:
9030:   ErrorSystem.Kluda("arpar011v2", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)

9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Sets page orientation through arDruka before any section is laid out.
    ''' </summary>
    Private Sub arpar011v2_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
' If setting the orientation fails, the error is logged under "ReportStart" and cleared. The
' report then goes on with whatever orientation it already had, so a wrong page layout and a log
' entry are the only signs of the failure.
ErrorHandler:
9030:   ErrorSystem.Kluda("arpar011v2", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)

9040:   Err.Clear()
    End Sub
End Class
