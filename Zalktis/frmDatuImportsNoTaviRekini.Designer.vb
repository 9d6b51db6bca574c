<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatuImportsNoTaviRekini
    Inherits frmDatuImportsNoEstonia12xml

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmDatuImportsNoTaviRekini
        '
        Me.Name = "frmDatuImportsNoTaviRekini"
        Me.Text = "Datu imports no Tavi rēķini (e-rēķina xml fails, versija 1.2)"
        Me.ResumeLayout(False)

    End Sub

End Class
