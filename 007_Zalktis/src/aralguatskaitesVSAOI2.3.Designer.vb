Partial Public Class aralguatskaitesVSAOI2
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
