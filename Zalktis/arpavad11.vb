' Fills the labels and text boxes of a GrapeCity section report from a frmpz15 form, from settings
' read through DatuIegūšana.GetAtslega, and from OleDb queries on DBcnn. A caller first passes the
' form to UzstVecakForma and then calls uzstadijumi with "frmpz15". Any other source string leaves
' every control as designed. uzstadijumi copies header, company, bank, customer, carrier, currency
' and total values into the labels and writes the amount in words. It passes the signature
' settings through Replaksis, which fills the {Datums} and {Darbinieks} placeholders from the same
' form's date picker and from Sistēmdati.LietName.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Ex

Partial Public Class arpavad11
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Holds the source name given to uzstadijumi. Only the value "frmpz15" makes it fill the
    ''' report.
    ''' </summary>
    Private DataAvots As String
    ''' <summary>
    ''' The form that every value in the report is read from. It must be set through UzstVecakForma
    ''' before uzstadijumi or Replaksis run, because both dereference it.
    ''' </summary>
    Private Vecakforma As frmpz15

    ''' <summary>
    ''' Stores the form for later calls. Assigning the Form parameter to the frmpz15 field converts
    ''' it, so f has to be a frmpz15 instance.
    ''' </summary>
    Public Function UzstVecakForma(ByVal f As Form) As Boolean
        Vecakforma = f
    End Function

    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label16 to Label18 show the bank name, bank code and account number settings of the account
    ''' chosen in uzstadijumi.
    ''' </summary>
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
    ''' <summary>
    ''' Shows the customer's NmrNr for a legal person, or for any customer whose RaditPKrekinos is
    ''' 1; otherwise it is cleared to an empty string.
    ''' </summary>
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label63 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Shows "-" when the value in row 2, column 0 of IGrid2 is -1; otherwise it shows the VAT
    ''' amount from row 2, column 1.
    ''' </summary>
    Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Holds Combo5's text. The due date from DateTimePicker2 is added only when that picker is
    ''' checked, and the text always ends with a period.
    ''' </summary>
    Private WithEvents Label83 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Holds the total from row 3, column 1 of IGrid2 in Latvian words, then the currency word, the
    ''' two-digit cents and the minor-unit word.
    ''' </summary>
    Private WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Reads "Uzcenojums" when the row 0 amount of IGrid2 is positive and "Atlaide" otherwise, so a
    ''' zero amount is labelled "Atlaide".
    ''' </summary>
    Private WithEvents Label89 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Formats the row 0 amount with "0.00;-0.00; ". The third section makes zero print as a single
    ''' blank.
    ''' </summary>
    Private WithEvents Label90 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' TextBox2 receives Text1 from the form. TextBox3 and TextBox6 to TextBox14 receive signature
    ''' settings after Replaksis has processed them.
    ''' </summary>
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox14 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' Runs its steps in the order the numbered lines give, and Erl reports the last numbered line
    ''' reached. For the bank details it reads accounts with Sinan = 1 and Tips = 2 and keeps the
    ''' first one whose "&lt;Konts&gt;Pazime" setting is "1". If no account is flagged, the last
    ''' account read is used. If no rows come back, Konts stays empty. Customer and carrier details
    ''' are loaded only when their combo box has a selection. LVL and EUR use fixed currency words,
    ''' and any other code is looked up in Nauda.
    ''' </summary>
    Public Sub uzstadijumi(Avots As String)
10:     On Error GoTo Err_

20:     Using cmd As New Data.OleDb.OleDbCommand("", DBcnn)
30:         Dim rs As OleDb.OleDbDataReader

40:         Dim Konts As String = ""
50:         Dim CurrName As String = ""

60:         Dim CurrNameSmall As String = ""
80:         Dim CurrNameSmallBig As String = ""
100:        Dim CurrName2 As String = ""
            ' Singular or plural currency word, chosen from the last digits of the integer part of
            ' the rindaBruto row's SummaVAL. For example, 121.50 ends in "1" and takes CurrName,
            ' while 125.50 takes CurrName2. The cents are (total - Int(total)) * 100 shown as
            ' "00", so 12.34 gives "34".
            Dim CurrCurrInt As String = ""

120:        DataAvots = Avots

2900:       If DataAvots = "frmpz15" Then

3000:           If Convert.ToInt32(Vecakforma.cbx_PrintTemplates.SelectedValue) = 4 Or Convert.ToInt32(Vecakforma.cbx_PrintTemplates.SelectedValue) = 5 Then
3009:           End If

3030:           Label3.Text = Vecakforma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM")
3040:           Label5.Text = Vecakforma.Combo10.Text & " " & Vecakforma.Text2.Text

