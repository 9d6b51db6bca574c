Imports GrapeCity.ActiveReports.SectionReportModel


Partial Public Class arbiedribas_ienizdp
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
