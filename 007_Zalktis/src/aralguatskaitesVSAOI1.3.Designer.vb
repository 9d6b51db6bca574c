Partial Public Class aralguatskaitesVSAOI1
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
