Partial Public Class arrekins_en1
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent() ' This is required for the designer.

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        ' Always pass disposing to the base so the report's resources get released.
        MyBase.Dispose(disposing)
    End Sub

End Class
