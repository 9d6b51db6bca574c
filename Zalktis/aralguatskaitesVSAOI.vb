' Fills the header of a section report before data binding. It registers ten unbound field names
' and reads company details from the database layer by key. It also copies the period and payment
' date from the open frmalguatskaitesVSAOI form, whose selected tab decides which label gets an
' "X".
Imports Zalktis.Zalktis_Citi

Partial Public Class aralguatskaitesVSAOI
    Inherits GrapeCity.ActiveReports.SectionReport


    ''' <summary>
    ''' All five mark labels are blanked first, so only the label for the selected tab shows "X".
    ''' Tab indices 3, 4 and 5 all mark Label99; for example, SelectedIndex 4 gives Label99 "X".
    ''' </summary>
    Private Sub aralguatskaitesVSAOI_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

40:     Label92.Text = Dažādi.ZalktisVersija()
200:    Fields.Add("1")
210:    Fields.Add("2")
220:    Fields.Add("3")
230:    Fields.Add("4")
240:    Fields.Add("5")
250:    Fields.Add("6")
260:    Fields.Add("7")
270:    Fields.Add("8")
280:    Fields.Add("9")
290:    Fields.Add("10")
300:    Label2.Text = "Valsts ieņēmumu dienesta  '" & Zalktis_DB.DatuIegūšana.GetAtslega("VietejaVID") & "'  teritoriālai iestādei"
310:    Label4.Text = "Nodokļu maksātāja kods " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
320:    Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
330:    Label23.Text = frmalguatskaitesVSAOI.DateTimePicker1.Value.Year & ".gada " & Dažādi.Menesis(frmalguatskaitesVSAOI.DateTimePicker1.Value.Month)
340:    Label25.Text = "Darba ienākumu izmaksas datums: " & frmalguatskaitesVSAOI.Text1.Text
350:    Label28.Text = ""
360:    Label96.Text = ""
370:    Label97.Text = ""
380:    Label98.Text = ""
390:    Label99.Text = ""
400:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 0 Then Label28.Text = "X"
410:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 1 Then Label96.Text = "X"
420:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 2 Then Label97.Text = "X"
440:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 3 Then Label99.Text = "X"
441:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 4 Then Label99.Text = "X"
442:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 5 Then Label99.Text = "X"

        MessageBox.Show("nav gatavs te")

450:    Label75.Text = "Telefons: " & Zalktis_DB.DatuIegūšana.GetAtslega("Telefons")
460:    Label80.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Gramatvedis")
470:    Label81.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Direktors")

9000:   Exit Sub

' Erl reports the numeric line label that failed, so keep those labels when editing. After
' logging, the method exits, leaving the later labels unset.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralguatskaitesVSAOI", "aralguatskaitesVSAOI_DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub


End Class
