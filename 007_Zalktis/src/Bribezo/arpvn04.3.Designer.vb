Imports Zalktis
Namespace Global.Bribezo
Partial Public Class arpvn04
    Inherits GrapeCity.ActiveReports.SectionReport

End Class
End Namespace
