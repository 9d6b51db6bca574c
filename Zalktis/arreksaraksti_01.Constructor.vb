' The constructor, which no other piece of this report holds.
Partial Public Class arreksaraksti_01
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
