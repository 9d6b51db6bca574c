<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmValuta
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
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtkurss = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IGrid1
        '
        Me.IGrid1.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid1.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid1.Location = New System.Drawing.Point(8, 8)
        Me.IGrid1.Size = New System.Drawing.Size(440, 200)
        Me.IGrid1.TabIndex = 0
        Me.IGrid1.Name = "IGrid1"
        '
        'IGrid2
        '
        Me.IGrid2.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid2.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid2.Location = New System.Drawing.Point(8, 216)
        Me.IGrid2.Size = New System.Drawing.Size(440, 200)
        Me.IGrid2.TabIndex = 1
        Me.IGrid2.Name = "IGrid2"
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(460, 8)
        Me.Option1.Size = New System.Drawing.Size(300, 22)
        Me.Option1.TabIndex = 2
        Me.Option1.Text = "Valūta (jauna vai labojama)"
        Me.Option1.Name = "Option1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(476, 36)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Kods:"
        Me.Label1.Name = "Label1"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(630, 33)
        Me.Text1.MaxLength = 3
        Me.Text1.Size = New System.Drawing.Size(60, 23)
        Me.Text1.TabIndex = 4
        Me.Text1.Name = "Text1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(476, 63)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Nosaukums:"
        Me.Label2.Name = "Label2"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(630, 60)
        Me.Text2.MaxLength = 50
        Me.Text2.Size = New System.Drawing.Size(160, 23)
        Me.Text2.TabIndex = 6
        Me.Text2.Name = "Text2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(476, 90)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Sīknauda:"
        Me.Label3.Name = "Label3"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(630, 87)
        Me.Text3.Size = New System.Drawing.Size(160, 23)
        Me.Text3.TabIndex = 8
        Me.Text3.Name = "Text3"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(476, 117)
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Nosaukums daudzsk.:"
        Me.Label4.Name = "Label4"
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(630, 114)
        Me.Text4.Size = New System.Drawing.Size(160, 23)
        Me.Text4.TabIndex = 10
        Me.Text4.Name = "Text4"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(476, 144)
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Sīknauda daudzsk.:"
        Me.Label5.Name = "Label5"
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(630, 141)
        Me.Text5.Size = New System.Drawing.Size(160, 23)
        Me.Text5.TabIndex = 12
        Me.Text5.Name = "Text5"
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(460, 216)
        Me.Option2.Size = New System.Drawing.Size(300, 22)
        Me.Option2.TabIndex = 13
        Me.Option2.Text = "Valūtas kurss"
        Me.Option2.Name = "Option2"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(476, 246)
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Valūta:"
        Me.Label6.Name = "Label6"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Location = New System.Drawing.Point(630, 243)
        Me.Combo1.Size = New System.Drawing.Size(80, 23)
        Me.Combo1.TabIndex = 15
        Me.Combo1.Name = "Combo1"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(476, 273)
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Datums:"
        Me.Label7.Name = "Label7"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(630, 270)
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker1.TabIndex = 17
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(476, 300)
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Kurss:"
        Me.Label8.Name = "Label8"
        '
        'txtkurss
        '
        Me.txtkurss.Location = New System.Drawing.Point(630, 297)
        Me.txtkurss.Size = New System.Drawing.Size(110, 23)
        Me.txtkurss.TabIndex = 19
        Me.txtkurss.Name = "txtkurss"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(476, 327)
        Me.Label9.Size = New System.Drawing.Size(314, 20)
        Me.Label9.TabIndex = 20
        Me.Label9.Name = "Label9"
        '
        'Command1
        '
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Location = New System.Drawing.Point(476, 376)
        Me.Command1.Size = New System.Drawing.Size(140, 37)
        Me.Command1.TabIndex = 21
        Me.Command1.Text = "Saglabāt"
        Me.Command1.UseVisualStyleBackColor = True
        Me.Command1.Name = "Command1"
        '
        'Command2
        '
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command2.Location = New System.Drawing.Point(630, 376)
        Me.Command2.Size = New System.Drawing.Size(140, 37)
        Me.Command2.TabIndex = 22
        Me.Command2.Text = "Dzēst"
        Me.Command2.UseVisualStyleBackColor = True
        Me.Command2.Name = "Command2"
        '
        'frmValuta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 424)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.IGrid2)
        Me.Controls.Add(Me.Option1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Option2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtkurss)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.Name = "frmValuta"
        Me.Text = "Valūtas un valūtu kursi"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtkurss As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Command2 As System.Windows.Forms.Button
End Class
