' Builds reports and export files for the period chosen in DateTimePicker1, choosing a variant by
' that period's year or year-month. Print and preview run one of three report classes by year
' band, and the export dispatches to a routine per reporting period. Every handler reports
' failures through ErrorSystem.Kluda, with Erl giving the numbered line that failed.
' CalculateTalons posts a JSON request model to a remote API and returns the response text, and
' the date picker handler keeps the selected day at 28 or below.
Imports Zalktis
Imports System.Data.SqlClient
Imports System.ComponentModel


Partial Friend Class frmalguatskaitesVSAOI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the report whose layout matches the selected year and shows it in the frmpirmsdruka
    ''' preview, so years before 2009, 2009–2010 and 2011 on each get their own report class.
    ''' </summary>
    Private Sub btnDrukāt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDrukāt.Click
10:     On Error GoTo ErrorHandler

20:     Cursor.Current = Cursors.WaitCursor

100:    Dim Rep As frmpirmsdruka = New frmpirmsdruka()

110:    Dim rp As aralguatskaitesVSAOI = New aralguatskaitesVSAOI
111:    Dim rp1 As aralguatskaitesVSAOI1 = New aralguatskaitesVSAOI1
112:    Dim rp2 As aralguatskaitesVSAOI2 = New aralguatskaitesVSAOI2

115:    If DateTimePicker1.Value.Year < 2009 Then
120:        rp.Run()
130:        Rep.Viewer1.Document = rp.Document
140:    ElseIf DateTimePicker1.Value.Year >= 2009 And DateTimePicker1.Value.Year <= 2010 Then ' Tajā laikā tabula bija citāda
141:        rp1.Run()
142:        Rep.Viewer1.Document = rp1.Document
143:    ElseIf DateTimePicker1.Value.Year >= 2011 Then
144:        rp2.Run()
145:        Rep.Viewer1.Document = rp2.Document
146:    End If

150:    Cursor.Current = Cursors.Default

170:    Dažādi.ParaditF(Rep)

9000:   Exit Sub
' Restores the cursor before reporting so a failure does not leave the wait cursor showing.
ErrorHandler:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "btnDrukāt_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Uses the same year bands as the preview but sends the document straight to the printer, then
    ''' disposes all three report instances and their documents.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
10:     On Error GoTo ErrorHandler

110:    Dim rp As aralguatskaitesVSAOI = New aralguatskaitesVSAOI
111:    Dim rp1 As aralguatskaitesVSAOI1 = New aralguatskaitesVSAOI1
112:    Dim rp2 As aralguatskaitesVSAOI2 = New aralguatskaitesVSAOI2

115:    If DateTimePicker1.Value.Year < 2009 Then
120:        rp.Run()
130:        GrapeCity.ActiveReports.PrintExtension.Print(rp.Document, False, True, False)
140:    ElseIf DateTimePicker1.Value.Year >= 2009 And DateTimePicker1.Value.Year <= 2010 Then ' Tajā laikā tabula bija citāda
141:        rp1.Run()
142:        GrapeCity.ActiveReports.PrintExtension.Print(rp1.Document, False, True, False)
143:    ElseIf DateTimePicker1.Value.Year >= 2011 Then
144:        rp2.Run()
145:        GrapeCity.ActiveReports.PrintExtension.Print(rp2.Document, False, True, False)
146:    End If

200:    rp.Document.Dispose()
210:    rp.Dispose()
211:    rp1.Document.Dispose()
212:    rp1.Dispose()
213:    rp2.Document.Dispose()
214:    rp2.Dispose()
9000:   Exit Sub
ErrorHandler:
9020:   Cursor.Current = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "Button2_Click", Erl, Err.Number, Err.Source, Err.Description)

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
10:     On Error GoTo ErrorHandler

        ' Picks the export format by period: 2009–2016 does nothing, 2017 has its own format, and
        ' later periods are compared as "yyyyMM" strings. Fixed-width digits make text order match
        ' date order, so July 2022 gives "202207" and goes to the 2022 export. Years before 2009
        ' reach the Else message.
        If DateTimePicker1.Value.Year >= 2009 And DateTimePicker1.Value.Year <= 2016 Then
            ' Kungs izgudroja velosipēdu. Standarts šajā laika posmā nav.
        ElseIf DateTimePicker1.Value.Year = 2017 Then
            Eksport_To_VIDEDS_2017()
        ElseIf DateTimePicker1.Value.Year >= 2018 And DateTimePicker1.Value.ToString("yyyyMM") <= "202206" Then
            Eksport_To_VIDEDS_2020_xxxx()
        ElseIf DateTimePicker1.Value.ToString("yyyyMM") >= "202207" And DateTimePicker1.Value.ToString("yyyyMM") <= "202506" Then
            Eksport_To_VIDEDS_2022()
        ElseIf DateTimePicker1.Value.ToString("yyyyMM") >= "202507" Then
            Eksport_To_VIDEDS_2025()
        Else
            MessageBox.Show("Šis eksporta variants par " & DateTimePicker1.Value.Year & ".gadu netiek veidots!", Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

9200:   Exit Sub
' Closes any open file handles so a failed export does not leave its output file open.
ErrorHandler:
9201:   FileClose()
9220:   Cursor.Current = Cursors.Default
9230:   ErrorSystem.Kluda(Me.Name, "Button3_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

#Disable Warning BC42105 ' Funkcija ne visi ceļi atgriež vērtību
    ''' <summary>
    ''' Posts the serialized request model and returns the response body on success, or an empty
    ''' string after showing an error message on a non-success status. If an exception is thrown it
    ''' is only logged, and the function then returns Nothing.
    ''' </summary>
    Private Function CalculateTalons() As String
