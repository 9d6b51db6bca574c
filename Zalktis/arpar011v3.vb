' Fills a printable balance-sheet style report from values already entered on the frmpar011v3
' form, read through the instance named by the form's type. The DataInitialize handler copies
' header text, the reporting period and two grid columns into labels: "Parskg" for the reporting
' period and "Ieprg" for the prior period. The ReportStart handler passes the report to
' arDruka.arSetPortrets for page setup. Both handlers number their lines so that errors are logged
' with the failing line through Erl, and neither handler passes an error on.
Imports GrapeCity.ActiveReports.Document.Section
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Partial Public Class arpar011v3
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Receives the period text built from both date pickers. Each picker value is formatted as
    ''' year, the literal "gada" (escaped in the format string), then the day, followed by the month
    ''' name from Dažādi.Menesis. For example, a picker in month 3 gives "yyyy.gada dd." followed by
    ''' Menesis(3).
    ''' </summary>
    Friend WithEvents Label312 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Filled last in DataInitialize with the string from Dažādi.ZalktisVersija. Any error on an
    ''' earlier numbered line jumps to the handler, so this label is set only when every grid read
    ''' before it succeeded.
    ''' </summary>
    Friend WithEvents Label388 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' From Label1 to Label26 the labels hold grid cell text. Label1 takes the "5b" prior-period
    ''' cell, and from Label2 on they take rows 6 to 9 in pairs, reporting column first. For
    ''' example, Label18 and Label19 get row "7b" as "Parskg" then "Ieprg".
    ''' </summary>
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The gaps in the label numbering (no Label8, Label17, Label20, Label21 or Label24) do not
    ''' matter. Each value goes to whichever label DataInitialize names for that row and column.
    ''' </summary>
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label29 to Label143 are Private, so only code in this class sets them. They take rows 9a to
    ''' 19 in pairs, reporting column then prior column. For example, Label54 and Label55 get row
    ''' "10a".
    ''' </summary>
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label84 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label85 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label93 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label98 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label99 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label104 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label105 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label110 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label111 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label116 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label117 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label135 and Label136 take row "18", directly after the row "15" pair. No rows "16" or "17"
    ''' are read from the grid, so no labels are filled for them.
    ''' </summary>
    Private WithEvents Label135 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label136 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label142 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label143 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label145 and Label147 are declared last but filled early in DataInitialize, with row "1b"
    ''' for the reporting and prior columns. Their position among the declarations has no effect on
    ''' fill order.
    ''' </summary>
    Friend WithEvents Label145 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label147 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Every value is read from frmpar011v3 at the moment this runs, so the form's pickers and
    ''' IGrid1 must already hold the wanted data. Cells are addressed by row key, such as "1a", and
    ''' column key. Their Text is copied unchanged, with no parsing, totals or formatting, so the
    ''' report shows exactly what the grid displays. Company name, registration and address come
    ''' from DatuIegūšana.GetAtslega keys. The address is street, comma, city, space, postal code.
    ''' </summary>
    Private Sub arpar011v3_DataInitialize(sender As Object, e As EventArgs)

10:     On Error GoTo Label1

50:     Label154.Text = "Mērvienība: " & Sistēmdati.BilancesValuta

200:    Label312.Text = "Pārskata periods: " & frmpar011v3.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Dažādi.Menesis(frmpar011v3.DateTimePicker1.Value.Month) & " - " & frmpar011v3.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Dažādi.Menesis(frmpar011v3.DateTimePicker2.Value.Month)

280:    Label158.Text = DatuIegūšana.GetAtslega("Company")
290:    Label152.Text = DatuIegūšana.GetAtslega("NMR")
300:    Label141.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & " " & DatuIegūšana.GetAtslega("PostalID")

500:    '1. Zemes vērtība
510:    Label164.Text = frmpar011v3.IGrid1.Cells("1", "Parskg").Text
520:    Label169.Text = frmpar011v3.IGrid1.Cells("1", "Ieprg").Text

530:    '1a. Nepabeigti ieguldījumi zemē
540:    Label170.Text = frmpar011v3.IGrid1.Cells("1a", "Parskg").Text
550:    Label173.Text = frmpar011v3.IGrid1.Cells("1a", "Ieprg").Text

560:    '1b. Nepabeigtā būvniecība
570:    Label145.Text = frmpar011v3.IGrid1.Cells("1b", "Parskg").Text
580:    Label147.Text = frmpar011v3.IGrid1.Cells("1b", "Ieprg").Text

        '1c. Avansa maksājumi par ilgtermiņa ieguldījumiem un nepabeigto būvniecību
581:    Label176.Text = frmpar011v3.IGrid1.Cells("1c", "Parskg").Text
582:    Label179.Text = frmpar011v3.IGrid1.Cells("1c", "Ieprg").Text

600:    Label185.Text = frmpar011v3.IGrid1.Cells("2", "Parskg").Text
610:    Label182.Text = frmpar011v3.IGrid1.Cells("2", "Ieprg").Text

620:    '3. Zīmoli un līdzīgas tiesības
630:    Label188.Text = frmpar011v3.IGrid1.Cells("3", "Parskg").Text
640:    Label191.Text = frmpar011v3.IGrid1.Cells("3", "Ieprg").Text

650:    '4. Pārējas nemateriālas tiesības
660:    Label197.Text = frmpar011v3.IGrid1.Cells("4", "Parskg").Text
670:    Label203.Text = frmpar011v3.IGrid1.Cells("4", "Ieprg").Text

680:    '5. Avansa maksājumi par nemateriālajiem ieguldījumiem
690:    Label209.Text = frmpar011v3.IGrid1.Cells("5", "Parskg").Text
700:    Label212.Text = frmpar011v3.IGrid1.Cells("5", "Ieprg").Text

710:    '5a. Koplietošanas IT pakalpojumu infrastruktūras izstrādes izmaksas
720:    Label221.Text = frmpar011v3.IGrid1.Cells("5a", "Parskg").Text
730:    Label218.Text = frmpar011v3.IGrid1.Cells("5a", "Ieprg").Text

740:    '5b. Bioloģiskie aktīvi
750:    Label227.Text = frmpar011v3.IGrid1.Cells("5b", "Parskg").Text
760:    Label1.Text = frmpar011v3.IGrid1.Cells("5b", "Ieprg").Text

770:
780:    Label2.Text = frmpar011v3.IGrid1.Cells("6", "Parskg").Text
790:    Label3.Text = frmpar011v3.IGrid1.Cells("6", "Ieprg").Text

800:    '6a. Kapitālsabiedrību kapitāla daļas
810:    Label4.Text = frmpar011v3.IGrid1.Cells("6a", "Parskg").Text
820:    Label5.Text = frmpar011v3.IGrid1.Cells("6a", "Ieprg").Text

830:    '6b. Aizdevumi kapitālsabiedrībām
840:    Label6.Text = frmpar011v3.IGrid1.Cells("6b", "Parskg").Text
850:    Label7.Text = frmpar011v3.IGrid1.Cells("6b", "Ieprg").Text

860:    '6c. Pārējie aizdevumi un ilgtermiņa procentu, dividenžu ieņēmumi
870:    Label9.Text = frmpar011v3.IGrid1.Cells("6c", "Parskg").Text
880:    Label10.Text = frmpar011v3.IGrid1.Cells("6c", "Ieprg").Text

890:    '6d. Pārējie ilgtermiņa ieguldījumi
900:    Label11.Text = frmpar011v3.IGrid1.Cells("6d", "Parskg").Text
910:    Label12.Text = frmpar011v3.IGrid1.Cells("6d", "Ieprg").Text

920:
930:    Label13.Text = frmpar011v3.IGrid1.Cells("7", "Parskg").Text
940:    Label14.Text = frmpar011v3.IGrid1.Cells("7", "Ieprg").Text

950:    '7a. Vērtspapīri (izņemot aizdevumus), ko nākamajā gadā iecerēts pārdot vai iepirkt
960:    Label15.Text = frmpar011v3.IGrid1.Cells("7a", "Parskg").Text
970:    Label16.Text = frmpar011v3.IGrid1.Cells("7a", "Ieprg").Text

980:    '7b. Pircēju un pasūtītāju parādi
990:    Label18.Text = frmpar011v3.IGrid1.Cells("7b", "Parskg").Text
1000:   Label19.Text = frmpar011v3.IGrid1.Cells("7b", "Ieprg").Text

1040:
1050:   Label22.Text = frmpar011v3.IGrid1.Cells("8", "Parskg").Text
1060:   Label23.Text = frmpar011v3.IGrid1.Cells("8", "Ieprg").Text

1070:
1080:   Label25.Text = frmpar011v3.IGrid1.Cells("9", "Parskg").Text
1090:   Label26.Text = frmpar011v3.IGrid1.Cells("9", "Ieprg").Text

1100:   Label29.Text = frmpar011v3.IGrid1.Cells("9a", "Parskg").Text
1110:   Label30.Text = frmpar011v3.IGrid1.Cells("9a", "Ieprg").Text

        '9b. Kapitālsabiedrību kapitāla daļas
1120:   Label36.Text = frmpar011v3.IGrid1.Cells("9b", "Parskg").Text
1130:   Label37.Text = frmpar011v3.IGrid1.Cells("9b", "Ieprg").Text

        '9c. Pārējie īstermiņa aizdevumi un īstermiņa procentu, dividenžu ieņēmumi
1140:   Label42.Text = frmpar011v3.IGrid1.Cells("9c", "Parskg").Text
1150:   Label43.Text = frmpar011v3.IGrid1.Cells("9c", "Ieprg").Text

1160:   Label48.Text = frmpar011v3.IGrid1.Cells("10", "Parskg").Text
1170:   Label49.Text = frmpar011v3.IGrid1.Cells("10", "Ieprg").Text

        '10a. Iepriekš iemaksāts sabiedrības vai biedrības dalībnieku kapitāls
1180:   Label54.Text = frmpar011v3.IGrid1.Cells("10a", "Parskg").Text
1190:   Label55.Text = frmpar011v3.IGrid1.Cells("10a", "Ieprg").Text

        '10b. Iepriekš iemaksātā AS pamatkapitāla nepaaugstinātā daļa
1200:   Label60.Text = frmpar011v3.IGrid1.Cells("10b", "Parskg").Text
1210:   Label61.Text = frmpar011v3.IGrid1.Cells("10b", "Ieprg").Text

1220:   Label66.Text = frmpar011v3.IGrid1.Cells("11", "Parskg").Text
1230:   Label67.Text = frmpar011v3.IGrid1.Cells("11", "Ieprg").Text

        '11a. Rezerves
1240:   Label72.Text = frmpar011v3.IGrid1.Cells("11a", "Parskg").Text
1250:   Label73.Text = frmpar011v3.IGrid1.Cells("11a", "Ieprg").Text

        '11b. Nesadalītā peļņa vai nesegtie zaudējumi
1260:   Label78.Text = frmpar011v3.IGrid1.Cells("11b", "Parskg").Text
1270:   Label79.Text = frmpar011v3.IGrid1.Cells("11b", "Ieprg").Text

1280:   Label84.Text = frmpar011v3.IGrid1.Cells("12", "Parskg").Text
1290:   Label85.Text = frmpar011v3.IGrid1.Cells("12", "Ieprg").Text

1300:   Label92.Text = frmpar011v3.IGrid1.Cells("13", "Parskg").Text
1310:   Label93.Text = frmpar011v3.IGrid1.Cells("13", "Ieprg").Text

        '13a. Saņemtie priekšmaksājumi
1320:   Label98.Text = frmpar011v3.IGrid1.Cells("13a", "Parskg").Text
1330:   Label99.Text = frmpar011v3.IGrid1.Cells("13a", "Ieprg").Text

        '13b. Parādi piegādātājiem un darbuzņēmējiem
1340:   Label104.Text = frmpar011v3.IGrid1.Cells("13b", "Parskg").Text
1350:   Label105.Text = frmpar011v3.IGrid1.Cells("13b", "Ieprg").Text

1360:   Label110.Text = frmpar011v3.IGrid1.Cells("14", "Parskg").Text
1370:   Label111.Text = frmpar011v3.IGrid1.Cells("14", "Ieprg").Text

1380:   Label116.Text = frmpar011v3.IGrid1.Cells("15", "Parskg").Text
1390:   Label117.Text = frmpar011v3.IGrid1.Cells("15", "Ieprg").Text

1440:   Label135.Text = frmpar011v3.IGrid1.Cells("18", "Parskg").Text
1450:   Label136.Text = frmpar011v3.IGrid1.Cells("18", "Ieprg").Text

1460:   Label142.Text = frmpar011v3.IGrid1.Cells("19", "Parskg").Text
1470:   Label143.Text = frmpar011v3.IGrid1.Cells("19", "Ieprg").Text

        '***************************************

5100:
5110:   Label388.Text = Dažādi.ZalktisVersija()

        '***************************************

9000:   Exit Sub
' Erl returns the number of the last numbered line reached, so the log shows which row key failed.
' For example, a failure on the row "9b" reporting read logs 1120. Err.Clear then ends the method
' without rethrowing, so the report still renders. Labels after the failing line keep whatever
' text they already had.
Label1:
9030:   Call ErrorSystem.Kluda("arpar011v3", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Errors are logged as "arpar011v3" under "ReportStart". The report instance is passed to
    ''' arDruka.arSetPortrets, and the page settings it applies are the ones the report prints with.
    ''' </summary>
    Private Sub arpar011v3_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs)

10:     On Error GoTo Label1

100:    Call arDruka.arSetPortrets(Me)
9000:   Exit Sub
' If arSetPortrets raises an error, it is logged with Erl 100 and cleared here. The report then
' continues with whatever page settings it had before the call, instead of stopping.
Label1:
9030:   Call ErrorSystem.Kluda("arpar011v3", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
