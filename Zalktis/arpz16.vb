Partial Public Class arpz16

    ''' <summary>
    ''' Fields must exist before FetchData assigns them. Grid row 1 holds the finished product shown
    ''' in the footer. Material rows start at row 3.
    ''' </summary>
    Private Sub arpz16_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
910:    Me.Fields.Add("Nr")
920:    Me.Fields.Add("PreceID")
930:    Me.Fields.Add("Nosaukums")
940:    Me.Fields.Add("Vieniba")
941:    Me.Fields.Add("Daudzums")
950:    Me.Fields.Add("Cena")
960:    Me.Fields.Add("Summa")
970:    Me.Fields.Add("Norma")
510:    Me.Label17.Text = frmpz16.IGrid1.Cells(1, "Kods").Text & " - " & frmpz16.IGrid1.Cells(1, 1).Text
520:    Me.Label18.Text = frmpz16.IGrid1.Cells(1, 2).Text
530:    Me.Label23.Text = frmpz16.IGrid1.Cells(1, 3).Text
540:    Me.Label24.Text = frmpz16.IGrid1.Cells(1, 4).Text
550:    Me.Label25.Text = frmpz16.IGrid1.Cells(1, 5).Text
560:    Me.Label28.Text = frmpz16.IGrid1.Cells(1, "7").Text
1090:   Me.Label3.Text = frmpz16.DateTimePicker1.Value.Year.ToString & ".gada " & frmpz16.DateTimePicker1.Value.Day.ToString & ". " & Zalktis_Citi.Dažādi.Menesis(frmpz16.DateTimePicker1.Value.Month)
1100:   Me.Label5.Text = frmpz16.text2.Text
1110:   Me.Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
1120:   Me.Label7.Text = "Adrese: " & Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity")
1130:   Me.Label8.Text = "Reģistrācijas nr. " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
1150:   Me.Label54.Text = "Izejvielu noliktava:" & frmpz16.Combo1.Text & vbNewLine & _
          "Gatavās pr.noliktava:" & frmpz16.Combo3.Text & vbNewLine & _
          "starpkonts:" & frmpz16.cbStarpkonts.Text & "; papildizmaksas konts:" & frmpz16.cbPapaildIzmaksuKonts.Text

1170:   Me.Label22.Text = frmpz16.Text1.Text
1190:   Me.Label20.Text = frmpz16.Combo2.Text
1200:   Me.Label26.Text = Zalktis_DB.DatuIegūšana.GetAtslega("txtpz16_01_vieta")
1210:   Me.Label94.Text = "Summa, " & Sistēmdati.BilancesValuta
9000:   Exit Sub
' Any failure skips the remaining assignments, so those labels print their designer placeholder
' text.
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arpz16", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
End Sub

    Private Sub arpz16_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
10:     On Error GoTo err_
20:     Static I As Integer = 3
30:     eArgs.EOF = False
50:     If frmpz16.IGrid1.Rows.Count - 1 < I Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

103:    Me.Fields("Nr").Value = I - 2
110:    Me.Fields("Nosaukums").Value = frmpz16.IGrid1.Cells(I, 1).Text
120:    Me.Fields("PreceID").Value = CStr(frmpz16.IGrid1.Cells(I, "Kods").Value)

130:    Me.Fields("Vieniba").Value = CStr(frmpz16.IGrid1.Cells(I, 2).Value)
140:    Me.Fields("Daudzums").Value = CDec(frmpz16.IGrid1.Cells(I, 3).Value)
150:    Me.Fields("Cena").Value = CDec(frmpz16.IGrid1.Cells(I, 4).Value)
160:    Me.Fields("Summa").Value = CDec(frmpz16.IGrid1.Cells(I, 5).Value)
170:    Me.Fields("Norma").Value = frmpz16.IGrid1.Cells(I, "7").Text

220:    I += 1
9000:   Exit Sub
' A failed read or CDec conversion logs the error and ends the row list at that row.
err_:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arpz16", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Passes this report to Zalktis_Citi.arDruka.arSetPortrets when the report starts, before any
    ''' rows are fetched, so that setup covers every page built afterwards. If the call fails, the
    ''' error is logged and cleared, and the report carries on without that setup.
    ''' </summary>
    Private Sub arpz16_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo err_
100:    Call Zalktis_Citi.arDruka.arSetPortrets(Me)
9000:   Exit Sub
' The error is logged and cleared, and the report still runs.
err_:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arpz16", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
