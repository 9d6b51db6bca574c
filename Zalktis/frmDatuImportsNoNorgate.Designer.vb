<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatuImportsNoNorgate
    Inherits frmDatuImportsNoSales7

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmDatuImportsNoNorgate
        '
        Me.Name = "frmDatuImportsNoNorgate"
        Me.Text = "Datu imports no Norgate/Tilde"
        Me.ResumeLayout(False)

    End Sub

End Class
