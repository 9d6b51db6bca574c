' Turns the universal invoice form into output: one handler renders the invoice report into
' temporary HTML and PDF files and e-mails them to the selected client, another prints the report
' directly, and a third opens it in a preview form. The e-mail handler reads its delivery mode
' from a stored setting and checks addresses before rendering. It also logs each sent message
' against the client and hronoidentifikācija. The print and preview handlers use the sum of linked
' payments to choose between arunirekins and arunirekinsArApmaksu.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DAL

Partial Friend Class frmunirekins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stored mode 0 stops before any check. Mode 1 sends through EMailSystem and mode 2 through a
    ''' new Outlook mail item. Any other value still validates and renders the files, then sends
    ''' nothing and deletes them. The numeric labels matter because Erl in the handler reports the
    ''' label of the failing statement.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
5:      On Error GoTo Error_

10:     Dim Epasts As String = ""
        ' Set only after a send completes and its log entry is written; it decides whether the
        ' closing message box appears.
        Dim VestuleNosutita As Boolean = False

11:     Dim paz As Integer = Val(DatuIegūšana.GetAtslega("automatizetais-epasta-sutisanas-veids"))

12:     If paz = 0 Then
13:         MessageBox.Show("Uzstādījumos ir iestatīts, ka nesūtīsiet e-vēstules.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
14:         Exit Sub
        End If


20:     If ComboBox1.SelectedIndex = -1 Then
30:         MessageBox.Show("Nav izvēlēts rēķina klients ! " + vbCrLf + "Mēginiet izvēlēties klientu un tad vēl sūtiet e-vestuli !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
40:         Exit Sub
        End If


100:    Dim AR_KO_SUTIT As String = DatuIegūšana.DabutPersonalInfo(ComboIeraksts.IegūtComboIerakstsID(ComboBox1)).AccessID

110:    If Dažādi.DerigaEAdrese(AR_KO_SUTIT) = False Then
120:        MessageBox.Show("Klienta e-pasta adresei " + AR_KO_SUTIT + " ir nederīgs formāts!" + vbCrLf + _
                            "Izlabojiet klienta e-adresi klientu sarakstā un tad var vēl mēģināt sūtīt rēķinu klientam.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
130:        Exit Sub
        End If

149:    If paz = 1 Then
150:        Epasts = DatuIegūšana.GetAtslega("Epasts-Adrese")

160:        If Dažādi.DerigaEAdrese(Epasts) = False Then
170:            MessageBox.Show("Jūsu e-pasta adresei " + Epasts + " ir nederīgs formāts!" + vbCrLf + _
                                "Izlabojiet e-adresi galvenajos parametros pie autom. e-pasta uzstādījumiem un tad var vēl mēģināt sūtīt rēķinu klientam.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
180:            Exit Sub
            End If
191:
        End If


320:    Dim msAttachment As String = IO.Path.Combine(IO.Path.GetTempPath(), System.Diagnostics.Process.GetCurrentProcess.Id.ToString + "_" _
        + String.Format("{0:yyyyMMdd.HHmmss}p", DateTime.Now) + ".pdf")


330:    Dim msAttachmentHTML As String = IO.Path.Combine(IO.Path.GetTempPath(), System.Diagnostics.Process.GetCurrentProcess.Id.ToString + "_" _
            + String.Format("{0:yyyyMMdd.HHmmss}h", DateTime.Now) + ".htm")


360:    Dim VajagRadītPDF As String = ""

510:    Cursor = Cursors.WaitCursor

520:    Using ReportQueueitem As New arunirekins


            ' The report gets this form before Run, and both exports below read that one Document.
            ' Temp names are the process ID, an underscore, the time as yyyyMMdd.HHmmss and a p or
            ' h suffix, so the PDF and HTML never share a name even within the same second.
            ReportQueueitem.Uzstadijumi(Me)

530:        ReportQueueitem.Run()

540:        Using export As New GrapeCity.ActiveReports.Export.Html.Section.HtmlExport()

550:            export.Export(ReportQueueitem.Document, msAttachmentHTML)
560:
            End Using


570:        Using export1 As New GrapeCity.ActiveReports.Export.Pdf.Section.PdfExport()
580:            export1.Version = GrapeCity.ActiveReports.Export.Pdf.Section.PdfVersion.Pdf17
590:            export1.NeverEmbedFonts = ""
600:            export1.Export(ReportQueueitem.Document, msAttachment)
610:
            End Using
620:
        End Using


2860:   Cursor = Cursors.Default

4250:   If paz = 1 Then
4260:
4270:
4280:
4281:
4282:
4290:
4300:
4310:
4320:
4330:
4340:
4350:
4360:
4370:       If EMailSystem.SendEmailWithAttachments(9997, AR_KO_SUTIT, "",
                                                DatuIegūšana.GetAtslega("Kopijas-uz-Epasts-Adresi"), "",
                                                "Dok.Nr." + txtFields.Text, _
                                                DatuIegūšana.GetAtslega("Epasts-pavadvestule-teksts"),
                                                msAttachmentHTML, msAttachment) Then

                ' Logged only when SendEmailWithAttachments returns True, keyed by client ID,
                ' recipient, document type plus number and hronoidentifikācija.
                DatuIevade.AddEPastsZurnals(ComboIeraksts.IegūtComboIerakstsID(ComboBox1),
                                            AR_KO_SUTIT, Combo101.Text + " Nr." + txtFields.Text, hronoidentifikācija)
                VestuleNosutita = True

            End If
4390:
        End If

4400:
4410:   If paz = 2 Then

4420:       Dim outlookapp As Microsoft.Office.Interop.Outlook.Application = New Microsoft.Office.Interop.Outlook.Application
4421:
4422:      Dim notemail As Microsoft.Office.Interop.Outlook.MailItem = outlookapp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)

4423:       notemail.Subject = "Dok.Nr." + txtFields.Text
4424:       notemail.Body = DatuIegūšana.GetAtslega("Epasts-pavadvestule-teksts")

4425:       notemail.To = AR_KO_SUTIT

4426:       If Dažādi.DerigaEAdrese(DatuIegūšana.GetAtslega("Kopijas-uz-Epasts-Adresi")) Then notemail.CC = DatuIegūšana.GetAtslega("Kopijas-uz-Epasts-Adresi")


4427:       notemail.Attachments.Add(msAttachmentHTML, , Int(notemail.Body.Length + 1), "Rekins")
4428:       notemail.Attachments.Add(msAttachment, , Int(notemail.Body.Length + 1), "Rekins")


4429:       notemail.Send()
4430:       outlookapp = Nothing
4431:       notemail = Nothing

            ' The Outlook branch logs once Send returns; an exception from Outlook jumps to
            ' Error_, so nothing is logged. The CC above is set only when the stored copy address
            ' passes DerigaEAdrese.
            DatuIevade.AddEPastsZurnals(ComboIeraksts.IegūtComboIerakstsID(ComboBox1),
                                        AR_KO_SUTIT, Combo101.Text + " Nr." + txtFields.Text, hronoidentifikācija)
            VestuleNosutita = True
4440:
        End If

4510:   System.IO.File.Delete(msAttachmentHTML)
4520:   System.IO.File.Delete(msAttachment)

4530:   If VestuleNosutita Then MessageBox.Show("Šī vēstule jau ir izsūtīta!", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Information)


9010:   Exit Sub
' Resets the cursor, reports the failing label through Erl, then removes the temp files; an error
' raised before the files are written still ends here, which DzestPagaiduFailu tolerates.
Error_:
        Cursor = Cursors.Default
9040:   ErrorSystem.Kluda(Me.Name, "Button6_Click", Erl, Err.Number, Err.Source, Err.Description)
        DzestPagaiduFailu(msAttachmentHTML)
        DzestPagaiduFailu(msAttachment)

    End Sub

    ''' <summary>
    ''' Best-effort cleanup: skips null or empty paths and swallows any delete exception, so the
    ''' error handler can call it without raising a second error.
    ''' </summary>
    Private Sub DzestPagaiduFailu(cels As String)
        If String.IsNullOrEmpty(cels) Then Exit Sub
        Try
            System.IO.File.Delete(cels)
        Catch
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim frm As New frmpirmsdruka

        Dim Arekd1 As New arunirekins
        Dim ArEkd2 As New arunirekinsArApmaksu

        Try
            Cursor = Cursors.WaitCursor

            Cursor = Cursors.WaitCursor


            ' Sums PiesaisteSumma over this invoice's links flagged RaditIzdruka = 1; with no
            ' matching rows SQL SUM gives NULL, which the next two lines turn into 0. Example:
            ' links of 50 and 25 give 75, so ArEkd2 runs; no links give 0 and Arekd1 runs.
            Dim r = DAL.SelectScalar(Name, "SELECT sum(PiesaisteSumma)  FROM Piesaiste  WHERE RaditIzdruka = 1 AND InvoiceHronoID = " + CStr(hronoidentifikācija))

            If IsNothing(r) Then r = 0D
            If IsDBNull(r) Then r = 0D

            If CDec(r) = 0D Then

                Arekd1.Uzstadijumi(Me)
                Arekd1.Run()
                frm.Viewer1.Document = Arekd1.Document
            Else


                ArEkd2.Uzstadijumi(Me)
                ArEkd2.Run()

                frm.Viewer1.Document = ArEkd2.Document
            End If

            frm.DokumentsVeids = "Rēķins/p. no univ.rēķina formas"

            Cursor = Cursors.Default

            ' Repeats the test on r so the printed Document is the one the viewer received; the
            ' report that was not run is still disposed in Finally.
            Dim drukajamaisDokuments = If(CDec(r) = 0D, Arekd1.Document, ArEkd2.Document)

            GrapeCity.ActiveReports.PrintExtension.Print(drukajamaisDokuments, False, True, False)

            ' The printed Document is disposed before frm and both reports are disposed in
            ' Finally; frm is never shown in this handler.
            drukajamaisDokuments.Dispose()


        Catch ex As Exception
            ErrorSystem.KludaEx("", ex)
        Finally
            Cursor = Cursors.Default
            frm.Dispose()
            Arekd1.Dispose()
            ArEkd2.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Makes the same report choice as Button5_Click but shows frm as a preview instead of
    ''' printing. Finally disposes nothing here, so frm and the Document it displays outlive this
    ''' handler.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim frm As New frmpirmsdruka

        Dim Arekd1 As New arunirekins
        Dim ArEkd2 As New arunirekinsArApmaksu

        Try
            Cursor = Cursors.WaitCursor

            ' Same link-sum query and NULL-to-zero handling as the print handler, with the ID
            ' concatenated into the SQL text through CStr.
            Dim r = DAL.SelectScalar(Name, "SELECT sum(PiesaisteSumma)  FROM Piesaiste  WHERE RaditIzdruka = 1 AND InvoiceHronoID = " + CStr(hronoidentifikācija))

            If IsNothing(r) Then r = 0D
            If IsDBNull(r) Then r = 0D

            If CDec(r) = 0D Then

                Arekd1.Uzstadijumi(Me)
                Arekd1.Run()
                frm.Viewer1.Document = Arekd1.Document
            Else

                ArEkd2.Uzstadijumi(Me)
                ArEkd2.Run()

                frm.Viewer1.Document = ArEkd2.Document
            End If

            frm.DokumentsVeids = "Rēķins/p. no univ.rēķina formas"


            Cursor = Cursors.Default


            Zalktis_Citi.Dažādi.ParaditF(frm)

        Catch ex As Exception

            ErrorSystem.KludaEx("", ex)

        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

End Class
