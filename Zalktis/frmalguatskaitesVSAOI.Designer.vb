<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmalguatskaitesVSAOI
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
            If Disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid3 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid4 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid5 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid6 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid7 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid8 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid9 = New TenTec.Windows.iGridLib.iGrid()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.btnDrukāt = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnOnline_vid_eds = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Mēnesis"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(70, 8)
        Me.DateTimePicker1.Size = New System.Drawing.Size(130, 23)
        Me.DateTimePicker1.CustomFormat = "MMMM yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(214, 12)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Izmaksas diena"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(310, 8)
        Me.Text1.Size = New System.Drawing.Size(40, 23)
        Me.Text1.Name = "Text1"
        Me.Text1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(364, 12)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Stundas"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(420, 8)
        Me.ComboBox1.Size = New System.Drawing.Size(250, 23)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabIndex = 5
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(684, 6)
        Me.Command1.Size = New System.Drawing.Size(110, 27)
        Me.Command1.Text = "Atlasīt"
        Me.Command1.UseVisualStyleBackColor = True
        Me.Command1.Name = "Command1"
        Me.Command1.TabIndex = 6
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Location = New System.Drawing.Point(8, 40)
        Me.TabControl1.Size = New System.Drawing.Size(984, 470)
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.IGrid1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Size = New System.Drawing.Size(976, 442)
        Me.TabPage1.Text = "Vispārējie"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 8
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.IGrid2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Size = New System.Drawing.Size(976, 442)
        Me.TabPage2.Text = "Izdienas pens., invalīdi"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 9
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.IGrid3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Size = New System.Drawing.Size(976, 442)
        Me.TabPage3.Text = "Pensionāri"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.TabIndex = 10
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.IGrid4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Size = New System.Drawing.Size(976, 442)
        Me.TabPage4.Text = "Tikai izmaksas"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.TabIndex = 11
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.IGrid5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Size = New System.Drawing.Size(976, 442)
        Me.TabPage5.Text = "Soda izciešanas vietā"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.TabIndex = 12
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.IGrid6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Size = New System.Drawing.Size(976, 442)
        Me.TabPage6.Text = "Pens. soda izciešanas vietā"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.TabIndex = 13
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.IGrid7)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Size = New System.Drawing.Size(976, 442)
        Me.TabPage7.Text = "Valdes locekļi"
        Me.TabPage7.UseVisualStyleBackColor = True
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.TabIndex = 14
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.IGrid8)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Size = New System.Drawing.Size(976, 442)
        Me.TabPage8.Text = "Pens. valdes locekļi"
        Me.TabPage8.UseVisualStyleBackColor = True
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.TabIndex = 15
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.IGrid9)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Size = New System.Drawing.Size(976, 442)
        Me.TabPage9.Text = "Autoratlīdzības"
        Me.TabPage9.UseVisualStyleBackColor = True
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.TabIndex = 16
        '
        'IGrid1
        '
        Me.IGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.TabIndex = 17
        '
        'IGrid2
        '
        Me.IGrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.TabIndex = 18
        '
        'IGrid3
        '
        Me.IGrid3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid3.Name = "IGrid3"
        Me.IGrid3.TabIndex = 19
        '
        'IGrid4
        '
        Me.IGrid4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid4.Name = "IGrid4"
        Me.IGrid4.TabIndex = 20
        '
        'IGrid5
        '
        Me.IGrid5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid5.Name = "IGrid5"
        Me.IGrid5.TabIndex = 21
        '
        'IGrid6
        '
        Me.IGrid6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid6.Name = "IGrid6"
        Me.IGrid6.TabIndex = 22
        '
        'IGrid7
        '
        Me.IGrid7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid7.Name = "IGrid7"
        Me.IGrid7.TabIndex = 23
        '
        'IGrid8
        '
        Me.IGrid8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid8.Name = "IGrid8"
        Me.IGrid8.TabIndex = 24
        '
        'IGrid9
        '
        Me.IGrid9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid9.Name = "IGrid9"
        Me.IGrid9.TabIndex = 25
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(8, 518)
        Me.Command4.Size = New System.Drawing.Size(110, 27)
        Me.Command4.Text = "Pievienot rindu"
        Me.Command4.UseVisualStyleBackColor = True
        Me.Command4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command4.Name = "Command4"
        Me.Command4.TabIndex = 26
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(124, 518)
        Me.Command3.Size = New System.Drawing.Size(110, 27)
        Me.Command3.Text = "Dzēst rindu"
        Me.Command3.UseVisualStyleBackColor = True
        Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command3.Name = "Command3"
        Me.Command3.TabIndex = 27
        '
        'btnDrukāt
        '
        Me.btnDrukāt.Location = New System.Drawing.Point(252, 518)
        Me.btnDrukāt.Size = New System.Drawing.Size(110, 27)
        Me.btnDrukāt.Text = "Priekšskatīt"
        Me.btnDrukāt.UseVisualStyleBackColor = True
        Me.btnDrukāt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDrukāt.Name = "btnDrukāt"
        Me.btnDrukāt.TabIndex = 28
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(368, 518)
        Me.Button2.Size = New System.Drawing.Size(110, 27)
        Me.Button2.Text = "Drukāt"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 29
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(484, 518)
        Me.Button3.Size = New System.Drawing.Size(150, 27)
        Me.Button3.Text = "Eksports uz VID EDS"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 30
        '
        'btnOnline_vid_eds
        '
        Me.btnOnline_vid_eds.Location = New System.Drawing.Point(640, 518)
        Me.btnOnline_vid_eds.Size = New System.Drawing.Size(200, 27)
        Me.btnOnline_vid_eds.Text = "Nosūtīt uz VID EDS tiešsaistē"
        Me.btnOnline_vid_eds.UseVisualStyleBackColor = True
        Me.btnOnline_vid_eds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOnline_vid_eds.Name = "btnOnline_vid_eds"
        Me.btnOnline_vid_eds.TabIndex = 31
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(882, 518)
        Me.Button1.Size = New System.Drawing.Size(110, 27)
        Me.Button1.Text = "Aizvērt"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 32
        '
        'frmalguatskaitesVSAOI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 552)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnOnline_vid_eds)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnDrukāt)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Name = "frmalguatskaitesVSAOI"
        Me.Text = "Darba devēja ziņojums (VSAOI un IIN)"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid2RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid3DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid3DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid3RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid4DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid4DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid4RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid3 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid4 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid5 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid6 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents IGrid7 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid8 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents IGrid9 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnDrukāt As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnOnline_vid_eds As System.Windows.Forms.Button
End Class
