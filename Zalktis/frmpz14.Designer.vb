<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmpz14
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
        Me.lblDokuments = New System.Windows.Forms.Label()
        Me.Combo10 = New System.Windows.Forms.ComboBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.lblDatums = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblValuta = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.lblKurss = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblPiegadatajs = New System.Windows.Forms.Label()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.lblNoliktava = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.lblFadr = New System.Windows.Forms.Label()
        Me.Combo8 = New System.Windows.Forms.ComboBox()
        Me.lblKadr = New System.Windows.Forms.Label()
        Me.Combo9 = New System.Windows.Forms.ComboBox()
        Me.lblPiezimes = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid2DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid2RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDokuments
        '
        Me.lblDokuments.Location = New System.Drawing.Point(8, 11)
        Me.lblDokuments.Name = "lblDokuments"
        Me.lblDokuments.Size = New System.Drawing.Size(70, 13)
        Me.lblDokuments.TabIndex = 0
        Me.lblDokuments.Text = "Pavadzīme nr.:"
        Me.lblDokuments.AutoSize = True
        '
        'Combo10
        '
        Me.Combo10.Location = New System.Drawing.Point(100, 8)
        Me.Combo10.Name = "Combo10"
        Me.Combo10.Size = New System.Drawing.Size(60, 21)
        Me.Combo10.TabIndex = 1
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(166, 8)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(110, 20)
        Me.Text2.TabIndex = 2
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(282, 6)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(40, 23)
        Me.Command4.TabIndex = 3
        Me.Command4.Text = "Nr."
        Me.Command4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(332, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Jauns"
        Me.Label5.AutoSize = True
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(520, 9)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(80, 17)
        Me.Check1.TabIndex = 5
        Me.Check1.Text = "Kontēts"
        Me.Check1.Checked = True
        '
        'lblDatums
        '
        Me.lblDatums.Location = New System.Drawing.Point(8, 39)
        Me.lblDatums.Name = "lblDatums"
        Me.lblDatums.Size = New System.Drawing.Size(50, 13)
        Me.lblDatums.TabIndex = 6
        Me.lblDatums.Text = "Datums:"
        Me.lblDatums.AutoSize = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(100, 36)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker1.TabIndex = 7
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lblValuta
        '
        Me.lblValuta.Location = New System.Drawing.Point(230, 39)
        Me.lblValuta.Name = "lblValuta"
        Me.lblValuta.Size = New System.Drawing.Size(45, 13)
        Me.lblValuta.TabIndex = 8
        Me.lblValuta.Text = "Valūta:"
        Me.lblValuta.AutoSize = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(280, 36)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox1.TabIndex = 9
        '
        'lblKurss
        '
        Me.lblKurss.Location = New System.Drawing.Point(360, 39)
        Me.lblKurss.Name = "lblKurss"
        Me.lblKurss.Size = New System.Drawing.Size(40, 13)
        Me.lblKurss.TabIndex = 10
        Me.lblKurss.Text = "Kurss:"
        Me.lblKurss.AutoSize = True
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(405, 39)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = ""
        Me.Label22.AutoSize = True
        '
        'lblPiegadatajs
        '
        Me.lblPiegadatajs.Location = New System.Drawing.Point(8, 67)
        Me.lblPiegadatajs.Name = "lblPiegadatajs"
        Me.lblPiegadatajs.Size = New System.Drawing.Size(80, 13)
        Me.lblPiegadatajs.TabIndex = 12
        Me.lblPiegadatajs.Text = "Piegādātājs:"
        Me.lblPiegadatajs.AutoSize = True
        '
        'Combo4
        '
        Me.Combo4.Location = New System.Drawing.Point(100, 64)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(300, 21)
        Me.Combo4.TabIndex = 13
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblNoliktava
        '
        Me.lblNoliktava.Location = New System.Drawing.Point(420, 67)
        Me.lblNoliktava.Name = "lblNoliktava"
        Me.lblNoliktava.Size = New System.Drawing.Size(60, 13)
        Me.lblNoliktava.TabIndex = 14
        Me.lblNoliktava.Text = "Noliktava:"
        Me.lblNoliktava.AutoSize = True
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(490, 64)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(300, 21)
        Me.Combo3.TabIndex = 15
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblFadr
        '
        Me.lblFadr.Location = New System.Drawing.Point(8, 95)
        Me.lblFadr.Name = "lblFadr"
        Me.lblFadr.Size = New System.Drawing.Size(80, 13)
        Me.lblFadr.TabIndex = 16
        Me.lblFadr.Text = "Izsn. adrese:"
        Me.lblFadr.AutoSize = True
        '
        'Combo8
        '
        Me.Combo8.Location = New System.Drawing.Point(100, 92)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.Size = New System.Drawing.Size(300, 21)
        Me.Combo8.TabIndex = 17
        '
        'lblKadr
        '
        Me.lblKadr.Location = New System.Drawing.Point(420, 95)
        Me.lblKadr.Name = "lblKadr"
        Me.lblKadr.Size = New System.Drawing.Size(70, 13)
        Me.lblKadr.TabIndex = 18
        Me.lblKadr.Text = "Saņ. adrese:"
        Me.lblKadr.AutoSize = True
        '
        'Combo9
        '
        Me.Combo9.Location = New System.Drawing.Point(490, 92)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(300, 21)
        Me.Combo9.TabIndex = 19
        '
        'lblPiezimes
        '
        Me.lblPiezimes.Location = New System.Drawing.Point(8, 123)
        Me.lblPiezimes.Name = "lblPiezimes"
        Me.lblPiezimes.Size = New System.Drawing.Size(60, 13)
        Me.lblPiezimes.TabIndex = 20
        Me.lblPiezimes.Text = "Piezīmes:"
        Me.lblPiezimes.AutoSize = True
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(100, 120)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(690, 20)
        Me.Text1.TabIndex = 21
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
        Me.IGrid1.Size = New System.Drawing.Size(900, 290)
        Me.IGrid1.TabIndex = 22
        '
        'IGrid2
        '
        Me.IGrid2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.IGrid2.DefaultCol.CellStyle = Me.IGrid2DefaultCellStyle
        Me.IGrid2.DefaultCol.ColHdrStyle = Me.IGrid2DefaultColHdrStyle
        Me.IGrid2.Header.Height = 20
        Me.IGrid2.RowTextCol.CellStyle = Me.IGrid2RowTextColCellStyle
        Me.IGrid2.Location = New System.Drawing.Point(0, 446)
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.Size = New System.Drawing.Size(500, 90)
        Me.IGrid2.TabIndex = 23
        '
        'Command2
        '
        Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command2.Location = New System.Drawing.Point(510, 446)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(120, 25)
        Me.Command2.TabIndex = 24
        Me.Command2.Text = "Pievienot rindu"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command3.Location = New System.Drawing.Point(636, 446)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(120, 25)
        Me.Command3.TabIndex = 25
        Me.Command3.Text = "Dzēst rindu"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command5
        '
        Me.Command5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command5.Location = New System.Drawing.Point(762, 446)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(130, 25)
        Me.Command5.TabIndex = 26
        Me.Command5.Text = "Rādīt kontējumus"
        Me.Command5.UseVisualStyleBackColor = True
        '
        'btn_Print
        '
        Me.btn_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Print.Location = New System.Drawing.Point(636, 506)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(120, 25)
        Me.btn_Print.TabIndex = 27
        Me.btn_Print.Text = "Drukāt"
        Me.btn_Print.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.Location = New System.Drawing.Point(762, 506)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(130, 25)
        Me.btn_Save.TabIndex = 28
        Me.btn_Save.Text = "Saglabāt"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'frmpz14
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 540)
        Me.Controls.Add(Me.lblDokuments)
        Me.Controls.Add(Me.Combo10)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.lblDatums)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.lblValuta)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.lblKurss)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.lblPiegadatajs)
        Me.Controls.Add(Me.Combo4)
        Me.Controls.Add(Me.lblNoliktava)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.lblFadr)
        Me.Controls.Add(Me.Combo8)
        Me.Controls.Add(Me.lblKadr)
        Me.Controls.Add(Me.Combo9)
        Me.Controls.Add(Me.lblPiezimes)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.IGrid2)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command5)
        Me.Controls.Add(Me.btn_Print)
        Me.Controls.Add(Me.btn_Save)
        Me.KeyPreview = True
        Me.Name = "frmpz14"
        Me.Text = "Ienākošā pavadzīme"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblDokuments As System.Windows.Forms.Label
    Public WithEvents Combo10 As System.Windows.Forms.ComboBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents lblDatums As System.Windows.Forms.Label
    Public WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents lblValuta As System.Windows.Forms.Label
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents lblKurss As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents lblPiegadatajs As System.Windows.Forms.Label
    Public WithEvents Combo4 As System.Windows.Forms.ComboBox
    Public WithEvents lblNoliktava As System.Windows.Forms.Label
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents lblFadr As System.Windows.Forms.Label
    Public WithEvents Combo8 As System.Windows.Forms.ComboBox
    Public WithEvents lblKadr As System.Windows.Forms.Label
    Public WithEvents Combo9 As System.Windows.Forms.ComboBox
    Public WithEvents lblPiezimes As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Public WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid2DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid2RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents btn_Print As System.Windows.Forms.Button
    Public WithEvents btn_Save As System.Windows.Forms.Button
End Class
