' Prepares an invoice section report just before its data binds, taking layout and text from
' settings read through GetAtslega and currency values from the parent form VecākForma. It sets
' the top margin, footer text and title, and registers the data fields the report fills later.
' When a configured picture file exists, it loads the picture and pushes the whole report header
' down to make room. It then shows a currency recalculation line only inside two date and currency
' windows, and any runtime error jumps to one handler that logs it.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_DB.DatuIegūšana
Partial Public Class arpavad101
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The numbered labels matter because the handler passes Erl, the last label reached, to the
    ''' logger. The margin setting is in centimetres and is rounded by CInt, so "2.6" becomes 3 and
    ''' then 3 × 0.3937 = 1.1811 inches. The recalculation labels are hidden first and shown only
    ''' when a window matches: a 100.00 LVL gross total dated November 2013 shows 100 / 0.702804 ≈
    ''' 142.29 EUR, while 100.00 EUR dated March 2014 shows 100 × 0.702804 ≈ 70.28 LVL.
    ''' </summary>
    Private Sub arpavad101_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Kļūda


40:     Dim mm As Decimal
50:     mm = CInt(Val(GetAtslega("pz-briva-augsa-cm")))
60:     mm = mm * 0.3937D
70:     Me.PageSettings.Margins.Top = mm
80:     TextBox3.Text = GetAtslega("ppr-apaksdala-teksts") & GetAtslega("ppr-apaksdala-teksts1") & GetAtslega("ppr-apaksdala-teksts2") & GetAtslega("ppr-apaksdala-teksts3")

90:     If GetAtslega("ppr-dok-nosaukums") = "" Then
100:        Label1.Text = "Pavadzīme"
110:    Else
120:        Label1.Text = GetAtslega("ppr-dok-nosaukums")
130:    End If

200:    Me.Fields.Add("1")
210:    Me.Fields.Add("2")
220:    Me.Fields.Add("3")
230:    Me.Fields.Add("4")
240:    Me.Fields.Add("5")
241:    Me.Fields.Add("Summa")
242:    Me.Fields.Add("Atlaide")
250:    Me.Fields.Add("6")

        '============ ja pavadzīmei pievienota bilde, tad uzstādām attiecīgo lielumu;
        Const s1 As Single = 1.5 * 0.3937
300:    If ExistFile(GetAtslega("pavadzime-bilde")) = True Then
320:        Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(GetAtslega("pavadzime-bilde"))

            ' The header grows by s1, which is 1.5 × 0.3937 ≈ 0.59 inch (1.5 cm), the space the
            ' picture takes above the existing header content.
            ReportHeader.Height += s1  ' mainās augstums


            ' Every header label and line moves down by the same s1, so they keep their positions
            ' relative to each other; a header control missing from this list would stay where it
            ' was, under the picture.
            Label1.Top += s1
            Label2.Top += s1
            Label3.Top += s1
            Label4.Top += s1
            Label5.Top += s1
            Line3.Top += s1

            Label6.Top += s1
            Label7.Top += s1
            Label8.Top += s1
            Label9.Top += s1
            Label10.Top += s1
            Label11.Top += s1
            Label12.Top += s1
            Label13.Top += s1
            Label14.Top += s1
            Label15.Top += s1
            Label16.Top += s1
            Label17.Top += s1
            Label18.Top += s1
            Label20.Top += s1
            Label21.Top += s1
            Label22.Top += s1
            Label23.Top += s1
            Label24.Top += s1
            Label25.Top += s1
            Label26.Top += s1
            Label27.Top += s1
            Label28.Top += s1
            Label29.Top += s1
            Label30.Top += s1
            Label31.Top += s1
            Label32.Top += s1
            Label33.Top += s1
            Label34.Top += s1
            Label35.Top += s1
            Label36.Top += s1
            Label38.Top += s1
            Label39.Top += s1
            Label40.Top += s1
            Label41.Top += s1
            Label42.Top += s1
            Label43.Top += s1
            Label44.Top += s1
            Label45.Top += s1
            Label46.Top += s1
            Label47.Top += s1
            Label48.Top += s1
            Label49.Top += s1
            Label50.Top += s1
            Label51.Top += s1
            Label52.Top += s1
            Label53.Top += s1
            Label54.Top += s1
            Label56.Top += s1
            Label37.Top += s1
            Label19.Top += s1
            Label55.Top += s1
            Label57.Top += s1
            Label58.Top += s1
            Label59.Top += s1
            Label60.Top += s1
            Label61.Top += s1
            Label95.Top += s1
            Label97.Top += s1
            ' Lines are shifted as well, because the table borders drawn with them must stay
            ' aligned with the moved labels.
            Line10.Top += s1
            Line11.Top += s1
            Line12.Top += s1
            Line13.Top += s1
            Line14.Top += s1
            Line15.Top += s1
            Line16.Top += s1
            Line17.Top += s1
            Line24.Top += s1
            Line45.Top += s1

            Line1.Top += s1
            Line9.Top += s1
            Line8.Top += s1
            Line7.Top += s1
            Line6.Top += s1
            Line4.Top += s1
            Line5.Top += s1
430:    End If

4300:   '=======================================================================================
        ' Ja jau pēc datuma ir neiespējami konvertēt EUR uz LVL - nedzēš pārrēķina rindu
4301:   Label87.Visible = False
4302:   Label94.Visible = False

4310:   If VecākForma.DateTimePicker1.Value.Year = 2013 And VecākForma.DateTimePicker1.Value.Month >= 10 And VecākForma.DateTimePicker1.Value.Month <= 12 And VecākForma.ComboBox1.Text = "LVL" Then
4320:       Label87.Visible = True
4330:       Label94.Visible = True
4340:       Label87.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
4350:       Label94.Text = Apalot(CDec(VecākForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) / 0.702804D).ToString("0.00")
4360:   End If

        ' Ja jau pēc datuma ir neiespējami konvertēt LVL uz EUR - nedzēš pārrēķina rindu
4410:   If VecākForma.DateTimePicker1.Value.Year = 2014 And VecākForma.DateTimePicker1.Value.Month >= 1 And VecākForma.DateTimePicker1.Value.Month <= 6 And VecākForma.ComboBox1.Text = "EUR" Then
4420:       Label87.Visible = True
4430:       Label94.Visible = True
4440:       Label87.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
4450:       Label94.Text = Apalot(CDec(VecākForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) * 0.702804D).ToString("0.00")
4460:   End If

9000:   Exit Sub
' Clears the error after logging, so the report keeps whatever was applied before the failing step
' and the caller never sees an exception.
Kļūda:
9030:   ErrorSystem.Kluda("arpavad10", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
