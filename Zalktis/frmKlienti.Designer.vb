<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKlienti
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonJauns = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonLabot = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonJauns, Me.ToolStripButtonLabot})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(800, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButtonJauns
        '
        Me.ToolStripButtonJauns.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonJauns.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButtonJauns.Text = "Jauns"
        Me.ToolStripButtonJauns.Name = "ToolStripButtonJauns"
        '
        'ToolStripButtonLabot
        '
        Me.ToolStripButtonLabot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonLabot.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButtonLabot.Text = "Labot"
        Me.ToolStripButtonLabot.Name = "ToolStripButtonLabot"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 35)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Klienti:"
        Me.Label1.Name = "Label1"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(75, 32)
        Me.ComboBox1.Size = New System.Drawing.Size(220, 23)
        Me.ComboBox1.TabIndex = 2
        Me.ComboBox1.Name = "ComboBox1"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(310, 32)
        Me.CheckBox1.Size = New System.Drawing.Size(200, 22)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Aktīvie"
        Me.CheckBox1.Name = "CheckBox1"
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid1.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid1.Location = New System.Drawing.Point(0, 62)
        Me.IGrid1.Size = New System.Drawing.Size(800, 408)
        Me.IGrid1.TabIndex = 4
        Me.IGrid1.Name = "IGrid1"
        '
        'frmKlienti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 470)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.IGrid1)
        Me.Name = "frmKlienti"
        Me.Text = "Klientu saraksts"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonJauns As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonLabot As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
End Class
