' Members that InitializeComponent and the other pieces use and no piece of this report declares.
Partial Public Class arreksaraksti_01
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
