<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmkvitsmed
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(760, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripButton1.Text = "Jauna"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(74, 22)
        Me.ToolStripButton2.Text = "Saglabāt"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripButton3.Text = "Dzēst"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Reģistrētas no:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(120, 33)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(238, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "līdz:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(275, 33)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker2.TabIndex = 4
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(395, 32)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(100, 27)
        Me.Command1.TabIndex = 5
        Me.Command1.Text = "Atlasīt"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.Location = New System.Drawing.Point(8, 64)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.Size = New System.Drawing.Size(744, 210)
        Me.IGrid1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 285)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Iesniedzēja veids:"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Location = New System.Drawing.Point(130, 282)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(60, 23)
        Me.Combo1.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(210, 285)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Kvīšu veids:"
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Location = New System.Drawing.Point(300, 282)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(60, 23)
        Me.Combo3.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(380, 285)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Grupa:"
        '
        'Combo4
        '
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Location = New System.Drawing.Point(440, 282)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(60, 23)
        Me.Combo4.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 314)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Reģistrēta:"
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker3.Location = New System.Drawing.Point(130, 311)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker3.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(260, 314)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 17)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Izrakstīta:"
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker4.Location = New System.Drawing.Point(350, 311)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker4.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 343)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 17)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Sērija:"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(130, 340)
        Me.Text1.MaxLength = 3
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(60, 23)
        Me.Text1.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(210, 343)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 17)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Nr. no:"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(270, 340)
        Me.Text2.MaxLength = 6
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(90, 23)
        Me.Text2.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(380, 343)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 17)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Nr. līdz:"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(440, 340)
        Me.Text3.MaxLength = 6
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(90, 23)
        Me.Text3.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 372)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 17)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Vārds, uzvārds:"
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(130, 369)
        Me.Text4.MaxLength = 250
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(230, 23)
        Me.Text4.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(380, 372)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 17)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Personas kods:"
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(480, 369)
        Me.Text5.MaxLength = 12
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(120, 23)
        Me.Text5.TabIndex = 26
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 401)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 17)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Pakalpojums:"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(130, 398)
        Me.Text6.MaxLength = 250
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(470, 23)
        Me.Text6.TabIndex = 28
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 430)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 17)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Daudzums:"
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(130, 427)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(80, 23)
        Me.Text7.TabIndex = 30
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(230, 430)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 17)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Cena:"
        '
        'Text8
        '
        Me.Text8.Location = New System.Drawing.Point(280, 427)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(80, 23)
        Me.Text8.TabIndex = 32
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(380, 430)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 17)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Atlaides:"
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(440, 427)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(80, 23)
        Me.Text9.TabIndex = 34
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(540, 430)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 17)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "PVN %:"
        '
        'Combo5
        '
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.Location = New System.Drawing.Point(600, 427)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(60, 23)
        Me.Combo5.TabIndex = 36
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 462)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 17)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "Vērtība:"
        '
        'Label16
        '
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(130, 459)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 23)
        Me.Label16.TabIndex = 38
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(230, 462)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 17)
        Me.Label22.TabIndex = 39
        Me.Label22.Text = "PVN:"
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Location = New System.Drawing.Point(280, 459)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 23)
        Me.Label18.TabIndex = 40
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(380, 462)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 17)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "Summa:"
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Location = New System.Drawing.Point(440, 459)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 23)
        Me.Label20.TabIndex = 42
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmkvitsmed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 500)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Combo5)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Text9)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.DateTimePicker4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DateTimePicker3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Combo4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Name = "frmkvitsmed"
        Me.Text = "Medicīnas iestāžu kvīšu saraksti"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Text5 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Text6 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Text7 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Text8 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Text9 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
