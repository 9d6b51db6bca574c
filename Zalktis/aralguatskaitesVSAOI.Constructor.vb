Partial Class aralguatskaitesVSAOI
    Inherits GrapeCity.ActiveReports.SectionReport

    Sub New()
        MyBase.New
        InitializeComponent
    End Sub

    'UPGRADE_NOTE: Dispose overrides Dispose to clean up resources when it is no longer needed. Click for more: 'ms-help://MS.NETFrameworkSDKv1.1/cpref/html/frlrfsystemcomponentmodelcomponentclassdisposetopic.htm'
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
