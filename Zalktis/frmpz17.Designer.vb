<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmpz17
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblNr = New System.Windows.Forms.Label()
        Me.text2 = New System.Windows.Forms.TextBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDatums = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblNosaukums = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.lblCombo1 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.lblCombo3 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.lblText3 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.lblText4 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.lblText5 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.lblPiezimes = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNr
        '
        Me.lblNr.Location = New System.Drawing.Point(8, 11)
        Me.lblNr.Name = "lblNr"
        Me.lblNr.Size = New System.Drawing.Size(80, 13)
        Me.lblNr.TabIndex = 0
        Me.lblNr.Text = "Dokuments nr.:"
        Me.lblNr.AutoSize = True
        '
        'text2
        '
        Me.text2.Location = New System.Drawing.Point(100, 8)
        Me.text2.Name = "text2"
        Me.text2.Size = New System.Drawing.Size(110, 20)
        Me.text2.TabIndex = 1
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(216, 6)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(40, 23)
        Me.Command4.TabIndex = 2
        Me.Command4.Text = "Nr."
        Me.Command4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(266, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Jauns"
        Me.Label5.AutoSize = True
        '
        'lblDatums
        '
        Me.lblDatums.Location = New System.Drawing.Point(8, 39)
        Me.lblDatums.Name = "lblDatums"
        Me.lblDatums.Size = New System.Drawing.Size(50, 13)
        Me.lblDatums.TabIndex = 4
        Me.lblDatums.Text = "Datums:"
        Me.lblDatums.AutoSize = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(100, 36)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker1.TabIndex = 5
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lblNosaukums
        '
        Me.lblNosaukums.Location = New System.Drawing.Point(230, 39)
        Me.lblNosaukums.Name = "lblNosaukums"
        Me.lblNosaukums.Size = New System.Drawing.Size(70, 13)
        Me.lblNosaukums.TabIndex = 6
        Me.lblNosaukums.Text = "Nosaukums:"
        Me.lblNosaukums.AutoSize = True
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(305, 36)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(300, 21)
        Me.Combo2.TabIndex = 7
        '
        'lblCombo1
        '
        Me.lblCombo1.Location = New System.Drawing.Point(8, 67)
        Me.lblCombo1.Name = "lblCombo1"
        Me.lblCombo1.Size = New System.Drawing.Size(120, 13)
        Me.lblCombo1.TabIndex = 8
        Me.lblCombo1.Text = "Izejošā noliktava:"
        Me.lblCombo1.AutoSize = True
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(130, 64)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(250, 21)
        Me.Combo1.TabIndex = 9
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblCombo3
        '
        Me.lblCombo3.Location = New System.Drawing.Point(400, 67)
        Me.lblCombo3.Name = "lblCombo3"
        Me.lblCombo3.Size = New System.Drawing.Size(140, 13)
        Me.lblCombo3.TabIndex = 10
        Me.lblCombo3.Text = "Ienākošā noliktava:"
        Me.lblCombo3.AutoSize = True
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(545, 64)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(250, 21)
        Me.Combo3.TabIndex = 11
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblText3
        '
        Me.lblText3.Location = New System.Drawing.Point(8, 95)
        Me.lblText3.Name = "lblText3"
        Me.lblText3.Size = New System.Drawing.Size(80, 13)
        Me.lblText3.TabIndex = 12
        Me.lblText3.Text = "Starpkonts:"
        Me.lblText3.AutoSize = True
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(130, 92)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(100, 20)
        Me.Text3.TabIndex = 13
        '
        'lblText4
        '
        Me.lblText4.Location = New System.Drawing.Point(240, 95)
        Me.lblText4.Name = "lblText4"
        Me.lblText4.Size = New System.Drawing.Size(110, 13)
        Me.lblText4.TabIndex = 14
        Me.lblText4.Text = "Uzcenojuma konts:"
        Me.lblText4.AutoSize = True
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(355, 92)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(100, 20)
        Me.Text4.TabIndex = 15
        '
        'lblText5
        '
        Me.lblText5.Location = New System.Drawing.Point(465, 95)
        Me.lblText5.Name = "lblText5"
        Me.lblText5.Size = New System.Drawing.Size(70, 13)
        Me.lblText5.TabIndex = 16
        Me.lblText5.Text = "PVN konts:"
        Me.lblText5.AutoSize = True
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(545, 92)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(100, 20)
        Me.Text5.TabIndex = 17
        '
        'lblPiezimes
        '
        Me.lblPiezimes.Location = New System.Drawing.Point(8, 123)
        Me.lblPiezimes.Name = "lblPiezimes"
        Me.lblPiezimes.Size = New System.Drawing.Size(60, 13)
        Me.lblPiezimes.TabIndex = 18
        Me.lblPiezimes.Text = "Piezīmes:"
        Me.lblPiezimes.AutoSize = True
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(130, 120)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(665, 20)
        Me.Text1.TabIndex = 19
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.DefaultCol.CellStyle = Me.IGrid1DefaultCellStyle
        Me.IGrid1.DefaultCol.ColHdrStyle = Me.IGrid1DefaultColHdrStyle
        Me.IGrid1.Header.Height = 20
        Me.IGrid1.RowTextCol.CellStyle = Me.IGrid1RowTextColCellStyle
        Me.IGrid1.Location = New System.Drawing.Point(0, 150)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.Size = New System.Drawing.Size(900, 300)
        Me.IGrid1.TabIndex = 20
        '
        'Command2
        '
        Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command2.Location = New System.Drawing.Point(8, 456)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(120, 25)
        Me.Command2.TabIndex = 21
        Me.Command2.Text = "Pievienot rindu"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command3.Location = New System.Drawing.Point(134, 456)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(120, 25)
        Me.Command3.TabIndex = 22
        Me.Command3.Text = "Dzēst rindu"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'btn_Print
        '
        Me.btn_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Print.Location = New System.Drawing.Point(636, 456)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(120, 25)
        Me.btn_Print.TabIndex = 23
        Me.btn_Print.Text = "Drukāt"
        Me.btn_Print.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.Location = New System.Drawing.Point(762, 456)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(130, 25)
        Me.btn_Save.TabIndex = 24
        Me.btn_Save.Text = "Saglabāt"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'frmpz17
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 490)
        Me.Controls.Add(Me.lblNr)
        Me.Controls.Add(Me.text2)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblDatums)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.lblNosaukums)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.lblCombo1)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.lblCombo3)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.lblText3)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.lblText4)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.lblText5)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.lblPiezimes)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.btn_Print)
        Me.Controls.Add(Me.btn_Save)
        Me.KeyPreview = True
        Me.Name = "frmpz17"
        Me.Text = "Pārcenošanas akts"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblNr As System.Windows.Forms.Label
    Public WithEvents text2 As System.Windows.Forms.TextBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblDatums As System.Windows.Forms.Label
    Public WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents lblNosaukums As System.Windows.Forms.Label
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents lblCombo1 As System.Windows.Forms.Label
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents lblCombo3 As System.Windows.Forms.Label
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents lblText3 As System.Windows.Forms.Label
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents lblText4 As System.Windows.Forms.Label
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents lblText5 As System.Windows.Forms.Label
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents lblPiezimes As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents btn_Print As System.Windows.Forms.Button
    Public WithEvents btn_Save As System.Windows.Forms.Button
End Class
