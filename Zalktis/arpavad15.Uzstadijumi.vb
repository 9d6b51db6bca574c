' Fills the labels of a section report from the open parent form, the settings store and the
' database, but only when called with the source "frmpz15". Seller details come from settings
' keys, and the bank account is picked by checking Account rows against a flag in the settings for
' each account. Buyer details come from the Personal row of the selected customer, and totals come
' from named rows of the form's IGrid2. One OleDb command on DBcnn is reused for each query, so
' each reader is closed before the next ExecuteReader. Any runtime error jumps to a handler that
' logs it and closes an open reader, and the method then returns normally.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Partial Public Class arpavad15
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Holds the source name passed to uzstadijumi; only the value "frmpz15" leads to any label
    ''' being filled.
    ''' </summary>
    Dim DataAvots As String
    ''' <summary>
    ''' These labels are among the report fields that uzstadijumi writes seller, buyer and total
    ''' text into.
    ''' </summary>
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' All values are read from VecakForma at call time, so the form's controls and grid must
    ''' already hold the document data; any other Avots leaves every label unchanged.
    ''' </summary>
    Public Sub uzstadijumi(ByVal Avots As String)
10:     On Error GoTo Kluda

15:     Dim Lasitajs As System.Data.OleDb.OleDbDataReader = Nothing
20:     Using Komanda As New OleDb.OleDbCommand("", DBcnn)
40:         Dim RacunaKonts As String = ""

120:        DataAvots = Avots

3900:       If DataAvots = "frmpz15" Then
                ' Dates use the escaped pattern for year, the literal ".gada", day and month name.
                ' The bank account is the first Account row (Sinan = 1, Tips = 2) whose
                ' "<Konts>Pazime" setting is "1". If no row matches, the last row read is kept.
                ' With no rows, RacunaKonts stays empty and the bank settings are read under bare
                ' keys such as "banka". Label85 set here is later replaced by the "ppr-datums"
                ' template.
                With VecakForma
4030:               Label3.Text = .DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM")
4031:               Label85.Text = .DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(.DateTimePicker1.Value.Month)
4040:               Label5.Text = .Combo10.Text & " " & .Text2.Text
4050:               Label19.Text = GetAtslega("Company")
4060:               Label20.Text = GetAtslega("NMR")
4070:               Label21.Text = GetAtslega("PVN")
4080:               Label22.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")
4090:               Label23.Text = .Combo8.Text

4100:               Komanda.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
4101:               Lasitajs = Komanda.ExecuteReader
4110:               Do While Lasitajs.Read
4120:                   RacunaKonts = Trim(Lasitajs.Item("Konts"))
4130:                   If "1" = GetAtslega(RacunaKonts & "Pazime") Then
4140:                       Exit Do
                        End If
4170:               Loop
4180:               Lasitajs.Close()

4190:               Label16.Text = GetAtslega(RacunaKonts & "banka")
4200:               Label17.Text = GetAtslega(RacunaKonts & "bankkods")
4210:               Label18.Text = GetAtslega(RacunaKonts & "Konts1")

4220:               If .cbx_Customer.SelectedIndex <> -1 Then
4230:                   Komanda.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(.cbx_Customer.SelectedValue)
4231:                   Lasitajs = Komanda.ExecuteReader
4240:                   If Lasitajs.Read Then
4250:                       Label37.Text = CStr(Lasitajs.Item("Name")) & " " & CStr(Lasitajs.Item("Vards"))
4260:                       If CInt(Lasitajs.Item("Tips")) = KlientsTipi.JuridiskaPersona Then
                                ' Legal entities always show their registration number.
                                Label38.Text = Lasitajs.Item("NmrNr").ToString
                            Else
                                ' For other client types the number is shown only when their
                                ' RaditPKrekinos column is 1; otherwise the label is set to empty
                                ' text.
                                If CInt(Lasitajs.Item("RaditPKrekinos")) = 1 Then
                                    Label38.Text = Lasitajs.Item("NmrNr").ToString
                                Else
                                    ' Clearing here means no stale number remains from an earlier
                                    ' call for a different customer.
                                    Label38.Text = ""
                                End If
                            End If
4270:                       Label39.Text = Lasitajs.Item("PvnNr").ToString
4280:                       Label40.Text = Lasitajs.Item("Adressstreet").ToString & ", " & Lasitajs.Item("Adresscity").ToString & ", " & Lasitajs.Item("Pastaindekss").ToString
4290:                       Label41.Text = .Combo9.Text
4300:                       Label34.Text = Lasitajs.Item("BankName").ToString
4310:                       Label35.Text = Lasitajs.Item("Bankcode").ToString
4320:                       Label36.Text = Lasitajs.Item("konts1").ToString
4330:                   End If
4340:                   Lasitajs.Close()
4350:               End If

5698:               Dim NaudasVards As String = ""
                    ' The Mazs words are the plural forms used whenever the amount does not end in
                    ' a single 1. LVL and EUR are fixed in code, and any other code is read from
                    ' the Nauda table. An unknown code leaves all four words empty, so the amount
                    ' text then has blank gaps.
                    Dim NaudasMazsVards As String = ""
5699:               Dim NaudasSantims As String = ""
                    Dim NaudasSantimsMazs As String = ""
3700:               If .ComboBox1.Text = "LVL" Then
3701:                   NaudasVards = "lats"
3702:                   NaudasSantims = "santīms"

