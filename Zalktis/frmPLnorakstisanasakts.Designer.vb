<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPLnorakstisanasakts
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pamatlīdzeklis:"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(260, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(400, 22)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Inventāra numurs:"
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(260, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(400, 22)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Saņemts lietošanā:"
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Location = New System.Drawing.Point(260, 66)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(400, 22)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(250, 20)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Uzskaites vērtība saņemšanas brīdī:"
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Location = New System.Drawing.Point(260, 94)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(400, 22)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 124)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(250, 20)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Aprēķināto nolietojumu summa:"
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Location = New System.Drawing.Point(260, 122)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(400, 22)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Akta datums:"
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(260, 150)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(400, 22)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 186)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(250, 20)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Akta numurs:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(260, 183)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(160, 23)
        Me.TextBox1.TabIndex = 13
        Me.TextBox1.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 216)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(250, 20)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Komisija iecelta ar rīkojumu:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(260, 213)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(120, 23)
        Me.DateTimePicker1.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(390, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 20)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Nr."
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(430, 213)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(230, 23)
        Me.TextBox4.TabIndex = 17
        Me.TextBox4.Text = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 246)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(250, 20)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Tehniskais stāvoklis:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(260, 243)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(400, 23)
        Me.TextBox2.TabIndex = 19
        Me.TextBox2.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 276)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(250, 20)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Komisijas slēdziens:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(260, 273)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(400, 23)
        Me.TextBox3.TabIndex = 21
        Me.TextBox3.Text = ""
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 306)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(250, 20)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Fiziskā norakstīšana:"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(260, 303)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(400, 23)
        Me.TextBox5.TabIndex = 23
        Me.TextBox5.Text = ""
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 336)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(250, 20)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Komisijas locekļi:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox1.Location = New System.Drawing.Point(260, 333)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(400, 24)
        Me.ComboBox1.TabIndex = 25
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox2.Location = New System.Drawing.Point(260, 363)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(400, 24)
        Me.ComboBox2.TabIndex = 26
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox3.Location = New System.Drawing.Point(260, 393)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(400, 24)
        Me.ComboBox3.TabIndex = 27
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 426)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(250, 20)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "Fizisko norakstīšanu veica:"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox4.Location = New System.Drawing.Point(260, 423)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(400, 24)
        Me.ComboBox4.TabIndex = 29
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(8, 460)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(160, 32)
        Me.Command1.TabIndex = 30
        Me.Command1.Text = "Drukāt aktu"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'frmPLnorakstisanasakts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 500)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.Command1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Name = "frmPLnorakstisanasakts"
        Me.Text = "Pamatlīdzekļa norakstīšanas akts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
End Class
