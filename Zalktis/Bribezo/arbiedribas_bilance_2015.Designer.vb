Imports Zalktis
Namespace Global.Bribezo
Partial Class arbiedribas_bilance_2015
	Inherits GrapeCity.ActiveReports.SectionReport

#Region "Report Designer generated code"

    Public Sub New()
        MyBase.New()

        'This call is required by the Designer.

        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'DO NOT MODIFY USING THE CODE EDITOR.


    Protected Overloads Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class
End Namespace
