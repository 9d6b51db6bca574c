Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Partial Public Class arrekins
    Inherits GrapeCity.ActiveReports.SectionReport

    Friend WithEvents Detail As Detail
    Friend WithEvents Field6 As TextBox
    Friend WithEvents Field1 As TextBox
    Friend WithEvents Field2 As TextBox
    Friend WithEvents Field3 As TextBox
    Friend WithEvents Field4 As TextBox
    Friend WithEvents Field5 As TextBox
    Friend WithEvents Field7 As TextBox
    Friend WithEvents Field8 As TextBox
    Friend WithEvents Field12 As TextBox
    Friend WithEvents Line2 As Line
    Friend WithEvents Line87 As Line
    Friend WithEvents ReportHeader As ReportHeader
    Friend WithEvents Shape1 As Shape
    Friend WithEvents Label99 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Line3 As Line
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label55 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Line6 As Line
    Friend WithEvents Line4 As Line
    Friend WithEvents Line5 As Line
    Friend WithEvents Line44 As Line
    Friend WithEvents Line45 As Line
    Friend WithEvents Label93 As Label
    Friend WithEvents Label94 As Label
    Friend WithEvents Label95 As Label
    Friend WithEvents Line61 As Line
    Friend WithEvents Line62 As Line
    Friend WithEvents Line63 As Line
    Friend WithEvents Line64 As Line
    Friend WithEvents Line65 As Line
    Friend WithEvents Line66 As Line
    Friend WithEvents Line67 As Line
    Friend WithEvents Line68 As Line
    Friend WithEvents Line59 As Line
    Friend WithEvents Line69 As Line
    Friend WithEvents Line7 As Line
    Friend WithEvents ReportFooter As ReportFooter
    Friend WithEvents Shape3 As Shape
    Friend WithEvents Label65 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents Label67 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Label69 As Label
End Class
