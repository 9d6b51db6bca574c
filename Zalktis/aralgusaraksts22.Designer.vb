Partial Public Class aralgusaraksts22
    Inherits GrapeCity.ActiveReports.SectionReport

    Dim cmd As New OleDb.OleDbCommand("", DBcnn)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Report overrides Dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then

        End If
        MyBase.Dispose(disposing)
    End Sub


End Class
