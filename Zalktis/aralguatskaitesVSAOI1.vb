' Fills the header of a section report before it reads data, taking company details from stored
' keys and the period, payment date and selected type from the open frmalguatskaitesVSAOI form.
' That form must already hold its choices when the report initializes. Any runtime error jumps to
' a handler that logs it.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Partial Public Class aralguatskaitesVSAOI1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Adds eleven numbered fields and blanks the type boxes, then marks the box for the selected
    ''' tab; for example, index 2 puts X in Label97, while indexes 4 and 5 both put a question mark
    ''' in Label99.
    ''' </summary>
    Private Sub aralguatskaitesVSAOI1_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

40:     Label92.Text = Dažādi.ZalktisVersija

200:    Me.Fields.Add("1")
210:    Me.Fields.Add("2")
220:    Me.Fields.Add("3")
230:    Me.Fields.Add("4")
240:    Me.Fields.Add("5")
250:    Me.Fields.Add("6")
260:    Me.Fields.Add("7")
270:    Me.Fields.Add("8")
280:    Me.Fields.Add("9")
290:    Me.Fields.Add("10")
291:    Me.Fields.Add("11")

310:    Label4.Text = "Nodokļu maksātāja kods " & DatuIegūšana.GetAtslega("NMR")
320:    Label19.Text = DatuIegūšana.GetAtslega("Company")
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
440:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 3 Then Label98.Text = "X"
450:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 4 Then Label99.Text = "?"
460:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 5 Then Label99.Text = "?"

470:    Label75.Text = "Telefons: " & DatuIegūšana.GetAtslega("Phone")
480:    Label81.Text = DatuIegūšana.GetAtslega("Direktors")

9000:   Exit Sub
' Logs the failing statement's label (Erl) with the error details, then clears the error so the
' routine ends without raising it.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralguatskaitesVSAOI1", "aralguatskaitesVSAOI_DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
