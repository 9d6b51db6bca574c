''' <summary>
''' The first half of the journal frmSaimnZurnals prints: the document columns, read from its grid row by
''' row. Written after arpar14_2, which prints the other half.
''' </summary>
Partial Public Class arpar14_1

    Private Sub arpar14_1_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrHandler
        ' First day of the chosen year and month. If the year text is not numeric, this jumps to
        ' ErrHandler and skips the labels and Fields.Add calls.
        Dim periodaDatums As New Date(CInt(frmSaimnZurnals.CBgads.Text), Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(frmSaimnZurnals.CBmenesis), 1)
50:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija
51:     LabelPeriods.Text = "par " & periodaDatums.ToString("yyyy") & ".gada " & Zalktis_Citi.Dažādi.Menesi(periodaDatums.Month)
52:     LabelMaksatajs.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
70:     Label17.Text = "PIELIKUMS" & vbNewLine & "MK 2007.gada 20.marta" & vbNewLine & "Noteikumiem Nr.188"
71:     If periodaDatums >= #7/1/2010# Then
72:         Label17.Text = "PIELIKUMS" & vbNewLine & "MK 2007.gada 20.marta" & vbNewLine & "Noteikumiem Nr.188" & vbNewLine & "(Pielikums grozīts ar MK 09.03.2010. noteikumiem Nr.246)"
75:
        End If
76:     If periodaDatums >= #7/1/2011# Then
77:         Label17.Text = "PIELIKUMS" & vbNewLine & "MK 13.10.2009." & vbNewLine & "noteikumiem Nr.1160"
79:
        End If
80:     If periodaDatums >= #8/1/2013# Then
83:         Label17.Text = "1.pielikums" & vbNewLine & "MK 20.03.2007." & vbNewLine & "noteikumiem Nr.188"
84:
        End If
        ' The period checks run in ascending order and each one overwrites Label17, so the latest
        ' threshold reached wins.
        If periodaDatums >= #5/1/2022# Then
87:         Label17.Text = "1.pielikums" & vbNewLine & "MK 31.05.2022." & vbNewLine & "noteikumiem Nr.322"
88:
        End If
100:    Fields.Add("1")
110:    Fields.Add("2")
120:    Fields.Add("3")
130:    Fields.Add("4")
140:    Fields.Add("5")
150:    Fields.Add("6")
160:    Fields.Add("7")
170:    Fields.Add("8")
180:    Fields.Add("9")
190:    Fields.Add("10")
200:    Fields.Add("11")
210:    Fields.Add("12")
220:    Fields.Add("13")
230:    Fields.Add("14")
240:    Fields.Add("15")
250:    Fields.Add("16")
260:    Fields.Add("17")
270:    Fields.Add("18")
280:    Fields.Add("19")
290:    Fields.Add("20")
300:    Fields.Add("21")
310:    Fields.Add("22")
320:    Fields.Add("23")
330:    Fields.Add("24")

400:
410:
420:    Dim mfailaNos As String
        ' Licence number is characters 0-3 and 5-8 of the first item in zalktis.lic, for example
        ' "1234x5678" gives "1234-5678". If the file is missing or the item is shorter than 9
        ' characters, the number is empty.
        Dim ff As Integer
        Dim s As String = ""
