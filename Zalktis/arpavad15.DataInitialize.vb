' Prepares a section report before data binding, taking layout and text settings from GetAtslega
' keys and state from the parent form VecakForma. The settings set the top margin, the footer
' text, the title and an optional header picture. When the picture file exists, the header is made
' taller and its controls are moved down to make room. Ten unbound fields are registered for the
' detail rows, and for the frmpz15 source with print template 5 two column captions are replaced.
' Any runtime error jumps to one handler that logs it and ends setup early.
Partial Public Class arpavad15
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Steps run in order, and an error skips every step after it. The "pz-briva-augsa-cm" value
    ''' goes through Val and then CInt, so "3" gives 3 × 0.3937 = 1.1811 inches, and non-numeric
    ''' text gives 0. An empty "ppr-dok-nosaukums" falls back to the built-in title; otherwise "
    ''' nr." is appended. The currency note uses the rate 0.702804 LVL per euro. For LVL in
    ''' October–December 2013 it divides the IGrid2 rindaBruto SummaVAL cell by the rate, so 100
    ''' becomes about 142.29 before Apalot. For EUR in January–June 2014 it multiplies instead.
    ''' Outside both cases Label43 and Label44 stay hidden.
    ''' </summary>
    Private Sub arpavad15_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:         On Error GoTo Kluda
40:         Dim topav As Decimal
50:         topav = CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("pz-briva-augsa-cm")))
60:         topav = topav * 0.3937D
70:         PageSettings.Margins.Top = topav

80:         TextBox4.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-apaksdala-teksts") & Zalktis_DB.DatuIegūšana.GetAtslega("ppr-apaksdala-teksts1") & Zalktis_DB.DatuIegūšana.GetAtslega("ppr-apaksdala-teksts2") & Zalktis_DB.DatuIegūšana.GetAtslega("ppr-apaksdala-teksts3")

90:         If Zalktis_DB.DatuIegūšana.GetAtslega("ppr-dok-nosaukums") = "" Then
100:            Label1.Text = "Pavadzīme nr."
110:        Else
120:            Label1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-dok-nosaukums") & " nr."
130:        End If

200:        Fields.Add("1")
210:        Fields.Add("2")
220:        Fields.Add("3")
230:        Fields.Add("4")
240:        Fields.Add("5")
250:        Fields.Add("6")
260:        Fields.Add("7")
270:        Fields.Add("8")
280:        Fields.Add("Suma")
290:        Fields.Add("Atlaide")

300:        If Zalktis_Citi.Dažādi.ExistFile(Zalktis_DB.DatuIegūšana.GetAtslega("pavadzime-bilde")) Then
320:            Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(Zalktis_DB.DatuIegūšana.GetAtslega("pavadzime-bilde"))

            ' The header grows by 0.59055 inch, which is 1.5 cm, before any control moves, so the
            ' shifted controls still fall inside the section. Every label, line and TextBox5 below
            ' moves down by the same amount, which keeps their layout the same relative to each
            ' other. A header control left out of this list would keep its old position while the
            ' rest move.
            ReportHeader.Height = ReportHeader.Height + 0.59055F
            Label1.Top = Label1.Top + 0.59055F
            Label2.Top = Label2.Top + 0.59055F
            Label4.Top = Label4.Top + 0.59055F
            Label3.Top = Label3.Top + 0.59055F
            Label5.Top = Label5.Top + 0.59055F
            Line3.Top = Line3.Top + 0.59055F
            Label6.Top = Label6.Top + 0.59055F
            Label7.Top = Label7.Top + 0.59055F
            Label8.Top = Label8.Top + 0.59055F
            Label9.Top = Label9.Top + 0.59055F
            Label10.Top = Label10.Top + 0.59055F
            Label11.Top = Label11.Top + 0.59055F
            Label12.Top = Label12.Top + 0.59055F
            Label13.Top = Label13.Top + 0.59055F
            Label14.Top = Label14.Top + 0.59055F
            Label15.Top = Label15.Top + 0.59055F
            Label16.Top = Label16.Top + 0.59055F
            Label17.Top = Label17.Top + 0.59055F
            Label18.Top = Label18.Top + 0.59055F
            Label20.Top = Label20.Top + 0.59055F
            Label21.Top = Label21.Top + 0.59055F
            Label22.Top = Label22.Top + 0.59055F
            Label23.Top = Label23.Top + 0.59055F
            Label24.Top = Label24.Top + 0.59055F
            Label25.Top = Label25.Top + 0.59055F
            Label26.Top = Label26.Top + 0.59055F
            Label27.Top = Label27.Top + 0.59055F
            Label28.Top = Label28.Top + 0.59055F
            Label29.Top = Label29.Top + 0.59055F
            Label30.Top = Label30.Top + 0.59055F
            Label31.Top = Label31.Top + 0.59055F
            Label32.Top = Label32.Top + 0.59055F
            Label33.Top = Label33.Top + 0.59055F
            Label34.Top = Label34.Top + 0.59055F
            Label35.Top = Label35.Top + 0.59055F
            Label36.Top = Label36.Top + 0.59055F
            Label38.Top = Label38.Top + 0.59055F
            Label39.Top = Label39.Top + 0.59055F
            Label40.Top = Label40.Top + 0.59055F
            Label41.Top = Label41.Top + 0.59055F
            Label42.Top = Label42.Top + 0.59055F
            Label53.Top = Label53.Top + 0.59055F
            Label54.Top = Label54.Top + 0.59055F
            Label56.Top = Label56.Top + 0.59055F
            Label37.Top = Label37.Top + 0.59055F
            Label19.Top = Label19.Top + 0.59055F
            Label55.Top = Label55.Top + 0.59055F
            Label57.Top = Label57.Top + 0.59055F
            Label58.Top = Label58.Top + 0.59055F
            Label59.Top = Label59.Top + 0.59055F
            Label60.Top = Label60.Top + 0.59055F
            Label61.Top = Label61.Top + 0.59055F
            Label74.Top = Label74.Top + 0.59055F
            Label83.Top = Label83.Top + 0.59055F
            Label93.Top = Label93.Top + 0.59055F
            TextBox5.Top = TextBox5.Top + 0.59055F
            Label95.Top = Label95.Top + 0.59055F
            Line1.Top = Line1.Top + 0.59055F
            Line8.Top = Line8.Top + 0.59055F
            Line10.Top = Line10.Top + 0.59055F
            Line11.Top = Line11.Top + 0.59055F
            Line12.Top = Line12.Top + 0.59055F
            Line13.Top = Line13.Top + 0.59055F
            Line14.Top = Line14.Top + 0.59055F
            Line15.Top = Line15.Top + 0.59055F
            Line16.Top = Line16.Top + 0.59055F
            Line17.Top = Line17.Top + 0.59055F
            Line24.Top = Line24.Top + 0.59055F
            Line44.Top = Line44.Top + 0.59055F
            Line7.Top = Line7.Top + 0.59055F
            Line6.Top = Line6.Top + 0.59055F
            Line4.Top = Line4.Top + 0.59055F
            Line5.Top = Line5.Top + 0.59055F

430:        End If

500:        If DataAvots = "frmpz15" Then

501:            If Convert.ToInt32(VecakForma.cbx_PrintTemplates.SelectedValue) = 5 Then
510:                Label95.Text = "Svars, kg/gab."

530:                Label61.Text = "Materiālu veids"
540:            End If

550:        End If

4300:       '::FORMAS::
4301:       Label43.Visible = False
4302:       Label44.Visible = False
4310:       If VecakForma.DateTimePicker1.Value.Year = 2013 And VecakForma.DateTimePicker1.Value.Month >= 10 And VecakForma.DateTimePicker1.Value.Month <= 12 And VecakForma.ComboBox1.Text = "LVL" Then
4320:           Label43.Visible = True
4330:           Label44.Visible = True
4340:           Label43.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
4350:           Label44.Text = Zalktis_Citi.Dažādi.Apalot(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) / 0.702804D).ToString("0.00")
4360:       End If
4410:       If VecakForma.DateTimePicker1.Value.Year = 2014 And VecakForma.DateTimePicker1.Value.Month >= 1 And VecakForma.DateTimePicker1.Value.Month <= 6 And VecakForma.ComboBox1.Text = "EUR" Then
4420:           Label43.Visible = True
4430:           Label44.Visible = True
4440:           Label43.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
4450:           Label44.Text = Zalktis_Citi.Dažādi.Apalot(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) * 0.702804D).ToString("0.00")
4460:       End If

9000:       Exit Sub
' The handler passes the report name, the method name, Erl and the Err details to
' ErrorSystem.Kluda, then clears the error and returns. The report still runs with whatever setup
' finished before the failing statement, for example without the fields or the currency note.
Kluda:
9030:       Zalktis_Citi.ErrorSystem.Kluda("arpavad15", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:       Err.Clear()
    End Sub

End Class
