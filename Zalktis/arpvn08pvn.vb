' Section report that runs InitializeComponent after base construction and leaves disposal to the
' base report.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class arpvn08pvn
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then

        End If
        ' Runs whether or not disposing is true.
        MyBase.Dispose(disposing)
    End Sub


End Class
