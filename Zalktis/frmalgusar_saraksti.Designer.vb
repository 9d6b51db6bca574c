<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmalgusar_saraksti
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
        Me.ToolStripButtonAtvert = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAprekinat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSaglabat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDzestRindu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDzest = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDrukat = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonJauns, Me.ToolStripButtonAtvert, Me.ToolStripButtonAprekinat, Me.ToolStripButtonSaglabat, Me.ToolStripButtonDzestRindu, Me.ToolStripButtonDzest, Me.ToolStripButtonDrukat})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1100, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButtonJauns
        '
        Me.ToolStripButtonJauns.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonJauns.Text = "Jauns saraksts"
        Me.ToolStripButtonJauns.Name = "ToolStripButtonJauns"
        '
        'ToolStripButtonAtvert
        '
        Me.ToolStripButtonAtvert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAtvert.Text = "Atvērt"
        Me.ToolStripButtonAtvert.Name = "ToolStripButtonAtvert"
        '
        'ToolStripButtonAprekinat
        '
        Me.ToolStripButtonAprekinat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAprekinat.Text = "Aprēķināt"
        Me.ToolStripButtonAprekinat.Name = "ToolStripButtonAprekinat"
        '
        'ToolStripButtonSaglabat
        '
        Me.ToolStripButtonSaglabat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSaglabat.Text = "Saglabāt"
        Me.ToolStripButtonSaglabat.Name = "ToolStripButtonSaglabat"
        '
        'ToolStripButtonDzestRindu
        '
        Me.ToolStripButtonDzestRindu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDzestRindu.Text = "Dzēst rindu"
        Me.ToolStripButtonDzestRindu.Name = "ToolStripButtonDzestRindu"
        '
        'ToolStripButtonDzest
        '
        Me.ToolStripButtonDzest.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDzest.Text = "Dzēst sarakstu"
        Me.ToolStripButtonDzest.Name = "ToolStripButtonDzest"
        '
        'ToolStripButtonDrukat
        '
        Me.ToolStripButtonDrukat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDrukat.Text = "Drukāt sarakstus"
        Me.ToolStripButtonDrukat.Name = "ToolStripButtonDrukat"
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(8, 32)
        Me.DataGridView1.Size = New System.Drawing.Size(1084, 150)
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 196)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Numurs"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 9
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(70, 192)
        Me.Text1.Size = New System.Drawing.Size(110, 23)
        Me.Text1.Name = "Text1"
        Me.Text1.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(196, 196)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Aprēķina mēnesis"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 11
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(306, 192)
        Me.DateTimePicker1.Size = New System.Drawing.Size(140, 23)
        Me.DateTimePicker1.CustomFormat = "MMMM yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(460, 196)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Izmaksas datums"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 13
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(564, 192)
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.TabIndex = 14
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(690, 192)
        Me.CheckBox1.Size = New System.Drawing.Size(110, 24)
        Me.CheckBox1.Text = "Skaidrā naudā"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(810, 196)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Piezīmes"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 16
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(870, 192)
        Me.Text2.Size = New System.Drawing.Size(222, 23)
        Me.Text2.Name = "Text2"
        Me.Text2.TabIndex = 17
        '
        'IGrid1
        '
        Me.IGrid1.Location = New System.Drawing.Point(8, 224)
        Me.IGrid1.Size = New System.Drawing.Size(1084, 360)
        Me.IGrid1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.TabIndex = 18
        '
        'frmalgusar_saraksti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 592)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Name = "frmalgusar_saraksti"
        Me.Text = "Algu aprēķinu saraksti"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonJauns As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonAtvert As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonAprekinat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSaglabat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDzestRindu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDzest As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDrukat As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
End Class
