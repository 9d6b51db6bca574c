Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arpar001v2
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' These labels pair up per statement line in DataInitialize. The first label of each pair
    ''' takes column "5" and the second takes column "6". For example, Label48/49 take grid row 22,
    ''' and Label84/85 take row 28.
    ''' </summary>
    Private WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label48 and Label49 show grid row 22, the line marked 104. From there each grid row's first
    ''' label number rises by six, so row r maps to Label(48 + 6 × (r − 22)) and the label after it.
    ''' For example, row 25 gives 48 + 6 × 3 = 66, which is Label66 and Label67.
    ''' </summary>
    Private WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label54 takes row 23, the line marked 104/1, and 48 + 6 × 1 = 54. The grid index follows
    ''' position, not the statement code, so row 23 holds 104/1 and row 24 holds 105. Adding or
    ''' removing a row in IGrid1 would shift every later value onto the wrong label pair, and
    ''' nothing here would report it.
    ''' </summary>
    Private WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label60 takes row 24, the line marked 105, and 48 + 6 × 2 = 60. Like every first label of a
    ''' pair, it reads column key "5", while its partner reads key "6".
    ''' </summary>
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label62 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label63 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label64 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label66 takes row 25, the line marked 106, and 48 + 6 × 3 = 66. The value is copied as the
    ''' cell's display text, so whatever number formatting the grid applied appears unchanged on the
    ''' report.
    ''' </summary>
    Private WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label72 takes row 26, the line marked 107, and 48 + 6 × 4 = 72.
    ''' </summary>
    Private WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label74 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label78 takes row 27, the line marked 108, and 48 + 6 × 5 = 78.
    ''' </summary>
    Private WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label83 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label84 takes row 28, the line marked 109, and 48 + 6 × 6 = 84; this is the last grid read.
    ''' If any earlier read fails, control jumps to ErrorPoint and skips this pair and the version
    ''' label. Erl() then reports the numeric label of the failing statement, for example 1280 for
    ''' this assignment, so each statement keeps its own label number for the log to locate it.
    ''' </summary>
    Private WithEvents Label84 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label85 is the column "6" partner of row 28. Both labels of every pair look up their column
    ''' by the key strings "5" and "6" rather than by index. Each pair therefore depends on IGrid1
    ''' keeping those column keys.
    ''' </summary>
    Private WithEvents Label85 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label86 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label87 As GrapeCity.ActiveReports.SectionReportModel.Label


    ''' <summary>
    ''' Copies values into the report when it initializes; nothing is calculated here. Header labels
    ''' take the currency from Sistēmdati.BilancesValuta, the period from the two date pickers on
    ''' frmpar001v2, and company details from GetAtslega keys. The address is joined as street,
    ''' comma, city, space, postal code. Each date prints the year, the backslash-escaped letters as
    ''' literal text, the day, then Menesis of the month number. IGrid1 rows 0 to 28 are then read
    ''' in order from columns "5" and "6", and Label388 gets ZalktisVersija last. The form must
    ''' still hold its values when the report runs, because they are read at this point.
    ''' </summary>
    Private Sub arpar001v2_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorPoint
50:     Label154.Text = "Mērvienība: " & Sistēmdati.BilancesValuta
200:    Label312.Text = "Pārskata periods: " + frmpar001v2.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") + Menesis(frmpar001v2.DateTimePicker1.Value.Month) + " - " + frmpar001v2.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") + Menesis(frmpar001v2.DateTimePicker2.Value.Month)

280:    Label158.Text = GetAtslega("Company")
290:    Label152.Text = GetAtslega("NMR")
300:    Label141.Text = GetAtslega("Adressstreet") + ", " + GetAtslega("Adresscity") + " " + GetAtslega("PostalID")
310:    Label130.Text = GetAtslega("Phone")

500:    '20
510:    Label164.Text = frmpar001v2.IGrid1.Cells(0, "5").Text
520:    Label169.Text = frmpar001v2.IGrid1.Cells(0, "6").Text

530:    '21
540:    Label170.Text = frmpar001v2.IGrid1.Cells(1, "5").Text
550:    Label173.Text = frmpar001v2.IGrid1.Cells(1, "6").Text

560:    '22
570:    Label176.Text = frmpar001v2.IGrid1.Cells(2, "5").Text
580:    Label179.Text = frmpar001v2.IGrid1.Cells(2, "6").Text

590:    '23
600:    Label185.Text = frmpar001v2.IGrid1.Cells(3, "5").Text
610:    Label182.Text = frmpar001v2.IGrid1.Cells(3, "6").Text

620:    '24
630:    Label188.Text = frmpar001v2.IGrid1.Cells(4, "5").Text
640:    Label191.Text = frmpar001v2.IGrid1.Cells(4, "6").Text

650:    '25
660:    Label197.Text = frmpar001v2.IGrid1.Cells(5, "5").Text
670:    Label203.Text = frmpar001v2.IGrid1.Cells(5, "6").Text

680:    '26
690:    Label209.Text = frmpar001v2.IGrid1.Cells(6, "5").Text
700:    Label212.Text = frmpar001v2.IGrid1.Cells(6, "6").Text

710:    '27
720:    Label221.Text = frmpar001v2.IGrid1.Cells(7, "5").Text
730:    Label218.Text = frmpar001v2.IGrid1.Cells(7, "6").Text

740:    '30
750:    Label227.Text = frmpar001v2.IGrid1.Cells(8, "5").Text
760:    Label1.Text = frmpar001v2.IGrid1.Cells(8, "6").Text

770:    '31
780:    Label2.Text = frmpar001v2.IGrid1.Cells(9, "5").Text
790:    Label3.Text = frmpar001v2.IGrid1.Cells(9, "6").Text

800:    '32
810:    Label4.Text = frmpar001v2.IGrid1.Cells(10, "5").Text
820:    Label5.Text = frmpar001v2.IGrid1.Cells(10, "6").Text

830:    '33
840:    Label6.Text = frmpar001v2.IGrid1.Cells(11, "5").Text
850:    Label7.Text = frmpar001v2.IGrid1.Cells(11, "6").Text

860:    '36
870:    Label9.Text = frmpar001v2.IGrid1.Cells(12, "5").Text
880:    Label10.Text = frmpar001v2.IGrid1.Cells(12, "6").Text

890:    '37
900:    Label11.Text = frmpar001v2.IGrid1.Cells(13, "5").Text
910:    Label12.Text = frmpar001v2.IGrid1.Cells(13, "6").Text

920:    '38
930:    Label13.Text = frmpar001v2.IGrid1.Cells(14, "5").Text
940:    Label14.Text = frmpar001v2.IGrid1.Cells(14, "6").Text

950:    '38.1
960:    Label15.Text = frmpar001v2.IGrid1.Cells(15, "5").Text
970:    Label16.Text = frmpar001v2.IGrid1.Cells(15, "6").Text

980:    '40
990:    Label18.Text = frmpar001v2.IGrid1.Cells(16, "5").Text
1000:   Label19.Text = frmpar001v2.IGrid1.Cells(16, "6").Text

        '43 Saimnieciska darbiba
1040:   '44 Ieņēmumi no Saimnieciskas darbības nodokļa maksājumiem
1050:   Label22.Text = frmpar001v2.IGrid1.Cells(17, "5").Text
1060:   Label23.Text = frmpar001v2.IGrid1.Cells(17, "6").Text

1070:   '45 Pārējie ieņēmumi
1080:   Label25.Text = frmpar001v2.IGrid1.Cells(18, "5").Text
1090:   Label26.Text = frmpar001v2.IGrid1.Cells(18, "6").Text

        '65 Uzņēmējsabiedrības izmaksātā iedzīvotāju ienākuma nodokļa maksājumu summa
1100:   Label29.Text = frmpar001v2.IGrid1.Cells(19, "5").Text
1110:   Label30.Text = frmpar001v2.IGrid1.Cells(19, "6").Text

        '92-96 Darbuzaņēmumu līgumcenas
1120:   Label36.Text = frmpar001v2.IGrid1.Cells(20, "5").Text
1130:   Label37.Text = frmpar001v2.IGrid1.Cells(20, "6").Text

        '100 Bruto peļņa vai zaudējumi
1140:   Label42.Text = frmpar001v2.IGrid1.Cells(21, "5").Text
1150:   Label43.Text = frmpar001v2.IGrid1.Cells(21, "6").Text

        '104 Saimnieciskas darbības pārvaldes izdevumi
1160:   Label48.Text = frmpar001v2.IGrid1.Cells(22, "5").Text
1170:   Label49.Text = frmpar001v2.IGrid1.Cells(22, "6").Text

        '104/1 Sociālās apdrošināšanas iemaksas
1180:   Label54.Text = frmpar001v2.IGrid1.Cells(23, "5").Text
1190:   Label55.Text = frmpar001v2.IGrid1.Cells(23, "6").Text

        '105
1200:   Label60.Text = frmpar001v2.IGrid1.Cells(24, "5").Text
1210:   Label61.Text = frmpar001v2.IGrid1.Cells(24, "6").Text

        '106
1220:   Label66.Text = frmpar001v2.IGrid1.Cells(25, "5").Text
1230:   Label67.Text = frmpar001v2.IGrid1.Cells(25, "6").Text

        '107
1240:   Label72.Text = frmpar001v2.IGrid1.Cells(26, "5").Text
1250:   Label73.Text = frmpar001v2.IGrid1.Cells(26, "6").Text

        '108
1260:   Label78.Text = frmpar001v2.IGrid1.Cells(27, "5").Text
1270:   Label79.Text = frmpar001v2.IGrid1.Cells(27, "6").Text

        '109
1280:   Label84.Text = frmpar001v2.IGrid1.Cells(28, "5").Text
1290:   Label85.Text = frmpar001v2.IGrid1.Cells(28, "6").Text

5100:
5110:   Label388.Text = ZalktisVersija()
9000:   Exit Sub
' The error is logged under "arpar01v2" with the failing line label, then cleared and not
' rethrown. The report still renders, keeping only the labels filled before the failure.
ErrorPoint:
9030:   ErrorSystem.Kluda("arpar01v2", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Applies arSetPortrets to this report at start. A failure is logged and cleared, so rendering
    ''' continues with the report's existing page settings.
    ''' </summary>
    Private Sub arpar001v2_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorPoint

100:    arSetPortrets(Me)
9000:   Exit Sub
' The error is logged under "arpar01v2"/"ReportStart" and swallowed in the same way as in
' DataInitialize.
ErrorPoint:
9030:   ErrorSystem.Kluda("arpar01v2", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


End Class
