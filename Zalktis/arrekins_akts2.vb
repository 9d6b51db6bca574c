' Builds a one-off work handover act report from the parent invoice form. Uzstadijumi must run
' before the report starts, because DataInitialize reads the date, selected client, document name,
' series and number, and the first grid row from that form. DataInitialize looks up the client in
' the Personal table and reads the company name and number from stored settings, then writes the
' full act text into TextBox1. FetchData supplies no rows, and ReportStart sets portrait layout.
Imports System.Data.OleDb
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Zalktis.Zalktis_Citi

Partial Public Class arrekins_akts2
    Public Sub New()
        MyBase.New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set only by Uzstadijumi; every handler that reads it fails into its error label while it is
    ''' unset.
    ''' </summary>
    Private VecākForma As Frmrekins
    ''' <summary>
    ''' The passed Form is converted to Frmrekins on assignment, so it must be that form type.
    ''' </summary>
    Public Function Uzstadijumi(f As Form) As Boolean
        VecākForma = f
    End Function

    ''' <summary>
    ''' When no client is selected, the client name and number stay empty strings and the act text
    ''' keeps blank places for them.
    ''' </summary>
    Private Sub arrekins_akts2_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Kludums
40:     Dim KLIENTSNOSAUKUMS As String = ""
41:     Dim KLIENTSNR As String = ""
        Dim IR() As String
        ' IR(0) is used as the performer's name and IR(1) as its registration number in the text
        ' below.
        IR = Zalktis.Zalktis_DB.DatuIegūšana.GetMultiKeyValues({"Company", "NMR"})
42:     Using DB As New OleDbCommand("", DBcnn)
43:
700:        Label3.Text = VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis.Zalktis_Citi.Dažādi.Menesii(VecākForma.DateTimePicker1.Value.Month)
762:        If VecākForma.cbx_Klients.SelectedIndex <> -1 Then
770:            DB.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & CType(VecākForma.cbx_Klients.SelectedValue, Integer)
781:            Using Rk As OleDbDataReader = DB.ExecuteReader
790:            If Rk.Read = True Then
800:                KLIENTSNOSAUKUMS = CStr(Rk("Name")) & " " & CStr(Rk("Vards"))
820:                KLIENTSNR = Rk("NmrNr")
870:            End If
880:            Rk.Close()
            End Using
881:        End If
1270:   End Using
1290:   TextBox1.Text = "Akts sastādīts saskaņā ar " & KLIENTSNOSAUKUMS & " (reģistrācijas Nr. " & KLIENTSNR & ", turpmāk tekstā ""Pasūtītājs"")  pasūtītā un " &
            IR(0) & " (reģistrācijas Nr. " & IR(1) & ", turpmāk tekstā ""Izpildītājs"") izpildītā Darba nodošanu un pieņemšanu saskaņā ar dokumenta - " & VecākForma.cb_DokName.Text & " Nr. " & VecākForma.cb_Serial.Text & " " &
            VecākForma.tb_DocNr.Text
1300:   TextBox1.Text = TextBox1.Text & Environment.NewLine & Environment.NewLine & "Komisija sastāv no Pasūtītāja un Izpildītāja pārstāvjiem." & Environment.NewLine & "Pasūtītājs: " & KLIENTSNOSAUKUMS & ", pasūtītāja reģ.Nr." & KLIENTSNR & Environment.NewLine &
            "Izpildītājs: " & IR(0) & ", izpildītāja reģ.Nr." & IR(1)
1310:   TextBox1.Text = TextBox1.Text & Environment.NewLine & Environment.NewLine & "Komisija konstatēja un nolēma:" & Environment.NewLine & "1.Izpildītājs nodod, un Pasūtītājs pieņem Darbu:" & VecākForma.IGrid1.Cells(0, "Nosaukums").Text & "." & Environment.NewLine &
            "Pasūtītājs ar savu parakstu apliecina, ka izpildītais Darbs ir veikts labā kvalitātē un tas pilnībā atbilst Pušu apstiprinātajam Darba uzdevumam, Izpildītājs ir pilnībā izpildījis savas saistības un Pasūtītājs pēc šī akta parakstīšanas neizvirzīs pretenzijas par ar šo aktu pieņemto Darbu un tā kvalitāti." & Environment.NewLine & "2.Puses ir izlasījušas šo aktu, piekrīt tā saturam un apstiprina to ar parakstiem." & Environment.NewLine & "3.Akts ir sastādīts 3 eksemplāros un 2 eksemplāri Pasūtītājam un 1 eksemplārs izpildītājam."

9000:   Exit Sub
' Erl reports the numeric label of the failing line, such as 770 for the client query. Text built
' before the error stays in place.
Kludums:   'Atkļūdošanas tabula
9030:   Kluda("arrekins", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    Private Sub arrekins_akts2_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kludums

        ' Setting EOF on the first call ends data fetching, so the report has no bound rows and
        ' shows only what DataInitialize wrote.
        eArgs.EOF = True
9000:   Exit Sub
' EOF is set here too, so a failure still ends fetching.
Kludums:   'Atkļūdošanas tabula
9030:   Kluda("arrekins", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    Private Sub arrekins_akts2_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kludums

100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
' Unlike the other handlers, this one logs the full type and method name found through reflection
' instead of a fixed "arrekins".
Kludums:   'Atkļūdošanas tabula
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
