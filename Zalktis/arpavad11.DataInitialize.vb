' Prepares the arpavad11 section report just before it binds data by setting its top margin,
' title, eight extra fields, an optional header image and some column captions, then deciding
' whether to show a currency conversion total. Values come from stored settings read through
' GetAtslega and from controls on Vecakforma, so that form must be open and filled in before the
' report runs. Everything happens in the one DataInitialize handler, whose numbered lines let the
' error handler log the failing step through Erl.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Export.Pdf.Section
Imports GrapeCity.ActiveReports.Extensibility
Imports GrapeCity.ActiveReports.Document.Section
Imports System.Drawing.Printing
Imports System.Math
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arpavad11
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The margin setting is read as centimetres: Val gives 0 for non-numeric text, CInt rounds to
    ''' a whole number and 0.3937 converts to inches, so "2.6" gives a 1.1811 inch margin. An empty
    ''' title setting falls back to "Pavadzīme". Two captions change only for DataAvots "frmpz15"
    ''' with print template 5. Label87 and Label97 show a converted total only for LVL documents
    ''' dated October to December 2013 (total divided by 0.702804) or EUR documents dated January to
    ''' June 2014 (multiplied). For example, 70.2804 LVL becomes 100.00 EUR before the Apalot step.
    ''' </summary>
    Private Sub arpavad11_DataInitialize(sender As System.Object, e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

40:     Dim top As Decimal
50:     top = CInt(Val(GetAtslega("pz-briva-augsa-cm")))
60:     top = top * 0.3937D
70:     Me.PageSettings.Margins.Top = top


80:     'Ja pavadzīmes nosaukums ir tukšs , ieliekam viņu noklusēto nosaukumu Pavadzīme
90:     If (GetAtslega("ppr-dok-nosaukums") = "") Then
100:        Me.Label1.Text = "Pavadzīme"
110:    Else
120:        Me.Label1.Text = GetAtslega("ppr-dok-nosaukums")

130:    End If

        'Numuri pie artikuliem
200:    Me.Fields.Add("1")
210:    Me.Fields.Add("2")
220:    Me.Fields.Add("3")
230:    Me.Fields.Add("4")
240:    Me.Fields.Add("5")
250:    Me.Fields.Add("6")
260:    Me.Fields.Add("7")
270:    Me.Fields.Add("8")

        'bildes augšā 


300:    If ExistFile(GetAtslega("pavadzime-bilde")) Then
320:        Me.Image1.Image = Drawing.Image.FromFile(GetAtslega("pavadzime-bilde"))
            ' When the file named by the "pavadzime-bilde" setting exists, the header grows by
            ' 0.59055 inches (1.5 cm) and each listed label and line moves down by the same
            ' amount. This keeps the title and header fields below the image and still inside the
            ' header. A control added to the header later must be shifted here too, or it will
            ' overlap the image.
            Me.ReportHeader.Height += 0.59055
            Me.Label1.Top += 0.59055
            Me.Label2.Top += 0.59055
            Me.Label3.Top += 0.59055
            Me.Label4.Top += 0.59055
            Me.Label5.Top += 0.59055
            Me.Line3.Top += 0.59055
            Me.Label6.Top += 0.59055
            Me.Label7.Top += 0.59055
            Me.Label8.Top += 0.59055
            Me.Label9.Top += 0.59055
            Me.Label10.Top += 0.59055
            Me.Label11.Top += 0.59055
            Me.Label12.Top += 0.59055
            Me.Label13.Top += 0.59055
            Me.Label14.Top += 0.59055
            Me.Label15.Top += 0.59055
            Me.Label16.Top += 0.59055
            Me.Label17.Top += 0.59055
            Me.Label18.Top += 0.59055
            Me.Label20.Top += 0.59055
            Me.Label21.Top += 0.59055
            Me.Label22.Top += 0.59055
            Me.Label23.Top += 0.59055
            Me.Label24.Top += 0.59055
            Me.Label25.Top += 0.59055
            Me.Label26.Top += 0.59055
            Me.Label27.Top += 0.59055
            Me.Label28.Top += 0.59055
            Me.Label29.Top += 0.59055
            Me.Label30.Top += 0.59055
            Me.Label31.Top += 0.59055
            Me.Label32.Top += 0.59055
            Me.Label33.Top += 0.59055
            Me.Label34.Top += 0.59055
            Me.Label35.Top += 0.59055
            Me.Label36.Top += 0.59055
            Me.Label38.Top += 0.59055
            Me.Label39.Top += 0.59055
            Me.Label40.Top += 0.59055
            Me.Label41.Top += 0.59055
            Me.Label42.Top += 0.59055
            Me.Label43.Top += 0.59055
            Me.Label44.Top += 0.59055
            Me.Label45.Top += 0.59055
            Me.Label46.Top += 0.59055
            Me.Label47.Top += 0.59055
            Me.Label48.Top += 0.59055
            Me.Label49.Top += 0.59055
            Me.Label50.Top += 0.59055
            Me.Label51.Top += 0.59055
            Me.Label52.Top += 0.59055
            Me.Label53.Top += 0.59055
            Me.Label54.Top += 0.59055
            Me.Label56.Top += 0.59055
            Me.Label37.Top += 0.59055
            Me.Label19.Top += 0.59055
            Me.Label55.Top += 0.59055
            Me.Label57.Top += 0.59055
            Me.Label58.Top += 0.59055
            Me.Label59.Top += 0.59055
            Me.Label60.Top += 0.59055
            Me.Label61.Top += 0.59055
            Me.Label95.Top += 0.59055
            Me.Line10.Top += 0.59055
            Me.Line11.Top += 0.59055
            Me.Line12.Top += 0.59055
            Me.Line13.Top += 0.59055
            Me.Line14.Top += 0.59055
            Me.Line15.Top += 0.59055
            Me.Line16.Top += 0.59055
            Me.Line17.Top += 0.59055
            Me.Line24.Top += 0.59055
            Me.Line44.Top += 0.59055
            Me.Line9.Top += 0.59055
            Me.Line8.Top += 0.59055
            Me.Line7.Top += 0.59055
            Me.Line6.Top += 0.59055
            Me.Line4.Top += 0.59055
            Me.Line5.Top += 0.59055
430:    End If

        'Kaut kādas izmaiņas
500:    If DataAvots = "frmpz15" Then
501:        If Convert.ToInt32(Vecakforma.cbx_PrintTemplates.SelectedValue) = 5 Then
510:            Me.Label95.Text = "Svars, kg/gab."

530:            Me.Label61.Text = "Materiālu veids"

540:        End If
550:    End If

4300:   'Pārrēķins pēc kursa
4301:   Label87.Visible = False
4302:   Label97.Visible = False


4310:   If ((Vecakforma.DateTimePicker1.Value.Year = 2013) And (Vecakforma.DateTimePicker1.Value.Month >= 10) And (Vecakforma.DateTimePicker1.Value.Month <= 12) And (Vecakforma.ComboBox1.Text = "LVL")) Then
4320:       Label87.Visible = True
4330:       Label97.Visible = True
4340:       Label87.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
4350:       Label97.Text = Apalot(CDec(Vecakforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) / 0.702804D).ToString("0.00")

4360:   End If

4410:   If ((Vecakforma.DateTimePicker1.Value.Year = 2014) And (Vecakforma.DateTimePicker1.Value.Month >= 1) And (Vecakforma.DateTimePicker1.Value.Month <= 6) And (Vecakforma.ComboBox1.Text = "EUR")) Then
4420:       Label87.Visible = True
4430:       Label97.Visible = True
4440:       Label87.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
4450:       Label97.Text = Apalot(CDec(Vecakforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) * 0.702804D).ToString("0.00")

4460:   End If


9000:   Exit Sub
' Any runtime error jumps here and the rest of the method is skipped. Steps applied before the
' failing line stay in place, while later ones, such as the currency labels, are left unset. Kluda
' records the report, handler, failing line from Erl and the error details, and Err.Clear ends the
' handling so the method returns normally.
ErrorHandler:

9030:   Kluda("arpavad11", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)

9040:   Err.Clear()
    End Sub
End Class
