' Fills an invoice section report from the parent form's state (Vecākforma) and from stored
' settings read through GetAtslega. ReportStart runs first and hands the report to
' arDruka.arSetPortrets. DataInitialize then sets the top margin and fills the header, company,
' client, carrier, totals, amount-in-words, posting and barcode text, running its lookups through
' one OleDbCommand on DBcnn and declaring the bound field names. The report engine then calls
' FetchData repeatedly, and each call copies one IGrid1 row into those fields until it sets EOF.
' Each handler passes any error to Kluda and clears it, so a failure ends only that handler.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_Citi.ErrorSystem
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_DAL.DAL

Partial Public Class arunirekins
  Inherits GrapeCity.ActiveReports.SectionReport

  ''' <summary>
  ''' An error raised by arSetPortrets is passed to Kluda with the report and event names and then
  ''' cleared, so report generation still goes on.
  ''' </summary>
  Private Sub arunirekins_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
    '10:
    On Error GoTo ErrorHandler
    '100:
    arDruka.arSetPortrets(Me)
    '9000:
    Exit Sub
ErrorHandler:
    '9030:
    Kluda("arunirekins", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
    '9040:
    Err.Clear()
  End Sub

  ''' <summary>
  ''' Runs once before any FetchData call and must add the eight field names that FetchData writes.
  ''' The first error jumps to ErrorHandler, so every label after the failing step keeps its
  ''' designer value.
  ''' </summary>
  Private Sub arunirekins_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
    Dim summa As Decimal
    Dim p_kopa As Decimal
    '10:
    On Error GoTo ErrorHandler
    '31:
    '32:
    Dim briva_augsa As Decimal
    ' Hold the currency's main-unit and fractional-unit names. They are assigned twice below, and
    ' the second assignment is the one Label2 uses. Label2 prints "Mīnus " when Int of the IGrid2
    ' row 3 total is below zero, then the whole part through CipariToTekstsLv, then this unit, the
    ' two-digit fraction and the fractional unit. For example, 123.45 gives fraction
    ' Abs(123.45-123)*100 = "45", and -12.30 gives "Mīnus ", then "30".
    Dim Vecākstāv1 As String = ""
    Dim Vecākstāv2 As String = ""
    '33:
    Dim pirmais_vecākais_account As String = ""
    '40:
    '41:
    Dim i As Integer
    ' Collects the posting text shown in TextBox2.
    Dim unikums As String = ""
    '42:
    Dim c As New OleDbCommand("", DBcnn)
    ' rd stays Nothing until the first query, which the handler checks. The top margin that
    ' follows comes from a centimetre setting: CInt rounds it to whole centimetres before 0.3937
    ' converts it to inches, so "2.6" becomes 3 and then 1.1811.
    Dim rd As OleDbDataReader
    '43:
    '50:
    briva_augsa = CInt(Val(GetAtslega("rekins-briva-augsa-cm")))
    '60:
    briva_augsa = briva_augsa * 0.3937D
    '70:
    PageSettings.Margins.Top = briva_augsa
    '100:
    Label77.Text = GetAtslega("rekins-izd-paraksts-1rinda")
    '110:
    Label78.Text = GetAtslega("rekins-vards-uzv")
    '120:
    Label79.Text = GetAtslega("rekins-izd-paraksts-2rinda")
    '130:
    Label80.Text = GetAtslega("rekins-izd-paraksts-3rinda")
    '140:
    Label81.Text = GetAtslega("rekins-san-paraksts-1rinda")
    '150:
    Label82.Text = GetAtslega("rekins-san-paraksts-2rinda")
    '160:
    Label97.Text = GetAtslega("rekins-san-paraksts-3rinda")
    '170:
    Label98.Text = GetAtslega("rekins-san-paraksts-4rinda")
    '180:
    TextBox1.Text = GetAtslega("rekins-apaksdala-teksts") & GetAtslega("rekins-apaksdala-teksts1")
    '200:
    Fields.Add("Kods")
    '211:
    Fields.Add("Nosaukums")
    '212:
    Fields.Add("PVN%")
    '213:
    Fields.Add("Vieniba")
    '214:
    Fields.Add("Daudzums")
    '215:
    Fields.Add("Cena")
    '216:
    Fields.Add("SummaVAL")
    '217:
    Fields.Add("SummaBIL")
    '220:
    For i = 0 To Vecākforma.IGrid1.Rows.Count - 1
      '230:
      p_kopa += CDec(Vecākforma.IGrid1.Cells(i, "Daudzums").Value)
      '301:
      summa += CDec(Vecākforma.IGrid1.Cells(i, "SummaVAL").Value)
      '320:
    Next i
    '400:
    '401:
    If Vecākforma.Combo3.Text = Sistēmdati.BilancesValuta Then
      '402:
      If Vecākforma.Combo3.Text = "LVL" Then
        ' When the invoice currency equals the balance currency, the unit words are fixed: LVL
        ' gets lati/santīmi and any other code gets the italic-tagged euro and cents.
        Vecākstāv1 = "lati"
      Else
        Vecākstāv1 = "<I>euro</I>"
      End If
      '403:
      If Vecākforma.Combo3.Text = "LVL" Then
        Vecākstāv2 = "santīmi"
      Else
        Vecākstāv2 = "cents(-i)"
      End If
      '404:
    Else
      '410:
      c.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
      ' For any other currency, both names come from the Nauda row whose Kods is the selected
      ' code, and they stay empty when no row matches. Clearing first leaves exactly one
      ' parameter, because OLE DB binds ? by position.
      c.Parameters.Clear()
      c.Parameters.AddWithValue("@Kods", Vecākforma.Combo3.Text)
      '411:
      rd = c.ExecuteReader
      '420:
      If rd.Read Then
        '430:
        Vecākstāv1 = rd("Nosaukums")
        '440:
        Vecākstāv2 = rd("Sika")
        '450:
      End If
      '460:
      rd.Close()
      ' Cleared so that later queries on the same command, which have no placeholder, carry no
      ' leftover parameter.
      c.Parameters.Clear()
      '470:
    End If
    '480:
    If ExistFile(GetAtslega("rekins-bilde")) Then
      '490:
      Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(GetAtslega("rekins-bilde"))
      '500:
    End If
    '510:
    Label1.Text = Vecākforma.Combo101.Text & " Nr." & Vecākforma.Combo1.Text & " " & Vecākforma.txtFields.Text
    '520:
    Label60.Text = "Summa, " & Vecākforma.Combo3.Text
    '529:
    If Vecākforma.Combo6.SelectedIndex = -1 Then ComboIeraksts.SetComboIerakstsID(Vecākforma.Combo6, -1)
    ' When nothing is selected, SetComboIerakstsID is called with -1 before the item at
    ' SelectedIndex is read. The carrier block runs only when that item's ItemData is not -1, and
    ' its registration number comes from a parameterised Personal lookup.
    Dim objekts As ComboIeraksts
    '530:
    objekts = Vecākforma.Combo6.Items(Vecākforma.Combo6.SelectedIndex)
    '540:
    If objekts.ItemData <> -1 Then
      '541:
      Dim pvnnr1 As String = SelectScalar(Me.Name, "SELECT NMRNR FROM Personal WHERE PersonalID = @PersonalID",
                                                   New String() {"@PersonalID"},
                                                   New Object() {objekts.ItemData})
      '550:
      TextBox7.Text = "Pārvadātājs:" & objekts.ToString & ", reģ.Nr." & pvnnr1 & ", " & Environment.NewLine &
                      "Transportlīdzekļa v.reģ.nr.:" & Vecākforma.Combo12.Text & "," & Environment.NewLine &
                      "Šoferis: " & Vecākforma.Combo13.Text
      '560:
    End If

    ' Lists up to three extra IGrid2 rows, each only if visible, as "Postenis = 0.00 code". Later
    ' rows are prefixed with a newline, so a hidden row 0 makes the text start with one. IIf
    ' evaluates both branches, so hidden rows' SummaVAL values are still converted with CDec.
    Label6.Text = IIf(Vecākforma.IGrid2.Rows(0).Visible, Vecākforma.IGrid2.Cells(0, "Postenis").Value & " = " & CDec(Vecākforma.IGrid2.Cells(0, "SummaVAL").Value).ToString("0.00") & " " & Vecākforma.Combo3.Text, "") &
                  IIf(Vecākforma.IGrid2.Rows(1).Visible, Environment.NewLine & Vecākforma.IGrid2.Cells(1, "Postenis").Value & " = " & CDec(Vecākforma.IGrid2.Cells(1, "SummaVAL").Value).ToString("0.00") & " " & Vecākforma.Combo3.Text, "") &
                  IIf(Vecākforma.IGrid2.Rows(2).Visible, Environment.NewLine & Vecākforma.IGrid2.Cells(2, "Postenis").Value & " = " & CDec(Vecākforma.IGrid2.Cells(2, "SummaVAL").Value).ToString("0.00") & " " & Vecākforma.Combo3.Text, "")
    Dim parskatsumma As Decimal
    ' Adds rows 0–2 whether or not they are visible.
    parskatsumma = CDec(Vecākforma.IGrid2.Cells(0, "SummaVAL").Value) + CDec(Vecākforma.IGrid2.Cells(1, "SummaVAL").Value) +
                   CDec(Vecākforma.IGrid2.Cells(2, "SummaVAL").Value)
    Label69.Text = parskatsumma.ToString("0.00")
    '577:
    If Vecākforma.Combo3.Text <> Sistēmdati.BilancesValuta Then
      '578:
      Label99.Text = "Summa, " & Sistēmdati.BilancesValutaKods
      ' For a foreign currency, a bordered balance-currency column is shown, with the rows 0–2
      ' SummaBIL sum and the row 3 SummaBIL text.
      Label99.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
      Label99.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
      Label99.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
      '581:
      Dim summaBilance As Decimal
      summaBilance = CDec(Vecākforma.IGrid2.Cells(0, "SummaBIL").Value) + CDec(Vecākforma.IGrid2.Cells(1, "SummaBIL").Value) + CDec(Vecākforma.IGrid2.Cells(2, "SummaBIL").Value)
      Label102.Text = summaBilance.ToString("0.00")
      '582:
      Label103.Text = Vecākforma.IGrid2.Cells(3, "SummaBIL").Text
      '583:
      Shape1.Visible = True
      '584:
      Line87.Visible = True
      '585:
      Shape3.Visible = True
      '586:
      Line83.Visible = True
      '589:
      Line86.Visible = True
      '590:
      Field12.Visible = True
      '591:
      Field13.Visible = True
    End If
    '600:
    If Trim(Vecākforma.Combo8.Text) = "" Then
      '610:
      Label11.Text = ""
      ' An empty Combo8 blanks both its caption and its value; a filled one sets only the value.
      TextBox4.Text = ""
      '620:
    Else
      '630:
      TextBox4.Text = Trim(Vecākforma.Combo8.Text)
      '640:
    End If
    '650:
    If Trim(Vecākforma.Combo9.Text) = "" Then
      '660:
      Label29.Text = ""
      ' Same rule for Combo9: when it is filled, Label29 keeps its designer text. Label3 then
      ' joins the year, the literal ".gada ", the day and Menesis of the month number.
      TextBox5.Text = ""
      '670:
    Else
      '680:
      TextBox5.Text = Trim(Vecākforma.Combo9.Text)
      '690:
    End If
    '700:
    Label3.Text = "Datums: " & Vecākforma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(Vecākforma.DateTimePicker1.Value.Month)
    '720:
    Label19.Text = GetAtslega("Company")
    '731:
    Label20.Text = GetAtslega("NMR")
    '742:
    Label21.Text = GetAtslega("PVN")
    '753:
    Label22.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")
    '754:
    If Vecākforma.ComboBox4.SelectedIndex = 0 Then
      '755:
      Label14.Text = GetAtslega("frmrekins_bankas_rekviziti")
      '756:
    ElseIf Vecākforma.ComboBox4.SelectedIndex = 1 Then
      '757:
      Label14.Text = GetAtslega("frmrekins_bankas_rekviziti1")
      '758:
    ElseIf Vecākforma.ComboBox4.SelectedIndex = 2 Then
      '759:
      Label14.Text = GetAtslega("frmrekins_bankas_rekviziti2")
      '760:
    End If
    '761:
    If Val(GetAtslega("frmrekins_bankas_rekviziti-trekninasana")) = 1 Then
      ' Label14 got one of three bank-detail settings by ComboBox4 index 0–2, and any other index
      ' keeps its designer text. A setting value of 1 makes it bold by copying the font with the
      ' Bold style.
      Label14.Font = New GrapeCity.ActiveReports.Document.Drawing.Font(Label14.Font, GrapeCity.ActiveReports.Document.Drawing.FontStyle.Bold)
    End If
    '762:
    If Vecākforma.ComboBox1.SelectedIndex <> -1 Then
      '770:
      c.CommandText = "Select * FROM Personal WHERE PersonalID = " & ComboIeraksts.IegūtComboIerakstsID(Vecākforma.ComboBox1)
      '781:
      rd = c.ExecuteReader
      '790:
      If rd.Read Then
        '800:
        Label37.Text = rd("Name") & " " & rd("Vards")
        '810:
        Label40.Text = rd("Adressstreet") & ", " & rd("Adresscity") & ", " & rd("Pastaindekss")
        '820:
        If CInt(rd("Tips")) = KlientsTipi.JuridiskaPersona Then
          ' For a legal person, the registration number is always printed.
          Label38.Text = rd("NmrNr")
        Else
          ' For other client types it is printed only when RaditPKrekinos is 1.
          If CInt(rd("RaditPKrekinos")) = 1 Then
            Label38.Text = rd("NmrNr")
          Else
            Label38.Text = ""
          End If
        End If
        '830:
        Label39.Text = rd("PvnNr")
        '840:
        Label34.Text = rd("BankName")
        '850:
        Label35.Text = rd("Bankcode")
        '860:
        Label36.Text = rd("konts1")
        '870:
      End If
      '880:
      rd.Close()
      '881:
    End If
    '1400:
    '1401:
    If Vecākforma.Combo3.Text = GetAtslega("Bilancesvaluta") Then
      '1402:
      If Vecākforma.Combo3.Text = "LVL" Then
        ' Recomputes the unit names against the "Bilancesvaluta" setting rather than Sistēmdati,
        ' this time with plain "euro", and overwrites the earlier values.
        Vecākstāv1 = "lati"
      Else
        Vecākstāv1 = "euro"
      End If
      '1403:
      If Vecākforma.Combo3.Text = "LVL" Then
        Vecākstāv2 = "santīmi"
      Else
        Vecākstāv2 = "cents(-i)"
      End If
      '1404:
    Else
      '1410:
      c.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
      ' Same Nauda lookup as above. If no row matches, the values from the first block remain.
      c.Parameters.Clear()
      c.Parameters.AddWithValue("@Kods", Vecākforma.Combo3.Text)
      '1411:
      rd = c.ExecuteReader
      '1420:
      If rd.Read Then
        '1430:
        Vecākstāv1 = rd("Nosaukums")
        '1440:
        Vecākstāv2 = rd("Sika")
        '1450:
      End If
      '1460:
      rd.Close()
      ' Clears the parameters for the unparameterised account query that follows. That loop stops
      ' at the first Sinan=1, Tips=2 account whose "<konts>Pazime" setting is "1"; otherwise it
      ' keeps the last account read, or "" when none is read.
      c.Parameters.Clear()
      '1470:
    End If
    '1480:
    Label2.Text = "Summa vārdiem: " & IIf(Int(CDec(Vecākforma.IGrid2.Cells(3, "SummaVAL").Value)) < 0, "Mīnus ", "") & CipariToTekstsLv(CDec(Vecākforma.IGrid2.Cells(3, "SummaVAL").Value)) &
                  " " & Vecākstāv1 & " " & Format(Math.Abs(CDec(Vecākforma.IGrid2.Cells(3, "SummaVAL").Value) - Fix(CDec(Vecākforma.IGrid2.Cells(3, "SummaVAL").Value))) * 100, "00") &
                  " " & Vecākstāv2
    '1882:
    Label93.Text = Vecākforma.Combo5.Text & If(Vecākforma.DateTimePicker2.Checked, "; līdz: " & Vecākforma.DateTimePicker2.Value.ToString("dd.MM.yyyy."), "")
    '1883:
    TextBox3.Text = Vecākforma.Text1.Text
    '1909:
    Label71.Text = Vecākforma.IGrid2.Cells(3, "SummaVAL").Text
    '912:
    c.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
    '913:
    rd = c.ExecuteReader
    '914:
    Do While rd.Read
      '915:
      pirmais_vecākais_account = Trim(rd("konts"))
      '921:
      If "1" = GetAtslega(pirmais_vecākais_account & "Pazime") Then
        '920:
        Exit Do
      End If
      '950:
    Loop
    '960:
    rd.Close()
    '980:
    '990:
    '1000:
    '1010:
    If Val(GetAtslega("rekins-radit-kontejumu")) = 1 Then
      '1020:
      If Vecākforma.hronoidentifikācija <> -1 Then
        '1030:
        If Val(GetAtslega("rekins-radit-unik0-vai-gada1")) = 0 Then unikums = "Unik.kārtas.nr." & Vecākforma.hronoidentifikācija
        '1040:
        If Val(GetAtslega("rekins-radit-unik0-vai-gada1")) = 1 Then
          '1050:
          c.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = " & Vecākforma.hronoidentifikācija
          '1060:
          unikums = "Gada.kārtas.nr." & c.ExecuteScalar
          '1070:
        End If
      Else
        ' With no hronoidentifikācija (-1), a blank-numbered header is printed: setting 0 gives
        ' the unique form and any other value the yearly form. With an id, 0 gives
        ' "Unik.kārtas.nr.<id>", 1 gives Hrono.GadaID, and other values leave the header empty.
        If Val(GetAtslega("rekins-radit-unik0-vai-gada1")) = 0 Then
          unikums = "Unik.kārtas.nr. ____"
        Else
          unikums = "Gada.kārtas.nr. ____"
        End If
        '1080:
      End If
      '1090:
      '1100:
      For i = 0 To Vecākforma.IGrid1.Rows.Count - 1
        '1110:
        unikums &= vbCrLf & "D" & Vecākforma.IGrid1.Cells(i, "Debets").Value &
                   " " & "K" & Vecākforma.IGrid1.Cells(i, "Kredits").Value &
                   " " & Vecākforma.IGrid1.Cells(i, "SummaBIL").Text
        '1200:
      Next i
      '1220:
      If CInt(Vecākforma.IGrid2.Rows(0).Tag) <> -1 Then
        ' IGrid2 rows 0–2 join the posting list only when their Tag is not -1, in the same
        ' "D<Debets> K<Kredits> <SummaBIL>" form as the IGrid1 lines.
        unikums &= vbCrLf & "D" & Vecākforma.IGrid2.Cells(0, "Debets").Value &
                           " " & "K" & Vecākforma.IGrid2.Cells(0, "Kredits").Value &
                           " " & Vecākforma.IGrid2.Cells(0, "SummaBIL").Text
      End If
      '1230:
      If CInt(Vecākforma.IGrid2.Rows(1).Tag) <> -1 Then
        unikums &= vbCrLf & "D" & Vecākforma.IGrid2.Cells(1, "Debets").Value &
                           " " & "K" & Vecākforma.IGrid2.Cells(1, "Kredits").Value &
                           " " & Vecākforma.IGrid2.Cells(1, "SummaBIL").Text
      End If
      '1240:
      If CInt(Vecākforma.IGrid2.Rows(2).Tag) <> -1 Then
        unikums &= vbCrLf & "D" & Vecākforma.IGrid2.Cells(2, "Debets").Value &
                           " " & "K" & Vecākforma.IGrid2.Cells(2, "Kredits").Value &
                           " " & Vecākforma.IGrid2.Cells(2, "SummaBIL").Text
      End If
      '1250:
      TextBox2.Text = unikums
    Else
      ' With postings turned off, the box stays empty.
      TextBox2.Text = ""
      '1260:
    End If
    '1270:
    c.Dispose()

    ' The barcode text joins the "komunrekins-zirokods" setting, the trimmed document text and the
    ' total, separated by "/". It is set only when "komunrekins-svitrkods-on" is exactly "1".
    If GetAtslega("komunrekins-svitrkods-on") = "1" Then
      Barcode1.Text = GetAtslega("komunrekins-zirokods") & "/" & Vecākforma.txtFields.Text.Trim & "/" & Vecākforma.IGrid2.Cells(3, "SummaVAL").Text
    Else
      Barcode1.Text = ""
    End If
    '9000:
    Exit Sub
' Reached on any error in DataInitialize. The remaining steps are skipped, and cleanup follows the
' report to Kluda.
ErrorHandler:
    '9030:
    Kluda("arunirekins", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
    '9040:
    Err.Clear()
    ' Closes a reader left open by a failed query and disposes the command. The command is
    ' disposed whether or not the normal path reached its own Dispose.
    If rd IsNot Nothing AndAlso Not rd.IsClosed Then rd.Close()
    If c IsNot Nothing Then c.Dispose()
  End Sub

  ''' <summary>
  ''' Called by the report engine for each detail record. Each call reads the IGrid1 row at position
  ''' ip and then adds one to ip. Once ip passes the last row index, EOF is set and the fields stay
  ''' untouched. A PVN% value of -1 is written as blank.
  ''' </summary>
  Private Sub arunirekins_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
    '10:
    On Error GoTo ErrorHandler
    '20:
    '30:
    eArgs.EOF = False
    '50:
    If ip > Vecākforma.IGrid1.Rows.Count - 1 Then
      '60:
      eArgs.EOF = True
      '70:
      Exit Sub
    End If
    '110:
    Fields("Kods").Value = Vecākforma.IGrid1.Cells(ip, "Kods").Value
    '120:
    Fields("Nosaukums").Value = Vecākforma.IGrid1.Cells(ip, "Nosaukums").Value
    '130:
    Fields("PVN%").Value = If(CInt(Vecākforma.IGrid1.Cells(ip, "PVN%").Value) = -1, "", Vecākforma.IGrid1.Cells(ip, "PVN%").Value)
    '131:
    Fields("Vieniba").Value = Vecākforma.IGrid1.Cells(ip, "Vieniba").Value
    '132:
    Fields("Daudzums").Value = Vecākforma.IGrid1.Cells(ip, "Daudzums").Value
    '140:
    Fields("Cena").Value = Vecākforma.IGrid1.Cells(ip, "Cena").Value
    '170:
    Fields("SummaVAL").Value = Vecākforma.IGrid1.Cells(ip, "SummaVAL").Value
    '180:
    Fields("SummaBIL").Value = Vecākforma.IGrid1.Cells(ip, "SummaBIL").Value
    '220:
    ip += 1
    '9000:
    Exit Sub
' Setting EOF after an error stops further fetching, so one bad row ends the detail list instead
' of repeating.
ErrorHandler:
    '9030:
    Kluda("arunirekins", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
    '9040:
    Err.Clear()
    '9060:
    eArgs.EOF = True
  End Sub

End Class
