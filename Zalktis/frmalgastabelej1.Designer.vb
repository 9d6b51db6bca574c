<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmalgastabelej1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonJauns = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSaglabat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDzest = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDrukat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDrukatSaraksts = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonJauns, Me.ToolStripButtonSaglabat, Me.ToolStripButtonDzest, Me.ToolStripButtonDrukat, Me.ToolStripButtonDrukatSaraksts})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1000, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButtonJauns
        '
        Me.ToolStripButtonJauns.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonJauns.Text = "Jauns"
        Me.ToolStripButtonJauns.Name = "ToolStripButtonJauns"
        '
        'ToolStripButtonSaglabat
        '
        Me.ToolStripButtonSaglabat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSaglabat.Text = "Saglabāt"
        Me.ToolStripButtonSaglabat.Name = "ToolStripButtonSaglabat"
        '
        'ToolStripButtonDzest
        '
        Me.ToolStripButtonDzest.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDzest.Text = "Dzēst"
        Me.ToolStripButtonDzest.Name = "ToolStripButtonDzest"
        '
        'ToolStripButtonDrukat
        '
        Me.ToolStripButtonDrukat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDrukat.Text = "Drukāt"
        Me.ToolStripButtonDrukat.Name = "ToolStripButtonDrukat"
        '
        'ToolStripButtonDrukatSaraksts
        '
        Me.ToolStripButtonDrukatSaraksts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDrukatSaraksts.Text = "Drukāt saglabāto"
        Me.ToolStripButtonDrukatSaraksts.Name = "ToolStripButtonDrukatSaraksts"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Saraksts"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 6
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(80, 32)
        Me.ComboBox1.Size = New System.Drawing.Size(260, 23)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(356, 36)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Nr."
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 8
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(384, 32)
        Me.Text1.Size = New System.Drawing.Size(110, 23)
        Me.Text1.Name = "Text1"
        Me.Text1.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(508, 36)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Mēnesis"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 10
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(566, 32)
        Me.DateTimePicker1.Size = New System.Drawing.Size(150, 23)
        Me.DateTimePicker1.CustomFormat = "MMMM yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(730, 36)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Komentāri"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 12
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(800, 32)
        Me.Text2.Size = New System.Drawing.Size(190, 23)
        Me.Text2.Name = "Text2"
        Me.Text2.TabIndex = 13
        '
        'IGrid1
        '
        Me.IGrid1.Location = New System.Drawing.Point(8, 64)
        Me.IGrid1.Size = New System.Drawing.Size(984, 500)
        Me.IGrid1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.TabIndex = 14
        '
        'frmalgastabelej1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 572)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Name = "frmalgastabelej1"
        Me.Text = "Darba laika uzskaites saraksti"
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
    Friend WithEvents ToolStripButtonDrukatSaraksts As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
End Class
