' Prepares a section report before its data is read. It sets the top page margin and the title
' from stored settings, and registers six data fields. When a configured picture file exists, it
' shows the picture and pushes the header content down to make room. It then decides whether to
' print a currency conversion line, using the date, currency and gross sum held by the controls of
' Vecākforma, so those controls must already hold their values when the report starts. Any runtime
' error is logged and the remaining steps are skipped.
Partial Public Class arpavad10
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The "pz-briva-augsa-cm" setting is read as centimetres, made whole by CInt after Val, and
    ''' multiplied by 0.3937 to give inches, so "2" yields a 0.7874 margin and a blank or
    ''' non-numeric value yields 0. Label87 and Label94 start hidden. They are shown for an LVL
    ''' document dated October to December 2013, where the gross sum is divided by 0.702804 to give
    ''' EUR. They are also shown for an EUR document dated January to June 2014, where the sum is
    ''' multiplied to give LVL. For example, 70.2804 LVL becomes 100 before Apalot and two-decimal
    ''' formatting.
    ''' </summary>
    Private Sub arpavad10_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

10:     On Error GoTo ErrorHandler

40:     Dim mainigais As Decimal
50:     mainigais = CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("pz-briva-augsa-cm")))
60:     mainigais = mainigais * 0.3937D

70:     Me.PageSettings.Margins.Top = mainigais

80:
90:     If Zalktis.Zalktis_DB.DatuIegūšana.GetAtslega("ppr-dok-nosaukums") = "" Then
100:        Label1.Text = "Pavadzīme"
110:    Else
120:        Label1.Text = Zalktis.Zalktis_DB.DatuIegūšana.GetAtslega("ppr-dok-nosaukums")
130:    End If

200:    Me.Fields.Add("1")
210:    Me.Fields.Add("2")
220:    Me.Fields.Add("3")
230:    Me.Fields.Add("4")
240:    Me.Fields.Add("5")
250:    Me.Fields.Add("6")

300:    If Zalktis.Zalktis_Citi.Dažādi.ExistFile(Zalktis_DB.DatuIegūšana.GetAtslega("pavadzime-bilde")) = True Then

320:        Me.Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(Zalktis_DB.DatuIegūšana.GetAtslega("pavadzime-bilde"))

            ' The offset 0.59055 inches equals 1.5 cm (1.5 × 0.3937), in the same inch unit as the
            ' margin. The header grows by exactly the amount every control below is moved, so the
            ' bottom gap of the section keeps its size.
            Me.ReportHeader.Height = Me.ReportHeader.Height + CSng(0.59055)

            ' Every label, line and TextBox4 gets the same offset, so their spacing relative to
            ' each other is unchanged. A header control left out of this list keeps its old
            ' distance from the section top, so it would end up in the area now meant for the
            ' picture.
            Me.Label1.Top = Me.Label1.Top + CSng(0.59055)
            Me.Label2.Top = Me.Label2.Top + CSng(0.59055)
            Me.Label3.Top = Me.Label3.Top + CSng(0.59055)
            Me.Label4.Top = Me.Label4.Top + CSng(0.59055)
            Me.Label5.Top = Me.Label5.Top + CSng(0.59055)
            Me.Line3.Top = Me.Line3.Top + CSng(0.59055)
            Me.Label6.Top = Me.Label6.Top + CSng(0.59055)
            Me.Label7.Top = Me.Label7.Top + CSng(0.59055)
            Me.Label8.Top = Me.Label8.Top + CSng(0.59055)
            Me.Label9.Top = Me.Label9.Top + CSng(0.59055)
            Me.Label10.Top = Me.Label10.Top + CSng(0.59055)
            Me.Label11.Top = Me.Label11.Top + CSng(0.59055)
            Me.Label12.Top = Me.Label12.Top + CSng(0.59055)
            Me.Label13.Top = Me.Label13.Top + CSng(0.59055)
            Me.Label14.Top = Me.Label14.Top + CSng(0.59055)
            Me.Label15.Top = Me.Label15.Top + CSng(0.59055)
            Me.Label16.Top = Me.Label16.Top + CSng(0.59055)
            Me.Label17.Top = Me.Label17.Top + CSng(0.59055)
            Me.Label18.Top = Me.Label18.Top + CSng(0.59055)
            Me.Label20.Top = Me.Label20.Top + CSng(0.59055)
            Me.Label21.Top = Me.Label21.Top + CSng(0.59055)
            Me.Label22.Top = Me.Label22.Top + CSng(0.59055)
            Me.Label23.Top = Me.Label23.Top + CSng(0.59055)
            Me.Label24.Top = Me.Label24.Top + CSng(0.59055)
            Me.Label25.Top = Me.Label25.Top + CSng(0.59055)
            Me.Label26.Top = Me.Label26.Top + CSng(0.59055)
            Me.Label27.Top = Me.Label27.Top + CSng(0.59055)
            Me.Label28.Top = Me.Label28.Top + CSng(0.59055)
            Me.Label29.Top = Me.Label29.Top + CSng(0.59055)
            Me.Label30.Top = Me.Label30.Top + CSng(0.59055)
            Me.Label31.Top = Me.Label31.Top + CSng(0.59055)
            Me.Label32.Top = Me.Label32.Top + CSng(0.59055)
            Me.Label33.Top = Me.Label33.Top + CSng(0.59055)
            Me.Label34.Top = Me.Label34.Top + CSng(0.59055)
            Me.Label35.Top = Me.Label35.Top + CSng(0.59055)
            Me.Label36.Top = Me.Label36.Top + CSng(0.59055)
            Me.Label38.Top = Me.Label38.Top + CSng(0.59055)
            Me.Label39.Top = Me.Label39.Top + CSng(0.59055)
            Me.Label40.Top = Me.Label40.Top + CSng(0.59055)
            Me.Label41.Top = Me.Label41.Top + CSng(0.59055)
            Me.Label42.Top = Me.Label42.Top + CSng(0.59055)
            Me.Label43.Top = Me.Label43.Top + CSng(0.59055)
            Me.Label44.Top = Me.Label44.Top + CSng(0.59055)
            Me.Label45.Top = Me.Label45.Top + CSng(0.59055)
            Me.Label46.Top = Me.Label46.Top + CSng(0.59055)
            Me.Label47.Top = Me.Label47.Top + CSng(0.59055)
            Me.Label48.Top = Me.Label48.Top + CSng(0.59055)
            Me.Label49.Top = Me.Label49.Top + CSng(0.59055)
            Me.Label50.Top = Me.Label50.Top + CSng(0.59055)
            Me.Label51.Top = Me.Label51.Top + CSng(0.59055)
            Me.Label52.Top = Me.Label52.Top + CSng(0.59055)
            Me.Label53.Top = Me.Label53.Top + CSng(0.59055)
            Me.Label54.Top = Me.Label54.Top + CSng(0.59055)
            Me.Label56.Top = Me.Label56.Top + CSng(0.59055)
            Me.Label37.Top = Me.Label37.Top + CSng(0.59055)
            Me.Label19.Top = Me.Label19.Top + CSng(0.59055)
            Me.Label55.Top = Me.Label55.Top + CSng(0.59055)
            Me.Label57.Top = Me.Label57.Top + CSng(0.59055)
            Me.Label58.Top = Me.Label58.Top + CSng(0.59055)
            Me.Label59.Top = Me.Label59.Top + CSng(0.59055)
            Me.Label60.Top = Me.Label60.Top + CSng(0.59055)
            Me.Label61.Top = Me.Label61.Top + CSng(0.59055)
            Me.Label95.Top = Me.Label95.Top + CSng(0.59055)
            Me.TextBox4.Top = Me.TextBox4.Top + CSng(0.59055)

            ' The lines are shifted as well, because lines left at their old positions would no
            ' longer line up with the shifted labels they separate.
            Me.Line10.Top = Me.Line10.Top + CSng(0.59055)
            Me.Line11.Top = Me.Line11.Top + CSng(0.59055)
            Me.Line12.Top = Me.Line12.Top + CSng(0.59055)
            Me.Line13.Top = Me.Line13.Top + CSng(0.59055)
            Me.Line14.Top = Me.Line14.Top + CSng(0.59055)
            Me.Line15.Top = Me.Line15.Top + CSng(0.59055)
            Me.Line16.Top = Me.Line16.Top + CSng(0.59055)
            Me.Line17.Top = Me.Line17.Top + CSng(0.59055)
            Me.Line24.Top = Me.Line24.Top + CSng(0.59055)
            Me.Line8.Top = Me.Line8.Top + CSng(0.59055)
            Me.Line7.Top = Me.Line7.Top + CSng(0.59055)
            Me.Line6.Top = Me.Line6.Top + CSng(0.59055)
            Me.Line4.Top = Me.Line4.Top + CSng(0.59055)
            Me.Line5.Top = Me.Line5.Top + CSng(0.59055)

430:    End If

4300:
4301:   Me.Label87.Visible = False
4302:   Me.Label94.Visible = False

4310:   If Vecākforma.DateTimePicker1.Value.Year = 2013 And _
            (Vecākforma.DateTimePicker1.Value.Month >= 10 And Vecākforma.DateTimePicker1.Value.Month <= 12) And _
            Vecākforma.ComboBox1.Text = "LVL" Then

4320:       Me.Label87.Visible = True
4330:       Me.Label94.Visible = True

4340:       Me.Label87.Text = "Pārrēķins " & "EUR" & " pēc kursa " & "0.702804" & " LVL / 1 €"
4350:       Me.Label94.Text = Zalktis_Citi.Dažādi.Apalot(CDec(Vecākforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) / 0.702804D).ToString("0.00")

4360:   End If

4410:   If Vecākforma.DateTimePicker1.Value.Year = 2014 And _
            (Vecākforma.DateTimePicker1.Value.Month >= 1 And Vecākforma.DateTimePicker1.Value.Month <= 6) And _
            Vecākforma.ComboBox1.Text = "EUR" Then

4420:       Me.Label87.Visible = True
4430:       Me.Label94.Visible = True

4440:       Me.Label87.Text = "Pārrēķins " & "LVL" & " pēc kursa " & "0.702804" & " LVL / 1 €"
4450:       Me.Label94.Text = Zalktis_Citi.Dažādi.Apalot(CDec(Vecākforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) * 0.702804D).ToString("0.00")

4460:   End If

9000:   Exit Sub

' Erl returns the most recent numeric line label, so an error inside the unlabelled shifting block
' is logged as 320. After logging, Err.Clear ends the handler without passing the error on. The
' report still runs with whatever margin, title, fields and positions were applied before the
' failure.
ErrorHandler:

9030:   Zalktis_Citi.ErrorSystem.Kluda("arpavad10", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
