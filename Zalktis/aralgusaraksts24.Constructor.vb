' Partial section report class whose constructor builds the layout and which holds one OleDb
' command on DBcnn.
Partial Public Class aralgusaraksts24
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Starts with empty command text, so its text must be set before it is executed.
    ''' </summary>
    Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
