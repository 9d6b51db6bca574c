' Fills and feeds a section report for a cash order from the open frmkasesord form, the Nauda and
' Personal tables and stored settings. DataInitialize runs once to fill the header and footer
' labels, build the amount-in-words line and register fields "1" to "4". FetchData is then called
' once per record and copies one IGrid1 row into those fields, using the class field kp as the
' shared row cursor. ReportStart only hands page setup to arDruka.arSetPortrets.
Imports Zalktis.Globals
Imports Zalktis.Zalktis_DB

Public Class arkieo1

    ''' <summary>
    ''' Row cursor for FetchData. It starts at 0, and nothing in this class resets it, so each
    ''' report instance walks the grid once.
    ''' </summary>
    Private kp As Integer

    ''' <summary>
    ''' Runs before any FetchData call. Its loop uses a local kp, so the field cursor stays 0.
    ''' Amount example: grid column "1" sums to 12.5 with code EUR and no Nauda row, so Label5 reads
    ''' "(12.50 EUR) ", the words for 12.5, " euro ", then (12.5 - 12) * 100 formatted "00.####",
    ''' giving "50 centi". If setting "Kvits" gives 0, footer controls below 4.4 are hidden and the
    ''' footer shrinks to 4.4.
    ''' </summary>
    Private Sub arkieo1_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Err_Renamed
        Label16.Text = "Summa, Ls" & Globals.Sistēmdati.BilancesValuta
        ' Uses the balance currency from system data, while the other labels use the order's own
        ' currency code from Label18.
        Label17.Text = "Pārrēķināts uz " & Globals.Sistēmdati.BilancesValuta

13:     Label36.Text = "(" & DatuIegūšana.GetAtslega("kieo-gramatvedis-paraksts-atsifrejums") & ")"
14:     Label35.Text = "(" & DatuIegūšana.GetAtslega("kieo-kasieris-paraksts-atsifrejums") & ")"

20:     Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait

21:     Dim kp, ro As Integer
22:     Dim NaudasNos, NaudasSika As String
23:     Dim NaudasCmd As New OleDb.OleDbCommand("", DBcnn)
24:     Dim Kvits As Integer
130:    NaudasCmd.CommandText = "SELECT Kods, Nosaukums, Sika FROM Nauda WHERE Kods = ?"
        ' OleDb binds "?" placeholders by position, so the parameter name is only a label. If no
        ' Nauda row matches, LVL and EUR fall back to fixed names, and any other code shows "???".
        NaudasCmd.Parameters.AddWithValue("@Kods", frmkasesord.Label18.Text.Trim())
131:    Dim NaudasDr As OleDb.OleDbDataReader = NaudasCmd.ExecuteReader

140:    If NaudasDr.Read Then

160:        NaudasNos = NaudasDr.Item("Nosaukums")
170:        NaudasSika = NaudasDr.Item("Sika")

180:    ElseIf (frmkasesord.Label18.Text.Trim() = "LVL") Then
181:        NaudasNos = "lati"
182:        NaudasSika = "santīmi"
183:    ElseIf (frmkasesord.Label18.Text.Trim() = "EUR") Then
184:        NaudasNos = "euro"
185:        NaudasSika = "centi"
186:    Else
187:        NaudasNos = "???"
188:        NaudasSika = "???"
192:    End If

195:    NaudasDr.Close()

200:    Dim KopaDebets As Decimal = 0
210:    For kp = 0 To frmkasesord.IGrid1.Rows.Count - 1
220:        KopaDebets = KopaDebets + CDec(frmkasesord.IGrid1.Cells(kp, "1").Value)
250:    Next

580:    Label1.Text = DatuIegūšana.GetAtslega("Company")

600:    Label2.Text = DatuIegūšana.GetAtslega("NMR")

620:    Label25.Text = DatuIegūšana.GetAtslega("PVN")

640:    Label3.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")

660:    Label9.Text = frmkasesord.DateTimePicker1.Value.ToString("yyyy") & ".gada " & frmkasesord.DateTimePicker1.Value.ToString("dd") & ". " & Zalktis_Citi.Dažādi.Menesis(frmkasesord.DateTimePicker1.Value.Month)

680:    Label7.Text = Trim(frmkasesord.Text1.Text)

700:    Label20.Text = frmkasesord.Label18.Text
710:    Label27.Text = frmkasesord.Label3.Text


760:    Label16.Text = "Summa, " & frmkasesord.Label18.Text

770:    Label5.Text = "(" & KopaDebets.ToString("0.00") & " " & frmkasesord.Label18.Text & ") " & Zalktis_Citi.Dažādi.CipariToTekstsLv(KopaDebets) & " " & NaudasNos & " " & ((KopaDebets - Fix(KopaDebets)) * 100).ToString("00.####") & " " & NaudasSika

790:    Label30.Text = frmkasesord.Combo1.Text

801:    Label32.Text = frmkasesord.Combo2.Text


820:    If Not IsNothing(frmkasesord.IGrid2.Cells(0, 0).Value) Then

830:        NaudasCmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = ?"
            ' The same command is reused, so the @Kods parameter must be removed. Otherwise it
            ' would stay first and be bound to the new placeholder.
            NaudasCmd.Parameters.Clear()
            ' This query runs only when the first IGrid2 cell holds a value, and only the first
            ' matching Personal row fills the payer labels.
            NaudasCmd.Parameters.AddWithValue("@PersonalID", frmkasesord.IGrid2.Cells(0, 0).Value)

840:        NaudasDr = NaudasCmd.ExecuteReader

850:        If NaudasDr.Read() Then

870:            Label13.Text = NaudasDr.Item("NmrNr").ToString()

890:            Label28.Text = NaudasDr.Item("PvnNr").ToString()

910:            Label11.Text = CStr(NaudasDr.Item("Name")) & " " & CStr(NaudasDr.Item("Vards"))

925:            Label66.Text = NaudasDr.Item("PaseID").ToString()

930:        End If

940:        NaudasDr.Close()
960:    End If

1094:   NaudasCmd.Dispose()

1130:   Kvits = Val(DatuIegūšana.GetAtslega("Kvits"))

1140:   If Kvits = 0 Then
1150:       For ro = 0 To Me.ReportFooter1.Controls.Count - 1

1160:           If Me.ReportFooter1.Controls(ro).Location.Y > 4.4 Then
1170:               Me.ReportFooter1.Controls(ro).Visible = False
1180:           End If

1190:       Next
1191:       Me.ReportFooter1.Height = 4.4
1200:   End If

1201:   Kvits = Val(DatuIegūšana.GetAtslega("drkieo-personasdokuments"))
1210:   If Kvits = 0 Then

1220:       Label65.Visible = False

1230:       Label66.Visible = False
1250:   End If

1260:   Kvits = Val(DatuIegūšana.GetAtslega("kieo-tikaikasieris"))
1261:   If Kvits = 1 Then

1262:       Label33.Visible = False

1263:       Label36.Visible = False

1266:   End If

1910:   Me.Fields.Add("1")
1920:   Me.Fields.Add("2")
1930:   Me.Fields.Add("3")
1940:   Me.Fields.Add("4")

9000:   Exit Sub
' Erl returns the numeric line label where the error was raised, which is why the statements carry
' numbers. The error is handed to Kluda with the method name and error details.
Err_Renamed:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)

    End Sub
    ''' <summary>
    ''' Each call fills fields "3", "4" and "2" from IGrid1 row kp, fills "1" from the numeric value
    ''' of Combo6, then advances kp. With 3 rows, calls with kp 0 to 2 return records, and the call
    ''' with kp = 3 sees 2 &lt; 3 and sets EOF.
    ''' </summary>
    Private Sub arkieo1_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Err_Renamed


30:     eArgs.EOF = False

50:     If frmkasesord.IGrid1.Rows.Count - 1 < kp Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Me.Fields("3").Value = frmkasesord.IGrid1.Cells(kp, "1").Value

120:    Me.Fields("4").Value = frmkasesord.IGrid1.Cells(kp, "2").Value

140:    Me.Fields("1").Value = Trim(Val(frmkasesord.Combo6.Text))

150:    Me.Fields("2").Value = CStr(frmkasesord.IGrid1.Cells(kp, "3").Value)

220:    kp = kp + 1

9000:   Exit Sub
' After logging, the error is cleared and EOF is set, so the report stops asking for records
' instead of retrying the failing row.
Err_Renamed:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub
    ''' <summary>
    ''' Page setup is handed to the shared arDruka helper, which receives this report instance.
    ''' </summary>
    Private Sub arkieo1_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Err_Renamed


100:    Zalktis_Citi.arDruka.arSetPortrets(Me)


9000:   Exit Sub
' The error is logged through Kluda and then cleared.
Err_Renamed:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
End Class
