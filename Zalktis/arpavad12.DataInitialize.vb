' Prepares the section report before data binding. It sets the top margin and the title from
' stored settings, registers the bound field names, optionally loads a header image and moves the
' header layout down to make room for it, and shows a currency-conversion line only for certain
' dates and currencies. Everything runs in the single DataInitialize handler, and any runtime
' error jumps to one logging block that records the numbered line reached. The conversion check
' reads VecakForma's date picker, currency combo box and IGrid2, so that form must be filled in
' before the report runs.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Extensibility.Rendering
Imports GrapeCity.ActiveReports.Data
Imports GrapeCity.ActiveReports.Document.Drawing
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arpavad12
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The margin setting is read as centimetres: Val parses the leading number, CInt rounds it to
    ''' whole centimetres, and multiplying by 0.3937 gives inches, so "2.6" becomes 3 and then
    ''' 1.1811. An empty title setting falls back to "Pavadzīme". Label87 and Label97 are shown only
    ''' for LVL in October to December 2013 or EUR in January to June 2014. In those cases the
    ''' grid's rindaBruto SummaVAL is divided or multiplied by 0.702804, so a sum of 100 LVL shows
    ''' about 142.29.
    ''' </summary>
    Private Sub arpavad12_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Err_

40:     Dim dec As Decimal

50:     dec = CInt(Val(DatuIegūšana.GetAtslega("pz-briva-augsa-cm")))
60:     dec = dec * 0.3937D
70:     PageSettings.Margins.Top = dec

90:     If DatuIegūšana.GetAtslega("ppr-dok-nosaukums") = "" Then
100:        Label1.Text = "Pavadzīme"
110:    Else
120:        Label1.Text = DatuIegūšana.GetAtslega("ppr-dok-nosaukums")
130:    End If



200:    Fields.Add("1")
210:    Fields.Add("2")
220:    Fields.Add("3")
230:    Fields.Add("4")
240:    Fields.Add("5")
250:    Fields.Add("6")


260:    Fields.Add("Svitrkods")

