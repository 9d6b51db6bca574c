''' <summary>
''' Algu atskaites: the payroll reports. The reports read this window: IGrid2 lists the payroll lists
''' (column 0 "ID" the AlgassarakstsID, then number, month and payout date) for the list reports;
''' IGrid5 the years and IGrid4 the employees with salary rows in the year picked (column 0 the
''' PersonalID, 1 the name, 2 the personal code) for the employee's yearly card; DateTimePicker1 and
''' DateTimePicker2 the period of the personnel reports; RadioButton1 picks sending the payslips by
''' e-mail, and while they are sent its Tag holds the AlgaID of the payslip aralguLapinasPaEpastu
''' prints. The social insurance report and the summary of payments to natural persons open in their
''' own windows.
''' </summary>
Friend Class frmalguatskaites

    Private Sub frmalguatskaites_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid2.Cols.Add("ID", "ID", 40)
            IGrid2.Cols.Add("Numurs", "Numurs", 90)
            IGrid2.Cols.Add("AprMenesis", "Aprēķina mēnesis", 100).CellStyle.FormatString = "{0:yyyy.MM}"
            IGrid2.Cols.Add("IzmMenesis", "Izmaksas datums", 100).CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid5.Cols.Add("Gads", "Gads", 60)
            IGrid4.Cols.Add("ID", "ID", 40)
            IGrid4.Cols.Add("Darbinieks", "Darbinieks", 180)
            IGrid4.Cols.Add("PK", "Personas kods", 100)
            For Each g In {IGrid2, IGrid4, IGrid5}
                g.ReadOnly = True
                g.RowMode = True
            Next
            DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
            DateTimePicker2.Value = DateTimePicker1.Value.AddMonths(1).AddDays(-1)
            RadioButton2.Checked = True
            ParaditSarakstus()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalguatskaites_Load", ex)
        End Try
    End Sub

    ''' <summary>Fills IGrid2 with the payroll lists and IGrid5 with their years, the newest first.</summary>
    Friend Sub ParaditSarakstus()
        Dim izvēlētais = If(IGrid2.CurRow Is Nothing, -1, CInt(IGrid2.Cells(IGrid2.CurRow.Index, "ID").Value))
        IGrid2.Rows.Clear()
        IGrid5.Rows.Clear()
        Dim gadi As New List(Of Integer)
        For Each r As DataRow In DAL.GetDataTable(Name, "SELECT AlgassarakstsID, Numurs, AprMenesis, IzmMenesis FROM Algassaraksts ORDER BY AprMenesis DESC, AlgassarakstsID DESC").Rows
            IGrid2.Rows.Add()
            Dim i = IGrid2.Rows.Count - 1
            IGrid2.Cells(i, "ID").Value = CInt(r("AlgassarakstsID"))
            IGrid2.Cells(i, "Numurs").Value = CStr(r("Numurs"))
            IGrid2.Cells(i, "AprMenesis").Value = CDate(r("AprMenesis"))
            IGrid2.Cells(i, "IzmMenesis").Value = CDate(r("IzmMenesis"))
            If Not gadi.Contains(CDate(r("AprMenesis")).Year) Then gadi.Add(CDate(r("AprMenesis")).Year)
        Next
        For Each g In gadi
            IGrid5.Rows.Add()
            IGrid5.Cells(IGrid5.Rows.Count - 1, 0).Value = g
        Next
        For i = 0 To IGrid2.Rows.Count - 1
            If i = 0 OrElse CInt(IGrid2.Cells(i, "ID").Value) = izvēlētais Then IGrid2.CurRow = IGrid2.Rows(i)
        Next
        If IGrid5.Rows.Count > 0 Then IGrid5.CurRow = IGrid5.Rows(0)
        ParaditDarbiniekus()
    End Sub

    ''' <summary>Fills IGrid4 with the employees who have salary rows in the year picked in IGrid5.</summary>
    Friend Sub ParaditDarbiniekus()
        IGrid4.Rows.Clear()
        If IGrid5.CurRow Is Nothing Then Exit Sub
        For Each r As DataRow In DAL.GetDataTable(Name, "SELECT DISTINCT Personal.PersonalID, Vards, Name, NmrNr FROM Alga, Algassaraksts, Personal WHERE Alga.AlgassarakstsID = Algassaraksts.AlgassarakstsID " &
                                                 "AND Alga.PersonalID = Personal.PersonalID AND YEAR(AprMenesis) = ? ORDER BY Name, Vards",
                                                 {"@Gads"}, New Object() {CInt(IGrid5.Cells(IGrid5.CurRow.Index, 0).Value)}).Rows
            IGrid4.Rows.Add()
            Dim i = IGrid4.Rows.Count - 1
            IGrid4.Cells(i, "ID").Value = CInt(r("PersonalID"))
            IGrid4.Cells(i, "Darbinieks").Value = Trim(CStr(r("Vards")) & " " & CStr(r("Name")))
            IGrid4.Cells(i, "PK").Value = Convert.ToString(r("NmrNr"))
        Next
        If IGrid4.Rows.Count > 0 Then IGrid4.CurRow = IGrid4.Rows(0)
    End Sub

    Private Sub IGrid5_CurCellChanged(sender As Object, e As EventArgs) Handles IGrid5.CurCellChanged
        ParaditDarbiniekus()
    End Sub

    ''' <summary>
    ''' Runs the report named: a payroll list report of the list picked in IGrid2, the yearly card
    ''' of the employee picked in IGrid4 (aralgusaraksts5) or a report of the period
    ''' (aralgusaraksts24, aralgusaraksts25). Returns Nothing when nothing is picked.
    ''' </summary>
    Friend Function Izdruka(Nosaukums As String) As GrapeCity.ActiveReports.SectionReport
        Dim atskaite As GrapeCity.ActiveReports.SectionReport
        Select Case Nosaukums
            Case "aralgusaraksts5"
                If IGrid4.CurRow Is Nothing OrElse IGrid5.CurRow Is Nothing Then Return Nothing
                atskaite = New aralgusaraksts5
            Case "aralgusaraksts24"
                atskaite = New aralgusaraksts24
            Case "aralgusaraksts25"
                atskaite = New aralgusaraksts25
            Case Else
                If IGrid2.CurRow Is Nothing Then Return Nothing
                Select Case Nosaukums
                    Case "aralgusaraksts" : atskaite = New aralgusaraksts
                    Case "aralgusaraksts11" : atskaite = New aralgusaraksts11
                    Case "aralgusaraksts1" : atskaite = New aralgusaraksts1
                    Case "aralgusaraksts3" : atskaite = New aralgusaraksts3
                    Case "aralgusaraksts31" : atskaite = New aralgusaraksts31
                    Case "aralgusaraksts32" : atskaite = New aralgusaraksts32
                    Case "aralgusaraksts8" : atskaite = New aralgusaraksts8
                    Case Else : Return Nothing
                End Select
        End Select
        atskaite.Run()
        Return atskaite
    End Function

    Private Sub Paradit(atskaite As GrapeCity.ActiveReports.SectionReport)
        If atskaite Is Nothing Then Exit Sub
        Dim F As New frmpirmsdruka
        F.Viewer1.Document = atskaite.Document
        Dažādi.ParaditF(F)
    End Sub

    Private Sub Atskaite_Click(sender As Object, e As EventArgs) Handles btnSaraksts.Click, btnSaraksts2.Click, btnBankai.Click, btnIzmaksu.Click, btnAvansu.Click,
                                                                        btnTeritorijas.Click, btnKartite.Click, btnNotikumi.Click, btnAtvalinajumi.Click
        Try
            Cursor = Cursors.WaitCursor
            Paradit(Izdruka(CStr(CType(sender, Control).Tag)))
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("frmalguatskaites.Atskaite_Click", ex)
        End Try
    End Sub

    ''' <summary>The payslips of the list picked: printed (aralgusaraksts1), or with RadioButton1 sent by e-mail.</summary>
    Private Sub btnLapinas_Click(sender As Object, e As EventArgs) Handles btnLapinas.Click
        Try
            If RadioButton1.Checked Then
                SutitLapinas()
            Else
                Paradit(Izdruka("aralgusaraksts1"))
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("frmalguatskaites.btnLapinas_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends each employee of the list picked his payslip (aralguLapinasPaEpastu as a PDF) to the
    ''' e-mail address of his card, the way the invoices are sent: through the program's mail server
    ''' settings or through Outlook, as the setting "automatizetais-epasta-sutisanas-veids" says; each
    ''' mail sent goes into the e-mail journal. An employee without a valid address is skipped and
    ''' named at the end. Returns the number of payslips sent.
    ''' </summary>
    Friend Function SutitLapinas() As Integer
        Dim nosutitas As Integer = 0
        Dim autom_eP As Integer = CInt(Val(DatuIegūšana.GetAtslega("automatizetais-epasta-sutisanas-veids")))
        If autom_eP = 0 Then
            MessageBox.Show("Uzstādījumos ir iestatīts, ka nesūtīsiet e-vēstules.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return 0
        End If
        If IGrid2.CurRow Is Nothing Then Return 0
        Dim numurs = CStr(IGrid2.Cells(IGrid2.CurRow.Index, "Numurs").Value)
        Dim bezAdreses As New List(Of String)
        Cursor = Cursors.WaitCursor
        For Each r As DataRow In DAL.GetDataTable(Name, "SELECT AlgaID, Alga.PersonalID, AccessID, Vards, Name FROM Alga, Personal WHERE Alga.PersonalID = Personal.PersonalID AND AlgassarakstsID = ? ORDER BY AlgaID",
                                                 {"@ID"}, New Object() {CInt(IGrid2.Cells(IGrid2.CurRow.Index, "ID").Value)}).Rows
            Dim adrese = CStr(r("AccessID"))
            If Not Dažādi.DerigaEAdrese(adrese) Then
                bezAdreses.Add(Trim(CStr(r("Vards")) & " " & CStr(r("Name"))))
                Continue For
            End If
            RadioButton1.Tag = CInt(r("AlgaID"))
            Dim lapina As New aralguLapinasPaEpastu
            lapina.Run()
            Dim fails = IO.Path.Combine(IO.Path.GetTempPath(), "Algas_lapina_" & CInt(r("AlgaID")) & "_" & Process.GetCurrentProcess().Id & ".pdf")
            IO.File.Delete(fails)
            Dim pdfExport As New GrapeCity.ActiveReports.Export.Pdf.Section.PdfExport()
            pdfExport.Export(lapina.Document, fails)
            lapina.Dispose()
            Dim temats = "Algas aprēķina lapiņa, saraksts Nr." & numurs
            Dim nosutits As Boolean = False
            If autom_eP = 1 Then
                nosutits = EMailSystem.SendEmailWithAttachments(9997, adrese, "", "", "", temats, DatuIegūšana.GetAtslega("Epasts-pavadvestule-teksts"), fails, "")
            ElseIf autom_eP = 2 Then
                Dim oAppe As New Microsoft.Office.Interop.Outlook.Application
                Dim MItem = CType(oAppe.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem), Microsoft.Office.Interop.Outlook.MailItem)
                MItem.Subject = temats
                MItem.Body = DatuIegūšana.GetAtslega("Epasts-pavadvestule-teksts")
                MItem.To = adrese
                MItem.Attachments.Add(fails, Reflection.Missing.Value, MItem.Body.Length + 1, "Algas lapiņa")
                MItem.Send()
                nosutits = True
            End If
            If nosutits Then
                DatuIevade.AddEPastsZurnals(CInt(r("PersonalID")), adrese, temats)
                nosutitas += 1
            End If
        Next
        RadioButton1.Tag = Nothing
        Cursor = Cursors.Default
        DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Izsūtītas algas lapiņas: " & nosutitas &
                         If(bezAdreses.Count = 0, "", Environment.NewLine & "Nav derīgas e-pasta adreses: " & String.Join(", ", bezAdreses)),
                         DMsg.MsgButtons.OK, If(bezAdreses.Count = 0, DMsg.MsgIcons.Information, DMsg.MsgIcons.Warning), "")
        Return nosutitas
    End Function

    Private Sub btnVSAOI_Click(sender As Object, e As EventArgs) Handles btnVSAOI.Click
        Dažādi.ParaditF(My.Forms.frmalguatskaitesVSAOI)
    End Sub

    Private Sub btnZinasFP_Click(sender As Object, e As EventArgs) Handles btnZinasFP.Click
        Dažādi.ParaditF(My.Forms.frmalguatskaitesZinasParIzmFP)
    End Sub

    Private Sub frmalguatskaites_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
            ParaditSarakstus()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalguatskaites_Activated", ex)
        End Try
    End Sub

End Class
