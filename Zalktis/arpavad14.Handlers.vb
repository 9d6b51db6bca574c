' Builds a portrait waybill report from the open parent form (VecakForma). It reads the header
' values, the footer text and an optional logo from configuration keys. DataInitialize lays out
' the page and declares fields "1" to "8". FetchData then fills those fields from one row of
' IGrid1 per call, using the shared cursor lk, until that cursor passes the last row. PageEnd
' keeps its own page counter ll for the continuation labels. Each handler sends errors to
' ErrorSystem.Kluda, passing the VB line label from Erl so the failing step can be located.
Imports GrapeCity.ActiveReports.Document.Section
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi


Partial Public Class arpavad14
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Row cursor shared across FetchData calls: it is the IGrid1 row index for the next detail
    ''' record and grows by one per fetched row.
    ''' </summary>
    Dim lk%
    ''' <summary>
    ''' Page counter kept by PageEnd; zero until the first page ends.
    ''' </summary>
    Dim ll%

    ''' <summary>
    ''' Runs once before any FetchData call, so the fields "1" to "8" must be declared here. The top
    ''' margin config value is taken as whole centimetres and multiplied by 0.3937 to get inches;
    ''' for example "2" gives 0.7874 in. Label30 and Label42 are hidden, then shown only in two
    ''' cases. The first is Oct to Dec 2013 with currency LVL, where the gross total is divided by
    ''' 0.702804 (70.2804 LVL shows 100.00). The second is Jan to Jun 2014 with EUR, where the total
    ''' is multiplied by the same rate.
    ''' </summary>
    Private Sub arpavad14_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

10:     On Error GoTo KludasApstrade

30:     Me.PageSettings.Orientation = PageOrientation.Portrait

40:     'izlaiž pirmā loka augšējo pārkari
50:     Dim margin As Decimal = CInt(Val(DatuIegūšana.GetAtslega("pz-briva-augsa-cm")))
60:     margin = margin * 0.3937D
70:     Me.PageSettings.Margins.Top = margin

        'izlaiž apakšdaļā tekstiņu no config faila
80:     TextBox4.Text = DatuIegūšana.GetAtslega("ppr-apaksdala-teksts") & DatuIegūšana.GetAtslega("ppr-apaksdala-teksts1") & DatuIegūšana.GetAtslega("ppr-apaksdala-teksts2") & DatuIegūšana.GetAtslega("ppr-apaksdala-teksts3")

120:    Label1.Text = VecakForma.Text3.Text

200:    Me.Fields.Add("1") 'pakalpojuma id
210:    Me.Fields.Add("2") 'pakalpojuma nosaukums
220:    Me.Fields.Add("3") 'mervienība
230:    Me.Fields.Add("4") 'daudzums
240:    Me.Fields.Add("5") 'cena bez pvn
250:    Me.Fields.Add("6") 'summa bez pvn
260:    Me.Fields.Add("7") 'cena ar pvn
270:    Me.Fields.Add("8") 'atlaide

        'Ievieto bildi no faila "pavadzime-bilde"
300:    If Dažādi.ExistFile(DatuIegūšana.GetAtslega("pavadzime-bilde")) = True Then
320:        Me.Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(DatuIegūšana.GetAtslega("pavadzime-bilde"))
            ' With the logo loaded, the header grows by 0.59055 in (1.5 cm). Each listed label,
            ' text box and line moves down by the same amount so the image does not overlap them.
            ' A new header control needs its own line here, or it will stay under the image.
            ReportHeader.Height += 0.59055F
            Label1.Top += 0.59055F
            Label2.Top += 0.59055F
            Label3.Top += 0.59055F
            Label4.Top += 0.59055F
            Label5.Top += 0.59055F
            Label6.Top += 0.59055F
            Label7.Top += 0.59055F
            Label8.Top += 0.59055F
            Label9.Top += 0.59055F
            Label10.Top += 0.59055F
            Label11.Top += 0.59055F
            Label12.Top += 0.59055F
            Label13.Top += 0.59055F
            Label14.Top += 0.59055F
            Label15.Top += 0.59055F
            Label16.Top += 0.59055F
            Label17.Top += 0.59055F
            Label18.Top += 0.59055F
            Label20.Top += 0.59055F
            Label21.Top += 0.59055F
            Label22.Top += 0.59055F
            Label23.Top += 0.59055F
            Label24.Top += 0.59055F
            Label25.Top += 0.59055F
            Label26.Top += 0.59055F
            Label27.Top += 0.59055F
            Label28.Top += 0.59055F
            Label29.Top += 0.59055F
            Label31.Top += 0.59055F
            Label32.Top += 0.59055F
            Label33.Top += 0.59055F
            Label34.Top += 0.59055F
            Label35.Top += 0.59055F
            Label36.Top += 0.59055F
            Label38.Top += 0.59055F
            Label39.Top += 0.59055F
            Label40.Top += 0.59055F
            Label41.Top += 0.59055F
            Label56.Top += 0.59055F
            Label37.Top += 0.59055F
            Label19.Top += 0.59055F
            Label55.Top += 0.59055F
            Label57.Top += 0.59055F
            Label58.Top += 0.59055F
            Label59.Top += 0.59055F
            Label60.Top += 0.59055F
            Label61.Top += 0.59055F
            Label74.Top += 0.59055F
            Label83.Top += 0.59055F
            Label93.Top += 0.59055F
            TextBox5.Top += 0.59055F
            Line9.Top += 0.59055F
            Line8.Top += 0.59055F
            Line7.Top += 0.59055F
            Line4.Top += 0.59055F
430:
        End If

4300:
4301:   Label30.Visible = False
4302:   Label42.Visible = False

        'Paskaidrojošie teksti par naudas vienībām 
4310:   If VecakForma.DateTimePicker1.Value.Year = 2013 And VecakForma.DateTimePicker1.Value.Month >= 10 And VecakForma.DateTimePicker1.Value.Month <= 12 And VecakForma.ComboBox1.Text = "LVL" Then
4320:       Label30.Visible = True
4330:       Label42.Visible = True
4340:       Label30.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
4350:       Label42.Text = Dažādi.Apalot(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) / 0.702804D).ToString("0.00")
4360:
        End If

4410:   If VecakForma.DateTimePicker1.Value.Year = 2014 And VecakForma.DateTimePicker1.Value.Month >= 1 And VecakForma.DateTimePicker1.Value.Month <= 6 And VecakForma.ComboBox1.Text = "EUR" Then
4420:       Label30.Visible = True
4430:       Label42.Visible = True
4440:       Label30.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
4450:       Label42.Text = Dažādi.Apalot(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) * 0.702804D).ToString("0.00")
4460:
        End If

9000:   Exit Sub

' Logs the error with the label of the failing step and clears it. Any initialisation steps after
' that step are skipped, but the report still runs.
KludasApstrade:
9030:   ErrorSystem.Kluda("arpavad14", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Sets EOF once lk exceeds the last row index, so an empty grid gives no detail rows.
    ''' Otherwise it copies row lk into the fields and advances lk at the end.
    ''' </summary>
    Private Sub arpavad14_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo KludasApstrade
20:
30:     eArgs.EOF = False
50:     If lk > VecakForma.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

        ' Form code 17 prints the barcode in field 1; every other code prints the product ID.
        ' Codes 10, 14 and 17 copy the price and sums as they are. Code 13 writes two lines per
        ' value: the amount, then its conversion at 0.702804. With LVL, price 7.02804 prints as
        ' "7.02804" over "10.00€"; with EUR the second line is multiplied and ends in "Ls". Any
        ' other form code or currency leaves fields 5 to 7 unset for the row.
        If IzdrukasVeidlapasKods = 17 Then
101:        Me.Fields("1").Value = VecakForma.IGrid1.Cells(lk, "Svitrkods").Value
        Else
100:        Me.Fields("1").Value = VecakForma.IGrid1.Cells(lk, "PreceID").Value
        End If

110:    Me.Fields("2").Value = VecakForma.IGrid1.Cells(lk, "Nosaukums").Text
120:    Me.Fields("3").Value = VecakForma.IGrid1.Cells(lk, "Mervieniba").Value
130:    Me.Fields("4").Value = VecakForma.IGrid1.Cells(lk, "Daudzums").Value
131:    Me.Fields("8").Value = VecakForma.IGrid1.Cells(lk, "Atlaide").Value

200:    If IzdrukasVeidlapasKods = 10 Or IzdrukasVeidlapasKods = 14 Or IzdrukasVeidlapasKods = 17 Then
140:        Me.Fields("5").Value = VecakForma.IGrid1.Cells(lk, "Cena").Value
150:        Me.Fields("6").Value = VecakForma.IGrid1.Cells(lk, "Summaaratl").Value
160:        Me.Fields("7").Value = VecakForma.IGrid1.Cells(lk, "Summa").Value
260:
        ElseIf IzdrukasVeidlapasKods = 13 Then

261:        If VecakForma.ComboBox1.Text = "LVL" Then
270:            Me.Fields("5").Value = $"{CDec(VecakForma.IGrid1.Cells(lk, "Cena").Value):0.00####}" & vbNewLine &
                                        $"{(CDec(VecakForma.IGrid1.Cells(lk, "Cena").Value) / 0.702804D):0.00####}" & "€"
280:            Me.Fields("6").Value = CStr(VecakForma.IGrid1.Cells(lk, "Summaaratl").Value) & vbNewLine &
                                              $"{(CDec(VecakForma.IGrid1.Cells(lk, "Summaaratl").Value) / 0.702804D):0.00}" & "€"
281:            Me.Fields("7").Value = CStr(VecakForma.IGrid1.Cells(lk, "Summa").Value) & vbNewLine &
                                              $"{(CDec(VecakForma.IGrid1.Cells(lk, "Summa").Value) / 0.702804D):0.00}" & "€"
282:
            ElseIf VecakForma.ComboBox1.Text = "EUR" Then
283:            Me.Fields("5").Value = $"{CDec(VecakForma.IGrid1.Cells(lk, "Cena").Value):0.00####}" & vbNewLine &
                                        $"{(CDec(VecakForma.IGrid1.Cells(lk, "Cena").Value) * 0.702804D):0.00####}" & "Ls"
284:            Me.Fields("6").Value = CStr(VecakForma.IGrid1.Cells(lk, "Summaaratl").Value) & vbNewLine &
                                              $"{(CDec(VecakForma.IGrid1.Cells(lk, "Summaaratl").Value) * 0.702804D):0.00}" & "Ls"
285:            Me.Fields("7").Value = CStr(VecakForma.IGrid1.Cells(lk, "Summa").Value) & vbNewLine &
                                              $"{(CDec(VecakForma.IGrid1.Cells(lk, "Summa").Value) * 0.702804D):0.00}" & "Ls"
287:
            Else
288:
            End If
400:
        Else
410:
420:
        End If
500:    lk += 1

9000:   Exit Sub

' Setting EOF here ends the data loop on a failed row. Without it, FetchData would be called again
' for the same lk, since the increment was skipped.
KludasApstrade:
9030:   ErrorSystem.Kluda("arpavad14", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9060:   eArgs.EOF = True

    End Sub

    ''' <summary>
    ''' ll is lifted from 0 to 1 and then incremented, so the first page end writes 2 and each later
    ''' one adds 1. Label91 repeats the waybill number from Label5 next to that count.
    ''' </summary>
    Private Sub arpavad14_PageEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.PageEnd

10:     On Error GoTo KludasApstrade
20:
30:     If ll = 0 Then ll = 1
31:     ll += 1
40:     If ll > 1 Then
50:         Label91.Text = "Pavadzīme " & Label5.Text
60:         Label92.Text = ll
70:
        Else
80:         Label91.Text = " "
90:         Label92.Text = " "
100:
        End If

9000:   Exit Sub

' Logs and clears the error so page rendering continues with the labels unchanged.
KludasApstrade:
9030:   ErrorSystem.Kluda("arpavad14", "PageEnd", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Hands the report object to arDruka.arSetPortrets before printing starts.
    ''' </summary>
    Private Sub arpavad14_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

10:     On Error GoTo KludasApstrade

100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub

' Logs and clears the error, so the report runs without that setup.
KludasApstrade:
9030:   ErrorSystem.Kluda("arpavad14", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
