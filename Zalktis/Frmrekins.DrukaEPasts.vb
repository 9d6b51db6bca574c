' Prints an invoice, or emails it as a PDF, using the report layout picked in cb_PrintTemplate.
' All three output handlers map the template index to a report class in the same way. They pass
' the form to the report with Uzstadijumi(Me), call Run, and then either print the document or
' export it to a temporary PDF. The Atlaide grid column decides which long-invoice layout is used.
' The email handlers check the client, the template, the addresses and the user's confirmation
' before any file is written, and they delete the temporary PDF when they finish or fail. Numeric
' line labels are kept because Erl reports the last label reached in the error logs.
#Region "Imports"
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf.Section
Imports Msg
Imports Msg.DMsg
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Ex
#End Region
Partial Friend Class Frmrekins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the document number; its Text is used in the email subject, the journal text and the
    ''' archived file name R_&lt;number&gt;.pdf.
    ''' </summary>
    Public WithEvents tb_DocNr As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Prints straight to the printer without a preview form; with no template selected it stops
    ''' before any report is built.
    ''' </summary>
    Private Sub btn_FastPrint_Click(sender As Object, e As EventArgs) Handles btn_FastPrint.Click
10:     Try
20:         Dim mn As Integer = 0
30:         Dim gi As Decimal = 0
70:         If cb_PrintTemplate.SelectedIndex = -1 Then
80:             MessageBox.Show("Nav izvēlēts, uz kuras veidlapas drukāt rēķinu !", "", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
90:             Exit Sub
            End If
100:        For mn = 0 To IGrid1.Rows.Count - 1
110:            gi += CDec(IGrid1.Cells(mn, "Atlaide").Value)
120:        Next

500:        Select Case cb_PrintTemplate.SelectedIndex
                ' These five template indices share the one arrekins layout.
                Case 0, 2, 3, 5, 8
510:                Cursor = Cursors.WaitCursor
530:                Dim rport As New arrekins
                    ' Uzstadijumi must come before Run, because Run builds the pages from whatever
                    ' the report was given; the document is disposed only after Print returns.
                    rport.Uzstadijumi(Me)
540:                rport.Run()
560:                Cursor = Cursors.Default
570:                PrintExtension.Print(rport.Document, False, True, False)
580:                rport.Document.Dispose()
590:                rport.Dispose()
1050:
                ' Index 1 prints arrekins_en1 here, while both email handlers run no report for
                ' this index.
                Case 1
1110:               Cursor = Cursors.WaitCursor
1130:               Dim rport As New arrekins_en1
                    rport.Uzstadijumi(Me)
1140:               rport.Run()
1160:               Cursor = Cursors.Default
1170:               PrintExtension.Print(rport.Document, False, True, False)
1180:               rport.Document.Dispose()
1190:               rport.Dispose()
1221:
2290:
                ' gi is the sum of Atlaide over every grid row; for example, rows with 0, 5 and 0
                ' give 5 and select arrekins11, while all zeros select arrekins1.
                Case 4, 6 'PAGARAIS RĒĶINS
2310:               Cursor = Cursors.WaitCursor
2320:               If gi = 0 Then
2330:                   Dim rport As New arrekins1
                        ' The same sequence as the other cases: configure, Run, restore the
                        ' cursor, print, then dispose both the document and the report.
                        rport.Uzstadijumi(Me)
2340:                   rport.Run()
2360:                   Cursor = Cursors.Default
2370:                   PrintExtension.Print(rport.Document, False, True, False)
2380:                   rport.Document.Dispose()
2390:                   rport.Dispose()
2400:
                    Else
2410:                   Dim rport As New arrekins11
                        rport.Uzstadijumi(Me)
2420:                   rport.Run()
2430:                   Cursor = Cursors.Default
2440:                   PrintExtension.Print(rport.Document, False, True, False)
2450:                   rport.Document.Dispose()
2460:                   rport.Dispose()
2570:
                    End If
2600:
                ' Index 7 uses arrekins2 with no discount check.
                Case 7
2610:               Cursor = Cursors.WaitCursor
2630:               Dim rport As New arrekins2
                    rport.Uzstadijumi(Me)
2640:               rport.Run()
2660:               Cursor = Cursors.Default
2670:               PrintExtension.Print(rport.Document, False, True, False)
2680:               rport.Document.Dispose()
2690:               rport.Dispose()
2700:
                ' Index 9 uses arrekins12.
                Case 9
2710:               Cursor = Cursors.WaitCursor
2730:               Dim rport As New arrekins12
                    rport.Uzstadijumi(Me)
2740:               rport.Run()
2760:               Cursor = Cursors.Default
2770:               PrintExtension.Print(rport.Document, False, True, False)
2780:               rport.Document.Dispose()
2790:               rport.Dispose()
2800:
                ' Any other index prints nothing and shows no message, unlike the email handlers,
                ' which report and log it.
                Case Else
2810:
            End Select
9010:
        Catch ex As Exception
9040:       ErrorSystem.Kluda(Name, "btn_FastPrint_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Sending mode comes from the setting automatizetais-epasta-sutisanas-veids, read through Val,
    ''' so non-numeric text counts as 0 and stops at once. Mode 1 sends through EMailSystem and mode
    ''' 2 through Outlook. Any other non-zero value still builds and deletes the PDF but sends
    ''' nothing. Errors jump to Label9040 through On Error instead of a Try block.
    ''' </summary>
    Private Sub btn_SendEmail_Click(sender As Object, e As EventArgs) Handles btn_SendEmail.Click

5:      On Error GoTo Label9040
10:     Dim RekinaEpasts As String = ""
11:     Dim autom_eP As Integer = CInt(Val(DatuIegūšana.GetAtslega("automatizetais-epasta-sutisanas-veids")))

        ' -------------------------------------------------------------------------------------------------------------
12:     If autom_eP = 0 Then
13:         MessageBox.Show("Uzstādījumos ir iestatīts, ka nesūtīsiet e-vēstules.", "", MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
14:         Exit Sub
        End If

20:     If cbx_Klients.SelectedIndex = -1 Then
30:         MessageBox.Show(
                    "Nav izvēlēts rēķina klients ! " & ControlChars.NewLine &
                    "Mēginiet izvēlēties klientu un tad vēl sūtiet e-vestuli !", "",
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
40:         Exit Sub
        End If

70:     If cb_PrintTemplate.SelectedIndex = -1 Then
80:         MessageBox.Show("Nav izvēlēts, uz kuras veidlapas drukāt rēķinu !", "", MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
90:         Exit Sub
        End If

100:    Dim KlientaElektronby As String = DatuIegūšana.DabutPersonalInfo(CType(cbx_Klients.SelectedValue, Integer)).AccessID

110:    If Not Dažādi.DerigaEAdrese(KlientaElektronby) Then
120:        MessageBox.Show(
                "Klienta e-pasta adresei " & KlientaElektronby &
                " ir nederīgs formāts!" & ControlChars.NewLine &
                "Izlabojiet klienta e-adresi klientu sarakstā un tad var vēl mēģināt sūtīt rēķinu klientam.", "",
                MessageBoxButtons.OK, MessageBoxIcon.Error)
130:        Exit Sub
        End If

        ' Any answer except Yes cancels before a PDF is created, so no temporary file is left
        ' behind.
        If DialogResult.Yes <> MessageBox.Show(
               "Klienta e-pasta adrese: " & KlientaElektronby & ControlChars.NewLine &
               "Varam izsūtīt uz šo e-pasta adresi rēķinu?", "", MessageBoxButtons.YesNo,
               MessageBoxIcon.Information) Then
            ' Leaves before the mode 1 sender-address check and before the file name is built.
            Exit Sub
        End If

149:    If autom_eP = 1 Then
150:        RekinaEpasts = DatuIegūšana.GetAtslega("Epasts-Adrese")
160:        If Not Dažādi.DerigaEAdrese(RekinaEpasts) Then
170:            MessageBox.Show(
                        "Jūsu e-pasta adresei " & RekinaEpasts & " ir nederīgs formāts!" & ControlChars.NewLine &
                        "Izlabojiet e-adresi galvenajos parametros pie autom. e-pasta uzstādījumiem un tad var vēl mēģināt sūtīt rēķinu klientam.", "",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
180:            Exit Sub
            End If
191:
        End If

300:    Dim i As Integer = 0
310:    Dim gi As Decimal = 0

320:    Dim attachedFile As String = IO.Path.Combine(IO.Path.GetTempPath(),
                                    Process.GetCurrentProcess().Id.ToString & "_" &
                                    String.Format("{0:yyyyMMdd.HHmmss}", Date.Now) & ".pdf")

330:    ' ----------------------------------------------------------------------------- Izveidojam Temp failu -----
331:    ' this is the temporary file that will be attached to the email
333:    IO.File.Delete(attachedFile)
340:    ' ---------------------------------------------------------------------------- Izveidojam iesūtāmo PDF ----
341:    Dim pdfExport = New PdfExport()
342:    pdfExport.Version = PdfVersion.Pdf17
343:    pdfExport.NeverEmbedFonts = ""

350:    Dim AtsevismsIzdruks As New IO.MemoryStream

360:    Dim PirmāsVeidlapasNosaukums As String = ""

400:    For i = 0 To IGrid1.Rows.Count - 1
410:        gi += CDec(IGrid1.Cells(i, "Atlaide").Value)
420:    Next

500:    Select Case cb_PrintTemplate.SelectedIndex
            ' The report is exported to the temporary path and the report is disposed; the PDF
            ' stays on disk until the mail has been handed off.
            Case 0, 2, 3, 5, 8
510:            Cursor = Cursors.WaitCursor
530:            Dim wq As New arrekins
                ' The report reads its data from this form, so the invoice fields must be filled
                ' before sending.
                wq.Uzstadijumi(Me)
540:            wq.Run()
580:
581:            pdfExport.Export(wq.Document, attachedFile)
590:            wq.Dispose()
1050:
            ' No report runs for index 1, so nothing is written to attachedFile for this template.
            Case 1
2290:
            ' Uses the same discount rule as fast printing: a total Atlaide of zero gives
            ' arrekins1, any other total gives arrekins11.
            Case 4, 6 'PAGARAIS RĒĶINS
2310:           Cursor = Cursors.WaitCursor
2320:           If gi = 0 Then
2330:               Dim wq As New arrekins1
                    ' The long layout without discounts is exported to the same temporary path.
                    wq.Uzstadijumi(Me)
2340:               wq.Run()
2363:               pdfExport.Export(wq.Document, attachedFile)
                    wq.Dispose()
2400:
                Else
2410:               Dim wq As New arrekins11
                    ' The discount variant of the long layout.
                    wq.Uzstadijumi(Me)
2420:               wq.Run()
2443:               pdfExport.Export(wq.Document, attachedFile)
                    wq.Dispose()
2570:
                End If
2600:
            ' Index 7 exports arrekins2.
            Case 7
2610:           Cursor = Cursors.WaitCursor
2630:           Dim wq As New arrekins2
                wq.Uzstadijumi(Me)
2640:           wq.Run()
2663:           pdfExport.Export(wq.Document, attachedFile)
                wq.Dispose()
2700:
            ' Index 9 exports arrekins12.
            Case 9
2710:           Cursor = Cursors.WaitCursor
2730:           Dim wq As New arrekins12
                wq.Uzstadijumi(Me)
2740:           wq.Run()
2763:           pdfExport.Export(wq.Document, attachedFile)
                wq.Dispose()
2800:
            ' An index outside 0 to 9 is shown to the user and logged with the label reached, then
            ' the handler leaves before anything is sent.
            Case Else
                ' The cursor is reset here because this branch never sets the wait cursor and
                ' leaves before the common reset after the Select.
                Cursor = Cursors.Default
2810:           MessageBox.Show("Kļūda ar izdrukas veidlapas izvēli !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
2820:           ErrorSystem.Kluda(Name, "btn_SendEmail_Click", Erl.ToString(), "Ipašā", "Zalktis",
                                  "Kļūda ar izdrukas veidlapas izvēli")
                ' No export has happened on this path, so no file needs deleting.
                Exit Sub
        End Select

2860:   Cursor = Cursors.Default

        ' --------------------------------------------------------------------------------- Izsūtam e-pastu ---------

4250:   If autom_eP = 1 Then
4380:       If EMailSystem.SendEmailWithAttachments(9997, KlientaElektronby, "",
                                                     DatuIegūšana.GetAtslega("Kopijas-uz-Epasts-Adresi"), "",
                                                     "Dok.Nr." & tb_DocNr.Text,
                                                     DatuIegūšana.GetAtslega("Epasts-pavadvestule-teksts"),
                                                     attachedFile, "") Then
                DatuIevade.AddEPastsZurnals(CType(cbx_Klients.SelectedValue, Integer), KlientaElektronby,
                                            cb_DokName.Text & " Nr." & tb_DocNr.Text, hronoidentifikācija)
                ' Confirms success through DMsg, titled with the program version string.
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Šī vēstule jau ir izsūtīta!", MsgButtons.OK, MsgIcons.Info, "")
            Else
                ' On failure nothing is journaled, and the temporary PDF is still deleted further
                ' down.
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "E-vēstule ar rēķinu nav izsūtīta!", MsgButtons.OK, MsgIcons.Error, "")
            End If
4390:
        End If

4410:   If autom_eP = 2 Then

4420:       Dim oAppe As Microsoft.Office.Interop.Outlook.Application =
                    New Microsoft.Office.Interop.Outlook.Application
4422:       Dim MItem As Microsoft.Office.Interop.Outlook.MailItem = CType(oAppe.CreateItem(
                    Microsoft.Office.Interop.Outlook.OlItemType.olMailItem), Microsoft.Office.Interop.Outlook.MailItem)
4423:       MItem.Subject = cb_DokName.Text & " " & tb_DocNr.Text
4424:       MItem.Body = DatuIegūšana.GetAtslega("Epasts-pavadvestule-teksts")
4425:       MItem.To = KlientaElektronby

4426:       If Dažādi.DerigaEAdrese(DatuIegūšana.GetAtslega("Kopijas-uz-Epasts-Adresi")) _
            Then MItem.CC = DatuIegūšana.GetAtslega("Kopijas-uz-Epasts-Adresi")
4428:       MItem.Attachments.Add(attachedFile, Reflection.Missing.Value,
                                  MItem.Body.Length + 1, "Rekins")
4429:       MItem.Send()
4430:       oAppe = Nothing
4431:       MItem = Nothing

4432:       DatuIevade.AddEPastsZurnals(CType(cbx_Klients.SelectedValue, Integer), KlientaElektronby,
                                        cb_DokName.Text & " Nr." & tb_DocNr.Text, hronoidentifikācija)

4540:       MessageBox.Show("Šī vēstule jau ir izsūtīta!", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Information)
4440:
        End If

4491:   pdfExport.Dispose()
4500:   AtsevismsIzdruks.Dispose()

        ' ------------------------------------------------------------------------------- ATBRĪVOJAM faila nosaukumu -----
4520:   IO.File.Delete(attachedFile)

9010:   Exit Sub

' Reached through On Error GoTo from any failing line after the handler starts.
Label9040:
        ' The wait cursor may still be showing if a report or export failed, so it is restored
        ' before logging.
        Cursor = Cursors.Default
9040:   ErrorSystem.Kluda(Name, "btn_SendEmail_Click", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
        ' attachedFile is Nothing if the failure came before the path was built; VB string
        ' comparison treats Nothing as equal to "", so the delete is skipped in that case.
        If attachedFile <> "" Then IO.File.Delete(attachedFile)

    End Sub

    ''' <summary>
    ''' Opens the invoice settings form through the shared ParaditF helper.
    ''' </summary>
    Private Sub btn_Settings_Click(sender As Object, e As EventArgs) Handles btn_Settings.Click
        Dažādi.ParaditF(frmrekins_uzst)
    End Sub

    ''' <summary>
    ''' Lets the user add a new client from the invoice form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' The shared transfer id is set to -1 before frmjklienti is shown, so that form does
            ' not receive an id left over from an earlier call.
            ID_StarpFormu_Pārnese = -1
            Dažādi.ParaditF(frmjklienti)
            ' Raised after ParaditF returns, for other code that reads JauninatKlientuSarakstu.
            JauninatKlientuSarakstu = True

        Catch ex As Exception
            ' Any exception is passed to KludaEx with a Latvian context label instead of being
            ' shown here.
            ErrorSystem.KludaEx("Rēķina ievades jaunā klienta ievade", ex)

        End Try
    End Sub


    ''' <summary>
    ''' Always sends through EMailSystem, without reading the sending-mode setting, and always
    ''' checks the sender address. It exports the PDF as PDF/A-1a and calls LicUzstadijumi on the
    ''' main layout. After a successful send it files a copy of the PDF under the documents folder
    ''' from the setting Lic-Dokumenti-Mape. Errors are written to Logs instead of ErrorSystem.
    ''' </summary>
    Private Sub btn_spec_Click(sender As Object, e As EventArgs) Handles btn_spec.Click

        ' Declared outside Try so the Catch block can delete the temporary file.
        Dim attachedFile As String = ""
        Try
10:         Dim RekinaEpasts As String = ""

20:         If cbx_Klients.SelectedIndex = -1 Then
30:             MessageBox.Show(
                    "Nav izvēlēts rēķina klients ! " & ControlChars.NewLine &
                    "Mēginiet izvēlēties klientu un tad vēl sūtiet e-vestuli !", "",
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
40:             Exit Sub
            End If

70:         If cb_PrintTemplate.SelectedIndex = -1 Then
80:             MessageBox.Show("Nav izvēlēts, uz kuras veidlapas drukāt rēķinu !", "", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
90:             Exit Sub
            End If

100:        Dim KlientaElektronby As String = DatuIegūšana.DabutPersonalInfo(CType(cbx_Klients.SelectedValue, Integer)).AccessID

110:        If Not Dažādi.DerigaEAdrese(KlientaElektronby) Then
120:            MessageBox.Show(
                    "Klienta e-pasta adresei " & KlientaElektronby &
                    " ir nederīgs formāts!" & ControlChars.NewLine &
                    "Izlabojiet klienta e-adresi klientu sarakstā un tad var vēl mēģināt sūtīt rēķinu klientam.", "",
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
130:            Exit Sub
            End If

            ' Confirmation happens before the sender check and before any file is made; any answer
            ' but Yes stops here.
            If DialogResult.Yes <> MessageBox.Show(
                   "Klienta e-pasta adrese: " & KlientaElektronby & ControlChars.NewLine &
                   "Varam izsūtīt uz šo e-pasta adresi rēķinu?", "", MessageBoxButtons.YesNo,
                   MessageBoxIcon.Information) Then
                Exit Sub
            End If

140:
150:        RekinaEpasts = DatuIegūšana.GetAtslega("Epasts-Adrese")
160:        If Not Dažādi.DerigaEAdrese(RekinaEpasts) Then
170:            MessageBox.Show(
                    "Jūsu e-pasta adresei " & RekinaEpasts & " ir nederīgs formāts!" & ControlChars.NewLine &
                    "Izlabojiet e-adresi galvenajos parametros pie autom. e-pasta uzstādījumiem " &
                    " un tad var vēl mēģināt sūtīt rēķinu klientam.", "",
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
180:            Exit Sub
            End If

300:        Dim i As Integer = 0
310:        Dim gi As Decimal = 0

320:        attachedFile = IO.Path.Combine(IO.Path.GetTempPath(),
                                        Process.GetCurrentProcess().Id.ToString & "_" &
                                        String.Format("{0:yyyyMMdd.HHmmss}", Date.Now) & ".pdf")

330:        ' ----------------------------------------------------------------------------- Izveidojam Temp failu -----
331:        ' this is the temporary file that will be attached to the email
333:        IO.File.Delete(attachedFile)
340:        ' ---------------------------------------------------------------------------- Izveidojam iesūtāmo PDF ----
341:        Dim pdfExport = New PdfExport()
342:        pdfExport.Version = PdfVersion.PdfA1a
343:        pdfExport.NeverEmbedFonts = ""

400:        For i = 0 To IGrid1.Rows.Count - 1
410:            gi += CDec(IGrid1.Cells(i, "Atlaide").Value)
420:        Next

500:        Select Case cb_PrintTemplate.SelectedIndex
                ' Template indices 0, 2, 3, 5 and 8 use arrekins, as in the other handlers.
                Case 0, 2, 3, 5, 8
510:                Cursor = Cursors.WaitCursor
530:                Dim wq As New arrekins
                    wq.Uzstadijumi(Me)
                    ' Only this handler and this layout call LicUzstadijumi, after the form
                    ' settings and before Run, so both are in place when the pages are built.
                    wq.LicUzstadijumi()
                    wq.Run()
580:
581:                pdfExport.Export(wq.Document, attachedFile)
590:                wq.Dispose()
1050:
                ' As in btn_SendEmail_Click, index 1 runs no export.
                Case 1
2290:
                ' Same Atlaide rule: a zero sum gives arrekins1, otherwise arrekins11.
                Case 4, 6 'PAGARAIS RĒĶINS
2310:               Cursor = Cursors.WaitCursor
2320:               If gi = 0 Then
2330:                   Dim wq As New arrekins1
                        wq.Uzstadijumi(Me)
2340:                   wq.Run()
2363:                   pdfExport.Export(wq.Document, attachedFile)
                        wq.Dispose()
2400:
                    Else
2410:                   Dim wq As New arrekins11
                        wq.Uzstadijumi(Me)
2420:                   wq.Run()
2443:                   pdfExport.Export(wq.Document, attachedFile)
                        wq.Dispose()
2570:
                    End If
2600:
                ' Index 7 exports arrekins2.
                Case 7
2610:               Cursor = Cursors.WaitCursor
2630:               Dim wq As New arrekins2
                    wq.Uzstadijumi(Me)
2640:               wq.Run()
2663:               pdfExport.Export(wq.Document, attachedFile)
                    wq.Dispose()
2700:
                ' Index 9 exports arrekins12.
                Case 9
2710:               Cursor = Cursors.WaitCursor
2730:               Dim wq As New arrekins12
                    wq.Uzstadijumi(Me)
2740:               wq.Run()
2763:               pdfExport.Export(wq.Document, attachedFile)
                    wq.Dispose()
2800:
                ' Logs under the name EvestuleToolStripMenuItem_Click, not the name of this
                ' handler.
                Case Else
                    Cursor = Cursors.Default
2810:               MessageBox.Show("Kļūda ar izdrukas veidlapas izvēli !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
2820:               ErrorSystem.Kluda(Name, "EvestuleToolStripMenuItem_Click", Erl.ToString(), "Ipašā", "Zalktis",
                                      "Kļūda ar izdrukas veidlapas izvēli")
                    Exit Sub
            End Select

2860:       Cursor = Cursors.Default

            ' --------------------------------------------------------------------------------- Izsūtam e-pastu ---------

4380:       If EMailSystem.SendEmailWithAttachments(9997, KlientaElektronby, "",
                                                     DatuIegūšana.GetAtslega("Kopijas-uz-Epasts-Adresi"), "",
                                                     "Dok.Nr." & tb_DocNr.Text,
                                                     DatuIegūšana.GetAtslega("Epasts-pavadvestule-teksts"), "",
                                                     attachedFile) Then
                ' The archive root is read per user; each folder level is created only if it is
                ' missing, so repeated sends reuse the same tree.
                Dim lk_NosaukumsBāzīgsCeļš As String = DatuIegūšana.GetAtslegaByUserID("Lic-Dokumenti-Mape")
                lk_NosaukumsBāzīgsCeļš = lk_NosaukumsBāzīgsCeļš & "\Avansa_Rekini"
                If Not IO.Directory.Exists(lk_NosaukumsBāzīgsCeļš) Then
                    IO.Directory.CreateDirectory(lk_NosaukumsBāzīgsCeļš)
                End If
                ' The year folder takes the invoice date from DateTimePicker1, not the current
                ' date, padded to four digits with the suffix ".gads".
                lk_NosaukumsBāzīgsCeļš = lk_NosaukumsBāzīgsCeļš & "\" & Me.DateTimePicker1.Value.Year.ToString("0000") & ".gads"
                If Not IO.Directory.Exists(lk_NosaukumsBāzīgsCeļš) Then
                    IO.Directory.CreateDirectory(lk_NosaukumsBāzīgsCeļš)
                End If
                ' The month folder is named year, dot, two-digit month, dot, for example
                ' "<yyyy>.07." for July, inside that year's ".gads" folder.
                lk_NosaukumsBāzīgsCeļš = lk_NosaukumsBāzīgsCeļš & "\" & DateTimePicker1.Value.ToString("yyyy") & "." & DateTimePicker1.Value.ToString("MM") & "."
                If Not IO.Directory.Exists(lk_NosaukumsBāzīgsCeļš) Then
                    IO.Directory.CreateDirectory(lk_NosaukumsBāzīgsCeļš)
                End If
                ' If this document number was already archived, the old file is renamed by
                ' appending ddMMyyyyHHmmss after ".pdf", so the new copy can take the plain name.
                If IO.File.Exists(IO.Path.Combine(lk_NosaukumsBāzīgsCeļš, "R_" & tb_DocNr.Text & ".pdf")) Then
                    IO.File.Move(IO.Path.Combine(lk_NosaukumsBāzīgsCeļš, "R_" & tb_DocNr.Text & ".pdf"), IO.Path.Combine(lk_NosaukumsBāzīgsCeļš, "R_" & tb_DocNr.Text & ".pdf" & Now.ToString("ddMMyyyyHHmmss")))
                End If
                ' Copies the temporary PDF, which is deleted afterwards, so the archived file is
                ' the only lasting copy.
                IO.File.Copy(attachedFile, IO.Path.Combine(lk_NosaukumsBāzīgsCeļš, "R_" & tb_DocNr.Text & ".pdf"))
                ' The journal is written only after the archive copy succeeds; an IO error above
                ' goes to Catch and skips it.
                DatuIevade.AddEPastsZurnals(CType(cbx_Klients.SelectedValue, Integer), KlientaElektronby,
                                            cb_DokName.Text & " Nr." & tb_DocNr.Text, hronoidentifikācija)

                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Šī vēstule jau ir izsūtīta!", MsgButtons.OK, MsgIcons.Info, "")
            Else
                ' On a failed send nothing is archived or journaled.
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "E-vēstule ar rēķinu nav izsūtīta!", MsgButtons.OK, MsgIcons.Error, "")
            End If

4491:       pdfExport.Dispose()

            ' ------------------------------------------------------------------------------- ATBRĪVOJAM faila nosaukumu -----
4520:       IO.File.Delete(attachedFile)

        Catch ex As Exception
            ' Restores the cursor in case the failure came while a report was running.
            Cursor = Cursors.Default
            ' Records the exception through Logs on the FileDbPaz channel rather than showing a
            ' message to the user.
            Logs.WriterExceptionLogRecord(ex, "Zalktis/Ozoliņa rēķina sūtīšana", Logs.Channels.FileDbPaz)
            ' The path is still "" if the failure came before it was built, so deleting is skipped
            ' then.
            If attachedFile <> "" Then IO.File.Delete(attachedFile)
        End Try

    End Sub

End Class
