' Members that InitializeComponent and the other pieces use and no piece of this report declares.
Partial Public Class arpavad16
    Inherits GrapeCity.ActiveReports.SectionReport

    Private VecakForma As frmpz15

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

End Class
