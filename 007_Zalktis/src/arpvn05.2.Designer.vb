Partial Public Class arpvn05
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
