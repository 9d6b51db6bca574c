<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmkontuplans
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
        Me.ToolStripButtonSaglabat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDzest = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDrukat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonMaina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonApvienot = New System.Windows.Forms.ToolStripButton()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonJauns, Me.ToolStripButtonSaglabat, Me.ToolStripButtonDzest, Me.ToolStripButtonDrukat, Me.ToolStripButtonMaina, Me.ToolStripButtonApvienot})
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
        'ToolStripButtonSaglabat
        '
        Me.ToolStripButtonSaglabat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSaglabat.Size = New System.Drawing.Size(74, 22)
        Me.ToolStripButtonSaglabat.Text = "Saglabāt"
        Me.ToolStripButtonSaglabat.Name = "ToolStripButtonSaglabat"
        '
        'ToolStripButtonDzest
        '
        Me.ToolStripButtonDzest.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDzest.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButtonDzest.Text = "Dzēst"
        Me.ToolStripButtonDzest.Name = "ToolStripButtonDzest"
        '
        'ToolStripButtonDrukat
        '
        Me.ToolStripButtonDrukat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDrukat.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButtonDrukat.Text = "Drukāt"
        Me.ToolStripButtonDrukat.Name = "ToolStripButtonDrukat"
        '
        'ToolStripButtonMaina
        '
        Me.ToolStripButtonMaina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonMaina.Size = New System.Drawing.Size(98, 22)
        Me.ToolStripButtonMaina.Text = "Konta maiņa"
        Me.ToolStripButtonMaina.Name = "ToolStripButtonMaina"
        '
        'ToolStripButtonApvienot
        '
        Me.ToolStripButtonApvienot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonApvienot.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripButtonApvienot.Text = "Kontu apvienošana"
        Me.ToolStripButtonApvienot.Name = "ToolStripButtonApvienot"
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid1.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid1.Location = New System.Drawing.Point(0, 28)
        Me.IGrid1.Size = New System.Drawing.Size(800, 370)
        Me.IGrid1.TabIndex = 1
        Me.IGrid1.Name = "IGrid1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 413)
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Konts:"
        Me.Label1.Name = "Label1"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(105, 410)
        Me.Text1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text1.MaxLength = 10
        Me.Text1.Size = New System.Drawing.Size(90, 23)
        Me.Text1.TabIndex = 3
        Me.Text1.Name = "Text1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(210, 413)
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nosaukums:"
        Me.Label2.Name = "Label2"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(305, 410)
        Me.Text2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text2.MaxLength = 100
        Me.Text2.Size = New System.Drawing.Size(480, 23)
        Me.Text2.TabIndex = 5
        Me.Text2.Name = "Text2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 443)
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Valūta:"
        Me.Label3.Name = "Label3"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Location = New System.Drawing.Point(105, 440)
        Me.Combo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Combo1.Size = New System.Drawing.Size(90, 23)
        Me.Combo1.TabIndex = 7
        Me.Combo1.Name = "Combo1"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(210, 443)
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Konta tips:"
        Me.Label4.Name = "Label4"
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Location = New System.Drawing.Point(305, 440)
        Me.Combo2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Combo2.Size = New System.Drawing.Size(250, 23)
        Me.Combo2.TabIndex = 9
        Me.Combo2.Name = "Combo2"
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(105, 472)
        Me.Check1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Check1.Size = New System.Drawing.Size(250, 22)
        Me.Check1.TabIndex = 10
        Me.Check1.Text = "Analītiskais (grāmatojams) konts"
        Me.Check1.Name = "Check1"
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(360, 472)
        Me.Check2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Check2.Size = New System.Drawing.Size(150, 22)
        Me.Check2.TabIndex = 11
        Me.Check2.Text = "Aktīvs"
        Me.Check2.Name = "Check2"
        '
        'frmkontuplans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 520)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.Check2)
        Me.Name = "frmkontuplans"
        Me.Text = "Kontu plāns"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonJauns As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSaglabat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDzest As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDrukat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonMaina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonApvienot As System.Windows.Forms.ToolStripButton
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
End Class
