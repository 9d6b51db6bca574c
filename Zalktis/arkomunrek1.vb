' Builds a printable utility invoice as an ActiveReports section report for the one document whose
' HronoID is held in ID. In DataInitialize the header is filled from settings and joined document,
' line and person rows, along with the bank account, the debt or overpayment note, the VAT footer,
' the total, the total in words, the conversion label and the barcode. It registers seven data
' fields and leaves the shared reader open on the document's type 1 lines. FetchData then reads
' those lines one per call into the fields, numbers them with a running counter, and closes the
' reader and command when the rows run out. ID must be set before the report runs.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arkomunrek1
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '''Nepieciešamie mainīgie
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  Dim cmd As New OleDb.OleDbCommand("", DBcnn)
  ''' <summary>
  ''' Used only for the scalar sum of the document's amounts, and disposed right after that query.
  ''' </summary>
  Dim cmd1 As New OleDb.OleDbCommand("", DBcnn)
  ''' <summary>
  ''' Shared by DataInitialize and FetchData: after DataInitialize it stays open on the line-item
  ''' query, and FetchData reads and closes it.
  ''' </summary>
  Dim dread As OleDb.OleDbDataReader
  ''' <summary>
  ''' Concatenated straight into every query as the HronoID filter, so it has to hold the document's
  ''' ID before DataInitialize fires.
  ''' </summary>
  Public ID As Integer

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  '''''''''''''''''''''''''''
  '''Datu sagatavošana atskaitei
  Private Sub arkomunrek1_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
    ' Holds the sum of the VAT lines first and is then overwritten with the document total, which
    ' also feeds the words, the conversion and the barcode.
    Dim f As Decimal
10: On Error GoTo ErrorHandler
30: PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait

40: Dim piezimes As String = ""
50: '''''''''''''''''''''''''''''''''''''''''''''''''''''
60: '''Noformējums
170: Label77.Text = DatuIegūšana.GetAtslega("frmkomunrek-paraksts2")
180: Label78.Text = DatuIegūšana.GetAtslega("frmkomunrek-paraksts")
181: TextBox1.Text = DatuIegūšana.GetAtslega("frmkomunrek-piezimes")
185: If Dažādi.ExistFile(DatuIegūšana.GetAtslega("frmkomunrek-bilde")) = True Then
186:   Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(DatuIegūšana.GetAtslega("frmkomunrek-bilde"))
187: End If
191: Label60.Text = "Summa, " & Sistēmdati.BilancesValuta
    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''Aizpilda datavotu laukus
200: Me.Fields.Add("1")
210: Me.Fields.Add("2")
220: Me.Fields.Add("3")
230: Me.Fields.Add("4")
240: Me.Fields.Add("5")
250: Me.Fields.Add("6")
251: Me.Fields.Add("7")
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''Apcerējas ievilkt norēķinu karti
260: cmd.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
270: dread = cmd.ExecuteReader
    ' The loop stops at the first account whose "Pazime" setting is "1". If none is flagged, konts
    ' keeps the last row's account, or stays empty when there are no rows, and the bank labels are
    ' read for that key.
    Dim konts As String = ""
280: While dread.Read = True
290:   konts = CStr(dread("Konts")).Trim
300:   If "1" = DatuIegūšana.GetAtslega(konts & "Pazime") Then
310:     Exit While
       End If
340: End While
350: dread.Close()
360: Label16.Text = DatuIegūšana.GetAtslega(konts & "banka")
370: Label17.Text = DatuIegūšana.GetAtslega(konts & "bankkods")
380: Label18.Text = DatuIegūšana.GetAtslega(konts & "Konts1")
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''Datu atlase un atskaites sakārtošana
400: cmd.CommandText = "SELECT * FROM Hrono, Hronokont, Personal " & _
       "WHERE Hrono.PersonalID = Personal.PersonalID AND Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & CStr(ID)
