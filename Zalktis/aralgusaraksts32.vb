' Builds a payroll advance list report: header labels, a total line with the amount written out in
' words, and one numbered detail row per employee. DataInitialize fills the header from company
' settings and from the payroll list chosen in the grid of frmalguatskaites. It then leaves the
' shared reader open on the detail query. FetchData consumes that reader one row per call and
' closes it together with the command at the end. DataInitialize must therefore run before the
' first FetchData call.
Imports GrapeCity.ActiveReports
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi


Public Class aralgusaraksts32

    ''' <summary>
    ''' One command object is reused for every query, so its parameters are cleared before each new
    ''' CommandText.
    ''' </summary>
    Private cmd As New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Shared between the two event handlers: DataInitialize leaves it open on the detail rows, and
    ''' FetchData reads and closes it.
    ''' </summary>
    Private dread As OleDb.OleDbDataReader


    Private Sub aralgusaraksts32_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Err_

50:     Label15.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
60:     Label16.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & _
            Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
70:     Label17.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
80:     Label13.Text = "Vadītājs:____________(" & Zalktis_DB.DatuIegūšana.GetAtslega("Direktors") & ")"

90:     If Sistēmdati.BilancesValuta = "LVL" Then
91:         Label22.Text = "Izmaksājamā summa, Ls"
92:     ElseIf Sistēmdati.BilancesValuta = "EUR" Then
93:         Label22.Text = "Izmaksājamā summa, €"
94:     End If

101:    cmd.CommandText = "SELECT * FROM Algassaraksts WHERE AlgassarakstsID = ?"
        ' Clearing matters because the command is reused; a leftover parameter would bind the
        ' wrong value to the "?" placeholder.
        cmd.Parameters.Clear()
        ' The list id is taken from column 0 of the current row in IGrid2, and the later queries
        ' use that same cell.
        cmd.Parameters.AddWithValue("AlgassarakstsID", My.Forms.frmalguatskaites.IGrid2.Cells(My.Forms.frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
102:    dread = cmd.ExecuteReader
103:    dread.Read()
120:    Label32.Text = dread("Numurs")
130:    Label33.Text = "Par periodu: " & CDate(dread("AprMenesis")).Year & ".gada " & Dažādi.Menesi((CDate(dread("AprMenesis")).Month))
140:    dread.Close()

190:    Label3.Text = Dažādi.ZalktisVersija()

200:    Me.Fields.Add("1")
210:    Me.Fields.Add("2")
220:    Me.Fields.Add("3")
230:    Me.Fields.Add("4")
240:    Me.Fields.Add("5")

250:    Dim izteiksme As String = "SELECT SUM(Avanss) AS Avanss FROM Alga, Personal "

280:    izteiksme = izteiksme & "WHERE Alga.PersonalID = Personal.PersonalID AND " & _
            "AlgassarakstsID = ?"

283:    cmd.CommandText = izteiksme
        ' The total line splits the sum into whole and fractional parts. For 123.45, Int gives
        ' 123, which is written in words, and (123.45 - 123) * 100 formatted as "00" gives 45.
        ' With LVL the units are Ls and sant.; with any other currency they are € and centi.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("AlgassarakstsID", My.Forms.frmalguatskaites.IGrid2.Cells(My.Forms.frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
284:    dread = cmd.ExecuteReader
285:    If dread.Read Then
286:        Label11.Text = "Atļauju izmaksāt " & CDec(dread("Avanss")).ToString("0.00") & CStr(IIf(Sistēmdati.BilancesValuta = "LVL", " Ls ", " € ")) & _
                "(" & Zalktis_Citi.Dažādi.CipariToTekstsLv(Int(CDec(dread("Avanss")))) & CStr(IIf(Sistēmdati.BilancesValuta = "LVL", " Ls ", " € ")) & ((CDec(dread("Avanss")) - Int(CDec(dread("Avanss")))) * 100).ToString("00") & CStr(IIf(Sistēmdati.BilancesValuta = "LVL", " sant. ", " centi ")) & ")"
287:    End If
288:    dread.Close()

300:    izteiksme = "SELECT Avanss, Vards, Name, NMRNr "
310:    izteiksme = izteiksme & "FROM Alga, Personal "
320:    izteiksme = izteiksme & "WHERE Alga.PersonalID = Personal.PersonalID AND " & _
            "AlgassarakstsID = ?"
330:    izteiksme = izteiksme & " ORDER BY Name, Vards"

350:    cmd.CommandText = izteiksme
        ' The ORDER BY Name, Vards decides the row order that FetchData numbers.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("AlgassarakstsID", My.Forms.frmalguatskaites.IGrid2.Cells(My.Forms.frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
360:    dread = cmd.ExecuteReader

9000:   Exit Sub

' Any failure is logged with the VB line label from Erl, then cleared, so the report still runs.
Err_:
9030:   ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "DataInitialize", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Static keeps the row counter between calls for this report instance, starting at 1.
    ''' </summary>
    Private Sub aralgusaraksts32_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Err_

20:     Static skaititajs As Int32 = 1

30:     eArgs.EOF = False

50:     If Not dread.Read Then
            ' At the end of the data the reader is closed before the command is disposed, and EOF
            ' = True stops further calls.
            dread.Close()
            cmd.Dispose()
60:         eArgs.EOF = True

70:         Exit Sub
        End If

100:    Fields("1").Value = skaititajs
        skaititajs += 1

101:    Fields("2").Value = dread("Vards").ToString()
102:    Fields("3").Value = dread("Name").ToString()
103:    Fields("4").Value = dread("NMRNr").ToString()
104:    Fields("5").Value = dread("Avanss").ToString()

9000:   Exit Sub

Err_:
9030:   ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

        ' The reader may still be Nothing if DataInitialize failed before opening it.
        If dread IsNot Nothing Then dread.Close()
        ' Setting EOF after an error ends the report rather than calling FetchData again on a
        ' broken reader.
        cmd.Dispose()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Page setup is left to arDruka.arSetPortrets before any data is fetched.
    ''' </summary>
    Private Sub aralgusaraksts32_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Err_

100:    arDruka.arSetPortrets(Me)

        Exit Sub

Err_:
9030:   ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
