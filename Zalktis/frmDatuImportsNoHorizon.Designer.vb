<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatuImportsNoHorizon
    Inherits frmDatuImportsNoSis02

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmDatuImportsNoHorizon
        '
        Me.Name = "frmDatuImportsNoHorizon"
        Me.Text = "Datu imports no Horizon/rēķinu saraksta"
        Me.ResumeLayout(False)

    End Sub

End Class
