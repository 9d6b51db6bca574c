Partial Public Class arbiedribas_bilance_2022
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Each new instance runs component initialization before any other use.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Base disposal runs for both values of disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
