' A section report whose header labels come from stored settings and the parent form, and whose
' detail rows come from AlgaAutorligumuIzmaksa joined with Personal. SetVecākForma must be called
' before the report runs, because DataInitialize reads the parent's footer total, date picker,
' Text2 and IDE. DataInitialize registers fields "1" to "17" and opens the reader. FetchData then
' consumes it one row per call and closes the shared reader and command at the end.
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_Citi

Public Class aralgaAutorligumuIzmaksa
    ''' <summary>
    ''' The command is bound to DBcnn when the report is built and is shared by DataInitialize and
    ''' FetchData. FetchData disposes it at end of data or on error.
    ''' </summary>
    Private cmd As New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Opened in DataInitialize and read one row per FetchData call.
    ''' </summary>
    Private dread As OleDb.OleDbDataReader

    ''' <summary>
    ''' The payout sentence splits the footer total: for 123.45, Int gives 123, which is written in
    ''' words, and (123.45 - 123) * 100 formatted "00" gives "45".
    ''' </summary>
    Private Sub aralgaAutorligumuIzmaksa_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

10:     On Error GoTo Error1

20:     Label48.Text = "Izmaksa, " & Sistēmdati.BilancesValuta

        ''''' Header info
40:     Dim ATLAUTS As Decimal
41:     ATLAUTS = CDec(Vecākforma.IGrid1.Footer.Cells.Item(0, "Izmaksa").Value)

        ' Uzņēmuma nosaukums
100:    Label18.Text = "Darba devēja nosaukums: " & GetAtslega("Company")

        ' adrese 
110:    Label19.Text = "Adrese: " & GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")

        ' reģ. nr.
120:    Label21.Text = "Nodokļu maks.reģ.nr. " & GetAtslega("NMR")

130:    Label20.Text = ""

140:    Label27.Text = "Atļauju izmaksāt " & ATLAUTS.ToString("0.00") & IIf(Sistēmdati.BilancesValuta = "LVL", " Ls ", " € ") & "(" & Zalktis_Citi.Dažādi.CipariToTekstsLv(Int(ATLAUTS)) & IIf(Sistēmdati.BilancesValuta = "LVL", " Ls ", " € ") & ((ATLAUTS - Int(ATLAUTS)) * 100).ToString("00") & " " & IIf(Sistēmdati.BilancesValuta = "LVL", " sant.", " centi ") & ")"

        ' Vadītājs
150:    Label29.Text = "Vadītājs: _____________(" & GetAtslega("Direktors") & ")"

180:    Label24.Text = "Par periodu: " & Vecākforma.DateTimePicker1.Value.Year & ".gada " & Dažādi.Menesi(Vecākforma.DateTimePicker1.Value.Month)

190:    Label26.Text = Vecākforma.Text2.Text
        ' Zalktis versija
200:    Label3.Text = Dažādi.ZalktisVersija()

        ' parakstītāji
210:    If GetAtslega("aralgusaraksts-1paraksts") = "" Then
220:        Label25.Text = "Pēc šī saraksta izmaksāti _______________, neizmaksāti __________________."
230:    Else
240:        Label25.Text = GetAtslega("aralgusaraksts-1paraksts")
250:    End If

260:    If GetAtslega("aralgusaraksts-2paraksts") = "" Then
270:        Label52.Text = "Kasieris:_______________ /__________________/   Datums:_________________; iegrāmatots kases grāmatā ar Nr.______"
280:    Else
290:        Label52.Text = GetAtslega("aralgusaraksts-2paraksts")
291:    End If

300:    Fields.Add("1")
310:    Fields.Add("2")
320:    Fields.Add("3")
330:    Fields.Add("4")
340:    Fields.Add("5")
350:    Fields.Add("6")
360:    Fields.Add("7")
370:    Fields.Add("8")
380:    Fields.Add("9")
390:    Fields.Add("10")
400:    Fields.Add("11")
401:    Fields.Add("12")
402:    Fields.Add("13")
403:    Fields.Add("14")
404:    Fields.Add("15")
405:    Fields.Add("16")
406:    Fields.Add("17")

        ' Rows are filtered by the list ID parameter and sorted by Name, then Vards.
        Dim Teikums As String

