Partial Class aralguatskaitesVSAOI
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
