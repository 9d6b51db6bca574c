Partial Public Class arbiedribas_bilance
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Public Sub New()
        MyBase.New()
        'This call is required by the ActiveReports Designer.
        InitializeComponent()
    End Sub

    'Report overrides Dispose to clean up the component list. 
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