1430:   Teikums = "SELECT * FROM AlgaAutorligumuIzmaksa, Personal "

1480:   Teikums = Teikums & "WHERE AlgaAutorligumuIzmaksa.PersonalID = Personal.PersonalID AND AlgaAutorligumuIzmaksuSarakstsID = ?"

1490:   Teikums = Teikums & " ORDER BY Name, Vards "

1550:   cmd.CommandText = Teikums
        ' Clearing stops parameters from piling up if the command is reused. OleDb binds ?
        ' placeholders by position, so the name "?" has no effect.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", Vecākforma.IDE)

1560:   dread = cmd.ExecuteReader

9000:   Exit Sub

' If an error comes before ExecuteReader, dread stays Nothing. FetchData then fails on Read and
' ends the report through its own handler.
Error1:
9030:   Call ErrorSystem.Kluda("aralgaAutorligumuIzmaksa", System.Reflection.MethodBase.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' The parent form that supplies the total, period, text and list ID.
    ''' </summary>
    Dim Vecākforma As frmalgaAutorligumuIzmaksuSaraksts

    Public Sub SetVecākForma(ByVal f As Form)
        ' The argument is assigned to the specific form type, so passing any other form fails
        ' here.
        Vecākforma = f
    End Sub

    ''' <summary>
    ''' For each field, one reader row is copied in. Field 11 is Summa × rate / 100, rounded by
    ''' Apalot; for example, 500 at 20 gives 100.
    ''' </summary>
    Private Sub aralgaAutorligumuIzmaksa_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo Error1

20:     Static NR As Integer = 1

30:     eArgs.EOF = False ' Beigas pēdējais ieraksts 
50:     If Not dread.Read() Then
51:         dread.Close()
52:         cmd.Dispose()
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Fields("1").Value = NR
        ' NR is static, so it keeps counting across calls on the same instance. The value is used
        ' before it is incremented, so the first row is numbered 1.
        NR = NR + 1

110:    Fields("2").Value = CStr(dread("Vards")) & " " & CStr(dread("Name"))
120:    Fields("3").Value = CStr(dread("NMRNr"))

160:    Fields("7").Value = CDec(dread("Summa"))
190:    Fields("10").Value = CDec(dread("AttaisnotoIzdevumuLikme"))  ' Attaisnotā likme
200:    Fields("11").Value = Dažādi.Apalot(CDec(dread("Summa")) * CDec(dread("AttaisnotoIzdevumuLikme")) * 0.01D) ' Attaisnotā summa
210:    Fields("12").Value = CDec(dread("Neapliekamieminimumi"))  ' summa
220:    Fields("13").Value = CDec(dread("VSAOILikme"))  ' vsaoi likme
230:    Fields("14").Value = CDec(dread("AprekVSAOI"))  ' aprekinato vsaoi summa

240:    Fields("15").Value = CDec(dread("IINLikme"))  ' iin likme
250:    Fields("16").Value = CDec(dread("AprekIIN"))  ' iin summa
260:    Fields("17").Value = CDec(dread("Izmaksa"))  ' atlikums

9000:   Exit Sub

' The handler logs the error, closes the reader if it is open, disposes the command and sets EOF
' so the report stops instead of failing on every fetch.
Error1:
9030:   Call ErrorSystem.Kluda("aralgaAutorligumuIzmaksa", System.Reflection.MethodBase.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
        If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
        cmd.Dispose()
9060:   eArgs.EOF = True

    End Sub


    ''' <summary>
    ''' Runs before any data is fetched and hands the report to arDruka.arSetAinava.
    ''' </summary>
    Private Sub aralgaAutorligumuIzmaksa_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

10:     On Error GoTo Error1

100:    arDruka.arSetAinava(Me)

9000:   Exit Sub

' Errors are logged and cleared, so the report still runs.
Error1:
9030:   Call ErrorSystem.Kluda("aralgaAutorligumuIzmaksa", System.Reflection.MethodBase.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
