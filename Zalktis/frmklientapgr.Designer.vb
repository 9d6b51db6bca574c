<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmklientapgr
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
    Public WithEvents Command1 As System.Windows.Forms.Button
	Private components As System.ComponentModel.IContainer
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	' Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid2DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid2RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid3 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid3DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid3DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid3RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid4 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid4DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid4DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid4RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnLabot = New System.Windows.Forms.Button()
        Me.btnMasvlabot = New System.Windows.Forms.Button()
        Me.btnStornet = New System.Windows.Forms.Button()
        Me.btnSalidzinasanasAkts = New System.Windows.Forms.Button()
        Me.btnAccountStatement = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Command1.Location = New System.Drawing.Point(382, 66)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(113, 27)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "Aprēķināt"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(382, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 27)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(49, 18)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Klients:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(49, 27)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Konts:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(189, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 27)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "līdz"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 27)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Periods no "
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(82, 4)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker1.TabIndex = 13
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(223, 4)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(107, 23)
        Me.DateTimePicker2.TabIndex = 14
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid1.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid1.Location = New System.Drawing.Point(0, 97)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.Size = New System.Drawing.Size(867, 247)
        Me.IGrid1.TabIndex = 16
        '
        'IGrid2
        '
        Me.IGrid2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid2.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid2.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid2.Location = New System.Drawing.Point(550, 350)
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.Size = New System.Drawing.Size(317, 107)
        Me.IGrid2.TabIndex = 17
        '
        'IGrid3
        '
        Me.IGrid3.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid3.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid3.Location = New System.Drawing.Point(56, 66)
        Me.IGrid3.Name = "IGrid3"
        Me.IGrid3.Size = New System.Drawing.Size(320, 27)
        Me.IGrid3.TabIndex = 18
        '
        'IGrid4
        '
        Me.IGrid4.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid4.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid4.Location = New System.Drawing.Point(56, 32)
        Me.IGrid4.Name = "IGrid4"
        Me.IGrid4.Size = New System.Drawing.Size(320, 28)
        Me.IGrid4.TabIndex = 19
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.btnLabot)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnMasvlabot)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnStornet)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnSalidzinasanasAkts)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnAccountStatement)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 463)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(867, 45)
        Me.FlowLayoutPanel2.TabIndex = 21
        '
        'btnLabot
        '
        Me.btnLabot.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnLabot.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnLabot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnLabot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLabot.Location = New System.Drawing.Point(3, 3)
        Me.btnLabot.Name = "btnLabot"
        Me.btnLabot.Size = New System.Drawing.Size(110, 37)
        Me.btnLabot.TabIndex = 0
        Me.btnLabot.Text = "Labot"
        Me.btnLabot.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLabot.UseVisualStyleBackColor = True
        '
        'btnMasvlabot
        '
        Me.btnMasvlabot.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnMasvlabot.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMasvlabot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnMasvlabot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMasvlabot.Location = New System.Drawing.Point(119, 3)
        Me.btnMasvlabot.Name = "btnMasvlabot"
        Me.btnMasvlabot.Size = New System.Drawing.Size(110, 37)
        Me.btnMasvlabot.TabIndex = 1
        Me.btnMasvlabot.Text = "Drukāt"
        Me.btnMasvlabot.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMasvlabot.UseVisualStyleBackColor = True
        '
        'btnStornet
        '
        Me.btnStornet.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnStornet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnStornet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnStornet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStornet.Location = New System.Drawing.Point(235, 3)
        Me.btnStornet.Name = "btnStornet"
        Me.btnStornet.Size = New System.Drawing.Size(110, 37)
        Me.btnStornet.TabIndex = 2
        Me.btnStornet.Text = "Ātri drukāt"
        Me.btnStornet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStornet.UseVisualStyleBackColor = True
        '
        'btnSalidzinasanasAkts
        '
        Me.btnSalidzinasanasAkts.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnSalidzinasanasAkts.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSalidzinasanasAkts.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSalidzinasanasAkts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalidzinasanasAkts.Location = New System.Drawing.Point(351, 3)
        Me.btnSalidzinasanasAkts.Name = "btnSalidzinasanasAkts"
        Me.btnSalidzinasanasAkts.Size = New System.Drawing.Size(154, 37)
        Me.btnSalidzinasanasAkts.TabIndex = 3
        Me.btnSalidzinasanasAkts.Text = "Salīdzināšanas akts"
        Me.btnSalidzinasanasAkts.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalidzinasanasAkts.UseVisualStyleBackColor = True
        '
        'btnAccountStatement
        '
        Me.btnAccountStatement.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnAccountStatement.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAccountStatement.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnAccountStatement.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAccountStatement.Location = New System.Drawing.Point(511, 3)
        Me.btnAccountStatement.Name = "btnAccountStatement"
        Me.btnAccountStatement.Size = New System.Drawing.Size(134, 37)
        Me.btnAccountStatement.TabIndex = 6
        Me.btnAccountStatement.Text = "Account statement"
        Me.btnAccountStatement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAccountStatement.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(651, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 37)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Uzstādījumi"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmklientapgr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(867, 508)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.IGrid4)
        Me.Controls.Add(Me.IGrid3)
        Me.Controls.Add(Me.IGrid2)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(74, 22)
        Me.Name = "frmklientapgr"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Klienta apgrozījumu pārskats"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid2DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid2RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid3 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid3DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid3DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid3RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid4 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid4DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid4DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid4RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnLabot As System.Windows.Forms.Button
    Friend WithEvents btnMasvlabot As System.Windows.Forms.Button
    Friend WithEvents btnStornet As System.Windows.Forms.Button
    Friend WithEvents btnSalidzinasanasAkts As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnAccountStatement As System.Windows.Forms.Button
#End Region
End Class
