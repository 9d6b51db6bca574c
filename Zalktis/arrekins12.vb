' Fills a printed invoice-style section report from an open Frmrekins form. Uzstadijumi hands over
' the form and must run before the report does, because every event handler reads the form's
' controls through VecākForma. DataInitialize registers the bound fields and fills the static
' labels from three sources: the form, stored settings read by key through GetAtslega, and the
' Nauda, Personal and Account tables on the shared DBcnn connection. FetchData then emits one
' detail record per row of the form's IGrid1, counted by myRinda, and ReportStart passes the
' report to arDruka.arSetPortrets. Each handler reports failures to ErrorSystem.Kluda together
' with Erl, the numeric line label that was reached.
Imports System.Data.OleDb
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support


Public Class arrekins12
    ''' <summary>
    ''' Form the report reads from. It stays Nothing until Uzstadijumi runs, so any handler that
    ''' fires earlier fails at its first access and drops to its Kluda handler.
    ''' </summary>
    Private VecākForma As Frmrekins
    ''' <summary>
    ''' Zero-based index of the next IGrid1 row that FetchData will emit; it starts at 0 and
    ''' advances by one per emitted record.
    ''' </summary>
    Dim myRinda As Integer
#Region " Uzstādījumi "

    ''' <summary>
    ''' Stores the parent form for the event handlers; the caller must pass a Frmrekins instance
    ''' before the report runs.
    ''' </summary>
    Public Function Uzstadijumi(ByVal f As Form) As Boolean

        ' CType throws InvalidCastException for any other form type, and passing Nothing leaves
        ' VecākForma as Nothing.
        VecākForma = CType(f, Frmrekins)   ' Iestata formas norādi

    End Function

#End Region

    ''' <summary>
    ''' Runs before any records are fetched and sets everything outside the detail band. The top
    ''' margin is the rekins-briva-augsa-cm setting multiplied by 0.3937 to turn centimetres into
    ''' inches, so 3 gives 1.1811. The amount in words splits the IGrid2 row 3 SummaVAL total into
    ''' whole and fractional parts: 123.45 prints the English words for 123, the currency name, 45
    ''' and the cents name, while -12.30 adds a Minus prefix and prints 30. A Postenis of -1 in
    ''' IGrid2 row 2 prints a dash in place of the VAT rate and both VAT amounts.
    ''' </summary>
    Private Sub arrekins12_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

        ' Running totals over all IGrid1 rows; Atlaide adds absolute values, so a discount counts
        ' the same whether stored negative or positive. A blank or non-numeric cell makes CDec
        ' throw, which jumps to Kluda and leaves the later labels unfilled. The account loop
        ' further down stops at the first Konts with Sinan = 1 and Tips = 2 whose setting, named
        ' with the Pazime suffix, equals 1. If none matches, myKonts keeps the last row read, or
        ' stays empty when there are no rows.
        Dim myDaudzums, mySumma, mySummaVAL, myAtlaide As Decimal
10:     On Error GoTo Kluda

31:     Dim myRindasAugstumsMm As Decimal
32:     Dim myCurrencyString As String = "", myCurrencyCentsString As String = ""
33:     Dim myKonts As String = ""

40:
41:     Dim myRindasSkaits As Integer
42:     Using myCnnCmd As New OleDb.OleDbCommand("", DBcnn)
43:         Dim myReader As OleDb.OleDbDataReader

49:         Label60.Text = "Line Total, " & Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta")