300:    If Dažādi.ExistFile(DatuIegūšana.GetAtslega("pavadzime-bilde")) = True Then
320:        Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(DatuIegūšana.GetAtslega("pavadzime-bilde"))
            ' Once the image is loaded, the header grows by 1.5 cm (1.5 × 0.3937 ≈ 0.5906 inches)
            ' and each listed label moves down by the same amount, so the labels keep their
            ' positions relative to one another. A header control left out of this list keeps its
            ' old position and ends up out of line with the rest.
            ReportHeader.Height += 1.5 * 0.3937
            Label1.Top += 1.5 * 0.3937
            Label2.Top += 1.5 * 0.3937
            Label3.Top += 1.5 * 0.3937
            Label4.Top += 1.5 * 0.3937
            Label5.Top += 1.5 * 0.3937
            Line3.Top += 1.5 * 0.3937
            Label6.Top += 1.5 * 0.3937
            Label7.Top += 1.5 * 0.3937
            Label8.Top += 1.5 * 0.3937
            Label9.Top += 1.5 * 0.3937
            Label10.Top += 1.5 * 0.3937
            Label11.Top += 1.5 * 0.3937
            Label12.Top += 1.5 * 0.3937
            Label13.Top += 1.5 * 0.3937
            Label14.Top += 1.5 * 0.3937
            Label15.Top += 1.5 * 0.3937
            Label16.Top += 1.5 * 0.3937
            Label17.Top += 1.5 * 0.3937
            Label18.Top += 1.5 * 0.3937
            Label20.Top += 1.5 * 0.3937
            Label21.Top += 1.5 * 0.3937
            Label22.Top += 1.5 * 0.3937
            Label23.Top += 1.5 * 0.3937
            Label24.Top += 1.5 * 0.3937
            Label25.Top += 1.5 * 0.3937
            Label26.Top += 1.5 * 0.3937
            Label27.Top += 1.5 * 0.3937
            Label28.Top += 1.5 * 0.3937
            Label29.Top += 1.5 * 0.3937
            Label30.Top += 1.5 * 0.3937
            Label31.Top += 1.5 * 0.3937
            Label32.Top += 1.5 * 0.3937
            Label33.Top += 1.5 * 0.3937
            Label34.Top += 1.5 * 0.3937
            Label35.Top += 1.5 * 0.3937
            Label36.Top += 1.5 * 0.3937
            Label38.Top += 1.5 * 0.3937
            Label39.Top += 1.5 * 0.3937
            Label40.Top += 1.5 * 0.3937
            Label41.Top += 1.5 * 0.3937
            Label42.Top += 1.5 * 0.3937
            Label43.Top += 1.5 * 0.3937
            Label44.Top += 1.5 * 0.3937
            Label45.Top += 1.5 * 0.3937
            Label46.Top += 1.5 * 0.3937
            Label47.Top += 1.5 * 0.3937
            Label48.Top += 1.5 * 0.3937
            Label49.Top += 1.5 * 0.3937
            Label50.Top += 1.5 * 0.3937
            Label51.Top += 1.5 * 0.3937
            Label52.Top += 1.5 * 0.3937
            Label53.Top += 1.5 * 0.3937
            Label54.Top += 1.5 * 0.3937
            Label56.Top += 1.5 * 0.3937
            Label37.Top += 1.5 * 0.3937
            Label19.Top += 1.5 * 0.3937
            Label55.Top += 1.5 * 0.3937
            Label57.Top += 1.5 * 0.3937
            Label58.Top += 1.5 * 0.3937
            Label59.Top += 1.5 * 0.3937
            Label60.Top += 1.5 * 0.3937
            Label61.Top += 1.5 * 0.3937
            ' The lines shift by the same 0.5906 inches as the labels, so they stay in place
            ' relative to the text.
            Line10.Top += 1.5 * 0.3937
            Line11.Top += 1.5 * 0.3937
            Line12.Top += 1.5 * 0.3937
            Line13.Top += 1.5 * 0.3937
            Line14.Top += 1.5 * 0.3937
            Line15.Top += 1.5 * 0.3937
            Line16.Top += 1.5 * 0.3937
            Line17.Top += 1.5 * 0.3937
            Line24.Top += 1.5 * 0.3937
            Line9.Top += 1.5 * 0.3937
            Line8.Top += 1.5 * 0.3937
            Line7.Top += 1.5 * 0.3937
            Line6.Top += 1.5 * 0.3937
            Line4.Top += 1.5 * 0.3937
            Line5.Top += 1.5 * 0.3937

430:    End If


4300:
4301:   Label87.Visible = False
4302:   Label97.Visible = False

        'MUMS LVL
4310:   If VecakForma.DateTimePicker1.Value.Year = 2013 And VecakForma.DateTimePicker1.Value.Month >= 10 And VecakForma.DateTimePicker1.Value.Month <= 12 And VecakForma.ComboBox1.Text = "LVL" Then

4320:       Label87.Visible = True
4330:       Label97.Visible = True
4340:       Label87.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
4350:       Label97.Text = Dažādi.Apalot(CDec(VecakForma.IGrid2.Cells.Item("rindaBruto", "SummaVAL").Value) / 0.702804D).ToString("0.00")
4360:   End If

        'MUMS EURO
4410:   If VecakForma.DateTimePicker1.Value.Year = 2014 And VecakForma.DateTimePicker1.Value.Month >= 1 And VecakForma.DateTimePicker1.Value.Month <= 6 And VecakForma.ComboBox1.Text = "EUR" Then

4420:       Label87.Visible = True
4430:       Label97.Visible = True
4440:       Label87.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
4450:       Label97.Text = Dažādi.Apalot(CDec(VecakForma.IGrid2.Cells.Item("rindaBruto", "SummaVAL").Value) * 0.702804D).ToString("0.00")
4460:   End If
9000:   Exit Sub
' Any error is logged with the report name, the handler name, Erl (the last numbered line
' reached), and the error number, source and description, and is then cleared. Steps after the
' failing line are skipped, so the report goes on with whatever settings had already been applied.
Err_:
9030:   ErrorSystem.Kluda("arpavad12", "DataInitialize", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
