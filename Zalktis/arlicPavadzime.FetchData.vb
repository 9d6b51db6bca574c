' Fills an ActiveReports section report row by row from an open reader, dread, and its command,
' cmd, which this code never opens. FetchData copies each row into the report fields and keeps a
' line counter and a running sum in static locals. When the reader runs out, it closes dread and
' cmd, builds the totals from values held in label Tags, and writes the final total in words.
' ReportStart only passes the report to arSetPortrets.
Partial Public Class arlicPavadzime
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The totals chain adds Tags: with summa 100, Label90.Tag 21 and Label69.Tag 5, Label67 shows
    ''' 121.00 and Label71 shows 126.00. The words line treats a total of -12.30 as "Mīnus ", then
    ''' the words, then "30", because Abs(-12.30 - Fix(-12.30)) * 100 is 30.
    ''' </summary>
    Private Sub arrekins_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData

10:   On Error GoTo Err_

20:   Static skaititajs As Integer = 0
21:   Static summa As Decimal = 0


30:   eArgs.EOF = False

50:   If dread.Read = False Then

60:     eArgs.EOF = True
61:     dread.Close()
62:     cmd.Dispose()

64:     Label67.Text = (summa + CDec(Label90.Tag)).ToString("0.00")
65:     Label67.Tag = summa + CDec(Label90.Tag)
66:     Label71.Text = (CDec(Label67.Tag) + CDec(Label69.Tag)).ToString("0.00")
67:     Label71.Tag = CDec(Label67.Tag) + CDec(Label69.Tag)

68:     Label73.Text = IIf(CDec(Label71.Tag) < 0, "Mīnus ", "") & Zalktis_Citi.Dažādi.CipariToTekstsLv(CDec(Label71.Tag)) & " " & val1 & " " & Format(Math.Abs(CDec(Label71.Tag) - Fix(CDec(Label71.Tag))) * 100, "00") & " " & val2


1300:
1301:             Label4.Visible = False
1302:             Label12.Visible = False

1310:             If CDate(Label3.Tag).Year = 2013 And CDate(Label3.Tag).Month >= 10 And CDate(Label3.Tag).Month <= 12 And Sistēmdati.BilancesValuta = "LVL" Then
1320:                 Label4.Visible = True
1330:                 Label42.Visible = True
1340:                 Label4.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
1350:                 Label42.Text = Zalktis_Citi.Dažādi.Apalot(CDec(Label71.Tag) / 0.702804D).ToString("0.00")
1360:             End If

1410:             If CDate(Label3.Tag).Year = 2014 And CDate(Label3.Tag).Month >= 1 And CDate(Label3.Tag).Month <= 6 And Sistēmdati.BilancesValuta = "EUR" Then
1420:                 Label4.Visible = True
1430:                 Label42.Visible = True
1440:                 Label4.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
1450:                 Label42.Text = Zalktis_Citi.Dažādi.Apalot(CDec(Label71.Tag) * 0.702804D).ToString("0.00")
1451:             Else
                    ' This check runs only when the 2014 January–June EUR check fails. For EUR
                    ' dates in 2014 or later, it hides both the note and the converted amount.
                    If CDate(Label3.Tag).Year >= 2014 And Sistēmdati.BilancesValuta = "EUR" Then
1452:                     Label4.Visible = False
1453:                     Label42.Visible = False
1460:                 End If
                End If
1570:         Exit Sub
2000:     End If


2110:     Me.Fields("1").Value = skaititajs + 1
2120:     Me.Fields("Nosaukums").Value = CStr(dread.Item("Text"))

2130:     Me.Fields("Mervieniba").Value = CStr(dread.Item("Hronokont.Rezerve3"))
2131:     Me.Fields("Daudzums").Value = CDec(dread.Item("DDaudzums"))

2140:     Me.Fields("Cena").Value = CDec(dread.Item("Cena"))
2150:     Me.Fields("Summa").Value = CDec(dread.Item("Summa"))
2160:     summa = summa + CDec(dread.Item("SUmma"))


2220:     skaititajs = skaititajs + 1


9000:     Exit Sub
' Any failure is logged with its Erl line. EOF is then set so the report stops asking for rows,
' and the reader and command are closed if they exist.
Err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arlicPavadzime", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
9070:   If dread IsNot Nothing Then dread.Close()
9080:   If cmd IsNot Nothing Then cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Runs before any rows are fetched.
    ''' </summary>
    Private Sub arrekins_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
10:   On Error GoTo Err_

100:  Zalktis_Citi.arDruka.arSetPortrets(Me)

9000: Exit Sub
' The error is logged and cleared, and the report goes on.
Err_:
9030: Zalktis_Citi.ErrorSystem.Kluda("arlicPavadzime", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
    End Sub

End Class