50:         Label25.Text = IIf(CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-payer"))) = 1, "Buyer/pircējs", "Payer/maksātājs")

51:         myRindasAugstumsMm = CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-briva-augsa-cm")))

60:         myRindasAugstumsMm = myRindasAugstumsMm * 0.3937D

70:         Me.PageSettings.Margins.Top = myRindasAugstumsMm

            '' Pievieno nepieciešamos laukus

200:        Me.Fields.Add("1")
211:        Me.Fields.Add("2")
214:        Me.Fields.Add("5")
215:        Me.Fields.Add("6")
216:        Me.Fields.Add("7")
217:        Me.Fields.Add("8")
218:        Me.Fields.Add("Unit")

220:        For myRindasSkaits = 0 To VecākForma.IGrid1.Rows.Count - 1
230:            myDaudzums = myDaudzums + CDec(VecākForma.IGrid1.Cells(myRindasSkaits, "Daudzums").Value)                  ' Daudzums
240:            mySumma = mySumma + CDec(VecākForma.IGrid1.Cells(myRindasSkaits, "Summa").Value)                            ' Summa
290:            myAtlaide = myAtlaide + Math.Abs(CDec(VecākForma.IGrid1.Cells(myRindasSkaits, "Atlaide").Value))                     ' Atlaide
301:            mySummaVAL = mySummaVAL + CDec(VecākForma.IGrid1.Cells(myRindasSkaits, "SummaVAL").Value)                  ' Kopā
320:        Next myRindasSkaits


400:        ''===============================================================================================
            ''                             VĀRDĪGĀ KOPSUMMA
            ''===============================================================================================

401:        If VecākForma.cb_CurrencyCode.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta") Then
402:            If VecākForma.cb_CurrencyCode.Text = "LVL" Then myCurrencyString = "lati" Else myCurrencyString = "<I>euro</I>"
403:            If VecākForma.cb_CurrencyCode.Text = "LVL" Then myCurrencyCentsString = "santīmi" Else myCurrencyCentsString = "cents(-i)"
404:        Else
410:            myCnnCmd.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"     ' Nolasa detaļu datus
                ' Reached only when the document currency differs from the balance currency. The
                ' names then come from the Nauda row for that code, and both strings stay empty
                ' when no row matches. When the currencies match, LVL gives lati and santīmi and
                ' any other code gives euro and cents. OleDb binds ? placeholders by position, so
                ' the parameter name is not matched against the SQL.
                myCnnCmd.Parameters.AddWithValue("@Kods", VecākForma.cb_CurrencyCode.Text)
411:            myReader = myCnnCmd.ExecuteReader()

420:            If myReader.Read Then
430:                myCurrencyString = CStr(myReader("Nosaukums"))
440:                myCurrencyCentsString = CStr(myReader("Sika"))
450:            End If
460:            myReader.Close()
                ' Cleared because the same command object is reused for the Personal and Account
                ' queries, which are built without placeholders.
                myCnnCmd.Parameters.Clear()
470:        End If
            ''===============================================================================================

            If Zalktis_Citi.Dažādi.ExistFile(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-bilde")) Then
490:            Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-bilde"))
499:        End If

            ''----------------------------------------------------------------------------------
            ''                                               SERVICES
            ''----------------------------------------------------------------------------------
510:        If (VB6.GetItemData(VecākForma.cb_InvoiceTips, VecākForma.cb_InvoiceTips.SelectedIndex) = 9) Then
530:            Label7.Text = "Saņēmējs:"
540:            Label25.Text = "Piegādātājs:"
541:        End If

            ''----------------------------------------------------------------------------------

555:        Label23.Text = "Unit Price," & VecākForma.cb_CurrencyCode.Text
556:        Label59.Text = "Cena," & VecākForma.cb_CurrencyCode.Text
557:        Label24.Text = "Line Total," & VecākForma.cb_CurrencyCode.Text                  ' Rindas summa BEZ PVN      
558:        Label29.Text = "Rinda kopā," & VecākForma.cb_CurrencyCode.Text                  ' Rindas summa BEZ PVN      

559:        Label60.Text = "Line Total," & Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta")                  ' Rindas summa BEZ PVN      
560:        Label30.Text = "Rinda kopā," & Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta")                  ' Rindas summa BEZ PVN      

            '-----------------------------------------------------------------------------------
            ''                                                   Galva
591:        Label3.Text = VecākForma.DateTimePicker1.Value.ToString("dd.MM.yyyy")
600:        Label5.Text = VecākForma.cb_Serial.Text & " " & VecākForma.tb_DocNr.Text
601:        TextBox2.Text = VecākForma.txt_Note.Text

            ' Uzraksta piegādātāja nosaukumu
610:        TextBox6.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
611:        Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
612:        Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
613:        Label22.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")

            ' Uzraksta pircēja nosaukumu

620:        If Not VecākForma.cbx_Klients.SelectedIndex = -1 Then

640:            myCnnCmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & CInt(VecākForma.cbx_Klients.SelectedValue)     ' Nolasa detaļu datus
641:            myReader = myCnnCmd.ExecuteReader()

650:            If myReader.Read Then

670:                Label37.Text = Convert.ToString(myReader("Name")) & " " & Convert.ToString(myReader("Vards"))

680:                Label40.Text = Convert.ToString(myReader("Adressstreet")) & ", " & Convert.ToString(myReader("Adresscity")) & ", " & Convert.ToString(myReader("Pastaindekss"))  ' Adrese

690:                If CInt(myReader("Tips")) = KlientsTipi.JuridiskaPersona Then ' Ir klients
                        ' Clients of type KlientsTipi.JuridiskaPersona always show their NmrNr
                        ' value.
                        Label38.Text = Convert.ToString(myReader("NmrNr"))
                    Else
                        ' For any other type, NmrNr prints only when RaditPKrekinos is 1; a DBNull
                        ' in that column makes CInt throw and ends DataInitialize through Kluda.
                        If CInt(myReader("RaditPKrekinos")) = 1 Then
                            Label38.Text = Convert.ToString(myReader("NmrNr"))  ' Ir personas kods
                        Else
                            ' Blanked so the label prints nothing when the flag is off.
                            Label38.Text = ""
                        End If
                    End If

700:                Label39.Text = Convert.ToString(myReader("PvnNr"))  ' Ir PVN Nr
750:            End If

760:            myReader.Close()
780:        End If

            ''----------------------------------------------------------------------------------------------
            ''                                                                               PVN

810:        Label68.Text = "VAT / PVN " & CStr(IIf(Val(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", CStr(VecākForma.IGrid2.Cells(2, "Postenis").Value))) & " %"

819:        Label35.Text = IIf(Val(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", VecākForma.IGrid2.Cells(2, "SummaVAL").Text)
820:        Label69.Text = IIf(Val(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", VecākForma.IGrid2.Cells(2, "SummaBIL").Text)

            ' VatFree
821:        If CDec(VecākForma.IGrid2.Cells(0, "SummaVAL").Value) = 0 Then
822:            Label33.Text = ""
823:            Label90.Text = ""
824:            Label96.Text = ""

825:        Else
826:            Label33.Text = VecākForma.IGrid2.Cells(0, "SummaVAL").Text
827:            Label90.Text = VecākForma.IGrid2.Cells(0, "SummaBIL").Text
828:        End If

830:        Label32.Text = VecākForma.IGrid2.Cells(3, "SummaVAL").Text
840:        Label34.Text = VecākForma.IGrid2.Cells(1, "SummaVAL").Text

            ''===============================================================================================
            ''                             vārdīga kopsumma
            ''===============================================================================================

850:        If IsNumeric(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) Then
851:            RichTextBox1.Html = "<font size=""2""> " & CStr(IIf(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) < 0, "Minus ", "")) & _
                Zalktis_Citi.Dažādi.NumberToTextEN(Math.Abs(Fix(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value)))) & " " & _
                myCurrencyString & " " & Format((Math.Abs(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) - Fix(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value))) * 100), "00") & " " & myCurrencyCentsString & "</font>"
852:        Else
853:            RichTextBox1.Html = ""
854:        End If
            ''===============================================================================================

859:
860:        Label71.Text = VecākForma.IGrid2.Cells(3, "SummaBIL").Text
861:        Label67.Text = VecākForma.IGrid2.Cells(1, "SummaBIL").Text

            ''----------------------------------------------------------------------------------------------
880:        myCnnCmd.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"  ' atlasa visu kontu sarakstu
881:        myReader = myCnnCmd.ExecuteReader()

890:        While myReader.Read

900:            myKonts = Trim(CStr(myReader("konts")))
910:            If "1" = Zalktis_DB.DatuIegūšana.GetAtslega(myKonts & "Pazime") Then
920:                Exit While
                End If

950:        End While
960:        myReader.Close()

1270:   End Using

1754:   If VecākForma.cb_Bankasrekviziti.SelectedIndex = 0 Then
1755:       Label16.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti")
1756:   ElseIf VecākForma.cb_Bankasrekviziti.SelectedIndex = 1 Then
1757:       Label16.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti1")
1758:   ElseIf VecākForma.cb_Bankasrekviziti.SelectedIndex = 2 Then
1759:       Label16.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti2")
1760:   End If
1761:   If Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti-trekninasana")) = 1 Then Label16.Font = New GrapeCity.ActiveReports.Document.Drawing.Font(Label16.Font, GrapeCity.ActiveReports.Document.Drawing.FontStyle.Bold)

1800:   If VecākForma.DateTimePicker2.Checked Then
1810:       Label15.Text = VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy.")
1820:   Else
1830:       Label15.Text = ""
1840:       Label14.Text = ""
1850:   End If

2900:   LabelP01.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-invoice-paraksts-01rinda")
2910:   LabelP02.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-invoice-paraksts-02rinda")
2920:   LabelP03.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-invoice-paraksts-03rinda")
2930:   LabelP04.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-invoice-paraksts-04rinda")
2940:   LabelP11.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-invoice-paraksts-11rinda")
2950:   LabelP12.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-invoice-paraksts-12rinda")
2960:   LabelP13.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-invoice-paraksts-13rinda")
2970:   LabelP14.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-invoice-paraksts-14rinda")

9000:   Exit Sub
' An error anywhere above lands here, is logged with the Erl label and is cleared, and the method
' ends. The later steps are therefore skipped, such as the bank details chosen by
' cb_Bankasrekviziti index 0 to 2, the due date and the signature lines. An index outside 0 to 2
' also leaves Label16 unchanged, and an unchecked DateTimePicker2 blanks both the due date and its
' caption Label14.
Kluda:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arrekins12", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Called repeatedly by the report engine, which keeps asking for records while EOF stays
    ''' False. With 3 grid rows, the calls at myRinda 0, 1 and 2 emit records numbered 1, 2 and 3.
    ''' The fourth call finds 2 &lt; 3 and sets EOF. The field names used here must match those
    ''' registered in DataInitialize.
    ''' </summary>
    Private Sub arrekins12_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo Kluda

20:
30:     eArgs.EOF = False                                                                   ' To skaita līdz EOF ir patiess

        '--------------------------------------------------------------------------------------------------------------------------
50:     If VecākForma.IGrid1.Rows.Count - 1 < myRinda Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
        '--------------------------------------------------------------------------------------------------------------------------

110:    Me.Fields("1").Value = myRinda + 1
120:    Me.Fields("2").Value = VecākForma.IGrid1.Cells(myRinda, "Nosaukums").Value
131:    Me.Fields("5").Value = VecākForma.IGrid1.Cells(myRinda, "Daudzums").Value
140:    Me.Fields("6").Value = VecākForma.IGrid1.Cells(myRinda, "Cena").Value
170:    Me.Fields("7").Value = VecākForma.IGrid1.Cells(myRinda, "SummaVAL").Value
180:    Me.Fields("8").Value = VecākForma.IGrid1.Cells(myRinda, "SummaBIL").Value
190:    Me.Fields("Unit").Value = VecākForma.IGrid1.Cells(myRinda, "Vieniba").Value

220:    myRinda = myRinda + 1

9000:   Exit Sub
' Besides logging, this sets EOF to True, so a failing row ends the detail band instead of being
' requested again.
Kluda:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arrekins12", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub
    ''' <summary>
    ''' Runs when the report starts and passes the report to arDruka.arSetPortrets.
    ''' </summary>
    Private Sub arrekins12_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

10:     On Error GoTo Kluda

100:    Call Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
' Unlike the other two handlers, this one builds the source name by reflection from the declaring
' type's full name and the method name, rather than passing a literal.
Kluda:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
