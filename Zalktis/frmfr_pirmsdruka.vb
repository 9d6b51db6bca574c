Public Class frmfr_pirmsdruka


    ''' <summary>
    ''' Creates PreviewControl1, which the report builders assign as the report preview.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
