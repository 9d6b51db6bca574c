Partial Public Class arpar001v2
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
