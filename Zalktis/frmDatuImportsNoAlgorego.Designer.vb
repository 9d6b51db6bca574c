<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatuImportsNoAlgorego
    Inherits frmDatuImportsNoDAIS

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmDatuImportsNoAlgorego
        '
        Me.Name = "frmDatuImportsNoAlgorego"
        Me.Text = "Datu imports no Algorego"
        Me.ResumeLayout(False)

    End Sub

End Class
