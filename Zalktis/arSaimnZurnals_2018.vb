Imports GrapeCity.ActiveReports
Imports Zalktis.Zalktis_Citi

''' <summary>
''' The whole journal frmSaimnZurnals_2018 prints on one sheet: every column of its grid, row by row.
''' Written after arSaimnZurnals2_2018, which prints the second half of the columns.
''' </summary>
Public Class arSaimnZurnals_2018
    ''' <summary>
    ''' Index of the next grid row to print. It starts at 0 and is not reset here, so one instance
    ''' walks the grid once.
    ''' </summary>
    Private en As Integer




    ''' <summary>
    ''' Fields must be added here, before FetchData assigns them. Their names must match the text
    ''' boxes' DataField values.
    ''' </summary>
    Private Sub arSaimnZurnals_2018_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Kļūda

40:     Label27.Text = "Ieņēmumi, " & Sistēmdati.BilancesValutaKods
41:     Label34.Text = "Izdevumi, " & Sistēmdati.BilancesValutaKods
50:     Label3.Text = Dažādi.ZalktisVersija
51:     LabelPeriods.Text = "par " & frmSaimnZurnals_2018.CBgads.Text & ".gada " & Dažādi.Menesi(ComboIeraksts.IegūtComboIerakstsID(frmSaimnZurnals_2018.CBmenesis))
52:     LabelMaksatajs.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")

70:     Label17.Text = "PIELIKUMS" & vbCrLf & "MK 2007.gada 20.marta" & vbCrLf & "Noteikumiem Nr.188"


100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")
180:    Me.Fields.Add("9")
190:    Me.Fields.Add("10")
200:    Me.Fields.Add("11")
210:    Me.Fields.Add("12")
220:    Me.Fields.Add("13")
230:    Me.Fields.Add("14")
240:    Me.Fields.Add("15")
250:    Me.Fields.Add("16")
260:    Me.Fields.Add("17")
270:    Me.Fields.Add("18")
280:    Me.Fields.Add("19")
281:    Me.Fields.Add("191")
290:    Me.Fields.Add("20")
291:    Me.Fields.Add("201")
300:    Me.Fields.Add("21")
301:    Me.Fields.Add("211")
310:    Me.Fields.Add("22")
320:    Me.Fields.Add("23")
330:    Me.Fields.Add("24")


        ' Only the first input item of zalktis.lic is read. Length over 8 keeps Substring(5, 4) in
        ' range, e.g. "ABCD-EFGH" gives "ABCD-EFGH". With no file or a shorter entry, the footer
        ' ends in "lic.nr." alone.
        Dim Fails As String, F As Integer, Sk As String
        Dim PilnsPerkr As String

400:
410:
420:    PilnsPerkr = ""
430:    Sk = ""

500:    Fails = My.Application.Info.DirectoryPath & IIf(My.Application.Info.DirectoryPath.Substring(0, 1) = "\", "", "\") & "zalktis.lic"
510:    If System.IO.File.Exists(Fails) Then

520:        F = FreeFile()
530:        FileOpen(F, Fails, OpenMode.Input)
540:        Input(F, PilnsPerkr)
550:        FileClose()

551:
552:        If Len(PilnsPerkr) > 8 And Len(PilnsPerkr) <> 0 Then

590:            Sk = PilnsPerkr.Substring(0, 4)
600:            Sk = Sk & "-" & PilnsPerkr.Substring(5, 4)


650:        End If
660:    End If

750:    Label3.Text = Dažādi.ZalktisVersija & ";lic.nr." & Sk

8080:   Exit Sub

' After an error, Label3 keeps the bare version text set earlier.
Kļūda:
9020:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()

    End Sub


    ''' <summary>
    ''' Each call copies grid row en into the report fields. Grid column keys run one below the
    ''' field names: field "19" takes cell "18", field "191" takes cell "181", and field "24" takes
    ''' cell "23". An empty grid ends the report at once, with no detail rows.
    ''' </summary>
    Private Sub arSaimnZurnals_2018_FetchData(sender As Object, eArgs As SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kļūda

20:
30:     eArgs.EOF = False
40:     If en > frmSaimnZurnals_2018.IGrid1.Rows.Count - 1 Then
50:         eArgs.EOF = True
60:         Exit Sub
        End If


100:    Me.Fields("1").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "0").Value
110:    Me.Fields("2").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "1").Value
120:    Me.Fields("3").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "2").Value
130:    Me.Fields("4").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "3").Value
140:    Me.Fields("5").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "4").Value
150:    Me.Fields("6").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "5").Value
160:    Me.Fields("7").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "6").Value
170:    Me.Fields("8").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "7").Value
180:    Me.Fields("9").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "8").Value
190:    Me.Fields("10").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "9").Value
200:    Me.Fields("11").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "10").Value
210:    Me.Fields("12").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "11").Value
220:    Me.Fields("13").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "12").Value
230:    Me.Fields("14").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "13").Value
240:    Me.Fields("15").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "14").Value
250:    Me.Fields("16").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "15").Value
260:    Me.Fields("17").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "16").Value
270:    Me.Fields("18").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "17").Value
280:    Me.Fields("19").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "18").Value
281:    Me.Fields("191").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "181").Value
290:    Me.Fields("20").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "19").Value
291:    Me.Fields("201").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "191").Value
300:    Me.Fields("21").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "20").Value
301:    Me.Fields("211").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "201").Value
310:    Me.Fields("22").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "21").Value
320:    Me.Fields("23").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "22").Value
330:    Me.Fields("24").Value = frmSaimnZurnals_2018.IGrid1.Cells(en, "23").Value

340:    en = en + 1

8080:   Exit Sub

' The failing row did not advance en, so EOF is set to stop the report instead of fetching the
' same row again.
Kļūda:
9020:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
9050:   eArgs.EOF = True

    End Sub

    Private Sub arSaimnZurnals_2018_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kļūda

100:    arSetAinava(Me)

9000:   Exit Sub
' The error is only logged, and the report still runs.
Kļūda:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
