Partial Public Class arpvn08pvn
	Inherits GrapeCity.ActiveReports.SectionReport

End Class