430:    Dim licencesStr As String = ""
500:    mfailaNos = System.AppDomain.CurrentDomain.BaseDirectory & Convert.ToString(IIf(System.AppDomain.CurrentDomain.BaseDirectory.Substring(0, 1) = "\", "", "\")) & "zalktis.lic"
510:    If System.IO.File.Exists(mfailaNos) Then
520:        ff = FreeFile()
530:        FileOpen(ff, mfailaNos, OpenMode.Input)
540:        Input(ff, s)
550:        FileClose()
551:
552:        If Len(s) > 8 And Len(s) <> 0 Then
590:            licencesStr = s.Substring(0, 4)
600:            licencesStr = licencesStr & "-" & s.Substring(5, 4)
650:
            End If
660:
        End If
750:    Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija & ";lic.nr." & licencesStr

8080:   Exit Sub
' Erl reports the numeric line labels, so renumbering them changes what the error log shows.
ErrHandler:
9020:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "DataInitialize", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9030:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Row cursor for FetchData. It starts at 0 and only FetchData advances it, so each report
    ''' instance walks the grid once from the top.
    ''' </summary>
    Dim fh As Integer

    ''' <summary>
    ''' Copies grid columns 0 to 23 of row fh into fields "1" to "24"; only fields 1 to 12 are
    ''' bound to text boxes. When fh passes the last row, EOF ends the report, so an empty grid
    ''' prints only the headers.
    ''' </summary>
    Private Sub arpar14_1_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrHandler
20:
30:     eArgs.EOF = False
40:     If fh > frmSaimnZurnals.IGrid1.Rows.Count - 1 Then
50:         eArgs.EOF = True
60:         Exit Sub
        End If
100:    Fields("1").Value = frmSaimnZurnals.IGrid1.Cells(fh, 0).Value
110:    Fields("2").Value = frmSaimnZurnals.IGrid1.Cells(fh, 1).Value
120:    Fields("3").Value = frmSaimnZurnals.IGrid1.Cells(fh, 2).Value
130:    Fields("4").Value = frmSaimnZurnals.IGrid1.Cells(fh, 3).Value
140:    Fields("5").Value = frmSaimnZurnals.IGrid1.Cells(fh, 4).Value
150:    Fields("6").Value = frmSaimnZurnals.IGrid1.Cells(fh, 5).Value
160:    Fields("7").Value = frmSaimnZurnals.IGrid1.Cells(fh, 6).Value
170:    Fields("8").Value = frmSaimnZurnals.IGrid1.Cells(fh, 7).Value
180:    Fields("9").Value = frmSaimnZurnals.IGrid1.Cells(fh, 8).Value
190:    Fields("10").Value = frmSaimnZurnals.IGrid1.Cells(fh, 9).Value
200:    Fields("11").Value = frmSaimnZurnals.IGrid1.Cells(fh, 10).Value
210:    Fields("12").Value = frmSaimnZurnals.IGrid1.Cells(fh, 11).Value
220:    Fields("13").Value = frmSaimnZurnals.IGrid1.Cells(fh, 12).Value
230:    Fields("14").Value = frmSaimnZurnals.IGrid1.Cells(fh, 13).Value
240:    Fields("15").Value = frmSaimnZurnals.IGrid1.Cells(fh, 14).Value
250:    Fields("16").Value = frmSaimnZurnals.IGrid1.Cells(fh, 15).Value
260:    Fields("17").Value = frmSaimnZurnals.IGrid1.Cells(fh, 16).Value
270:    Fields("18").Value = frmSaimnZurnals.IGrid1.Cells(fh, 17).Value
280:    Fields("19").Value = frmSaimnZurnals.IGrid1.Cells(fh, 18).Value
290:    Fields("20").Value = frmSaimnZurnals.IGrid1.Cells(fh, 19).Value
300:    Fields("21").Value = frmSaimnZurnals.IGrid1.Cells(fh, 20).Value
310:    Fields("22").Value = frmSaimnZurnals.IGrid1.Cells(fh, 21).Value
320:    Fields("23").Value = frmSaimnZurnals.IGrid1.Cells(fh, 22).Value
330:    Fields("24").Value = frmSaimnZurnals.IGrid1.Cells(fh, 23).Value

340:    fh = fh + 1
8080:   Exit Sub
' fh is advanced only after a row succeeds, so without setting EOF a failing row would be fetched
' again and again.
ErrHandler:
9020:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9030:   Err.Clear()
9050:   eArgs.EOF = True
    End Sub

    Private Sub arpar14_1_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrHandler
100:    Zalktis_Citi.arDruka.arSetAinava(Me)

9000:   Exit Sub
ErrHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
