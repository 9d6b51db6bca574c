' Fills one Hrono document's section report before it prints: top margin, signature block, row
' fields, currency words, logo, seller and buyer details, bank data, VAT and a second total. One
' DataInitialize handler runs a chain of queries on the shared cmd and dread, and closes each
' reader before the next ExecuteReader. The main Hrono/Hronokont/Personal join runs three times:
' once for the date, once to total the rows and find the currency, and once for the header labels.
' HronoID.Text must hold a whole number before the report runs, because every query is built from
' CLng of it.
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Komercija
Imports Zalktis.Zalktis_Personāls

Partial Public Class arlicPavadzime
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents TextBox1 As TextBox
    Private WithEvents TextBox3 As TextBox
    ''' <summary>
    ''' Public so that the caller can set the document id. Each query converts it with CLng, so any
    ''' text that is not numeric jumps to ErrorExit.
    ''' </summary>
    Public WithEvents HronoID As Label
    Private WithEvents Label4 As Label
    Private WithEvents Label42 As Label


    ''' <summary>
    ''' Runs once before data binding. On success it ends with a reader open on the Tips = 1 rows of
    ''' the main join. Any runtime error ends the method through ErrorExit, and the labels already
    ''' filled keep their values.
    ''' </summary>
    Private Sub arrekins_DataInitialize(sender As Object, e As EventArgs) Handles MyBase.DataInitialize
10:     On Error GoTo ErrorExit

31:     Dim Kopā As Decimal
        ' Sum of DDaudzums over every joined Hronokont row. The totalling query has no Tips
        ' filter, so all row types count.
        Dim KopāDaudz As Decimal

32:     Dim RekinaVal As String = ""
33:     Dim KontsVal As String = ""
40:
41:     Dim PVN As String = ""
42:
45:     Dim SQLstring As String = "SELECT * FROM Hrono, Hronokont, Personal " & _
        " WHERE Hrono.HronoID = Hronokont.HronoID " & _
        " AND Hrono.PersonalID = Personal.PersonalID " & _
        " AND Hrono.HronoID =" & CLng(HronoID.Text)


46:     cmd.CommandText = SQLstring
47:     dread = cmd.ExecuteReader

48:     dread.Read()

        ' Holds the margin setting in centimetres and then in inches. CInt rounds the setting to
        ' whole centimetres first: "3" gives 3 * 0.3937 = 1.1811 inches.
        Dim tmbTop As Decimal

50:     tmbTop = CInt(Val(DatuIegūšana.GetAtslega("rekins-briva-augsa-cm")))


        'Pārveidot uz collām
60:     tmbTop = tmbTop * 0.3937D

70:     PageSettings.Margins.Top = tmbTop


182:    If Izsniedza = "" Then
183:        Label77.Text = "Izsniedza: " & Globals.Sistēmdati.LietName
184:        Label78.Text = ""
185:        Label79.Text = "Paraksts:______________________"
        Else
186:        Label77.Text = "Izsniedza: (Drošā elektroniskā paraksta parakstītājs)"
187:        Label78.Text = "Paraksts:" + Izsniedza
188:        Label79.Text = ""
        End If

189:    Label80.Text = "Datums: " & CDate(dread.Item("Datums")).Year & ".gada " & CDate(dread.Item("Datums")).Day & "." & Dažādi.Menesii(CDate(dread.Item("Datums")).Month)
190:    Label81.Text = "Saņēma: _______________________"
191:    Label82.Text = ""
192:    Label97.Text = "Paraksts:______________________"
193:    Label98.Text = "Datums: 20__.g.________________"
194:    TextBox1.Text = ""


195:    Me.Label60.Text = "Summa, " & Globals.Sistēmdati.BilancesValutaKods


196:    dread.Close()


200:    Me.Fields.Add("1")

211:    Me.Fields.Add("Nosaukums")
212:    Me.Fields.Add("Mervieniba")
213:    Me.Fields.Add("Daudzums")
214:    Me.Fields.Add("Cena")

217:    Me.Fields.Add("Summa")


219:    cmd.CommandText = SQLstring
220:    dread = cmd.ExecuteReader

225:    Do While dread.Read = True

226:        KopāDaudz = KopāDaudz + CDec(dread.Item("DDaudzums"))

301:        Kopā = Kopā + CDec(dread.Item("Summa"))

403:        RekinaVal = dread.Item("ValutasKods")

310:
        Loop
320:    dread.Close()


405:    If RekinaVal = Globals.Sistēmdati.BilancesValuta Then

406:        If RekinaVal = "LVL" Then
                ' Only the code LVL gets lats wording. Any other balance currency gets euro
                ' wording.
                val1 = "lati"
            Else
                val1 = "euro"
            End If

407:        If RekinaVal = "LVL" Then
                ' The minor-unit word follows the same LVL test as val1, so the two words always
                ' name the same currency.
                val2 = "santīmi"
            Else
                val2 = "centi"
            End If

408:
        Else
410:        cmd.CommandText = "SELECT * FROM Nauda WHERE Kods = @Kods"
            ' cmd is shared with the string-built queries, so the parameter list is cleared before
            ' the single @Kods is added.
            cmd.Parameters.Clear()
            Dim kodsParam = cmd.CreateParameter()
            kodsParam.ParameterName = "@Kods"
            ' RekinaVal is the ValutasKods of the last row read by the totalling loop.
            kodsParam.Value = RekinaVal
            cmd.Parameters.Add(kodsParam)
411:        dread = cmd.ExecuteReader
            ' Cleared right after executing, so the later concatenated queries on the same cmd
            ' carry no leftover @Kods.
            cmd.Parameters.Clear()

420:        If dread.Read Then

430:            val1 = dread.Item("Nosaukums")
440:            val2 = dread.Item("Sika")

450:
            End If

460:        dread.Close()
470:
        End If

380:    If Dažādi.ExistFile(DatuIegūšana.GetAtslega("pavadzime-bilde")) Then

390:        Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile((DatuIegūšana.GetAtslega("pavadzime-bilde")))


399:
        End If

        ' The main join runs a third time because the earlier readers were closed. Only its first
        ' row is read, for the header, party, bank and term labels.
        cmd.CommandText = SQLstring
        dread = cmd.ExecuteReader
        ' The read result is not checked. If the document has no rows, the Item calls below raise
        ' an error and go to ErrorExit. In Label93 a Dateterm of 01.01.1900 is treated like null,
        ' so no "līdz" date is added.
        dread.Read()

588:    Label23.Text = dread.Item("Fadr")
589:    Label41.Text = dread.Item("Kadr")
590:    Me.Label3.Text = CDate(dread.Item("Datums")).Year & ".gada " & CDate(dread.Item("Datums")).Day & "." & Dažādi.Menesis(CDate(dread.Item("Datums")).Month)
591:    Me.Label3.Tag = CDate(dread.Item("Datums"))

600:    Me.Label5.Text = CStr(dread.Item("Hrono.Rezerve1")) & " " & CStr(dread.Item("DocNr"))
610:    Me.Label19.Text = DatuIegūšana.GetAtslega("Company")
611:    Me.Label20.Text = DatuIegūšana.GetAtslega("NMR")
612:    Me.Label21.Text = DatuIegūšana.GetAtslega("PVN")
613:    Me.Label22.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")

670:    Label37.Text = CStr(dread.Item("Name")) & " " & CStr(dread.Item("Vards"))
680:    Label40.Text = CStr(dread.Item("Adressstreet")) & ", " & CStr(dread.Item("Adresscity")) & ", " & CStr(dread.Item("Pastaindekss"))

690:    Label38.Text = dread.Item("NmrNr")
700:    Label39.Text = dread.Item("PvnNr")

710:    Label34.Text = dread.Item("BankName")
720:    Label35.Text = dread.Item("Bankcode")
730:    Label36.Text = dread.Item("konts1")

790:    Label93.Text = CStr(dread.Item("Hrono.Rezerve2")) & If(Not IsDBNull(dread.Item("Dateterm")) AndAlso CDate(dread.Item("Dateterm")).ToString("ddMMyyyy") <> "01011900", "; līdz: " + CDate(dread.Item("Dateterm")).ToString("dd.MM.yyyy."), "")


800:    Label54.Text = dread.Item("Pamatojums")
        ' Closed before the VAT query, because cmd can drive only one open reader here.
        dread.Close()

805:    cmd.CommandText = "SELECT * FROM Hrono, Hronokont" & _
        " WHERE Hronokont.Tips=3" & _
        " AND Hrono.HronoID = Hronokont.HronoID" & _
        " AND Hrono.HronoID = " & CLng(Me.HronoID.Text) & _
        " ORDER BY HronokontID"

806:    dread = cmd.ExecuteReader
        ' Reads the first Tips = 3 row in HronokontID order. Its Text holds the VAT rate, and -1
        ' means no rate. For example, Text "21" with Summa 12.6 shows "21 %" and "12.60", and the
        ' tag is 12.6. With -1 both labels show "-" and the tag is 0. The Tips = 2 sum after this
        ' uses an empty text and a tag of 0D when the row is missing or zero. The account loop
        ' stops at the first Konts whose "Pazime" setting is "1". If none match, KontsVal keeps
        ' the last Konts read.
        dread.Read()

810:    Label68.Text = "Pievienotās vērtības nodoklis " & CStr(IIf(CInt(Val(dread.Item("Text"))) = -1, "-", CStr(CInt(Val(dread.Item("Text")))))) & " %"
819:    Label69.Text = IIf(CInt(Val(dread.Item("Text"))) = -1, "-", CDec(dread.Item("Summa")).ToString("0.00"))
820:    Label69.Tag = CDec(IIf(CInt(Val(dread.Item("Text"))) = -1, 0, CDec(dread.Item("Summa"))))
821:    dread.Close()

822:
830:    cmd.CommandText = "SELECT * FROM Hrono, Hronokont " & _
        " WHERE Hronokont.Tips = 2 " & _
        " AND Hrono.HronoID = Hronokont.HronoID " & _
        " AND Hrono.HronoID = " & CLng(Me.HronoID.Text) & _
        " ORDER BY HronokontID"

834:    dread = cmd.ExecuteReader
835:    If dread.Read = True Then
836:        If CType(dread.Item("Summa"), Decimal) = 0 Then
837:            Label90.Text = ""
838:            Label90.Tag = 0D
839:
            Else
840:            Label90.Text = CType(dread.Item("Summa"), Decimal).ToString("0.00")
841:            Label90.Tag = CType(dread.Item("Summa"), Decimal)
842:
            End If
843:
        Else
844:        Label90.Text = ""
845:        Label90.Tag = 0D
846:
        End If
847:    dread.Close()

880:    cmd.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
881:    dread = cmd.ExecuteReader
890:    Do While dread.Read = True
900:        KontsVal = Trim(dread.Item("konts"))
910:        If "1" = DatuIegūšana.GetAtslega(KontsVal & "Pazime") Then
920:            Exit Do
            End If
950:
        Loop
        'dēļ ciklu
960:    dread.Close()

980:    Label16.Text = DatuIegūšana.GetAtslega(KontsVal & "banka")
990:    Label17.Text = DatuIegūšana.GetAtslega(KontsVal & "bankkods")
1000:   Label18.Text = DatuIegūšana.GetAtslega(KontsVal & "Konts1")

1010:   SQLstring = "SELECT * FROM Hrono, Hronokont, Personal " & _
        " WHERE Hrono.HronoID = Hronokont.HronoID " & _
        " AND Hrono.PersonalID = Personal.PersonalID " & _
        " AND Hrono.HronoID = " & CLng(Me.HronoID.Text) & _
        " AND Hronokont.Tips = 1"

1100:   cmd.CommandText = SQLstring
1110:   dread = cmd.ExecuteReader
9000:   Exit Sub
' Every runtime error lands here. ErrorSystem.Kluda receives the statement label from Erl() and
' the error details. Err is then cleared, so the report goes on with whatever was already filled.
ErrorExit:
9030:   ErrorSystem.Kluda("arlicPavadzime", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
        ' Closes a reader that was left open when the error struck. Without this, the shared cmd
        ' would stay tied to that reader.
        If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
9040:   Err.Clear()

    End Sub

End Class
