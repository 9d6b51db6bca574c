<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmSakumaatlikjauns
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = frmMain
		frmMain.Show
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
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Frame3 = New System.Windows.Forms.GroupBox()
    Me.Text4 = New System.Windows.Forms.TextBox()
    Me.Text3 = New System.Windows.Forms.TextBox()
    Me.Text2 = New System.Windows.Forms.TextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Combo2 = New System.Windows.Forms.ComboBox()
    Me.Text6 = New System.Windows.Forms.TextBox()
    Me.Frame2 = New System.Windows.Forms.GroupBox()
    Me.Option1 = New System.Windows.Forms.RadioButton()
    Me.Option2 = New System.Windows.Forms.RadioButton()
    Me.Combo1 = New System.Windows.Forms.ComboBox()
    Me.Command1 = New System.Windows.Forms.Button()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
    Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
    Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
    Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
    Me.Frame3.SuspendLayout()
    Me.Frame2.SuspendLayout()
    CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Frame3
    '
    Me.Frame3.BackColor = System.Drawing.SystemColors.Control
    Me.Frame3.Controls.Add(Me.Text4)
    Me.Frame3.Controls.Add(Me.Text3)
    Me.Frame3.Controls.Add(Me.Text2)
    Me.Frame3.Controls.Add(Me.Label8)
    Me.Frame3.Controls.Add(Me.Label7)
    Me.Frame3.Controls.Add(Me.Label6)
    Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame3.Location = New System.Drawing.Point(8, 256)
    Me.Frame3.Name = "Frame3"
    Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame3.Size = New System.Drawing.Size(585, 103)
    Me.Frame3.TabIndex = 17
    Me.Frame3.TabStop = False
    Me.Frame3.Text = "Neobligātie dati"
    '
    'Text4
    '
    Me.Text4.AcceptsReturn = True
    Me.Text4.BackColor = System.Drawing.SystemColors.Window
    Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text4.Location = New System.Drawing.Point(128, 77)
    Me.Text4.MaxLength = 0
    Me.Text4.Name = "Text4"
    Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text4.Size = New System.Drawing.Size(449, 22)
    Me.Text4.TabIndex = 23
    Me.Text4.Text = "Konta atlikums"
    '
    'Text3
    '
    Me.Text3.AcceptsReturn = True
    Me.Text3.BackColor = System.Drawing.SystemColors.Window
    Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text3.Location = New System.Drawing.Point(128, 51)
    Me.Text3.MaxLength = 0
    Me.Text3.Name = "Text3"
    Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text3.Size = New System.Drawing.Size(225, 22)
    Me.Text3.TabIndex = 22
    Me.Text3.Text = "."
    '
    'Text2
    '
    Me.Text2.AcceptsReturn = True
    Me.Text2.BackColor = System.Drawing.SystemColors.Window
    Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text2.Location = New System.Drawing.Point(128, 26)
    Me.Text2.MaxLength = 0
    Me.Text2.Name = "Text2"
    Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text2.Size = New System.Drawing.Size(225, 22)
    Me.Text2.TabIndex = 21
    Me.Text2.Text = "Konta atlikums"
    '
    'Label8
    '
    Me.Label8.BackColor = System.Drawing.Color.Transparent
    Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(8, 77)
    Me.Label8.Name = "Label8"
    Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label8.Size = New System.Drawing.Size(145, 27)
    Me.Label8.TabIndex = 20
    Me.Label8.Text = "Pamatojums"
    '
    'Label7
    '
    Me.Label7.BackColor = System.Drawing.Color.Transparent
    Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(8, 51)
    Me.Label7.Name = "Label7"
    Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label7.Size = New System.Drawing.Size(145, 27)
    Me.Label7.TabIndex = 19
    Me.Label7.Text = "Dokumenta numurs"
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(8, 26)
    Me.Label6.Name = "Label6"
    Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label6.Size = New System.Drawing.Size(153, 18)
    Me.Label6.TabIndex = 18
    Me.Label6.Text = "Dok. nosaukums"
    '
    'Combo2
    '
    Me.Combo2.BackColor = System.Drawing.SystemColors.Window
    Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Combo2.Location = New System.Drawing.Point(68, 17)
    Me.Combo2.Name = "Combo2"
    Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Combo2.Size = New System.Drawing.Size(391, 24)
    Me.Combo2.TabIndex = 6
    '
    'Text6
    '
    Me.Text6.AcceptsReturn = True
    Me.Text6.BackColor = System.Drawing.SystemColors.Window
    Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text6.Location = New System.Drawing.Point(136, 75)
    Me.Text6.MaxLength = 255
    Me.Text6.Name = "Text6"
    Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text6.Size = New System.Drawing.Size(121, 22)
    Me.Text6.TabIndex = 5
    Me.Text6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Frame2
    '
    Me.Frame2.BackColor = System.Drawing.SystemColors.Control
    Me.Frame2.Controls.Add(Me.Option1)
    Me.Frame2.Controls.Add(Me.Option2)
    Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame2.Location = New System.Drawing.Point(464, 9)
    Me.Frame2.Name = "Frame2"
    Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame2.Size = New System.Drawing.Size(129, 78)
    Me.Frame2.TabIndex = 2
    Me.Frame2.TabStop = False
    Me.Frame2.Text = "Atlikums"
    '
    'Option1
    '
    Me.Option1.BackColor = System.Drawing.SystemColors.Control
    Me.Option1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Option1.Checked = True
    Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Option1.Location = New System.Drawing.Point(8, 26)
    Me.Option1.Name = "Option1"
    Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Option1.Size = New System.Drawing.Size(89, 18)
    Me.Option1.TabIndex = 4
    Me.Option1.TabStop = True
    Me.Option1.Text = "Debetā"
    Me.Option1.UseVisualStyleBackColor = False
    '
    'Option2
    '
    Me.Option2.BackColor = System.Drawing.SystemColors.Control
    Me.Option2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Option2.Location = New System.Drawing.Point(8, 51)
    Me.Option2.Name = "Option2"
    Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Option2.Size = New System.Drawing.Size(89, 18)
    Me.Option2.TabIndex = 3
    Me.Option2.TabStop = True
    Me.Option2.Text = "Kredītā"
    Me.Option2.UseVisualStyleBackColor = False
    '
    'Combo1
    '
    Me.Combo1.BackColor = System.Drawing.SystemColors.Window
    Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Combo1.Location = New System.Drawing.Point(8, 205)
    Me.Combo1.Name = "Combo1"
    Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Combo1.Size = New System.Drawing.Size(353, 24)
    Me.Combo1.TabIndex = 1
    '
    'Command1
    '
    Me.Command1.BackColor = System.Drawing.SystemColors.Control
    Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Command1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
    Me.Command1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Command1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
    Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Command1.Location = New System.Drawing.Point(218, 381)
    Me.Command1.Name = "Command1"
    Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Command1.Size = New System.Drawing.Size(164, 44)
    Me.Command1.TabIndex = 0
    Me.Command1.Text = "Gatavs"
    Me.Command1.UseVisualStyleBackColor = False
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(8, 20)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(54, 18)
    Me.Label1.TabIndex = 15
    Me.Label1.Text = "Konts :"
    '
    'Label12
    '
    Me.Label12.BackColor = System.Drawing.Color.Transparent
    Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label12.Location = New System.Drawing.Point(8, 77)
    Me.Label12.Name = "Label12"
    Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label12.Size = New System.Drawing.Size(105, 18)
    Me.Label12.TabIndex = 14
    Me.Label12.Text = "Summa valūtā :"
    '
    'Label10
    '
    Me.Label10.BackColor = System.Drawing.Color.Transparent
    Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label10.Location = New System.Drawing.Point(8, 145)
    Me.Label10.Name = "Label10"
    Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label10.Size = New System.Drawing.Size(130, 35)
    Me.Label10.TabIndex = 13
    Me.Label10.Text = "Summa bilances valūtā Ls :"
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(8, 188)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(81, 27)
    Me.Label2.TabIndex = 12
    Me.Label2.Text = "Klients:"
    '
    'Label9
    '
    Me.Label9.BackColor = System.Drawing.Color.Transparent
    Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label9.Location = New System.Drawing.Point(8, 43)
    Me.Label9.Name = "Label9"
    Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label9.Size = New System.Drawing.Size(89, 18)
    Me.Label9.TabIndex = 11
    Me.Label9.Text = "Konta valūta:"
    '
    'Label11
    '
    Me.Label11.BackColor = System.Drawing.SystemColors.Control
    Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label11.Location = New System.Drawing.Point(137, 45)
    Me.Label11.Name = "Label11"
    Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label11.Size = New System.Drawing.Size(49, 27)
    Me.Label11.TabIndex = 10
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label13
    '
    Me.Label13.BackColor = System.Drawing.Color.Transparent
    Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.Location = New System.Drawing.Point(8, 111)
    Me.Label13.Name = "Label13"
    Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label13.Size = New System.Drawing.Size(105, 27)
    Me.Label13.TabIndex = 9
    Me.Label13.Text = "Valūtas kurss:"
    '
    'Label14
    '
    Me.Label14.BackColor = System.Drawing.SystemColors.Control
    Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label14.Location = New System.Drawing.Point(136, 110)
    Me.Label14.Name = "Label14"
    Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label14.Size = New System.Drawing.Size(121, 27)
    Me.Label14.TabIndex = 8
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label15
    '
    Me.Label15.BackColor = System.Drawing.SystemColors.Control
    Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label15.Location = New System.Drawing.Point(136, 144)
    Me.Label15.Name = "Label15"
    Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label15.Size = New System.Drawing.Size(121, 27)
    Me.Label15.TabIndex = 7
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'IGrid1
    '
    Me.IGrid1.Header.Height = 18
    Me.IGrid1.Location = New System.Drawing.Point(372, 93)
    Me.IGrid1.Name = "IGrid1"
    Me.IGrid1.Size = New System.Drawing.Size(221, 163)
    Me.IGrid1.TabIndex = 0
    '
    'FrmSakumaatlikjauns
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(601, 447)
    Me.Controls.Add(Me.IGrid1)
    Me.Controls.Add(Me.Frame3)
    Me.Controls.Add(Me.Combo2)
    Me.Controls.Add(Me.Text6)
    Me.Controls.Add(Me.Frame2)
    Me.Controls.Add(Me.Combo1)
    Me.Controls.Add(Me.Command1)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label12)
    Me.Controls.Add(Me.Label10)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.Label11)
    Me.Controls.Add(Me.Label13)
    Me.Controls.Add(Me.Label14)
    Me.Controls.Add(Me.Label15)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
    Me.KeyPreview = True
    Me.Location = New System.Drawing.Point(9, 23)
    Me.Name = "FrmSakumaatlikjauns"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Jauns konta atlikumu grāmatojums "
    Me.Frame3.ResumeLayout(False)
    Me.Frame3.PerformLayout()
    Me.Frame2.ResumeLayout(False)
    CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
  Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
  Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
  Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
#End Region
End Class
