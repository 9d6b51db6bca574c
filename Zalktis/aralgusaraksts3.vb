' Builds a payroll transfer list report with one row per employee, showing bank details and the
' amount to pay. DataInitialize fills the header with company details and the chosen payroll
' list's date, number and period. It then leaves a second query over Alga joined with Personal
' open on the shared reader dread. Each FetchData call copies one row from that reader into seven
' unbound fields, and closes the reader and command when the rows run out. ReportStart sets a
' portrait page layout.
Option Strict Off
Option Explicit On
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class aralgusaraksts3
    ''' <summary>
    ''' Both queries use this one command on the connection DBcnn. It is disposed only in FetchData,
    ''' either at the end of the data or on an error.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Holds the employee reader from DataInitialize until the FetchData calls have read it to the
    ''' end.
    ''' </summary>
    Dim dread As OleDb.OleDbDataReader

    Public Sub New()
        MyBase.New()

        'This call is required by the Active Reports designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub aralgusaraksts3_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo errorhandler
11:
50:     Label15.Text = DatuIegūšana.GetAtslega("Company")
60:     Label16.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
70:     Label17.Text = DatuIegūšana.GetAtslega("NMR")
80:     Label13.Text = "Vadītājs:____________(" & DatuIegūšana.GetAtslega("Direktors") & ")"

90:     If Sistēmdati.BilancesValuta = "LVL" Then
91:         Label20.Text = "Kontā iemaksājamā summa, Ls"
92:     ElseIf Sistēmdati.BilancesValuta = "EUR" Then
93:         Label20.Text = "Kontā iemaksājamā summa, €"
94:     End If

99:     '*********************************************************************************************

100:    cmd.CommandText = "SELECT * FROM Algassaraksts WHERE AlgassarakstsID = ?"
        ' The list ID comes from column 0 of the current row of IGrid2 on frmalguatskaites, so a
        ' row must be selected there before the report runs.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
101:    dread = cmd.ExecuteReader
102:    dread.Read()

110:    Label14.Text = "Datums:" & Format(CDate(dread("IzmMenesis")), "yyyy\.\g\a\d\a dd\. MMMM")
120:    Label32.Text = dread("Numurs")
130:    Label33.Text = "Par periodu: " & CDate(dread("AprMenesis")).Year & ".gada " & Dažādi.Menesi(CDate(dread("AprMenesis")).Month)

140:    dread.Close()

190:    Label3.Text = Dažādi.ZalktisVersija()

        '*********************************************************************************************

        Dim virkne As String

200:    Me.Fields.Add("1")
210:    Me.Fields.Add("2")
220:    Me.Fields.Add("3")
230:    Me.Fields.Add("4")
240:    Me.Fields.Add("5")
250:    Me.Fields.Add("6")
260:    Me.Fields.Add("7")

300:    virkne = "SELECT *, "
310:    virkne = virkne &
        " Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss AS Izmaksa "

320:    virkne = virkne & "FROM Alga, Personal "
330:    virkne = virkne & "WHERE Alga.PersonalID = Personal.PersonalID AND AlgassarakstsID = ?"
        ' The one positional placeholder is bound here; the ORDER BY added next does not change
        ' its position.
        cmd.Parameters.Clear()
        ' Izmaksa adds the pay items and subtracts the deductions, and Iempensijuf is both added
        ' and subtracted, so it cancels. Example: day pay 600, supplement 100, Socnem 70, IIN 120,
        ' Avanss 200 and the rest zero give 310.
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
340:    virkne = virkne & " ORDER BY Name, Vards"

350:    cmd.CommandText = virkne
360:    dread = cmd.ExecuteReader

9000:   Exit Sub

' If this handler runs, the error is logged and cleared, and the employee reader may not be open;
' the first FetchData call then fails into its own handler, which ends the report.
errorhandler:  'Kļūda!
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & _
                            System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Rindkop is a Static local, so it keeps counting across calls on this report object and
    ''' numbers the rows 1, 2, 3 in Name, Vards order.
    ''' </summary>
    Private Sub aralgusaraksts3_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo errorhandler

20:     Static Rindkop As Integer = 1

30:     eArgs.EOF = False

50:     If dread.Read() = False Then    'faila beigas
            ' Nothing reads the reader or the command after the last row, so both are released
            ' here.
            dread.Close()
            cmd.Dispose()
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Me.Fields("1").Value = Rindkop : Rindkop += 1
101:    Me.Fields("2").Value = CStr(dread("Vards"))
102:    Me.Fields("3").Value = CStr(dread("Name"))
103:    Me.Fields("4").Value = CStr(dread("NMRNr"))
104:    Me.Fields("5").Value = CStr(dread("Bankcode"))
105:    Me.Fields("6").Value = CStr(dread("Konts1"))
106:    Me.Fields("7").Value = CDec(dread("Izmaksa"))

9000:   Exit Sub

' Any failure, including a null value in a CStr or CDec conversion, is logged and then ends the
' report.
errorhandler:  'Kļūda!
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & _
                           System.Reflection.MethodBase.GetCurrentMethod().Name, "aralgusaraksts3_FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

        ' The reader can be Nothing or already closed, for example when DataInitialize failed
        ' before opening it.
        If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
        cmd.Dispose()
9060:   eArgs.EOF = True
    End Sub

    Private Sub aralgusaraksts3_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo errorhandler

100:    arDruka.arSetPortrets(Me)
        Exit Sub

' A layout error is logged and cleared, and the report keeps running.
errorhandler:  'Kļūda!
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & _
                            System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
