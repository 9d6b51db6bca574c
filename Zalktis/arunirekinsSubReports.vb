Public Class arunirekinsSubReports
    ''' <summary>
    ''' Holds the payment rows read in DataInitialize; FetchData reads it one row at a time and
    ''' Disposed clears it.
    ''' </summary>
    Dim dt As New DataTable
    Dim Vecākforma As frmunirekins

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The caller passes the invoice form here before running the report; f must be a frmunirekins,
    ''' since it is stored in a field of that type.
    ''' </summary>
    Public Function Uzstadijumi(ByVal f As Form) As Boolean
        Dim result1 As Boolean
        ' Set this before the report runs, because DataInitialize reads the invoice id from this
        ' form.
        Vecākforma = f

        Return result1
    End Function
    Private Sub arunirekinsSubReports_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
        Try
            ' Gets payments linked to the form's invoice and marked for printing, ordered by date;
            ' Rezerve1 is renamed Serija for FetchData.
            dt = Zalktis_DAL.DAL.GetDataTable(Me.Name, "SELECT Datums, DocName, Rezerve1 as Serija, DocNr, PiesaisteSumma FROM Hrono, Piesaiste  WHERE HronoID= PayHronoID  AND RaditIzdruka = 1 AND InvoiceHronoID = " & Vecākforma.hronoidentifikācija & " ORDER BY Datums")

            ' FetchData fills these four fields for each row; Summa takes its value from
            ' PiesaisteSumma.
            Me.Fields.Add("Datums")
            Me.Fields.Add("DocName")
            Me.Fields.Add("DocNr")
            Me.Fields.Add("Summa")
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the report one row of dt per call and ends it once the counter passes the last row;
    ''' DocNr joins the series and the number with a space, as in "A 15".
    ''' </summary>
    Private Sub arunirekinsSubReports_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        Try
20:         Static RowCounter As Integer = 0

30:         eArgs.EOF = False

50:         If dt.Rows.Count - 1 < RowCounter Then
60:             eArgs.EOF = True
70:             Exit Sub
            End If

110:        Me.Fields("Datums").Value = dt.Rows(RowCounter).Item("Datums")
120:        Me.Fields("DocName").Value = dt.Rows(RowCounter).Item("DocName").ToString
130:        Me.Fields("DocNr").Value = dt.Rows(RowCounter).Item("Serija").ToString & " " & dt.Rows(RowCounter).Item("DocNr").ToString
131:        Me.Fields("Summa").Value = CDec(dt.Rows(RowCounter).Item("PiesaisteSumma"))
220:        RowCounter += 1
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("", ex)
            ' Any failing row ends the report, for example a null PiesaisteSumma that CDec cannot
            ' convert.
            eArgs.EOF = True
        End Try
    End Sub

    Private Sub arunirekinsSubReports_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        dt.Clear()
        dt.Dispose()
    End Sub
End Class
