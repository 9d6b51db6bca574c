' A section report that prints the rows and header of form Frmpz11 as it stands. DataInitialize
' registers eight fields and fills the header labels from the form's controls and from company
' settings read by key. FetchData then walks IGrid1 one row per call, using lx to move grid
' columns into those fields. ReportStart hands the report to arSetPortrets. Each handler passes
' its own name and Erl, the number of the failing line, to ErrorSystem.Kluda.
Partial Public Class arpz11
    ''' <summary>
    ''' The backslash escapes in the date format print the dot and "gada" literally between the year
    ''' and the day.
    ''' </summary>
    Private Sub arpz11_DataInitialize(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                                       Handles Me.DataInitialize
10:     On Error GoTo errproc

910:    Me.Fields.Add("Nr")
920:    Me.Fields.Add("PreceID")
930:    Me.Fields.Add("Nosaukums")
940:    Me.Fields.Add("Vieniba")
941:    Me.Fields.Add("Daudzums")
950:    Me.Fields.Add("Cena")
960:    Me.Fields.Add("Summa")
970:    Me.Fields.Add("Partija")

1090:   Me.Label3.Text = Frmpz11.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM")
1100:   Me.Label5.Text = Frmpz11.Combo10.Text & "  " & Frmpz11.Text2.Text

1110:   Me.Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
1120:   Me.Label8.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " &
                         Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " &
                         Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
1130:   Me.Label7.Text = "Reģ. nr. " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")

1150:   Me.Label54.Text = Frmpz11.Combo3.Text

1170:   Me.Label22.Text = Frmpz11.Text1.Text


1190:   Me.Label20.Text = Frmpz11.Combo1.Text
1200:   Me.Label94.Text = "Summa, " & Sistēmdati.BilancesValuta

9000:   Exit Sub
' Errors are reported without Err.Clear, so any labels after the failing line stay unset.
errproc:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Zero-based index of the next grid row to print, also used for Nr as lx + 1; only FetchData
    ''' changes it.
    ''' </summary>
    Private lx As Integer
    ''' <summary>
    ''' With three grid rows, calls at lx 0, 1 and 2 print Nr 1 to 3, and the fourth call sees 2
    ''' &lt; 3 and sets EOF. Column "1" gives both the display text and the underlying value.
    ''' </summary>
    Private Sub arpz11_FetchData(ByVal sender As Object, _
                                  ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo errproc
20:
30:     eArgs.EOF = False
50:     If (Frmpz11.IGrid1.Rows.Count - 1) < lx Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

103:    Me.Fields("Nr").Value = lx + 1

110:    Me.Fields("Nosaukums").Value = Frmpz11.IGrid1.Cells(lx, "1").Text
120:    Me.Fields("PreceID").Value = CStr(Frmpz11.IGrid1.Cells(lx, "1").Value)
130:    Me.Fields("Vieniba").Value = CStr(Frmpz11.IGrid1.Cells(lx, "2").Value)
140:    Me.Fields("Daudzums").Value = CDec(Frmpz11.IGrid1.Cells(lx, "3").Value)
150:    Me.Fields("Cena").Value = CDec(Frmpz11.IGrid1.Cells(lx, "4").Value)
160:    Me.Fields("Summa").Value = CDec(Frmpz11.IGrid1.Cells(lx, "5").Value)
170:    Me.Fields("Partija").Value = CStr(Frmpz11.IGrid1.Cells(lx, "Partija").Value)


220:    lx = lx + 1
9000:   Exit Sub
' Setting EOF here ends the report at a failed row, such as a CDec of non-numeric text, because lx
' was not advanced and the fetch would otherwise repeat.
errproc:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs before any data is fetched, so the page setup applies to the whole report.
    ''' </summary>
    Private Sub arpz11_ReportStart(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo errproc

100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
' The error is logged and cleared, and the report still runs.
errproc:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