3050:           Label19.Text = DatuIegūšana.GetAtslega("Company")
3060:           Label20.Text = DatuIegūšana.GetAtslega("NMR")
3070:           Label21.Text = DatuIegūšana.GetAtslega("PVN")
3080:           Label22.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
3090:           Label23.Text = Vecakforma.Combo8.Text

3100:           cmd.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
3101:           rs = cmd.ExecuteReader
3110:           Do While rs.Read
3120:               Konts = Trim(rs("Konts"))
3130:               If "1" = DatuIegūšana.GetAtslega(Konts & "Pazime") Then
3140:                   Exit Do
3170:               End If
                Loop
3180:           rs.Close()
3190:           Label16.Text = DatuIegūšana.GetAtslega(Konts & "banka")
3200:           Label17.Text = DatuIegūšana.GetAtslega(Konts & "bankkods")
3210:           Label18.Text = DatuIegūšana.GetAtslega(Konts & "Konts1")
3220:           If Not Vecakforma.cbx_Customer.SelectedIndex = -1 Then
3230:               cmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(Vecakforma.cbx_Customer.SelectedValue)
3231:               rs = cmd.ExecuteReader
3240:               If rs.Read Then

3250:                   Label37.Text = rs("Name").ToString & " " & rs("Vards").ToString
3260:                   If CInt(rs("Tips")) = KlientsTipi.JuridiskaPersona Then Label38.Text = rs("NmrNr").ToString Else If CInt(rs("RaditPKrekinos")) = 1 Then Label38.Text = rs("NmrNr").ToString Else Label38.Text = ""
3270:                   Label39.Text = rs("PvnNr").ToString
3280:                   Label40.Text = rs("Adressstreet").ToString & ", " & rs("Adresscity").ToString & ", " & rs("Pastaindekss").ToString
3290:                   Label41.Text = Vecakforma.Combo9.Text
3300:                   Label34.Text = rs("BankName").ToString
3310:                   Label35.Text = rs("Bankcode").ToString
3320:                   Label36.Text = rs("konts1").ToString
3330:               End If
3340:               rs.Close()
3350:           End If
3360:           If Not Vecakforma.cbx_carrier.SelectedIndex = -1 Then
3370:               cmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(Vecakforma.cbx_carrier.SelectedValue)
3371:               rs = cmd.ExecuteReader
3380:               If rs.Read Then
3390:                   Label48.Text = CStr(rs("Name")) & " " & CStr(rs("Vards"))
3400:                   Label49.Text = rs("NmrNr")
3410:                   Label50.Text = rs("PvnNr")
3420:               End If
3430:               rs.Close()
3440:           End If
3700:           If Vecakforma.ComboBox1.Text = "LVL" Then
3701:               CurrName = "lats"
3702:               CurrNameSmall = "santīms"
3705:               CurrName2 = "lati"
3706:               CurrNameSmallBig = "santīmi"
3707:           ElseIf Vecakforma.ComboBox1.Text = "EUR" Then
3708:               CurrName = "EUR"
3709:               CurrNameSmall = "cents"
3710:               CurrName2 = "EUR"
3711:               CurrNameSmallBig = "centi"
3712:           Else
3713:               cmd.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                    ' OleDb binds parameters by position to the "?" marker, so the name "@Kods"
                    ' plays no part in matching. Only this branch adds a parameter, and cmd runs
                    ' no query after it.
                    cmd.Parameters.AddWithValue("@Kods", Vecakforma.ComboBox1.Text)
3714:               rs = cmd.ExecuteReader
3715:               If rs.Read Then
3716:                   CurrName = CStr(rs("Nosaukums")).ToLower
3717:                   CurrNameSmall = CStr(rs("Sika")).ToLower
3718:                   CurrName2 = CStr(rs("NosaukumsDaudz")).ToLower
3719:                   CurrNameSmallBig = CStr(rs("SikaDaudz")).ToLower
3721:               End If
3720:               rs.Close()
3722:           End If
4455:           Label51.Text = Vecakforma.Combo6.Text
4460:           Label52.Text = Vecakforma.Combo7.Text
4480:           Label54.Text = Vecakforma.Combo11.Text
4481:
4482:           Label60.Text = "Summa, " & Vecakforma.ComboBox1.Text
4483:
4490:           Label63.Text = Vecakforma.Text4.Text
4491:
4500:           Label65.Text = Vecakforma.Text5.Text
4510:           'apak_sum
4520:           Label90.Text = Format(Vecakforma.IGrid2.Cells(0, 1).Value, "0.00;-0.00; ")
4521:           Label89.Text = IIf(CDec(Vecakforma.IGrid2.Cells(0, 1).Value) > 0, "Uzcenojums", "Atlaide")
4530:           Label67.Text = Format(CDec(Vecakforma.IGrid2.Cells(1, 1).Value), "0.00")
4540:           Label68.Text = "Pievienotās vērtības nodoklis, " & Vecakforma.IGrid2.Cells(2, 0).Text & " likme"
4550:           Label69.Text = IIf(CInt(Vecakforma.IGrid2.Cells(2, 0).Value) = -1, "-", Format(CDec(Vecakforma.IGrid2.Cells(2, 1).Value), "0.00"))
4560:           Label71.Text = Format(CDec(Vecakforma.IGrid2.Cells(3, 1).Value), "0.00")

