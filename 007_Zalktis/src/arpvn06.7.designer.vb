Partial Class arpvn06
    Inherits GrapeCity.ActiveReports.SectionReport
End Class
