Imports Zalktis
Namespace Global.Bribezo
Partial Public Class arpvn05
    Inherits GrapeCity.ActiveReports.SectionReport

    Friend WithEvents Label346 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label347 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label348 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label349 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label350 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label351 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label352 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label353 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label354 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label355 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label356 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label357 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label358 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label359 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label360 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label361 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label362 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label363 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label364 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label365 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label366 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label367 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label368 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line87 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label370 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label371 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label369 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label372 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label373 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label374 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label376 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label375 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label377 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label378 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label379 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label380 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label381 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label382 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label383 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label384 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label385 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label386 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label387 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label391 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label392 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label393 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label394 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label395 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label396 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label397 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label398 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label388 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
End Namespace
