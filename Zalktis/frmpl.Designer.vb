<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpl
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Grupa:"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Location = New System.Drawing.Point(180, 9)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(420, 24)
        Me.Combo1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Inventāra numurs:"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(180, 39)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(140, 23)
        Me.Text1.TabIndex = 3
        Me.Text1.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(330, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Kartītes numurs:"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(460, 39)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(140, 23)
        Me.Text2.TabIndex = 5
        Me.Text2.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Nosaukums:"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(180, 69)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(420, 23)
        Me.Text3.TabIndex = 7
        Me.Text3.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Nodots ekspluatācijā:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(180, 99)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(140, 23)
        Me.DateTimePicker1.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(330, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Pamatdokuments:"
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(460, 99)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(140, 23)
        Me.Text4.TabIndex = 11
        Me.Text4.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(300, 20)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Finanšu nolietojuma likme gadā, %:"
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(310, 129)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(80, 23)
        Me.Text5.TabIndex = 13
        Me.Text5.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 162)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(300, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Nodokļu nolietojuma likme gadā, %:"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(310, 159)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(80, 23)
        Me.Text6.TabIndex = 15
        Me.Text6.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 20)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Atrašanās vieta:"
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Location = New System.Drawing.Point(180, 189)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(420, 24)
        Me.Combo2.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 222)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 20)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Atbildīgais darbinieks:"
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Location = New System.Drawing.Point(180, 219)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(420, 24)
        Me.Combo3.TabIndex = 19
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.Location = New System.Drawing.Point(8, 252)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.Size = New System.Drawing.Size(700, 200)
        Me.IGrid1.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.Location = New System.Drawing.Point(8, 463)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 20)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Datums:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.Location = New System.Drawing.Point(70, 460)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker2.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.Location = New System.Drawing.Point(190, 463)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 20)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Veids:"
        '
        'Combo4
        '
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Combo4.Location = New System.Drawing.Point(240, 460)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(220, 24)
        Me.Combo4.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.Location = New System.Drawing.Point(470, 463)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 20)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Summa:"
        '
        'Text7
        '
        Me.Text7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text7.Location = New System.Drawing.Point(530, 460)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(100, 23)
        Me.Text7.TabIndex = 26
        Me.Text7.Text = ""
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.Location = New System.Drawing.Point(8, 493)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 20)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Piezīme:"
        '
        'Text8
        '
        Me.Text8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Text8.Location = New System.Drawing.Point(70, 490)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(390, 23)
        Me.Text8.TabIndex = 28
        Me.Text8.Text = ""
        '
        'Command5
        '
        Me.Command5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command5.Location = New System.Drawing.Point(470, 488)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(115, 28)
        Me.Command5.TabIndex = 29
        Me.Command5.Text = "Pievienot"
        Me.Command5.UseVisualStyleBackColor = True
        '
        'Command6
        '
        Me.Command6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command6.Location = New System.Drawing.Point(593, 488)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(115, 28)
        Me.Command6.TabIndex = 30
        Me.Command6.Text = "Dzēst ierakstu"
        Me.Command6.UseVisualStyleBackColor = True
        '
        'Command1
        '
        Me.Command1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command1.Location = New System.Drawing.Point(8, 528)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(166, 32)
        Me.Command1.TabIndex = 31
        Me.Command1.Text = "Saglabāt"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command2.Location = New System.Drawing.Point(182, 528)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(166, 32)
        Me.Command2.TabIndex = 32
        Me.Command2.Text = "Kartītes izdruka"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command3.Location = New System.Drawing.Point(356, 528)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(166, 32)
        Me.Command3.TabIndex = 33
        Me.Command3.Text = "Saņemšanas akts"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command4
        '
        Me.Command4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command4.Location = New System.Drawing.Point(530, 528)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(178, 32)
        Me.Command4.TabIndex = 34
        Me.Command4.Text = "Norakstīšanas akts"
        Me.Command4.UseVisualStyleBackColor = True
        '
        'frmpl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 568)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Combo4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.Command5)
        Me.Controls.Add(Me.Command6)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command4)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Name = "frmpl"
        Me.Text = "Pamatlīdzekļa kartīte"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Text5 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Text6 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Text7 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Text8 As System.Windows.Forms.TextBox
    Friend WithEvents Command5 As System.Windows.Forms.Button
    Friend WithEvents Command6 As System.Windows.Forms.Button
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Command4 As System.Windows.Forms.Button
End Class
