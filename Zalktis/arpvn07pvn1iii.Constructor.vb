Partial Public Class arpvn07pvn1iii
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        ' Base report setup runs first, before InitializeComponent.
        MyBase.New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
        End If
        ' Runs whatever disposing is, so SectionReport cleanup always happens.
        MyBase.Dispose(disposing)
    End Sub
End Class