401: dread = cmd.ExecuteReader
402: dread.Read()
403: Dim datums As Date = CDate(dread("Datums"))
    '''Rēķina galviņa
410: Label5.Text = CStr(dread("DocNr"))
420: Label3.Text = CStr(CDate(dread("Datums")).Year) & ".gada" & " " & CDate(dread("Datums")).Day & "." & Dažādi.Menesis(CDate(dread("Datums")).Month)
430: Label19.Text = DatuIegūšana.GetAtslega("Company")
440: Label20.Text = DatuIegūšana.GetAtslega("NMR")
450: Label21.Text = DatuIegūšana.GetAtslega("PVN")
460: Label22.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")

470: Label37.Text = CStr(dread("Name")) & " " & CStr(dread("Vards"))
480: Label38.Text = CStr(dread("NmrNr"))
490: Label39.Text = CStr(dread("PvnNr"))
500: Label40.Text = CStr(dread("Adressstreet")) & ", " & CStr(dread("Adresscity")) & ", " & CStr(dread("Pastaindekss"))

510: Label4.Text = "Pakalpojuma sniegšanas periods: " & CStr(dread("Hrono.Rezerve3"))
511: Label29.Text = "Piezīmes: " & CStr(dread("Pamatojums"))
520: '----------------------------------------------------------------------
530: '''Parāds uz datumu
540: cmd1.CommandText = "SELECT SUM(SummaLVL) FROM Hrono, Hronokont " & _
       "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & CStr(ID)
550: Dim APMTR As Decimal = CDec(cmd1.ExecuteScalar)
560: cmd1.Dispose()
    '''''''''''''''''''''''''''''''''''''''''''''''''''
    '''Pārbauda vai norādīts konts preču un pakalpojumu parādu savākšanai komunālajos rēķinos
603: konts = DatuIegūšana.GetAtslega("komunrekparadkonts")
604: If konts <> "0" Then
       ' Balance of the configured account at the document date for the document's person. A
       ' positive value is shown as debt, so a debt of 10 on an invoice of 25 shows a total to pay
       ' of 35.
       Dim parāds As Decimal = DatuIegūšana.Saldo(konts, CDate(dread("Datums")), CInt(dread("Hrono.PersonalID")))
605:   If parāds > 0 Then
606:     TextBox2.Text = "Uz šo rēķina datumu jums ir parāds." _
           & vbCrLf & "Parāda summa: " _
           & Sistēmdati.BilancesValutaKods & " " & parāds.ToString("0.00") & " " & "." _
           & vbCrLf & "Pavisam kopā jāmaksā: " & Dažādi.Apalot(parāds + APMTR).ToString("0.00")
607:   Else
         ' For an overpayment of 30 on an invoice of 25, -parāds - APMTR is 5, which prints as a
         ' remaining overpayment. For an overpayment of 20, the result is -5, and Math.Abs prints
         ' 5 as a remaining debt.
         If parāds < 0 Then
608:       TextBox2.Text = "Uz šo rēķina datumu jums ir pārmaksa." _
           & vbCrLf & "Pārmaksas summa: " _
           & Sistēmdati.BilancesValutaKods & " " & (-parāds).ToString("0.00") _
           & System.Environment.NewLine _
           & If(-parāds - APMTR > 0, "Kopā ar šo rēķina summu jums atlikusī pārmaksa: " & Sistēmdati.BilancesValutaKods & (-parāds - APMTR).ToString("0.00"), _
                                           "Kopā ar šo rēķinu jums jāmaksā atlikušais parāds: " & Sistēmdati.BilancesValutaKods & Math.Abs(-parāds - APMTR).ToString("0.00"))
         Else
           ' A zero balance leaves the note empty.
           TextBox2.Text = ""
620:     End If

       End If
     Else
       ' A setting of "0" means no debt account is configured, so no balance is looked up.
       TextBox2.Text = ""
630: End If
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''Kājenē
    '''Nodokli
710: dread.Close()
711: piezimes = "Pievienotās vērtības nodoklis, t.sk." & vbCrLf
720: cmd.CommandText = "SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hronokont.Tips = 3 AND Hrono.HronoID = " & CStr(ID)
721: dread = cmd.ExecuteReader
730: While dread.Read()
740:   piezimes = piezimes & CStr(dread("Text")) & " % PVN likme - " & CDec(dread("SummaLVL")).ToString("0.00") & " " & Sistēmdati.BilancesValutaKods & vbCrLf
750:   f = f + CDec(dread("SummaLVL"))
770: End While
780: Label68.Text = piezimes
790: Label69.Text = f.ToString("0.00")
800: dread.Close()
    '''Kopējo summu
801: f = 0
810: cmd.CommandText = "SELECT SUM(SummaLVL) FROM Hrono, Hronokont " & _
       "WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & CStr(ID)
820: f = CDec(cmd.ExecuteScalar)
825: Label70.Text = "Kopējā summa, " & Sistēmdati.BilancesValuta
830: Label71.Text = f.ToString("0.00")
    '''Summu vārdos
840: Label73.Text = IIf(Int(f) < 0, "Mīnus ", "") & Dažādi.CipariToTekstsLv(f) & " " & IIf(Sistēmdati.BilancesValuta = "EUR", "euro", "lati") & " " & ((Math.Abs(f - Fix(f))) * 100).ToString("00") & " " & IIf(Sistēmdati.BilancesValuta = "EUR", "centi", "santīmi")
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''Pretējā valūtā
1300: cmd.CommandText = "SELECT * FROM Hrono, Hronokont " & _
       "WHERE Hrono.HronoID = Hronokont.HronoID AND Hronokont.Tips = 1 AND Hrono.HronoID = " & CStr(ID)
1310: dread = cmd.ExecuteReader
    '''Dod iespēju pārrēķināt cenas eiro rēķiniem
