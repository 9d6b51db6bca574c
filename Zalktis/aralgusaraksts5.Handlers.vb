' Builds a yearly salary report for one person, chosen by the current row of IGrid4, and one year,
' chosen by the current row of IGrid5. DataInitialize fills the header labels from company
' settings, the person's address and client-event values, and writes the person's events for that
' year into TextBox1–TextBox3. It then leaves dread open on the monthly salary query and registers
' fields "2" to "33". FetchData reads that reader one row per call, copies the columns into those
' fields, and closes the reader and disposes cmd at the end. Errors are logged through Kluda with
' the failing line label.
Partial Public Class aralgusaraksts5
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The header queries each close dread before it is reused. The final salary reader is not
    ''' closed here, because FetchData reads from it. The fields must be added before FetchData
    ''' assigns them by name.
    ''' </summary>
    Private Sub aralgusaraksts5_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

50:     Dim rek As New TabulaKlientaNotikums
91:     Label48.Text = "IZMAKSA, " & Sistēmdati.BilancesValutaKods
120:    Label18.Text = "Uzņēm., organiz. nosaukums: " & Zalktis_DB.DatuIegūšana.GetAtslega("Company") & ", NMR Nr." & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
130:    Label20.Text = frmalguatskaites.IGrid5.Cells(frmalguatskaites.IGrid5.CurRow.Index, 0).Value
140:    Label1.Text = frmalguatskaites.IGrid4.Cells(frmalguatskaites.IGrid4.CurRow.Index, 1).Value
150:    Label17.Text = frmalguatskaites.IGrid4.Cells(frmalguatskaites.IGrid4.CurRow.Index, 2).Value

200:    cmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & CInt(frmalguatskaites.IGrid4.Cells(frmalguatskaites.IGrid4.CurRow.Index, 0).Value)
201:    dread = cmd.ExecuteReader
210:    If dread.Read Then
220:        Label29.Text = Convert.ToString(dread.Item("Adressstreet")) & ", " & Convert.ToString(dread.Item("Adresscity")) & ", " & Convert.ToString(dread.Item("Pastaindekss"))
230:
        End If
240:    dread.Close()

3000:   rek.KlientaNotikumaKods = "10011"
        ' One rek object is reused for every lookup by event code. Each call overwrites
        ' KlientaNotikumsID, and a label changes only when the returned ID is above -1. Otherwise
        ' it keeps its design-time text.
        rek.KlientsID = frmalguatskaites.IGrid4.Cells(frmalguatskaites.IGrid4.CurRow.Index, 0).Value
3010:   rek.KlientaNotikumsID = Zalktis_DB.DatuIegūšana.GetKlientaNotikumsUniKlientsIDunTips(rek)
3020:   If rek.KlientaNotikumsID > -1 Then
            ' Val reads the leading number of the text, and non-numeric text gives 0. For example,
            ' "2350" shows as 23.5.
            Label57.Text = Val(rek.KlientaNotikumaTeksts) * 0.01
        End If
3030:   rek.KlientaNotikumaKods = "10012"
3040:   rek.KlientaNotikumsID = Zalktis_DB.DatuIegūšana.GetKlientaNotikumsUniKlientsIDunTips(rek)
3050:   If rek.KlientaNotikumsID > -1 Then
            ' This code is scaled by 0.0001, so "2550" shows as 0.255.
            Label55.Text = Val(rek.KlientaNotikumaTeksts) * 0.0001
        End If
3060:   rek.KlientaNotikumaKods = "10013"
3070:   rek.KlientaNotikumsID = Zalktis_DB.DatuIegūšana.GetKlientaNotikumsUniKlientsIDunTips(rek)
3080:   If rek.KlientaNotikumsID > -1 Then
            ' For codes 10013 to 10024 the stored text is copied to the label unchanged.
            Label30.Text = rek.KlientaNotikumaTeksts
        End If
3090:   rek.KlientaNotikumaKods = "10014"
3100:   rek.KlientaNotikumsID = Zalktis_DB.DatuIegūšana.GetKlientaNotikumsUniKlientsIDunTips(rek)
3110:   If rek.KlientaNotikumsID > -1 Then
            Label53.Text = rek.KlientaNotikumaTeksts
        End If
3150:   rek.KlientaNotikumaKods = "10021"
3160:   rek.KlientaNotikumsID = Zalktis_DB.DatuIegūšana.GetKlientaNotikumsUniKlientsIDunTips(rek)
3170:   If rek.KlientaNotikumsID > -1 Then
            Label25.Text = rek.KlientaNotikumaTeksts
        End If
3180:   rek.KlientaNotikumaKods = "10023"
3190:   rek.KlientaNotikumsID = Zalktis_DB.DatuIegūšana.GetKlientaNotikumsUniKlientsIDunTips(rek)
3200:   If rek.KlientaNotikumsID > -1 Then
            Label21.Text = rek.KlientaNotikumaTeksts
        End If
3210:   rek.KlientaNotikumaKods = "10024"
3220:   rek.KlientaNotikumsID = Zalktis_DB.DatuIegūšana.GetKlientaNotikumsUniKlientsIDunTips(rek)
3230:   If rek.KlientaNotikumsID > -1 Then
            Label23.Text = rek.KlientaNotikumaTeksts
        End If
3240:
3250:   rek.KlientaNotikumaKods = "10001"
3260:   rek.KlientaNotikumsID = Zalktis_DB.DatuIegūšana.GetKlientaNotikumsUniKlientsIDunTips(rek)
3270:   If rek.KlientaNotikumsID > -1 Then
3280:       Dim AKPersID As Integer
            ' Non-numeric text becomes -1, so the lookup below matches no Personal row unless a
            ' row has that ID. In that case Label59 is emptied.
            If IsNumeric(rek.KlientaNotikumaTeksts) Then
                AKPersID = rek.KlientaNotikumaTeksts
            Else
                AKPersID = -1
            End If
3290:       cmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & AKPersID
3300:       dread = cmd.ExecuteReader
3310:       If dread.Read Then
3320:           Label59.Text = dread!Name
3330:
            Else
3340:           Label59.Text = ""
3350:
            End If
3360:       dread.Close()
3370:
        End If
3700:   TextBox1.Text = ""
3710:   TextBox2.Text = ""
3720:   TextBox3.Text = ""
3730:   TextBox4.Text = ""
3740:   cmd.CommandText = "SELECT * FROM PersNotik WHERE PersonalID = " & CInt(frmalguatskaites.IGrid4.Cells(frmalguatskaites.IGrid4.CurRow.Index, 0).Value) & " AND (val(PersNotikKods) < 100 OR PersNotikKods = '10050') AND  YEAR(SDatums) = " & CInt(frmalguatskaites.IGrid5.Cells(frmalguatskaites.IGrid5.CurRow.Index, 0).Value) & " ORDER BY SDatums"
3750:   dread = cmd.ExecuteReader
3751:   Do While dread.Read
3760:       TextBox1.Text = TextBox1.Text & CDate(dread.Item("SDatums")).ToString("dd.MM.yyyy") & vbNewLine
3770:       TextBox2.Text = TextBox2.Text & CStr(dread.Item("PersNotikDokuments")) & " nr." & Convert.ToString(dread.Item("PersNotikDokumentsNr")) & "." & vbNewLine
3780:       TextBox3.Text = TextBox3.Text & CStr(dread.Item("Teksts")) & "." & vbNewLine
3790:       TextBox4.Text = ""
3810:
        Loop
3820:   dread.Close()
3870:
3880:   Dim sSQL As String
        ' Bruto sums the earnings columns, Ietur sums the deductions, and Izmaksa is Bruto minus
        ' Ietur. For example, Faktalgasdiena 800, Piemaksa 100, Socnem 95, IIN 160 and everything
        ' else 0 give Bruto 900, Ietur 255 and Izmaksa 645. Iempensijuf is in both sums, so it
        ' does not change Izmaksa. PirmsIIN leaves out NeapliekIen, subtracts Socnem and the
        ' non-taxable and justified amounts, and is clamped at 0 by IIF. With Neapliekmin 300 the
        ' example gives 800 + 100 − 95 − 300 = 505. Rows come out in month order.
        sSQL = "SELECT *, Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen AS Bruto, "
3890:   sSQL += " Socnem + IIN + Iempensijuf + Atvilkumi + Avanss AS Ietur, "
3900:   sSQL += " Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss AS Izmaksa, "
3910:   sSQL += " IIF(Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Socnem - Neapliekmin - Neapliekinval - Neapliekapg - Neapliekpolrep - Neaplieknacpretkd - Neapliekiempensijuf - Attaisnotieizdev > 0, Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Socnem - Neapliekmin - Neapliekinval - Neapliekapg - Neapliekpolrep - Neaplieknacpretkd - Neapliekiempensijuf - Attaisnotieizdev, 0) AS PirmsIIN, "
3920:   sSQL += " AprMenesis "
3930:   sSQL += " FROM Alga, Personal, Algassaraksts "
3940:   sSQL += " WHERE Alga.AlgassarakstsID = Algassaraksts.AlgassarakstsID AND "
3950:   sSQL = sSQL & " Alga.PersonalID = Personal.PersonalID AND YEAR(AprMenesis) = '" & CInt(frmalguatskaites.IGrid5.Cells(frmalguatskaites.IGrid5.CurRow.Index, 0).Value) & "' AND "
3960:   sSQL = sSQL & " Personal.PersonalID = " & CInt(frmalguatskaites.IGrid4.Cells(frmalguatskaites.IGrid4.CurRow.Index, 0).Value)
3970:   sSQL += " ORDER BY AprMenesis"

4000:   cmd.CommandText = sSQL
4010:   dread = cmd.ExecuteReader
4020:   Fields.Add("2")
4030:   Fields.Add("3")
4040:   Fields.Add("4")
4050:   Fields.Add("5")
4060:   Fields.Add("6")
4070:   Fields.Add("7")
4080:   Fields.Add("8")
4090:   Fields.Add("9")
4100:   Fields.Add("10")
4110:   Fields.Add("11")
4120:   Fields.Add("12")
4130:   Fields.Add("13")
4140:   Fields.Add("14")
4150:   Fields.Add("15")
4160:   Fields.Add("16")
4170:   Fields.Add("17")
4180:   Fields.Add("18")
4190:   Fields.Add("19")
4200:   Fields.Add("20")
4210:   Fields.Add("21")
4220:   Fields.Add("22")
4230:   Fields.Add("23")
4240:   Fields.Add("24")
4250:   Fields.Add("25")
4260:   Fields.Add("26")
4270:   Fields.Add("27")
4280:   Fields.Add("28")
4290:   Fields.Add("29")
4300:   Fields.Add("30")
4310:   Fields.Add("31")
4320:   Fields.Add("32")
4330:   Fields.Add("33")
9480:   Exit Sub
' This is reached only on error, because Exit Sub comes before it. Erl passes the numeric label of
' the failing statement, such as 3300. The steps after that statement do not run, so labels and
' fields may be only partly set.
ErrorHandler:
9520:   Zalktis_Citi.ErrorSystem.Kluda("aralgusaraksts5", "Initialize", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9530:   Err.Clear()
    End Sub

    ''' <summary>
    ''' The report calls this once per detail record. A row that is read is supplied with EOF False.
    ''' When Read returns False, the reader is closed, cmd is disposed and EOF True ends the data.
    ''' Field "3" is registered but never assigned here. Fields 14 and 29 both receive Iempensijuf.
    ''' Fields 17, 27, 32 and 33 take the computed Bruto, PirmsIIN, Ietur and Izmaksa. Month 3 of
    ''' AprMenesis, for example, is passed to Menesis(3) for field "2".
    ''' </summary>
    Private Sub aralgusaraksts5_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler

