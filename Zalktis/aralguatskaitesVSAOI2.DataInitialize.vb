' Fills the header of a section report when its data is initialized. It registers eleven fields
' named "1" to "11" and copies the tax payer code, company name, phone and director from stored
' keys. It builds the period from the year and month of the frmalguatskaitesVSAOI form's date
' picker, and reads the payout date from that form's Text1. The form's selected tab decides which
' label shows an "X". Any error jumps to Kluda.
Imports GrapeCity
Partial Public Class aralguatskaitesVSAOI2
    Inherits ActiveReports.SectionReport

    ''' <summary>
    ''' Label10 and Label12 carry the "X" for tab indices 4 and 5.
    ''' </summary>
    Private WithEvents Label6 As ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As ActiveReports.SectionReportModel.Label
    Private WithEvents ReportInfo1 As ActiveReports.SectionReportModel.ReportInfo
    Private WithEvents Label10 As ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As ActiveReports.SectionReportModel.Label
    Private WithEvents Label12 As ActiveReports.SectionReportModel.Label
    Private WithEvents Label13 As ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The frmalguatskaitesVSAOI form must already be loaded with its choices set, because every
    ''' value here is read from that form at run time.
    ''' </summary>
    Private Sub aralguatskaitesVSAOI2_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Kluda

40:     Label92.Text = Zalktis_Citi.Dažādi.ZalktisVersija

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
310:    Label4.Text = "Nodokļu maksātāja kods " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
320:    Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
330:    Label23.Text = Zalktis.frmalguatskaitesVSAOI.DateTimePicker1.Value.Year & ".gada " & Zalktis_Citi.Dažādi.Menesis(Zalktis.frmalguatskaitesVSAOI.DateTimePicker1.Value.Month)
340:    Label25.Text = "Darba ienākumu izmaksas datums: " & Zalktis.frmalguatskaitesVSAOI.Text1.Text
350:    Label28.Text = ""
360:    Label96.Text = ""
370:    Label97.Text = ""
380:    Label98.Text = ""
390:    Label99.Text = ""
400:    If Zalktis.frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 0 Then
            ' Each tab index from 0 to 5 marks at most one label. For example, index 3 puts the
            ' "X" on Label99.
            Label28.Text = "X"
        End If
410:    If Zalktis.frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 1 Then
            Label96.Text = "X"
        End If
420:    If Zalktis.frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 2 Then
            Label97.Text = "X"
        End If
440:    If Zalktis.frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 3 Then
            Label99.Text = "X"
        End If

441:    If Zalktis.frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 4 Then
            Label10.Text = "X"
        End If

442:    If Zalktis.frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 5 Then
            Label12.Text = "X"
        End If

450:    Label75.Text = "Telefons: " & Zalktis_DB.DatuIegūšana.GetAtslega("Phone")

470:    Label81.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Direktors")

9000:   Exit Sub
' Erl gives the last passed line label, such as 330 if reading the date fails. After the error is
' reported it is cleared, so the report goes on without the rest of the header values.
Kluda:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralguatskaitesVSAOI2", "aralguatskaitesVSAOI_DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
