Imports System.IO
Imports Zalktis.Zalktis_Citi

''' <summary>
''' The first half of the journal frmSaimnZurnals_2022 prints: the document columns, read from its grid
''' row by row. Written after arSaimnZurnals2_2022, which prints the other half.
''' </summary>
Public Class arSaimnZurnals1_2022

    ''' <summary>
    ''' Fields must be added here, before FetchData runs. Their names must match the designer
    ''' DataField values, with IenApgr feeding the total column. The licence text must be longer
    ''' than 8 characters: characters 0-3 and 5-8 become, e.g., "ABCDxEFGH" → "ABCD-EFGH".
    ''' </summary>
    Private Sub arSaimnZurnals1_2022_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

        Dim ldDatums As New Date(CInt(frmSaimnZurnals_2022.CBgads.Text), ComboIeraksts.IegūtComboIerakstsID(frmSaimnZurnals_2022.CBmenesis), 1)


50:     Label3.Text = Dažādi.ZalktisVersija
51:     LabelPeriods.Text = "par " & ldDatums.ToString("yyyy") & ".gada " & Dažādi.Menesi(ldDatums.Month)
52:     LabelMaksatajs.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")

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
241:    Me.Fields.Add("IenApgr")
250:    Me.Fields.Add("16")
260:    Me.Fields.Add("17")
270:    Me.Fields.Add("18")
280:    Me.Fields.Add("19")
290:    Me.Fields.Add("20")
300:    Me.Fields.Add("21")
310:    Me.Fields.Add("22")
320:    Me.Fields.Add("23")
330:    Me.Fields.Add("24")

400:    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

410:    Dim Failanr As Integer
420:    Dim Atrums As String = ""
430:    Dim Lic As String = ""
500:    Dim failaVards As String = AppDomain.CurrentDomain.BaseDirectory & Convert.ToString(IIf(AppDomain.CurrentDomain.BaseDirectory.Substring(0, 1) = "\", "", "\")) & "zalktis.lic"

510:    If File.Exists(failaVards) Then
520:        Failanr = FreeFile()
530:        FileOpen(Failanr, failaVards, OpenMode.Input)
540:        Input(Failanr, Atrums)
550:        FileClose()

552:        If Len(Atrums) > 8 And Not Len(Atrums) = 0 Then

590:            Lic = Atrums.Substring(0, 4)
600:            Lic = Lic & "-" & Atrums.Substring(5, 4)
            End If
        End If

750:    Label3.Text = Dažādi.ZalktisVersija & ";lic.nr." & Lic

8080:   Exit Sub
' The error is logged with the line label from Erl and then cleared, so the report still prints,
' with only the labels set so far.
ErrorHandler:
9020:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Row cursor into IGrid1. It starts at 0 and nothing here resets it, so running the same
    ''' report instance a second time starts past the last row and prints no rows.
    ''' </summary>
    Dim ec As Int32
    ''' <summary>
    ''' One detail row per IGrid1 row. EOF is cleared for each call, and set once ec passes the last
    ''' index, so an empty grid ends at once. Grid column keys must match the field names.
    ''' </summary>
    Private Sub arSaimnZurnals1_2022_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler


30:     eArgs.EOF = False

40:     If ec > (frmSaimnZurnals_2022.IGrid1.Rows.Count - 1) Then
50:         eArgs.EOF = True
60:         Exit Sub
        End If

100:    Me.Fields("1").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "1").Value
110:    Me.Fields("2").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "2").Value
120:    Me.Fields("3").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "3").Value
130:    Me.Fields("4").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "4").Value
140:    Me.Fields("5").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "5").Value
150:    Me.Fields("6").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "6").Value
160:    Me.Fields("7").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "7").Value
170:    Me.Fields("8").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "8").Value
180:    Me.Fields("9").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "9").Value
190:    Me.Fields("10").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "10").Value
200:    Me.Fields("11").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "11").Value
210:    Me.Fields("12").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "12").Value
220:    Me.Fields("13").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "13").Value
230:    Me.Fields("14").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "14").Value
240:    Me.Fields("15").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "15").Value
241:    Me.Fields("IenApgr").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "IenApgr").Value
250:    Me.Fields("16").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "16").Value
260:    Me.Fields("17").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "17").Value
270:    Me.Fields("18").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "18").Value
280:    Me.Fields("19").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "19").Value
290:    Me.Fields("20").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "20").Value
300:    Me.Fields("21").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "21").Value
310:    Me.Fields("22").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "22").Value
320:    Me.Fields("23").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "23").Value
330:    Me.Fields("24").Value = frmSaimnZurnals_2022.IGrid1.Cells(ec, "24").Value
340:    ec = ec + 1

8080:   Exit Sub
' Errors jump here before the increment of ec, so the same row would be fetched again; setting EOF
' stops the report instead of repeating that row.
ErrorHandler:
9020:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
9050:   eArgs.EOF = True
    End Sub
    Private Sub arSaimnZurnals1_2022_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arDruka.arSetAinava(Me)

9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
