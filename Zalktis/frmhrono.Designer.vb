<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhrono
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.IGrid3 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.IGrid4 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.IGrid5 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnLabot = New System.Windows.Forms.Button()
        Me.btnSkatit = New System.Windows.Forms.Button()
        Me.btnDrukat = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid5, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(350, 7)
        Me.Label7.Size = New System.Drawing.Size(70, 20)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Projekts:"
        Me.Label7.Name = "Label7"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(420, 4)
        Me.ComboBox1.Size = New System.Drawing.Size(250, 23)
        Me.ComboBox1.TabIndex = 5
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 36)
        Me.Label3.Size = New System.Drawing.Size(73, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Klients:"
        Me.Label3.Name = "Label3"
        '
        'IGrid1
        '
        Me.IGrid1.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid1.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid1.Location = New System.Drawing.Point(82, 32)
        Me.IGrid1.Size = New System.Drawing.Size(280, 27)
        Me.IGrid1.TabIndex = 7
        Me.IGrid1.Name = "IGrid1"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(370, 36)
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Dokumenti:"
        Me.Label4.Name = "Label4"
        '
        'IGrid3
        '
        Me.IGrid3.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid3.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid3.Location = New System.Drawing.Point(450, 32)
        Me.IGrid3.Size = New System.Drawing.Size(220, 27)
        Me.IGrid3.TabIndex = 9
        Me.IGrid3.Name = "IGrid3"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 66)
        Me.Label5.Size = New System.Drawing.Size(73, 20)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Debets:"
        Me.Label5.Name = "Label5"
        '
        'IGrid4
        '
        Me.IGrid4.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid4.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid4.Location = New System.Drawing.Point(82, 62)
        Me.IGrid4.Size = New System.Drawing.Size(280, 27)
        Me.IGrid4.TabIndex = 11
        Me.IGrid4.Name = "IGrid4"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(370, 66)
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Kredīts:"
        Me.Label6.Name = "Label6"
        '
        'IGrid5
        '
        Me.IGrid5.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid5.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid5.Location = New System.Drawing.Point(450, 62)
        Me.IGrid5.Size = New System.Drawing.Size(220, 27)
        Me.IGrid5.TabIndex = 13
        Me.IGrid5.Name = "IGrid5"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 96)
        Me.Label8.Size = New System.Drawing.Size(73, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Teksts:"
        Me.Label8.Name = "Label8"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(82, 93)
        Me.TextBox1.Size = New System.Drawing.Size(280, 23)
        Me.TextBox1.TabIndex = 15
        Me.TextBox1.Name = "TextBox1"
        '
        'Command1
        '
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Location = New System.Drawing.Point(450, 92)
        Me.Command1.Size = New System.Drawing.Size(113, 27)
        Me.Command1.TabIndex = 16
        Me.Command1.Text = "Atlasīt"
        Me.Command1.UseVisualStyleBackColor = True
        Me.Command1.Name = "Command1"
        '
        'IGrid2
        '
        Me.IGrid2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid2.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid2.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid2.Location = New System.Drawing.Point(0, 124)
        Me.IGrid2.Size = New System.Drawing.Size(900, 330)
        Me.IGrid2.TabIndex = 17
        Me.IGrid2.Name = "IGrid2"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnLabot)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSkatit)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnDrukat)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 455)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(900, 45)
        Me.FlowLayoutPanel1.TabIndex = 18
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'btnLabot
        '
        Me.btnLabot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabot.Size = New System.Drawing.Size(110, 37)
        Me.btnLabot.TabIndex = 0
        Me.btnLabot.Text = "Labot"
        Me.btnLabot.UseVisualStyleBackColor = True
        Me.btnLabot.Name = "btnLabot"
        '
        'btnSkatit
        '
        Me.btnSkatit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSkatit.Size = New System.Drawing.Size(110, 37)
        Me.btnSkatit.TabIndex = 1
        Me.btnSkatit.Text = "Skatīt"
        Me.btnSkatit.UseVisualStyleBackColor = True
        Me.btnSkatit.Name = "btnSkatit"
        '
        'btnDrukat
        '
        Me.btnDrukat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDrukat.Size = New System.Drawing.Size(110, 37)
        Me.btnDrukat.TabIndex = 2
        Me.btnDrukat.Text = "Drukāt"
        Me.btnDrukat.UseVisualStyleBackColor = True
        Me.btnDrukat.Name = "btnDrukat"
        '
        'frmhrono
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.IGrid3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.IGrid4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.IGrid5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.IGrid2)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.KeyPreview = True
        Me.Name = "frmhrono"
        Me.Text = "Hronoloģiskais žurnāls"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid5, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents IGrid3 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents IGrid4 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents IGrid5 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnLabot As System.Windows.Forms.Button
    Friend WithEvents btnSkatit As System.Windows.Forms.Button
    Friend WithEvents btnDrukat As System.Windows.Forms.Button
End Class
