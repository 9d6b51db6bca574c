' Defines an ActiveReports section report whose constructor builds its layout and whose Dispose
' hands cleanup to the base report.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports Zalktis.DBCommon
Imports Zalktis.SaicaDB
Partial Public Class arpavad15

  Inherits SectionReport

  '----------------------------------------------------------------------------
  Public Sub New()
    MyBase.New()
    ' Runs after MyBase.New, so the base SectionReport exists before the layout is built on it.
    Me.InitializeComponent()
  End Sub

  '----------------------------------------------------------------------------
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
    End If
    ' Always reached, whatever the value of disposing, so the base report still frees its
    ' resources.
    MyBase.Dispose(disposing)
  End Sub

End Class
