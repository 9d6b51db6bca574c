Partial Public Class arunirekinsArApmaksu
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
