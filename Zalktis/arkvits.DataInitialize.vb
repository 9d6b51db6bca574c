' Before the report binds its data, this code fills the report's fields and labels from the open
' frmkvits form, its two grids and a few database lookups. It registers nine field names and
' totals grid columns. It chooses the currency unit words: fixed texts when the chosen currency
' equals the stored balance currency, otherwise a row from the Nauda table. It then sets the
' company, buyer, VAT and total labels, and shows the second-currency block only when the two
' currencies differ. The total is also written in words, followed by the unit name, the fraction
' times 100 as two digits (0.34 gives "34") and the minor-unit name.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class arkvits
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' Label4 and Label11 start hidden on every run and are shown together only when a conversion
    ''' note applies; Label4 holds the rate text and Label11 the converted total.
    ''' </summary>
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' ActiveReports raises DataInitialize before fetching records, so the fields added here exist
    ''' when data is fetched; any failing statement jumps to errExit, which skips all remaining
    ''' label setup.
    ''' </summary>
    Private Sub arkvits_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo errExit
20:
30:     Dim i As Integer
        ' Both stay empty when the Nauda lookup finds no row, so the written-out total then has
        ' blank unit names.
        Dim valuta As String = ""
        Dim sika As String = ""

40:     Dim cmd As New OleDbCommand("", DBcnn)


50:     Dim reader As OleDbDataReader
        Dim summa As Decimal
        Dim summa1 As Decimal
        Dim summa2 As Decimal
        ' Sums absolute values so signs cannot cancel: row discounts of -2 and 3 give 5. It stays
        ' zero only when every row's column 6 is zero, and then the discount label is cleared.
        Dim atlaide As Decimal
130:    Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
900:    Label20.Text = Zalktis_Citi.Dažādi.ZalktisVersija

        ' Rekvizīti
910:    Me.Fields.Add("nr")
920:    Me.Fields.Add("Nosaukums")
930:    Me.Fields.Add("PreceID")
940:    Me.Fields.Add("Vieniba")
950:    Me.Fields.Add("Cena")
951:    Me.Fields.Add("Daudzums")
960:    Me.Fields.Add("Summa")
970:    Me.Fields.Add("Atlaide")
980:    Me.Fields.Add("Summaa")

        ' An empty grid leaves every total at zero; a cell that CDec cannot convert raises an
        ' error and ends the handler at errExit.
        For i = 0 To frmkvits.IGrid1.Rows.Count - 1
            summa1 = summa1 + CDec(frmkvits.IGrid1.Cells(i, 3).Value)
            summa2 = summa2 + CDec(frmkvits.IGrid1.Cells(i, 5).Value)
            summa = summa + CDec(frmkvits.IGrid1.Cells(i, 7).Value)
            atlaide = atlaide + Math.Abs(CDec(frmkvits.IGrid1.Cells(i, 6).Value))
        Next


400:
401:    If frmkvits.Combo3.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta") Then
402:        If frmkvits.Combo3.Text = "LVL" Then
                ' Only reached when the chosen currency is the stored balance currency: LVL gives
                ' lati and santīmi, and any other code gives euro and cents(i).
                valuta = "lati"
            Else
                valuta = "euro"
            End If
403:        If frmkvits.Combo3.Text = "LVL" Then
                sika = "santīmi"
            Else
                sika = "cents(i)"
            End If
404:
        Else
410:        cmd.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
            ' OleDb matches parameters by position, not by name, so this value fills the single ?
            ' placeholder whatever it is called.
            cmd.Parameters.AddWithValue("@Kods", frmkvits.Combo3.Text)

411:        reader = cmd.ExecuteReader()

420:        If reader.Read Then
430:            valuta = reader("Nosaukums")

440:            sika = reader("Sika")
450:
            End If
460:        reader.Close()
            ' Clearing the parameters lets the same command run the later Personal query without
            ' this value still attached.
            cmd.Parameters.Clear()

470:
        End If

552:    Label60.Text = "Summa ar atlaidi, " & frmkvits.Combo3.Text

553:    Label94.Text = "Summa, " & frmkvits.Combo3.Text

559:    If atlaide = 0 Then
560:        Label95.Text = ""
561:        Label60.Text = "Summa, " & frmkvits.Combo3.Text
562:
        End If

563:    If Not frmkvits.Combo3.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta") Then
564:        Label99.Text = "Summa, " & Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta")
565:        Label100.Text = IIf(CDec(frmkvits.IGrid2.Cells(0, 1).Value) = 0, "", CDec(frmkvits.IGrid2.Cells(0, 2).Value).ToString("0.00"))
566:        Label101.Text = CDec(frmkvits.IGrid2.Cells(1, 2).Value).ToString("0.00")
567:        Label102.Text = IIf(CDec(frmkvits.IGrid2.Cells(2, 0).Value) = -1, "-", frmkvits.IGrid2.Cells(2, 2).Text)
568:        Label103.Text = frmkvits.IGrid2.Cells(3, 2).Text

570:        Shape1.Visible = True
571:        Line87.Visible = True
572:        Shape3.Visible = True
573:        Line83.Visible = True
574:        Line84.Visible = True
575:        Line85.Visible = True
576:        Line86.Visible = True
580:
        End If

590:    Label3.Text = frmkvits.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesis(frmkvits.DateTimePicker1.Value.Month)
600:    Label5.Text = frmkvits.Combo1.Text & " " & frmkvits.txtFields.Text

610:    Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
611:    Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
612:    Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
613:    Label22.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
614:    Label105.Text = frmkvits.Text2.Text

620:    If Not frmkvits.Combo4.SelectedIndex = -1 Then

640:        cmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & GetItemData(frmkvits.Combo4, frmkvits.Combo4.SelectedIndex)

641:        reader = cmd.ExecuteReader()

650:        If reader.Read Then

670:            Label37.Text = reader("Name") & " " & reader("Vards")
680:            Label40.Text = reader("Adressstreet") & ", " & reader("Adresscity") & ", " & reader("Pastaindekss")
690:            Label39.Text = reader("NmrNr")
700:            Label38.Text = reader("PvnNr")
750:
            End If
760:        reader.Close()
            ' The command is disposed only on the path where a buyer is selected; nothing after
            ' this point in the normal path uses cmd.
            cmd.Dispose()

780:
        End If
800:    Label54.Text = frmkvits.Text1.Text

810:    Label68.Text = "Pievienotās vērtības nodoklis " & IIf(CDec(frmkvits.IGrid2.Cells(2, 0).Value) = -1, "-", CDec(frmkvits.IGrid2.Cells(2, 0).Value)) & " %"
820:    Label69.Text = IIf(CDec(frmkvits.IGrid2.Cells(2, 0).Value) = -1, "-", frmkvits.IGrid2.Cells(2, 1).Text)
821:    If CDec(frmkvits.IGrid2.Cells(0, 1).Value) = 0 Then
822:        Label90.Text = ""
823:        Label96.Text = ""
824:
        Else
825:        Label90.Text = CDec(frmkvits.IGrid2.Cells(0, 1).Value).ToString("0.00")

826:
        End If
827:    Label70.Text = "Kopējā summa " & frmkvits.Combo3.Text
830:    Label71.Text = frmkvits.IGrid2.Cells(3, 1).Text
840:    Label67.Text = frmkvits.IGrid2.Cells(1, 1).Text
850:    Label73.Text = IIf(Int(CDec(frmkvits.IGrid2.Cells(3, 1).Value)) < 0, "Mīnus ", "") & Zalktis_Citi.Dažādi.CipariToTekstsLv(CDec(frmkvits.IGrid2.Cells(3, 1).Value)) & " " & valuta & " " & Format(Math.Abs(CDec(frmkvits.IGrid2.Cells(3, 1).Value) - Fix(CDec(frmkvits.IGrid2.Cells(3, 1).Value))) * 100, "00") & " " & sika

1000:
1001:   Label4.Visible = False
1002:   Label11.Visible = False

1010:   If frmkvits.DateTimePicker1.Value.Year = 2013 And frmkvits.DateTimePicker1.Value.Month >= 10 And frmkvits.DateTimePicker1.Value.Month <= 12 And frmkvits.Combo3.Text = "LVL" Then
1020:       Label4.Visible = True
1030:       Label11.Visible = True

1040:       Label4.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
1050:       Label11.Text = Zalktis_Citi.Dažādi.Apalot(CDec(frmkvits.IGrid2.Cells(3, 1).Value) / 0.702804D).ToString("0.00")

1060:
        End If

1110:   If frmkvits.DateTimePicker1.Value.Year = 2014 And frmkvits.DateTimePicker1.Value.Month >= 1 And frmkvits.DateTimePicker1.Value.Month <= 6 And frmkvits.Combo3.Text = "EUR" Then
1120:       Label4.Visible = True
1130:       Label11.Visible = True
1140:       Label4.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
1150:       Label11.Text = Zalktis_Citi.Dažādi.Apalot(CDec(frmkvits.IGrid2.Cells(3, 1).Value) * 0.702804D).ToString("0.00")


1160:
        End If


9000:   Exit Sub

' Erl returns the last numbered label passed before the failure, so an error while opening the
' Personal reader is reported as 641.
errExit:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
        ' The reader is still Nothing if the error came before any ExecuteReader, which is why it
        ' is checked before closing.
        If reader IsNot Nothing Then reader.Close()
        ' Releases the command on the error path, because the normal path's dispose runs only
        ' inside the buyer branch.
        cmd.Dispose()
    End Sub


End Class
