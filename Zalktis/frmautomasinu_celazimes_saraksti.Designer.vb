<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmautomasinu_celazimes_saraksti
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
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(820, 25)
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
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.Location = New System.Drawing.Point(8, 32)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.Size = New System.Drawing.Size(804, 160)
        Me.IGrid1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 203)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Numurs:"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(110, 200)
        Me.Text1.MaxLength = 255
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(120, 23)
        Me.Text1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(245, 203)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Periods no:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(325, 200)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(445, 203)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "līdz:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(480, 200)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker2.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Vadītājs:"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Location = New System.Drawing.Point(110, 229)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(250, 23)
        Me.Combo1.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(380, 232)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Automašīna:"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(470, 229)
        Me.Text2.MaxLength = 255
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(150, 23)
        Me.Text2.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(630, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 17)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Reģ.nr.:"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(690, 229)
        Me.Text3.MaxLength = 255
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(110, 23)
        Me.Text3.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 261)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 17)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Sākumā, km:"
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(110, 258)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(90, 23)
        Me.Text4.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(215, 261)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 17)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Degviela:"
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(285, 258)
        Me.Text5.MaxLength = 255
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(90, 23)
        Me.Text5.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(390, 261)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 17)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Sākumā, l:"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(470, 258)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(70, 23)
        Me.Text6.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(550, 261)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 17)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Saņemta, l:"
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(630, 258)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(70, 23)
        Me.Text7.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 290)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 17)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Izlietota, l:"
        '
        'Text8
        '
        Me.Text8.Location = New System.Drawing.Point(110, 287)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(90, 23)
        Me.Text8.TabIndex = 23
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(215, 290)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 17)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Beigās, l:"
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Location = New System.Drawing.Point(295, 287)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 23)
        Me.Label17.TabIndex = 25
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(390, 290)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 17)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Nobraukts:"
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(470, 287)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 23)
        Me.Label13.TabIndex = 27
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(550, 290)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 17)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Beigās, km:"
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(630, 287)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 23)
        Me.Label15.TabIndex = 29
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 319)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 17)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Piezīmes:"
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(110, 316)
        Me.Text9.MaxLength = 255
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(690, 23)
        Me.Text9.TabIndex = 31
        '
        'IGrid2
        '
        Me.IGrid2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid2.Location = New System.Drawing.Point(8, 346)
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.Size = New System.Drawing.Size(804, 210)
        Me.IGrid2.TabIndex = 32
        '
        'Command2
        '
        Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command2.Location = New System.Drawing.Point(8, 563)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(130, 27)
        Me.Command2.TabIndex = 33
        Me.Command2.Text = "Pievienot braucienu"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command3.Location = New System.Drawing.Point(144, 563)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(130, 27)
        Me.Command3.TabIndex = 34
        Me.Command3.Text = "Dzēst braucienu"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'frmautomasinu_celazimes_saraksti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 600)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.IGrid2)
        Me.Controls.Add(Me.Text9)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Name = "frmautomasinu_celazimes_saraksti"
        Me.Text = "Automašīnu ceļazīmes"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Text5 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Text6 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Text7 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Text8 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Text9 As System.Windows.Forms.TextBox
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
End Class
