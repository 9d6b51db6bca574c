Partial Public Class arpvn07pvn
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
