' Stores the form passed to Uzstadijumi as this section report's Vecākforma.
Partial Public Class arunirekinsArApmaksu
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Function Uzstadijumi(f As Form) As Boolean
        Me.Vecākforma = f
    End Function
End Class