#Enable Warning BC42105 ' Funkcija ne visi ceļi atgriež vērtību
        Try
            Dim apiUrl As String = "https://" & Zalktis_ZDB.GetValueAtAtslegaCode("urlskaitlislv") & "/api/v2/Bribezo/RequestVD"
            Dim response As String

            Dim VIDEDSRequestModel = New VIDE_DataModel() With {
                                    .App = "1",
                                    .AppVersion = My.Application.Info.Version.ToString(),
                                    .MachineID = FailuSistēma.GetMachineGuid(),
                                    .URRN = DatuIegūšana.GetAtslega("NMR"),
                                    .VESE = DatuIegūšana.GetKeyLongValues("vid-eds-api-sertifikats-" & Sistēmdati.LietID),
                                    .Datums = Now}

            Dim json As String = Newtonsoft.Json.JsonConvert.SerializeObject(VIDEDSRequestModel)
            Dim data As New System.Net.Http.StringContent(json, System.Text.Encoding.UTF8, "application/json")

            Dim client As New System.Net.Http.HttpClient()
            ' Blocks on .Result, so the form waits for the HTTP round trip.
            Dim response2 As System.Net.Http.HttpResponseMessage = client.PostAsync(apiUrl, data).Result

            If response2.IsSuccessStatusCode Then
                response = response2.Content.ReadAsStringAsync().Result
                Return response
            Else
                Msg.DMsg.ShowMessage(Text, "Kļūdas kods: Skaitlis!+44. " & Environment.NewLine & "Nav iespējams pieprasīt autentificēšanu datu noskaidrošanu. Informējiet SIA ""Bribezo Programmas"" par šo kļūdu.", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Return String.Empty
            End If

        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' Json.NET serializes these public fields under their own names as the request body, and
    ''' Datums carries the local time from Now.
    ''' </summary>
    Private Class VIDE_DataModel
        Public App As String
        Public AppVersion As String
        Public MachineID As String
        Public URRN As String
        Public VESE As String
        Public Datums As Date
    End Class

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

        Try
            ' Clamps the day to 28 so the picked date exists in every month, e.g. 31 becomes 28.
            ' Setting Value raises this handler again, but the day is then 28, so it does not
            ' repeat.
            If DateTimePicker1.Value.Day > 28 Then
                DateTimePicker1.Value = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, 28)
            End If
        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try

    End Sub

End Class
