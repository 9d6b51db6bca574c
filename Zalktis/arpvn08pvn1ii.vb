' Section-based ActiveReports report; construction runs InitializeComponent, and disposal simply
' passes through to the base report.
Partial Public Class arpvn08pvn1ii
    Inherits GrapeCity.ActiveReports.SectionReport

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
