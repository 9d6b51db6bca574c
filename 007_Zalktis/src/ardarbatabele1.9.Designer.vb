Partial Class ardarbatabele1
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
