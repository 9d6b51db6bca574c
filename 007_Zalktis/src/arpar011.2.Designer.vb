Partial Public Class arpar011
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
