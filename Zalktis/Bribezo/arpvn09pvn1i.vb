' A GrapeCity ActiveReports section report that runs InitializeComponent on construction and
' defers disposal to its base.
Imports Zalktis
Namespace Global.Bribezo
Partial Public Class arpvn09pvn1i
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Reached whether disposing is true or false, so base cleanup always happens.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
