''' <summary>
''' Zalktis datu eksports, the twin of frmZalktis_Dokumentu_Imports: writes the journal entries of a
''' period with their lines, clients and accounts to an XML data file that the import reads back
''' (data set "Root" with the tables FailaPase, Dokuments and Kontejums, layout "v2"). The file
''' carries its schema, so every value reads back with its type, empty texts included.
''' </summary>
Public Class frmZalktis_Dokumentu_Eksports

    Private Sub frmZalktis_Dokumentu_Eksports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default period runs from the first day of the current month to today. For example,
        ' on the 17th of a month it covers the 1st to the 17th.
        DateTimePicker1.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePicker2.Value = Today
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim Fails As String
            Using NewFailsDialog As New SaveFileDialog()
                NewFailsDialog.DefaultExt = "xml"
                NewFailsDialog.Filter = "Datu fails (*.xml)|*.xml"
                ' The suggested name carries both ends of the period as yyyyMMdd, so exports of
                ' different periods get different default names.
                NewFailsDialog.FileName = "Zalktis_dati_" & DateTimePicker1.Value.ToString("yyyyMMdd") & "_" & DateTimePicker2.Value.ToString("yyyyMMdd") & ".xml"
                ' Cancelling leaves before the cursor is changed, so there is nothing to restore.
                If NewFailsDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
                Fails = NewFailsDialog.FileName
            End Using
            Me.Cursor = Cursors.WaitCursor
            ' The dates are passed without their time of day, because Eksportet builds the day
            ' bounds of its query from them.
            Dim Skaits As Integer = Eksportet(Fails, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
            Me.Cursor = Cursors.Default
            ' The count reports journal entries, that is Dokuments rows, not their Kontejums
            ' lines.
            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Failā ir ierakstīti " & Skaits & " grāmatojumi!" & vbCrLf & Fails, Msg.DMsg.MsgButtons.MB_OK, Msg.DMsg.MsgIcons.MI_INFO, "")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Zalktis_Citi.ErrorSystem.KludaEx("frmZalktis_Dokumentu_Eksports Button1_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every Hrono entry dated from No to Lidz (both days included) and returns how many.
    ''' A missing payment term is written as 1900-01-01, the date the program keeps for "none".
    ''' </summary>
    Private Function Eksportet(Fails As String, No As Date, Lidz As Date) As Integer
        Using DS As New DataSet("Root")
            Dim Pase = DS.Tables.Add("FailaPase")
            Pase.Columns.Add("Pamats", GetType(String))
            Pase.Columns.Add("Avots", GetType(String))
            Pase.Columns.Add("Versija", GetType(Integer))
            Pase.Columns.Add("AtlasesGatavosanasLaiks", GetType(Date))
            Pase.Columns.Add("AtlaseDatumsNo", GetType(Date))
            Pase.Columns.Add("AtlaseDatumsLidz", GetType(Date))
            Pase.Columns.Add("xmlversion", GetType(String))
            ' The one FailaPase row holds fixed texts, the company name from the open database,
            ' the build part of the application version, the moment of export and the chosen
            ' period.
            Pase.Rows.Add("Zalktis datu eksports", Zalktis_DB.DatuIegūšana.GetAtslega("Company"), My.Application.Info.Version.Build, Now, No, Lidz, "v2")

            Dim Dok = DS.Tables.Add("Dokuments")
            For Each Kolonna In {"Dokuments_id", "HronoKontets", "HronoTips", "GadaID", "PersonalValstsID", "PersonalTips"}
                ' Dokuments_id is the column that links each Kontejums line to its entry. Both
                ' tables carry it, filled with the entry's HronoID.
                Dok.Columns.Add(Kolonna, GetType(Integer))
            Next
            For Each Kolonna In {"HronoDatums", "DateTerm", "SagDatums"}
                Dok.Columns.Add(Kolonna, GetType(Date))
            Next
            For Each Kolonna In {"HronoDocName", "HronoDocNr", "ValutasKods", "Pamatojums", "Fadr", "Kadr", "Rezerve1", "Rezerve2", "Rezerve3", "ProjektsKods",
                                 "PersonalName", "PersonalVards", "PersonalNmrNr", "PersonalPvnNr", "PersonalAdressCity", "PersonalAdressStreet", "PersonalPastaIndekss", "PersonalKonts1"}
                Dok.Columns.Add(Kolonna, GetType(String))
            Next

            Dim Kont = DS.Tables.Add("Kontejums")
            For Each Kolonna In {"Dokuments_id", "DTips", "KTips", "Tips"}
                Kont.Columns.Add(Kolonna, GetType(Integer))
            Next
            For Each Kolonna In {"DDaudzums", "KDaudzums", "SummaBIL", "Summa", "Cena"}
                Kont.Columns.Add(Kolonna, GetType(Decimal))
            Next
            For Each Kolonna In {"DKonts", "DNosaukums", "DValuta", "KKonts", "KNosaukums", "KValuta", "PreceID", "Text", "Rezerve1", "Rezerve2", "Rezerve3", "PVN", "Partija", "AkcizeMarka"}
                Kont.Columns.Add(Kolonna, GetType(String))
            Next

            ' Accounts and projects are loaded once and searched in memory for each entry and
            ' line. Clients and lines are queried once per entry.
            Dim Konti As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name, "SELECT Konts, Nosaukums, Valuta, Tips FROM Account")
            Dim Projekti As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name, "SELECT ProjektsID, Kods FROM Projekts")
            ' The upper bound is exclusive and set to the day after Lidz, so entries with a time
            ' of day on Lidz are still included. For example, a period of the 1st to the 17th
            ' gives Datums >= the 1st and Datums < the 18th.
            Dim Hrono As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name, "SELECT * FROM Hrono WHERE Datums >= ? AND Datums < ? ORDER BY Datums, HronoID",
                                                                {"@No", "@Lidz"}, {No, Lidz.AddDays(1)})
            For Each h As DataRow In Hrono.Rows
                Dim r = Dok.NewRow()
                r("Dokuments_id") = h("HronoID")
                r("HronoKontets") = h("Kontets")
                r("HronoTips") = h("Tips")
                r("HronoDatums") = h("Datums")
                ' Convert.ToString turns DBNull into an empty string, so text columns are written
                ' as "" instead of being left out.
                r("HronoDocName") = Convert.ToString(h("DocName"))
                r("HronoDocNr") = Convert.ToString(h("Docnr"))
                r("ValutasKods") = Convert.ToString(h("Valutaskods"))
                r("Pamatojums") = Convert.ToString(h("Pamatojums"))
                r("DateTerm") = If(IsDBNull(h("Dateterm")), New Date(1900, 1, 1), h("Dateterm"))
                r("Fadr") = Convert.ToString(h("Fadr"))
                r("Kadr") = Convert.ToString(h("Kadr"))
                r("GadaID") = h("GadaID")
                r("Rezerve1") = Convert.ToString(h("Rezerve1"))
                r("Rezerve2") = Convert.ToString(h("Rezerve2"))
                r("Rezerve3") = Convert.ToString(h("Rezerve3"))
                r("SagDatums") = h("SagDatums")
                ' The entry's ProjektsID is matched against the loaded Projekts rows. When nothing
                ' matches, ProjektsKods is written empty.
                Dim Projekts = Projekti.Select("ProjektsID = " & CInt(h("ProjektsID")))
                r("ProjektsKods") = If(Projekts.Length > 0, Convert.ToString(Projekts(0)("Kods")), "")

                Dim Klients As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name, "SELECT * FROM Personal WHERE PersonalID = ?", {"@PersonalID"}, {h("PersonalID")})
                ' An entry whose client row is missing is still written, with empty texts and 0 in
                ' the numeric client columns.
                Dim p As DataRow = If(Klients.Rows.Count > 0, Klients.Rows(0), Nothing)
                r("PersonalName") = If(p Is Nothing, "", Convert.ToString(p("Name")))
                r("PersonalVards") = If(p Is Nothing, "", Convert.ToString(p("Vards")))
                r("PersonalNmrNr") = If(p Is Nothing, "", Convert.ToString(p("NmrNr")))
                r("PersonalPvnNr") = If(p Is Nothing, "", Convert.ToString(p("PvnNr")))
                r("PersonalAdressCity") = If(p Is Nothing, "", Convert.ToString(p("Adresscity")))
                r("PersonalAdressStreet") = If(p Is Nothing, "", Convert.ToString(p("Adressstreet")))
                r("PersonalPastaIndekss") = If(p Is Nothing, "", Convert.ToString(p("Pastaindekss")))
                r("PersonalValstsID") = If(p Is Nothing, 0, p("ValstsID"))
                r("PersonalTips") = If(p Is Nothing, 0, p("Tips"))
                r("PersonalKonts1") = If(p Is Nothing, "", Convert.ToString(p("Konts1")))
                Dok.Rows.Add(r)

                ' Ordering by HronokontID keeps the lines in the order in which they were entered.
                Dim Rindas As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name, "SELECT * FROM Hronokont WHERE HronoID = ? ORDER BY HronokontID", {"@HronoID"}, {h("HronoID")})
                For Each k As DataRow In Rindas.Rows
                    Dim l = Kont.NewRow()
                    l("Dokuments_id") = h("HronoID")
                    ' One pass fills each side, and the column names are built from the prefix.
                    ' For example, "K" gives KKonts, KNosaukums, KValuta and KTips.
                    For Each Puse In {"D", "K"}
                        Dim Konts As String = Convert.ToString(k(Puse & "Konts"))
                        ' Apostrophes are doubled so that an account number containing one cannot
                        ' break the DataTable.Select filter text.
                        Dim Atrasts = Konti.Select("Konts = '" & Konts.Replace("'", "''") & "'")
                        l(Puse & "Konts") = Konts
                        l(Puse & "Nosaukums") = If(Atrasts.Length > 0, Convert.ToString(Atrasts(0)("Nosaukums")), "")
                        ' An account missing from Account is written with an empty name, the
                        ' balance currency and type 0.
                        l(Puse & "Valuta") = If(Atrasts.Length > 0, Convert.ToString(Atrasts(0)("Valuta")), Globals.Sistēmdati.BilancesValuta)
                        l(Puse & "Tips") = If(Atrasts.Length > 0, Atrasts(0)("Tips"), 0)
                        l(Puse & "Daudzums") = k("Ddaudzums")
                    Next
                    l("PreceID") = Convert.ToString(k("PreceID"))
                    ' The line's SummaLVL column is written as SummaBIL.
                    l("SummaBIL") = k("SummaLVL")
                    l("Summa") = k("Summa")
                    l("Text") = Convert.ToString(k("Text"))
                    l("Tips") = k("Tips")
                    l("Rezerve1") = Convert.ToString(k("Rezerve1"))
                    l("Rezerve2") = Convert.ToString(k("Rezerve2"))
                    l("Rezerve3") = Convert.ToString(k("Rezerve3"))
                    l("Cena") = k("Cena")
                    l("PVN") = Convert.ToString(k("PVN"))
                    l("Partija") = Convert.ToString(k("Partija"))
                    l("AkcizeMarka") = Convert.ToString(k("AkcizeMarka"))
                    Kont.Rows.Add(l)
                Next
            Next

            ' WriteSchema puts the column types into the file, so that column types and empty
            ' texts read back as they were written.
            DS.WriteXml(Fails, XmlWriteMode.WriteSchema)
            ' The count is taken before the Using block disposes the data set.
            Return Dok.Rows.Count
        End Using
    End Function

End Class
