' Defines a GrapeCity ActiveReports section report that runs InitializeComponent each time it is
' constructed.
Partial Public Class arunirekinsArApmaksu
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
        End If
        ' The base Dispose runs whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub
End Class