3781:           If Int(CDec(Vecakforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Substring(Int(CDec(Vecakforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Length - 1, 1) = "1" AndAlso Not Int(CDec(Vecakforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.EndsWith("11") Then
3782:               CurrCurrInt = CurrName
3783:           Else
3784:               CurrCurrInt = CurrName2
3785:           End If
                ' For example, a row 3 total of 3.21 gives "21". It ends in "1" but not in "11",
                ' so the singular minor-unit word is chosen. A total of 7.05 gives "05", which
                ' takes the plural word. Row 3 supplies both the words and the cents here.
                Dim CentsTxt As String = Format(((CDec(Vecakforma.IGrid2.Cells(3, 1).Value) - Int(CDec(Vecakforma.IGrid2.Cells(3, 1).Value))) * 100), "00")
4570:           Label73.Text = Dažādi.CipariToTekstsLv(Vecakforma.IGrid2.Cells(3, 1).Value) & " " & CurrCurrInt & " " & CentsTxt & " " & IIf(CentsTxt.EndsWith("1") AndAlso Not CentsTxt.EndsWith("11"), CurrNameSmall, CurrNameSmallBig)

                ' The settings with suffixes 1 to 4 and 11 to 14 each fill one text box. Replaksis
                ' trims each value and replaces its placeholders first.
                Me.TextBox6.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-1paraksts"))
                Me.TextBox8.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-2paraksts"))
                Me.TextBox10.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-3paraksts"))
                Me.TextBox12.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-4paraksts"))
                Me.TextBox7.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-11paraksts"))
                Me.TextBox9.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-12paraksts"))
                Me.TextBox11.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-13paraksts"))
                Me.TextBox13.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-14paraksts"))

                ' The full-signature setting goes through the same placeholder replacement as the
                ' numbered ones.
                Me.TextBox14.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-pilnsparaksts"))

                ' Joins the four parts of the bottom signature setting with no separator, so any
                ' spacing has to be stored in the settings themselves.
                Me.TextBox3.Text = DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais") & DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais1") & DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais2") & DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais3")
                ' Replacement runs once on the joined text, so a placeholder is found whichever of
                ' the four parts it sits in.
                TextBox3.Text = Replaksis(TextBox3.Text)
4590:           TextBox2.Text = Vecakforma.Text1.Text
4600:           Label83.Text = Vecakforma.Combo5.Text & IIf(Vecakforma.DateTimePicker2.Checked = False, " ", ", apmaksas termiņš: " & Vecakforma.DateTimePicker2.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM")) & "."
4610:       End If
6000:   End Using
9000:   Exit Sub
' Logs the module, the method, the line from Erl and the error details, then clears the error. The
' caller sees a normal return, and any labels not reached keep their earlier text.
Err_:
9030:   ErrorSystem.Kluda("arpavad11", "Public sub uzstadijumi", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Returns the text trimmed, with {Datums} replaced by DateTimePicker1's date and {Darbinieks}
    ''' replaced by Sistēmdati.LietName. Any other placeholder is left as it is.
    ''' </summary>
    Private Function Replaksis(ByVal txt As String) As String
        Try

            ' A Nothing input fails here and falls to the Catch, which returns Nothing.
            txt = txt.Trim
            ' The escaped letters make the literal "gada" follow the year. Dažādi.Menesii turns
            ' the month number into the month text that ends the date.
            txt = txt.Replace("{Datums}", Vecakforma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(Vecakforma.DateTimePicker1.Value.Month))
            ' {Darbinieks} is replaced after {Datums}, so a date text that contained
            ' "{Darbinieks}" would also be replaced.
            Return txt.Replace("{Darbinieks}", Sistēmdati.LietName)
        Catch ex As Exception
            ' Failures are logged to the FileDbPaz channel instead of reaching uzstadijumi's error
            ' handler.
            Logs.WriterExceptionLogRecord(ex, "Function Replaksis", Logs.Channels.FileDbPaz)
            ' txt is reassigned step by step, so the returned text keeps whatever trimming or
            ' replacement finished before the failure.
            Return txt
        End Try
    End Function

End Class
