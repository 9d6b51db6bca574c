''' <summary>
''' Preview of a section report that has been run: the caller hands the report's Document to
''' Viewer1, which shows its pages and prints them, and opens the form as an MDI child through
''' Dažādi.ParaditF. DokumentsVeids names the kind of document shown; it is added to the caption.
''' </summary>
Public Class frmpirmsdruka
    Private _DokumentsVeids As String = ""

    Public Property DokumentsVeids As String
        Get
            Return _DokumentsVeids
        End Get
        Set(value As String)
            _DokumentsVeids = value
            Me.Text = "Pirmsdrukas skats" & If(String.IsNullOrEmpty(value), "", " - " & value)
        End Set
    End Property
End Class
