Partial Public Class arpar001
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
