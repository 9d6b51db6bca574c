' Builds a printed balance sheet as a GrapeCity ActiveReports section report. It does no
' arithmetic: each figure is copied as display text from IGrid1 on frmbiedribas_bilance_2022 into
' a fixed label. Every line of the sheet is a grid row found by its code. Asset rows run from A1
' down to the total A-KOPA, and liability rows run from P0-1 down to the total P-KOPA. Each row
' code fills a pair of labels, one from the PP column and one from the IPP column. The header
' comes from Sistēmdati.BilancesValuta, DateTimePicker2 and GetAtslega lookups, and the footer
' shows ZalktisVersija(). ReportStart sets the page layout through arSetPortrets. Both handlers
' pass errors to ErrorSystem.Kluda, giving the report name, the handler name and Erl().
Partial Public Class arbiedribas_bilance_2022
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Fills every label from the key store and from the grid on frmbiedribas_bilance_2022. The
    ''' form must be open and its grid filled before the report runs. The period line uses
    ''' escaped letters for literal text: 31 Dec 2022 gives "2022.gada 31." followed by the month
    ''' text from Menesis(12).
    ''' </summary>
    Private Sub arbiedribas_bilance_2022_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

10:     On Error GoTo Label1
100:    Label154.Text = "Mērvienība: " & Sistēmdati.BilancesValuta

200:    Label96.Text = "Pārskata periods: No gada sākuma līdz " & frmbiedribas_bilance_2022.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis_Citi.Dažādi.Menesis(frmbiedribas_bilance_2022.DateTimePicker2.Value.Month)

280:    Label158.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
290:    Label152.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
300:    Label141.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")

530:
540:    Label170.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1", "PP").Text
550:    Label173.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1", "IPP").Text
560:    Label176.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-1", "PP").Text
580:    Label179.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-1", "IPP").Text

590:
600:    Label185.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-2", "PP").Text
610:    Label182.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-2", "IPP").Text

620:
630:    Label188.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-2-1", "PP").Text
640:    Label191.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-2-1", "IPP").Text

650:
660:    Label197.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-2-2", "PP").Text
670:    Label203.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-2-2", "IPP").Text
        ' The A1-2-3 pair has no line label. If either read fails, Erl() gives Kluda the label of
        ' the last numbered line run before it, which is the A1-2-2 IPP assignment. The log
        ' therefore shows that position rather than this row.
        Label73.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-2-3", "PP").Text
        ' Every row code fills exactly two labels, first from PP and then from IPP. The label
        ' numbers follow no order, so this code is the only place that shows which label belongs
        ' to which row and column. A new row needs both assignments added here.
        Label74.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-2-3", "IPP").Text

680:
690:    Label209.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-3", "PP").Text
700:    Label212.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-3", "IPP").Text

710:
720:    Label79.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-3-1", "PP").Text
730:    Label218.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-3-1", "IPP").Text

740:
750:    Label221.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-3-2", "PP").Text
760:    Label1.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-3-2", "IPP").Text

770:
780:    Label227.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-3-3", "PP").Text
790:    Label80.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A1-3-3", "IPP").Text

800:
810:    Label2.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2", "PP").Text
820:    Label3.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2", "IPP").Text

830:
840:    Label4.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-1", "PP").Text
850:    Label5.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-1", "IPP").Text

860:
870:    Label6.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-1-1", "PP").Text
880:    Label7.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-1-1", "IPP").Text
        ' Like the A1-2-3 pair, this A2-1-2 PP read has no line label. A failure here is logged
        ' with the label of the A2-1-1 IPP assignment. The IPP read that follows it does have its
        ' own label.
        Label9.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-1-2", "PP").Text
881:    Label10.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-1-2", "IPP").Text

890:
900:    Label11.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-2", "PP").Text
910:    Label12.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-2", "IPP").Text

920:
921:    Label83.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-3", "PP").Text
922:    Label84.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-3", "IPP").Text

930:    Label13.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-4", "PP").Text
940:    Label14.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-4", "IPP").Text

950:
960:    Label15.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-5", "PP").Text
970:    Label16.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A2-5", "IPP").Text

980:
990:    Label18.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A-KOPA", "PP").Text
1000:   Label19.Text = frmbiedribas_bilance_2022.IGrid1.Cells("A-KOPA", "IPP").Text

        'PASĪVS
1010:   Label41.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1", "PP").Text
1020:   Label42.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1", "IPP").Text

1030:   Label40.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1-1", "PP").Text
1040:   Label43.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1-1", "IPP").Text

1050:   Label39.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1-2", "PP").Text
1060:   Label45.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1-2", "IPP").Text

1070:   Label38.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1-3", "PP").Text
1080:   Label44.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1-3", "IPP").Text

1081:   Label67.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1-3-1", "PP").Text
1082:   Label71.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1-3-1", "IPP").Text
1083:   Label68.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1-3-2", "PP").Text
1084:   Label72.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-1-3-2", "IPP").Text

1090:   Label37.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-2", "PP").Text
1100:   Label46.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-2", "IPP").Text

1110:   Label53.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-2-1", "PP").Text
1120:   Label22.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-2-1", "IPP").Text

1130:   Label52.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-2-2", "PP").Text
1140:   Label24.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-2-2", "IPP").Text

1142:   Label86.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-2-3", "PP").Text
1143:   Label85.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-2-3", "IPP").Text

1150:   Label51.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-3", "PP").Text
1160:   Label25.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-3", "IPP").Text

1170:   Label50.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-3-1", "PP").Text
1180:   Label47.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-3-1", "IPP").Text

1190:   Label49.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-3-2", "PP").Text
1200:   Label48.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-3-2", "IPP").Text

1210:   Label65.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-3-3", "PP").Text
1220:   Label66.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-3-3", "IPP").Text

1221:   Label89.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-3-4", "PP").Text
1222:   Label90.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-3-4", "IPP").Text

1225:   Label92.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-4", "PP").Text
1226:   Label91.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P0-4", "IPP").Text


1230:   Label69.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P-KOPA", "PP").Text
1240:   Label70.Text = frmbiedribas_bilance_2022.IGrid1.Cells("P-KOPA", "IPP").Text

1300:
1310:   Label388.Text = Zalktis_Citi.Dažādi.ZalktisVersija()

9000:   Exit Sub
' Label1 is both this jump target and a report control, the one that receives A1-3-2 IPP. VB keeps
' line labels separate from member names, so renaming one does not affect the other. The handler
' logs the error, clears it and leaves without Resume. Every assignment after the one that failed
' is skipped, so those labels keep their design-time text.
Label1:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arbiedribas_bilance_2022", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Any error is logged and cleared, and the report still goes on to render.
    ''' </summary>
    Private Sub arbiedribas_bilance_2022_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10: On Error GoTo Label1
100:  Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:  Exit Sub
' The handler only logs and clears the error, so the report renders even if arSetPortrets fails.
' The logged Erl() value is the label of that single call, so the log cannot show which step
' inside arSetPortrets raised the error.
Label1:
9030:  Zalktis_Citi.ErrorSystem.Kluda("arbiedribas_bilance_2022", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:  Err.Clear()
    End Sub
End Class
