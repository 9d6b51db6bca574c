<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmvirsg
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnDrukat = New System.Windows.Forms.Button()
        Me.btnDrukat2 = New System.Windows.Forms.Button()
        Me.btnValuta = New System.Windows.Forms.Button()
        Me.btnIzversta = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 7)
        Me.Label1.Size = New System.Drawing.Size(73, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Periods no"
        Me.Label1.Name = "Label1"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(82, 4)
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker1.TabIndex = 1
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(196, 7)
        Me.Label2.Size = New System.Drawing.Size(30, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "līdz"
        Me.Label2.Name = "Label2"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(226, 4)
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker2.TabIndex = 3
        Me.DateTimePicker2.Name = "DateTimePicker2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(350, 7)
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Valūta:"
        Me.Label3.Name = "Label3"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(410, 4)
        Me.ComboBox1.Size = New System.Drawing.Size(80, 23)
        Me.ComboBox1.TabIndex = 5
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Command1
        '
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Location = New System.Drawing.Point(510, 3)
        Me.Command1.Size = New System.Drawing.Size(113, 27)
        Me.Command1.TabIndex = 6
        Me.Command1.Text = "Aprēķināt"
        Me.Command1.UseVisualStyleBackColor = True
        Me.Command1.Name = "Command1"
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid1.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid1.Location = New System.Drawing.Point(0, 36)
        Me.IGrid1.Size = New System.Drawing.Size(900, 310)
        Me.IGrid1.TabIndex = 7
        Me.IGrid1.Name = "IGrid1"
        '
        'IGrid2
        '
        Me.IGrid2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid2.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid2.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid2.Location = New System.Drawing.Point(560, 352)
        Me.IGrid2.Size = New System.Drawing.Size(340, 98)
        Me.IGrid2.TabIndex = 8
        Me.IGrid2.Name = "IGrid2"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnDrukat)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnDrukat2)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnValuta)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnIzversta)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 455)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(900, 45)
        Me.FlowLayoutPanel1.TabIndex = 9
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'btnDrukat
        '
        Me.btnDrukat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDrukat.Size = New System.Drawing.Size(110, 37)
        Me.btnDrukat.TabIndex = 0
        Me.btnDrukat.Text = "Drukāt"
        Me.btnDrukat.UseVisualStyleBackColor = True
        Me.btnDrukat.Name = "btnDrukat"
        '
        'btnDrukat2
        '
        Me.btnDrukat2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDrukat2.Size = New System.Drawing.Size(110, 37)
        Me.btnDrukat2.TabIndex = 1
        Me.btnDrukat2.Text = "Drukāt (2)"
        Me.btnDrukat2.UseVisualStyleBackColor = True
        Me.btnDrukat2.Name = "btnDrukat2"
        '
        'btnValuta
        '
        Me.btnValuta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValuta.Size = New System.Drawing.Size(110, 37)
        Me.btnValuta.TabIndex = 2
        Me.btnValuta.Text = "Ar valūtu"
        Me.btnValuta.UseVisualStyleBackColor = True
        Me.btnValuta.Name = "btnValuta"
        '
        'btnIzversta
        '
        Me.btnIzversta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIzversta.Size = New System.Drawing.Size(110, 37)
        Me.btnIzversta.TabIndex = 3
        Me.btnIzversta.Text = "Izvērstā"
        Me.btnIzversta.UseVisualStyleBackColor = True
        Me.btnIzversta.Name = "btnIzversta"
        '
        'frmvirsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.IGrid2)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.KeyPreview = True
        Me.Name = "frmvirsg"
        Me.Text = "Virsgrāmata"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnDrukat As System.Windows.Forms.Button
    Friend WithEvents btnDrukat2 As System.Windows.Forms.Button
    Friend WithEvents btnValuta As System.Windows.Forms.Button
    Friend WithEvents btnIzversta As System.Windows.Forms.Button
End Class
