Imports Zalktis
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSakumaatlik
#Region "Windows Form Designer generated code "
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
	Public WithEvents Command5 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Command2 = New System.Windows.Forms.Button
		Me.Command5 = New System.Windows.Forms.Button
		Me.Command3 = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid
		Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
		Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
		Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
		Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
		Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid
		Me.IGrid2DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
		Me.IGrid2DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
		Me.IGrid2RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
		CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Command2
		'
		Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(128, 371)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(113, 27)
		Me.Command2.TabIndex = 0
		Me.Command2.Text = "Stornēt"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Command5
		'
		Me.Command5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Command5.BackColor = System.Drawing.SystemColors.Control
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command5.Location = New System.Drawing.Point(9, 371)
		Me.Command5.Name = "Command5"
		Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command5.Size = New System.Drawing.Size(113, 27)
		Me.Command5.TabIndex = 4
		Me.Command5.Text = "Jauns"
		Me.Command5.UseVisualStyleBackColor = False
		'
		'Command3
		'
		Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Command3.BackColor = System.Drawing.SystemColors.Control
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(247, 371)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(113, 27)
		Me.Command3.TabIndex = 2
		Me.Command3.Text = "Labot"
		Me.Command3.UseVisualStyleBackColor = False
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(5, 17)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(241, 27)
		Me.Label3.TabIndex = 1
		Me.Label3.Text = "Kontu atlikumu grāmatojuma datums:"
		'
		'IGrid1
		'
		Me.IGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.IGrid1.DefaultCol.CellStyle = Me.IGrid1DefaultCellStyle
		Me.IGrid1.DefaultCol.ColHdrStyle = Me.IGrid1DefaultColHdrStyle
		Me.IGrid1.Header.Height = 18
		Me.IGrid1.Location = New System.Drawing.Point(8, 47)
		Me.IGrid1.Name = "IGrid1"
		Me.IGrid1.Size = New System.Drawing.Size(616, 318)
		Me.IGrid1.TabIndex = 5
		'
		'DateTimePicker1
		'
		Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy"
		Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DateTimePicker1.Location = New System.Drawing.Point(234, 14)
		Me.DateTimePicker1.Name = "DateTimePicker1"
		Me.DateTimePicker1.Size = New System.Drawing.Size(103, 22)
		Me.DateTimePicker1.TabIndex = 6
		'
		'IGrid2
		'
		Me.IGrid2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.IGrid2.DefaultCol.CellStyle = Me.IGrid2DefaultCellStyle
		Me.IGrid2.DefaultCol.ColHdrStyle = Me.IGrid2DefaultColHdrStyle
		Me.IGrid2.Header.Height = 18
		Me.IGrid2.Location = New System.Drawing.Point(366, 371)
		Me.IGrid2.Name = "IGrid2"
		Me.IGrid2.Size = New System.Drawing.Size(260, 84)
		Me.IGrid2.TabIndex = 7
		'
		'frmSakumaatlik
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(636, 460)
		Me.Controls.Add(Me.IGrid2)
		Me.Controls.Add(Me.DateTimePicker1)
		Me.Controls.Add(Me.IGrid1)
		Me.Controls.Add(Me.Command5)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Label3)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(9, 23)
		Me.Name = "frmSakumaatlik"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Kontu atlikumu grāmatojumi"
		CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
	Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
	Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
	Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
	Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
	Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
	Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
	Friend WithEvents IGrid2DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
	Friend WithEvents IGrid2DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
	Friend WithEvents IGrid2RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
End Class
