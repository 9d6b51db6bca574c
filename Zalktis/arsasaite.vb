' An ActiveReports report filled in unbound mode. DataInitialize writes the header labels from
' company settings and the selection on frmsasaite, declares the report fields and opens a reader
' over the SQL the form prepared. The engine then calls FetchData once per row, copying the
' reader's columns into those fields until the reader runs out. The shared command and reader tie
' the two handlers together. Each handler sends errors to Kluda with the Erl line label.
Imports GrapeCity.ActiveReports
Imports DDCssLib
Imports System.Data.OleDb
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_Citi.ErrorSystem

Public Class arsasaite

    ''' <summary>
    ''' Uses the shared DBcnn connection; its text is set only in DataInitialize.
    ''' </summary>
    Dim cmd As New OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Stays Nothing if ExecuteReader fails, a case the FetchData error handler checks for.
    ''' </summary>
    Dim dread As OleDbDataReader

    ''' <summary>
    ''' A Tag of 0 on frmsasaite picks the debit-to-credit wording; any other value picks the
    ''' reverse. Field names declared here must match the keys used in FetchData.
    ''' </summary>
    Private Sub arsasaite_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

110:    Label6.Text = "Uzņēmums:" & GetAtslega("Company") & ", reģ.nr." & GetAtslega("NMR")
120:    Label3.Text = ZalktisVersija()
130:    Label23.Text = "Atlase: periodā no :" & frmsasaite.DateTimePicker1.Value.ToString("dd.MM.yyyy") & "; Konts:" & frmsasaite.IGrid3.Cells(0, 0).Text & "; Klients:" & frmsasaite.IGrid4.Cells(0, 0).Text & "; " & CStr(IIf(CInt(frmsasaite.Tag) = 0, "piesaistot debeta dokumenta summai sasaistītus kredīta dokumentus par sasaistītām summām", "piesaistot kredīta dokumenta summai sasaistītus debeta dokumentus par sasaistītām summām"))

140:    Me.Fields.Add("GR")
150:    Me.Fields.Add("2")
160:    Me.Fields.Add("3")
170:    Me.Fields.Add("4")
180:    Me.Fields.Add("5")
190:    Me.Fields.Add("6")
200:    Me.Fields.Add("7")
210:    Me.Fields.Add("8")
220:    Me.Fields.Add("9")
230:    Me.Fields.Add("10")
231:    Me.Fields.Add("Apmdatums")
232:    Me.Fields.Add("DD")

240:    cmd.CommandText = frmsasaite.Izdrukassql
250:    dread = cmd.ExecuteReader

9000:   Exit Sub
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Null SummaLVL2 becomes 0. Non-date Apmdatums or DD become empty text; dates become
    ''' dd.MM.yyyy strings. Datums2 is kept as text, unlike Datums.
    ''' </summary>
    Private Sub arsasaite_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
30:     eArgs.EOF = False

50:     If dread.Read = False Then
51:         dread.Close()
52:         cmd.Dispose()
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Me.Fields("GR").Value = CStr(dread("HronoID"))
110:    Me.Fields("2").Value = CDate(dread("Datums"))
120:    Me.Fields("3").Value = CStr(dread("DocName"))
130:    Me.Fields("4").Value = CStr(dread("Docnr"))
140:    Me.Fields("5").Value = CDec(dread("SummaLVL"))
150:    Me.Fields("6").Value = CStr(dread("HronoID2"))
160:    Me.Fields("7").Value = CStr(dread("Datums2"))
170:    Me.Fields("8").Value = CStr(dread("DocName2"))
180:    Me.Fields("9").Value = CStr(dread("Docnr2"))
190:    If IsDBNull(dread("SummaLVL2")) Then Me.Fields("10").Value = 0 Else Me.Fields("10").Value = dread("SummaLVL2")
200:    If IsDate(dread("Apmdatums")) Then Me.Fields("Apmdatums").Value = CDate(dread("Apmdatums")).ToString("dd.MM.yyyy") Else Me.Fields("Apmdatums").Value = ""
210:    If IsDate(dread("DD")) Then Me.Fields("DD").Value = CDate(dread("DD")).ToString("dd.MM.yyyy") Else Me.Fields("DD").Value = ""

9000:   Exit Sub
' Any failure on a row, including a reader that never opened, closes it and sets EOF, so the
' report ends instead of fetching again.
ErrorHandler:
9030:   Kluda("arsasaite", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9041:   If dread IsNot Nothing Then dread.Close()
9042:   cmd.Dispose()
9050:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Sets the page layout before any data is read.
    ''' </summary>
    Private Sub arsasaite_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart
10:     On Error GoTo ErrorHandler
100:    arDruka.arSetAinava(Me)
9000:   Exit Sub
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
