' Fills the text of a section report from an already open frmpz15 form. It covers dates, supplier
' data from settings read with GetAtslega, bank details of a chosen account, customer data from
' the Personal table, currency words, totals from the form's IGrid2, and the gross amount written
' out in words. UzstadVecakForma must run before uzstadijumi, because uzstadijumi reads every
' value through VecakForma. uzstadijumi sends all its queries through one OleDbCommand on DBcnn
' and one reader variable, and it closes the reader after each query before issuing the next. Any
' runtime error jumps to a single handler that logs the numbered line label and returns.
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_Citi.Dažādi

Partial Public Class arpavad16
    Inherits GrapeCity.ActiveReports.SectionReport
    ''' <summary>
    ''' The report controls are declared WithEvents so that Handles clauses can bind to their
    ''' events. Of these, uzstadijumi sets the text of Label73, Label83, Label84, Label85, Label89,
    ''' Label90 and TextBox5.
    ''' </summary>
    Private WithEvents Label74 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line26 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line27 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label83 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label84 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label85 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line28 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line29 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label86 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line30 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line36 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line37 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line39 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line40 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line31 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line41 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line42 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label89 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line43 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label90 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line38 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label93 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' This is the parent form whose controls supply the data. It stays Nothing until
    ''' UzstadVecakForma is called, and uzstadijumi would then fail on its first access to
    ''' DateTimePicker1 and land in the error handler.
    ''' </summary>
    Private VecakForma As frmpz15

    ''' <summary>
    ''' The method accepts any Form but stores it in a frmpz15 field, so the assignment is an
    ''' implicit cast that throws InvalidCastException when f is a different form type.
    ''' </summary>
    Public Function UzstadVecakForma(ByVal f As Form) As Boolean
        VecakForma = f
    End Function
    ''' <summary>
    ''' Sets all labels in one pass, and does nothing beyond storing Avots in DataAvots unless Avots
    ''' is "frmpz15". Erl in the handler reports the last numeric label executed, so an unlabeled
    ''' new statement is reported under the label before it. The bank account used is the first
    ''' Account row with Sinan = 1 and Tips = 2 whose setting Konts &amp; "Pazime" is "1"; otherwise
    ''' it is the last row read. A zero discount prints blank, a positive one is titled Uzcenojums,
    ''' and the VAT amount shows "-" when the rate row value is -1.
    ''' </summary>
    Public Sub uzstadijumi(ByVal Avots As String)
10:         On Error GoTo Kluda
            ' Declared before the Using block and set to Nothing, so that the handler at the end
            ' can tell whether a reader was left open.
            Dim KS As OleDb.OleDbDataReader = Nothing
20:         Using KMD As New OleDb.OleDbCommand("", DBcnn)
40:             Dim Konts As String = ""
120:            DataAvots = Avots
3900:           If DataAvots = "frmpz15" Then

4030:               Label3.Text = VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM")
4031:               Label85.Text = VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesii(VecakForma.DateTimePicker1.Value.Month)
4040:               Label5.Text = VecakForma.Combo10.Text & " " & VecakForma.Text2.Text
4050:               Label19.Text = GetAtslega("Company")
4060:               Label20.Text = GetAtslega("NMR")
4070:               Label21.Text = GetAtslega("PVN")
4080:               Label22.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")
4090:               Label23.Text = VecakForma.Combo8.Text

4100:               KMD.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
4101:               KS = KMD.ExecuteReader
4110:               While KS.Read
4120:                   Konts = Trim(KS("Konts"))
4130:                   If "1" = GetAtslega(Konts & "Pazime") Then
4140:                       Exit While
                    End If
4170:               End While
4180:               KS.Close()
4190:               Label16.Text = GetAtslega(Konts & "banka")
4200:               Label17.Text = GetAtslega(Konts & "bankkods")
4210:               Label18.Text = GetAtslega(Konts & "Konts1")


4220:               If VecakForma.cbx_Customer.SelectedIndex <> -1 Then
4230:                   KMD.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(VecakForma.cbx_Customer.SelectedValue)
4231:                   KS = KMD.ExecuteReader
4240:                   If KS.Read Then

4250:                       Label37.Text = KS("Name") & " " & KS("Vards")
4260:                       If CInt(KS("Tips")) = KlientsTipi.JuridiskaPersona Then
                            ' A legal person always gets its registration number printed. For
                            ' other clients it is printed only when RaditPKrekinos is 1, and
                            ' cleared otherwise. This block runs only when cbx_Customer has a
                            ' selection, and the SelectedValue is converted to an integer before
                            ' being concatenated into the SQL.
                            Label38.Text = KS("NmrNr")
                        Else
                            If CInt(KS("RaditPKrekinos")) = 1 Then
                                Label38.Text = KS("NmrNr")
                            Else
                                Label38.Text = ""
                            End If
                        End If

4270:                       Label39.Text = KS("PvnNr")
4280:                       Label40.Text = KS("Adressstreet") & ", " & KS("Adresscity") & ", " & KS("Pastaindekss")
4290:                       Label41.Text = VecakForma.Combo9.Text

4300:                       Label34.Text = KS("BankName")
4310:                       Label35.Text = KS("Bankcode")
4320:                       Label36.Text = KS("konts1")

4330:                   End If
4340:                   KS.Close()
4350:               End If


5698:               Dim Nosaukums As String = ""
                ' These are the singular and plural words for the currency unit and its fraction.
                ' They stay empty when the code is neither LVL nor EUR and Nauda has no matching
                ' row, so the amount in words then carries no unit names.
                Dim Sika As String = ""
