<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmplnol
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Option4 As System.Windows.Forms.RadioButton
	Public WithEvents Option3 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.Command1 = New System.Windows.Forms.Button
Me.Frame2 = New System.Windows.Forms.GroupBox
Me.Option4 = New System.Windows.Forms.RadioButton
Me.Option3 = New System.Windows.Forms.RadioButton
Me.Frame1 = New System.Windows.Forms.GroupBox
Me.Option2 = New System.Windows.Forms.RadioButton
Me.Option1 = New System.Windows.Forms.RadioButton
Me.Combo1 = New System.Windows.Forms.ComboBox
Me.Label3 = New System.Windows.Forms.Label
Me.Label2 = New System.Windows.Forms.Label
Me.Label1 = New System.Windows.Forms.Label
Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
Me.Frame2.SuspendLayout
Me.Frame1.SuspendLayout
Me.SuspendLayout
Me.Command1.BackColor = System.Drawing.SystemColors.Control
Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Command1.Location = New System.Drawing.Point(216, 304)
Me.Command1.Name = "Command1"
Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Command1.Size = New System.Drawing.Size(121, 33)
Me.Command1.TabIndex = 10
Me.Command1.Text = "Aprēķināt"
Me.Command1.UseVisualStyleBackColor = false
Me.Frame2.BackColor = System.Drawing.SystemColors.Control
Me.Frame2.Controls.Add(Me.Option4)
Me.Frame2.Controls.Add(Me.Option3)
Me.Frame2.ForeColor = System.Drawing.SystemColors.WindowText
Me.Frame2.Location = New System.Drawing.Point(8, 176)
Me.Frame2.Name = "Frame2"
Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame2.Size = New System.Drawing.Size(529, 81)
Me.Frame2.TabIndex = 7
Me.Frame2.TabStop = false
Me.Frame2.Text = "Aprēķina veids"
Me.Option4.BackColor = System.Drawing.SystemColors.Control
Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option4.Location = New System.Drawing.Point(16, 48)
Me.Option4.Name = "Option4"
Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option4.Size = New System.Drawing.Size(489, 17)
Me.Option4.TabIndex = 9
Me.Option4.TabStop = true
Me.Option4.Text = "Nodzēst nolietojuma aprēķina ierakstus norādītā datumā no PL kartītēm"
Me.Option4.UseVisualStyleBackColor = false
Me.Option3.BackColor = System.Drawing.SystemColors.Control
Me.Option3.Checked = true
Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option3.Location = New System.Drawing.Point(16, 24)
Me.Option3.Name = "Option3"
Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option3.Size = New System.Drawing.Size(417, 25)
Me.Option3.TabIndex = 8
Me.Option3.TabStop = true
Me.Option3.Text = "Aprēķināt nolietojumu un ierakstīt PL kartītēs norādītajā datumā"
Me.Option3.UseVisualStyleBackColor = false
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.Option2)
Me.Frame1.Controls.Add(Me.Option1)
Me.Frame1.ForeColor = System.Drawing.SystemColors.WindowText
Me.Frame1.Location = New System.Drawing.Point(8, 88)
Me.Frame1.Name = "Frame1"
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(529, 81)
Me.Frame1.TabIndex = 2
Me.Frame1.TabStop = false
Me.Frame1.Text = "Nolietojuma veids"
Me.Option2.BackColor = System.Drawing.SystemColors.Control
Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option2.Location = New System.Drawing.Point(16, 48)
Me.Option2.Name = "Option2"
Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option2.Size = New System.Drawing.Size(273, 17)
Me.Option2.TabIndex = 4
Me.Option2.TabStop = true
Me.Option2.Text = "Nodokļu uzskaitei nolietojums"
Me.Option2.UseVisualStyleBackColor = false
Me.Option1.BackColor = System.Drawing.SystemColors.Control
Me.Option1.Checked = true
Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Option1.Location = New System.Drawing.Point(16, 24)
Me.Option1.Name = "Option1"
Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Option1.Size = New System.Drawing.Size(273, 17)
Me.Option1.TabIndex = 3
Me.Option1.TabStop = true
Me.Option1.Text = "Finansu grāmatvedības nolietojums"
Me.Option1.UseVisualStyleBackColor = false
Me.Combo1.BackColor = System.Drawing.SystemColors.Window
Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
Me.Combo1.Location = New System.Drawing.Point(128, 56)
Me.Combo1.Name = "Combo1"
Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Combo1.Size = New System.Drawing.Size(409, 23)
Me.Combo1.TabIndex = 0
Me.Label3.BackColor = System.Drawing.Color.Transparent
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(8, 264)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(529, 33)
Me.Label3.TabIndex = 11
Me.Label3.Text = "P.S. Aprēķins neattiecas uz norakstītiem pamatlīdzekļiem neatkarīgi no norakstīša"& _ 
    "nas datuma. Aprēķins tiek veikts tikai pilnos mēnešos neatkarīgi no datuma."
Me.Label2.BackColor = System.Drawing.Color.Transparent
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(8, 16)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(177, 25)
Me.Label2.TabIndex = 5
Me.Label2.Text = "Nolietojuma aprēķina datums:"
Me.Label1.BackColor = System.Drawing.Color.Transparent
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(8, 56)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(145, 17)
Me.Label1.TabIndex = 1
Me.Label1.Text = "Pamatlīdzekļu grupa"
Me.DateTimePicker1.CustomFormat = "dd.MMMM.yyyy"
Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
Me.DateTimePicker1.Location = New System.Drawing.Point(182, 13)
Me.DateTimePicker1.Name = "DateTimePicker1"
Me.DateTimePicker1.Size = New System.Drawing.Size(166, 21)
Me.DateTimePicker1.TabIndex = 12
Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(550, 343)
Me.Controls.Add(Me.DateTimePicker1)
Me.Controls.Add(Me.Command1)
Me.Controls.Add(Me.Frame2)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.Combo1)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.Label1)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
Me.Location = New System.Drawing.Point(4, 30)
Me.Name = "Frmplnol"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Pamtalīdzekļu nolietojuma aprēķināšana"
Me.Frame2.ResumeLayout(false)
Me.Frame1.ResumeLayout(false)
Me.ResumeLayout(false)

End Sub
	Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
#End Region 
End Class
