Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Partial Public Class arrekins2
    Inherits SectionReport

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "ActiveReports Designer generated code"
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class