5699:               Dim NosaukumsDaudz As String = ""
                Dim SikaDaudz As String = ""
3700:               If VecakForma.ComboBox1.Text = "LVL" Then
3701:                   Nosaukums = "lats"
3702:                   Sika = "santīms"

3705:                   NosaukumsDaudz = "lati"
3706:                   SikaDaudz = "santīmi"
3707:               Else
                    ' EUR uses the same word for one unit and for many. Any other code is looked
                    ' up in Nauda and the result is lowercased.
                    If VecakForma.ComboBox1.Text = "EUR" Then
3708:                       Nosaukums = "EUR"
3709:                       Sika = "cents"

3710:                       NosaukumsDaudz = "EUR"
3711:                       SikaDaudz = "centi"
3712:                   Else
3713:                       KMD.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                        ' KMD is shared with the earlier queries, so its parameters are cleared
                        ' first. OleDb binds the ? placeholder by position, so the "@Kods" name
                        ' plays no part in matching it.
                        KMD.Parameters.Clear()
                        KMD.Parameters.AddWithValue("@Kods", VecakForma.ComboBox1.Text)
3714:                       KS = KMD.ExecuteReader
3715:                       If KS.Read Then
3716:                           Nosaukums = KS("Nosaukums").ToString.ToLower
3717:                           Sika = KS("Sika").ToString.ToLower

3718:                           NosaukumsDaudz = KS("NosaukumsDaudz").ToString.ToLower
3719:                           SikaDaudz = KS("SikaDaudz").ToString.ToLower

3721:                       End If
                        ' The reader is closed only in this branch, because the LVL and EUR
                        ' branches never open one. After this point the method reads grid cells
                        ' rather than running queries on KMD.
                        KS.Close()
3722:                   End If
                End If
4480:               Label54.Text = VecakForma.Combo11.Text

4490:               Label60.Text = "Summa ar atlaidi, " & VecakForma.ComboBox1.Text
                ' Atlaide
4520:               Label90.Text = Format(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value, "0.00;-0.00; ")
                ' Atlaide/uzcenojums
4521:               Label89.Text = IIf(CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value) > 0, "Uzcenojums", "Atlaide")
                ' Neto
4530:               Label67.Text = Format(CDec(VecakForma.IGrid2.Cells("rindaNeto", "SummaVAL").Value), "0.00")
                ' PVN
4540:               Label68.Text = "Pievienotās vērtības nodoklis, " & VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Text & " likme"

                ' PVN summa
4550:               Label69.Text = IIf(CInt(VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Value) = -1, "-", Format(CDec(VecakForma.IGrid2.Cells("rindaPVN", "SummaVAL").Value), "0.00"))
                ' Kopā
4560:               Label71.Text = Format(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value), "0.00")

                'naudas vienibas un to daudzskaitli
5781:               Dim Viens As String
                ' The word form follows the last digits of the whole part of the gross total:
                ' 21.40 ends in "1" and takes Nosaukums, while 25.40 and 11.40 take NosaukumsDaudz.
                ' Cents ending in "1" but not "11" use Sika, others use SikaDaudz, and (21.40 - 21) * 100 gives "40".
                If Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Substring(Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Length - 1, 1) = "1" AndAlso Not Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.EndsWith("11") Then
5782:                   Viens = Nosaukums
5783:               Else
5784:                   Viens = NosaukumsDaudz
5785:               End If
                ' The "00" format pads to two digits, so 21.05 gives "05". That string is both
                ' printed and tested for its ending: "01" takes Sika, while "11" takes SikaDaudz.
                ' Label73 then reads as the words from CipariToTekstsLv, the unit word, the two
                ' cent digits and the cent word.
                Dim Centi As String = Format((CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) - Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value))) * 100, "00")

4570:               Label73.Text = CipariToTekstsLv(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) & " " _
                            & Viens _
                            & " " & Centi & " " _
                            & If(Centi.EndsWith("1") AndAlso Not Centi.EndsWith("11"), Sika, SikaDaudz)

                'parakstitaji
4580:               Label84.Text = GetAtslega("ppr-vards-uzv").Replace("{Darbinieks}", Sistēmdati.LietName)
4581:               Label85.Text = GetAtslega("ppr-datums").Replace("{Datums}", VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesii(VecakForma.DateTimePicker1.Value.Month))


                'Piezimes
4590:               TextBox5.Text = VecakForma.Text1.Text

                'Piezīme apmaksai
4600:               Label83.Text = VecakForma.Combo5.Text & IIf(VecakForma.DateTimePicker2.Checked = False, " ", ", apmaksas termiņš: " & VecakForma.DateTimePicker2.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM")) & "."


4610:           End If
6000:       End Using
9000:       Exit Sub
' Logs the class and method names, the last label reached per Erl, and the error number, source
' and description, then clears the error. The sub ends without rethrowing, so the caller gets no
' exception, and labels set before the failure keep their values.
Kluda:
9030:       Zalktis_Citi.ErrorSystem.Kluda("arpavad16", "Public sub uzstadijumi", Erl, Err.Number, Err.Source, Err.Description)
9040:       Err.Clear()
            ' A failure between ExecuteReader and Close leaves KS open; for example, a DBNull
            ' customer field that cannot convert to String. Closing it here keeps the shared DBcnn
            ' from being left with an open reader.
            If KS IsNot Nothing AndAlso Not KS.IsClosed Then KS.Close()
    End Sub
End Class
