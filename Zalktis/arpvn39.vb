' ActiveReports section report that sets up its components when constructed and leaves disposal to
' the base report.
Partial Public Class arpvn39
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub
    Protected Overrides Sub Dispose(disposing As Boolean)

        MyBase.Dispose(disposing)
    End Sub

End Class
