Partial Public Class arpvn09pvn1iii

    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent
    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