30:     eArgs.EOF = False
50:     If Not dread.Read = True Then
51:         dread.Close()
52:         cmd.Dispose()
60:         eArgs.EOF = True
70:         Exit Sub
        End If
110:    Fields("2").Value = Zalktis_Citi.Dažādi.Menesis(CDate(dread!AprMenesis).Month)
130:    Fields("4").Value = CDec(dread.Item("Faktdiena"))
140:    Fields("5").Value = CDec(dread.Item("Plandiena"))
150:    Fields("6").Value = CDec(dread.Item("Faktstunda"))
160:    Fields("7").Value = CDec(dread.Item("Faktalgasdiena"))
170:    Fields("8").Value = CDec(dread.Item("Faktalgasstunda"))
180:    Fields("9").Value = CDec(dread.Item("Piemaksa"))
190:    Fields("10").Value = CDec(dread.Item("Slimiba"))
200:    Fields("11").Value = CDec(dread.Item("Atvalin"))
210:    Fields("12").Value = CDec(dread.Item("PiemaksaVirsSt"))
220:    Fields("13").Value = CDec(dread.Item("PiemaksaNakts"))
230:    Fields("14").Value = CDec(dread.Item("Iempensijuf"))
240:    Fields("15").Value = CDec(dread.Item("Citiienakumi"))
250:    Fields("16").Value = CDec(dread.Item("Neapliekien"))
260:    Fields("17").Value = CDec(dread.Item("Bruto"))
270:    Fields("18").Value = CDec(dread.Item("Socnem"))
280:    Fields("19").Value = CDec(dread.Item("Socdev"))
290:    Fields("20").Value = CDec(dread.Item("Neapliekmin"))
300:    Fields("21").Value = CDec(dread.Item("Neapliekapg"))
310:    Fields("22").Value = CDec(dread.Item("Neapliekpolrep"))
320:    Fields("23").Value = CDec(dread.Item("Neaplieknacpretkd"))
330:    Fields("24").Value = CDec(dread.Item("Neapliekinval"))
340:    Fields("25").Value = CDec(dread.Item("Attaisnotieizdev"))
350:    Fields("26").Value = CDec(dread.Item("Neapliekiempensijuf"))
360:    Fields("27").Value = CDec(dread.Item("PirmsIIN"))
370:    Fields("28").Value = CDec(dread.Item("IIN"))
380:    Fields("29").Value = CDec(dread.Item("Iempensijuf"))
390:    Fields("30").Value = CDec(dread.Item("Atvilkumi"))
400:    Fields("31").Value = CDec(dread.Item("Avanss"))
410:    Fields("32").Value = CDec(dread.Item("Ietur"))
420:    Fields("33").Value = CDec(dread.Item("Izmaksa"))
9000:   Exit Sub
' A failure on any row, such as CDec on a null column, is logged. The reader and command are
' released and EOF is set True, so the report ends its data at that row.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralgusaraksts5", "FetchData", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
        ' The Nothing checks let this cleanup run even if the reader or command was never created
        ' or was already released.
        If dread IsNot Nothing Then dread.Close()
        If cmd IsNot Nothing Then cmd.Dispose()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' The margins are set after arSetAinava. Because they are assigned later, they are the values
    ''' in effect whatever that call set. ActiveReports margins are in inches, so these are 0.4 top
    ''' and 0.2 bottom.
    ''' </summary>
    Private Sub aralgusaraksts5_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    Zalktis_Citi.arDruka.arSetAinava(Me)
160:    Me.PageSettings.Margins.Top = 0.4
170:    Me.PageSettings.Margins.Bottom = 0.2
        Exit Sub
' Failures while setting up the page are logged under "ReportStart" and then cleared, so report
' generation goes on with the page settings reached so far.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralgusaraksts5", "ReportStart", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