3705:                   NaudasMazsVards = "lati"
3706:                   NaudasSantimsMazs = "santīmi"
3707:               ElseIf .ComboBox1.Text = "EUR" Then
3708:                   NaudasVards = "EUR"
3709:                   NaudasSantims = "cents"

3710:                   NaudasMazsVards = "EUR"
3711:                   NaudasSantimsMazs = "centi"
3712:               Else
3713:                   Komanda.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                        ' OleDb binds the positional "?" marker by order of addition, not by the
                        ' parameter's name.
                        Komanda.Parameters.AddWithValue("@Kods", .ComboBox1.Text)
3714:                   Lasitajs = Komanda.ExecuteReader
3715:                   If Lasitajs.Read Then
3716:                       NaudasVards = CStr(Lasitajs.Item("Nosaukums")).ToLower
3717:                       NaudasSantims = CStr(Lasitajs.Item("Sika")).ToLower
3718:                       NaudasMazsVards = CStr(Lasitajs.Item("NosaukumsDaudz")).ToLower
3719:                       NaudasSantimsMazs = CStr(Lasitajs.Item("SikaDaudz")).ToLower
3721:                   End If
3720:                   Lasitajs.Close()
3722:               End If

4480:               Label54.Text = .Combo11.Text
4490:               Label60.Text = "Summa ar atlaidi, " & .ComboBox1.Text
4520:               Label90.Text = Format(.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value, "0.00;-0.00; ")
4521:               Label89.Text = (Microsoft.VisualBasic.IIf(CDec(.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value) > 0, "Uzcenojums", "Atlaide"))
4530:               Label67.Text = Format(CDec(.IGrid2.Cells("rindaNeto", "SummaVAL").Value), "0.00")
4540:               Label68.Text = "Pievienotās vērtības nodoklis, " & .IGrid2.Cells("rindaPVN", "Postenis").Text & " likme"
4550:               Label69.Text = CStr(Microsoft.VisualBasic.IIf(CInt(.IGrid2.Cells("rindaPVN", "Postenis").Value) = -1, "-", Format(CDec(.IGrid2.Cells("rindaPVN", "SummaVAL").Value), "0.00")))
4560:               Label71.Text = Format(CDec(.IGrid2.Cells("rindaBruto", "SummaVAL").Value), "0.00")

5781:               Dim NaudasPantsivi As String
                    ' The singular currency word is used only when the whole part ends in "1"
                    ' but not "11", so 21.50 takes NaudasVards while 11.00 and 12.00 take
                    ' NaudasMazsVards. The cents word follows the same rule.
                    If Int(CDec(.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Substring(Int(CDec(.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Length - 1, 1) = "1" AndAlso Not Int(CDec(.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.EndsWith("11") Then
5782:                   NaudasPantsivi = NaudasVards
5783:               Else
5784:                   NaudasPantsivi = NaudasMazsVards
5785:               End If
                    ' Cents are the fractional part of the gross total times 100, printed with two
                    ' digits. For example, 21.50 gives 0.50 × 100 = "50" and 3.07 gives "07". Int
                    ' removes the whole part before the subtraction.
                    Dim SantimuTeksts As String = Format(((CDec(.IGrid2.Cells("rindaBruto", "SummaVAL").Value) - Int(CDec(.IGrid2.Cells("rindaBruto", "SummaVAL").Value))) * 100), "00")
                    ' The plural cents word is the default and is replaced below only for the
                    ' singular case.
                    Dim SantimuVards As String = NaudasSantimsMazs
                    ' "01", "21" through "91" take the singular word, while "11" and every other
                    ' ending stay plural. This mirrors the whole-part rule above, so 3.01 reads
                    ' with the singular cents word and 3.11 with the plural.
                    If SantimuTeksts.EndsWith("1") AndAlso Not SantimuTeksts.EndsWith("11") Then SantimuVards = NaudasSantims
4570:               Label73.Text = CipariToTekstsLv(CDec(.IGrid2.Cells("rindaBruto", "SummaVAL").Value)) & " " & NaudasPantsivi & " " & SantimuTeksts & " " & SantimuVards
4580:               Label84.Text = GetAtslega("ppr-vards-uzv").Replace("{Darbinieks}", Sistēmdati.LietName)
4581:               Label85.Text = GetAtslega("ppr-datums").Replace("{Datums}", .DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(.DateTimePicker1.Value.Month))
4590:               TextBox5.Text = .Text1.Text

4600:               Label83.Text = .Combo5.Text & IIf(.DateTimePicker2.Checked = False, " ", ", apmaksas termiņš: " & .DateTimePicker2.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM")) & "."
                End With
4610:       End If
6000:   End Using
9000:   Exit Sub
' Any error in the method lands here. The log call receives Erl, the number of the last labelled
' statement reached, as text together with the Err number, source and description.
Kluda:
9030:   Kluda("arpavad15", "Public sub uzstadijumi", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
        ' A reader can still be open if the failure came between ExecuteReader and Close. Closing
        ' it frees the shared connection for later commands. After Err.Clear the method ends, so
        ' labels not yet assigned keep their earlier text.
        If Lasitajs IsNot Nothing AndAlso Not Lasitajs.IsClosed Then Lasitajs.Close()
9040:   Err.Clear()
    End Sub
End Class