1000: Label11.Visible = False
    ' Both conversion labels start hidden. The two date checks below cover separate ranges, so at
    ' most one sets them. In the first range the total is divided by the rate shown on the label;
    ' for example, 70.28 / 0.702804 is about 99.9994. In the second range the total is multiplied
    ' by that rate.
    Label23.Visible = False
1010: If datums.Year = 2013 And datums.Month >= 10 And datums.Month <= 12 Then
1020:   Label11.Visible = True 'Pārrēķins
1030:   Label23.Visible = True 'Pārrēķins summaEUR
1040:   Label11.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
1050:   Label23.Text = Dažādi.Apalot(f / 0.702804D).ToString("0.00")
1060: End If
1110: If datums.Year = 2014 And datums.Month >= 1 And datums.Month <= 6 Then
1120:   Label11.Visible = True 'Pārrēķins
1130:   Label23.Visible = True 'Pārrēķins summaEUR
1140:   Label11.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
1150:   Label23.Text = Dažādi.Apalot(f * 0.702804D).ToString("0.00")
1160: End If
    ' The barcode joins the setting, the document number and the total with slashes, for example
    ' "X/123/45.60". Commas become dots so the amount keeps a dot separator whatever the culture's
    ' decimal mark.
    If DatuIegūšana.GetAtslega("komunrekins-svitrkods-on") = "1" Then Barcode1.Text = DatuIegūšana.GetAtslega("komunrekins-zirokods").Trim & "/" & Label5.Text.Trim & "/" & f.ToString("0.00").Replace(",", ".") Else Barcode1.Text = ""
9000: Exit Sub
' After logging through ErrorSystem.Kluda with the label from Erl(), the error is cleared and the
' sub returns normally. The report still runs with whatever labels were already set.
ErrorHandler:
    ' Before line 1310 an open reader belongs to an earlier query, not to the line items.
    If Erl() < 1000 AndAlso dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
9030: ErrorSystem.Kluda("arkomunrek1", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
  End Sub
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '''Datu atlase atskaitei
  Dim ku As Integer
  ''' <summary>
  ''' Runs once per detail row and advances the reader opened in DataInitialize. Field "1" is ku +
  ''' 1, so rows are numbered 1, 2, 3 in read order. ku starts at 0 for each report instance and is
  ''' never reset.
  ''' </summary>
  Private Sub arkomunrek1_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10: On Error GoTo ErrorHandler
20:
30: eArgs.EOF = False
    '''Ja rezultātu kopa beidzās
170: If dread.Read = False Then
180:   dread.Close()
181:   cmd.Dispose()
183:   eArgs.EOF = True
190:   Exit Sub
     End If
210: Me.Fields("1").Value = ku + 1

230: Me.Fields("2").Value = CStr(dread("Text"))
240: Me.Fields("3").Value = CStr(dread("Hronokont.Rezerve2"))

250: Me.Fields("4").Value = CDec(dread("DDaudzums"))
260: Me.Fields("5").Value = CDec(dread("Cena"))
261: Me.Fields("6").Value = CDec(dread("SummaLVL"))
262: Me.Fields("7").Value = CDec(dread("PVN"))

280: ku += 1
    'Beigas
9000: Exit Sub
' Any failure while reading a row is logged and then ends the data, rather than retrying the row.
ErrorHandler:
9030: ErrorSystem.Kluda("arkomunrek1", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
    ' The reader and command are released here, as on normal completion, so setting EOF leaves
    ' nothing open.
    If dread IsNot Nothing Then dread.Close()
    cmd.Dispose()
9183: eArgs.EOF = True
  End Sub
  ''''''''''''''''''''''''''''''''''''
  '''''''''''''''''''''''''''''''''''
  ''''''''''''''''''''''''''''''''
  Private Sub arkomunrek1_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10: On Error GoTo ErrorHandler
100: arDruka.arSetPortrets(Me)
9000: Exit Sub
' Errors from arDruka.arSetPortrets are logged and cleared, so report start continues.
ErrorHandler:
9030: ErrorSystem.Kluda("arkomunrek1", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
  End Sub
End Class
