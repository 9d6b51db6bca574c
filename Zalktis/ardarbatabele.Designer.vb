Partial Public Class ardarbatabele
    Inherits GrapeCity.ActiveReports.SectionReport

    Private cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
