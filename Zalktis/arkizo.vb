' Builds a printed report from the open frmkasesord form, using the ActiveReports section-report
' events. DataInitialize runs first. It fills the header labels from stored settings, the Nauda
' and Personal tables and the form's controls, computes the total of grid column "1" and writes it
' in words, and registers fields "1" to "4". FetchData then runs once per detail record and copies
' row kq of IGrid1 into those fields until the rows run out. ReportStart sets the page to portrait
' through arDruka. Every handler logs failures through ErrorSystem.Kluda, passing Erl so the
' numeric line labels show where it failed.
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Public Class arkizo
    ''' <summary>
    ''' Index of the next IGrid1 row that FetchData emits; it starts at zero and each delivered
    ''' record adds one.
    ''' </summary>
    Private kq As Integer

    ''' <summary>
    ''' The cents part is (summa - Fix(summa)) * 100 formatted "00.####": 12.5 gives "50" and 12.057
    ''' gives "05.7". If the "kieo-tikaikasieris" setting is 1, six labels are hidden, including two
    ''' signature-name labels.
    ''' </summary>
    Private Sub arkizo_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo 9030
11:     Label17.Text = "Pārrēķināts uz " & Sistēmdati.BilancesValuta
        ' The form's currency code overwrites this text further down, so only Label17 keeps the
        ' balance currency.
        Label16.Text = "Summa, " & Sistēmdati.BilancesValuta
        '***************************************************
20:     Dim getValuta As New OleDbCommand("", DBcnn)
21:     '***************************************************
22:
23:
130:    getValuta.CommandText = "SELECT Kods, Nosaukums, Sika FROM Nauda WHERE Kods = ?"
        ' OleDb binds "?" placeholders by position, so the parameter name only labels the value.
        getValuta.Parameters.AddWithValue("@Kods", frmkasesord.Label18.Text.Trim)
        ' Declared before any query so that the error handler at the end can still close it.
        Dim readValuta As OleDbDataReader
131:    readValuta = getValuta.ExecuteReader
        '***************************************************
        Dim strValuta, strSika As String

140:    If readValuta.Read Then
            '****************************************
160:        strValuta = readValuta("Nosaukums")
170:        strSika = readValuta("Sika")
            '****************************************
180:    Else
            ' Used when Nauda has no row for the code: LVL and EUR get fixed unit names, and any
            ' other code prints "???" in the amount in words.
            If frmkasesord.Label18.Text.Trim = "LVL" Then
181:            strValuta = "lati"
182:            strSika = "santīmi"
183:        ElseIf frmkasesord.Label18.Text.Trim = "EUR" Then
184:            strValuta = "euro"
185:            strSika = "centi"
186:        Else
187:            strValuta = "???"
188:            strSika = "???"
192:        End If
        End If
195:    readValuta.Close()
        '*Atrada summa cipariem*******************************
200:    Dim summa As Decimal = 0
210:    For i As Integer = 0 To frmkasesord.IGrid1.Rows.Count - 1
220:        summa += CDec(frmkasesord.IGrid1.Cells(i, "1").Value)
250:    Next
        '******************************************************
580:    Label1.Text = DatuIegūšana.GetAtslega("Company")
600:    Label2.Text = DatuIegūšana.GetAtslega("NMR")
620:    Label25.Text = DatuIegūšana.GetAtslega("PVN")
640:    Label3.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
660:    Label9.Text = frmkasesord.DateTimePicker1.Value.ToString("yyyy\.\ga\da dd\.") & Zalktis_Citi.Dažādi.Menesis(frmkasesord.DateTimePicker1.Value.Month)
680:    Label7.Text = Trim(frmkasesord.Text1.Text)
700:    Label20.Text = frmkasesord.Label18.Text
710:    Label27.Text = frmkasesord.Label3.Text
760:    Label16.Text = "Summa, " & frmkasesord.Label18.Text

770:    Label5.Text = "(" & summa.ToString("0.00") & " " & frmkasesord.Label18.Text & ") " & Zalktis_Citi.Dažādi.CipariToTekstsLv(summa) & " " & strValuta & " " & ((summa - Fix(summa)) * 100).ToString("00.####") & " " & strSika

779:    If CInt(Val(DatuIegūšana.GetAtslega("frmkasesord-summas-izdruka"))) = 1 Then
780:        Label43.Text = "(" & summa.ToString("0.00") & " " & frmkasesord.Label18.Text & ") " & Zalktis_Citi.Dažādi.CipariToTekstsLv(summa) & " " & strValuta & " " & ((summa - Fix(summa)) * 100).ToString("00.####") & " " & strSika
781:    Else
782:        Label43.Text = ""
783:    End If

790:    Label30.Text = frmkasesord.Combo1.Text
801:    Label32.Text = frmkasesord.Combo2.Text
        '*****************************************************************
        'Atrada parakstu atšifrējumus un pievieno reportam
900:    Label44.Text = "(" & DatuIegūšana.GetAtslega("kizo-gramatvedis-paraksts-atsifrejums") & ")"
910:    Label45.Text = "(" & DatuIegūšana.GetAtslega("kizo-vaditajs-paraksts-atsifrejums") & ")"
920:    Label46.Text = "(" & DatuIegūšana.GetAtslega("kizo-kasieris-paraksts-atsifrejums") & ")"
        '*****************************************************************
1260:   Dim tikaiKasieris As Integer = Val(DatuIegūšana.GetAtslega("kieo-tikaikasieris"))
1261:   If tikaiKasieris = 1 Then
1262:       Label33.Visible = False
1263:       Label45.Visible = False
1264:       Label26.Visible = False
1265:       Label34.Visible = False
1266:       Label44.Visible = False
1267:       Label23.Visible = False
1268:   End If

        '*****************************************************************
        'Pievieno infomāciju par saņēmēju
        '*****************************************************************
2810:
2820:   If Not IsNothing(frmkasesord.IGrid2.Cells(0, 0).Value) Then
2830:       getValuta.CommandText = "SELECT * FROM Personal WHERE PersonalID = ?"
            ' The command is reused, so the old @Kods parameter must be removed first; otherwise
            ' it would bind to this query's only placeholder.
            getValuta.Parameters.Clear()
            ' The PersonalID comes from IGrid2's first cell; the IsNothing check above skips this
            ' lookup when that cell is empty.
            getValuta.Parameters.AddWithValue("@PersonalID", frmkasesord.IGrid2.Cells(0, 0).Value)
2840:       readValuta = getValuta.ExecuteReader
2850:       If readValuta.Read Then
2870:           Label13.Text = readValuta("NmrNr").ToString()
2890:           Label28.Text = readValuta("PvnNr").ToString()
2910:           Label11.Text = readValuta("Name").ToString() & " " & readValuta("Vards").ToString()
2925:           Label66.Text = readValuta("PaseID").ToString()
2930:       End If
2940:       readValuta.Close()
2960:   End If
2970:
3094:   getValuta.Dispose()
        '*****************************************************************
        'Pievieno mainīgos
        '*****************************************************************
3910:   Fields.Add("1")
3920:   Fields.Add("2")
3930:   Fields.Add("3")
3940:   Fields.Add("4")
9000:   Exit Sub
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
        ' The reader is Nothing if the error happened before the first ExecuteReader, hence the
        ' check.
        If readValuta IsNot Nothing AndAlso Not readValuta.IsClosed Then readValuta.Close()
        If getValuta IsNot Nothing Then getValuta.Dispose()
    End Sub

    ''' <summary>
    ''' A grid with 3 rows yields records for kq = 0, 1 and 2; at kq = 3 the test 2 &lt; 3 sets EOF.
    ''' Grid columns "1", "2" and "3" go to fields "3", "4" and "1", and field "2" holds the numeric
    ''' value of Combo6's text. If an error occurs, EOF is set so the report stops instead of
    ''' looping.
    ''' </summary>
    Private Sub arkizo_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo 9030
20:
30:     eArgs.EOF = False
50:     If frmkasesord.IGrid1.Rows.Count - 1 < kq Then
60:         eArgs.EOF = True
70:         Return
        End If
100:    Fields("3").Value = frmkasesord.IGrid1.Cells(kq, "1").Value
120:    Fields("4").Value = frmkasesord.IGrid1.Cells(kq, "2").Value
170:    Fields("1").Value = CStr(frmkasesord.IGrid1.Cells(kq, "3").Value)
180:    Fields("2").Value = Trim(Val(frmkasesord.Combo6.Text))
220:    kq = kq + 1
9000:   Exit Sub
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Any error is logged and cleared, so the report continues with its existing page settings.
    ''' </summary>
    Private Sub arkizo_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo 9030
100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
