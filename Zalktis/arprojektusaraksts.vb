Imports Zalktis.Zalktis_Citi

''' <summary>
''' Report that builds its records from the rows of the grid on frmprojektusaraksts, one row per
''' record.
''' </summary>
Public Class arprojektusaraksts
    ''' <summary>
    ''' Index of the next grid row to emit; starts at 0 and is not reset here.
    ''' </summary>
    Dim ik As Integer
    Private Sub arprojektusaraksts_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
        Label20.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
        ' Field names must match the Fields(...) lookups in FetchData.
        Me.Fields.Add("Kods")
        Me.Fields.Add("Nosaukums")
        Me.Fields.Add("Piezimes")

    End Sub

    ''' <summary>
    ''' Runs once per record: copies row ik into the fields, then advances ik. With 3 rows, calls at
    ''' ik 0, 1 and 2 emit records and the call at ik 3 sets EOF; an empty grid ends on the first
    ''' call.
    ''' </summary>
    Private Sub arprojektusaraksts_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler

20:     eArgs.EOF = False
21:     ''''''''''''''''''''''''''''''''''''''''''
50:     If ik > frmprojektusaraksts.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

110:    Me.Fields("Kods").Value = CStr(frmprojektusaraksts.IGrid1.Cells(ik, "Kods").Value)
120:    Me.Fields("Nosaukums").Value = CStr(frmprojektusaraksts.IGrid1.Cells(ik, "Nosaukums").Value)
130:    Me.Fields("Piezimes").Value = CStr(frmprojektusaraksts.IGrid1.Cells(ik, "Piezimes").Value)


200:    ik += 1
9000:   Exit Sub
' Logs the failing label via Erl and sets EOF, so an error stops the report instead of repeating.
ErrorHandler:
9030:   ErrorSystem.Kluda("arprojektusaraksts", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True


    End Sub

    ''' <summary>
    ''' Sets page layout before rendering; errors are logged and the report continues.
    ''' </summary>
    Private Sub arprojektusaraksts_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda("arprojektusaraksts", "arprojektusaraksts_ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
