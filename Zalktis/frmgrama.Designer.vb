<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmgrama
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbx_Klients = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.ComboBox()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(800, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripButton1.Text = "Saglabāt"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripButton2.Text = "Drukāt"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripButton3.Text = "Jauns"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Dokuments:"
        Me.Label1.Name = "Label1"
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(100, 33)
        Me.Combo3.Size = New System.Drawing.Size(200, 23)
        Me.Combo3.TabIndex = 2
        Me.Combo3.Name = "Combo3"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(310, 36)
        Me.Label2.Size = New System.Drawing.Size(88, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Sērija, nr.:"
        Me.Label2.Name = "Label2"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(400, 33)
        Me.TextBox1.Size = New System.Drawing.Size(60, 23)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Name = "TextBox1"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(464, 33)
        Me.Text1.Size = New System.Drawing.Size(130, 23)
        Me.Text1.TabIndex = 5
        Me.Text1.Name = "Text1"
        '
        'Command6
        '
        Me.Command6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command6.Location = New System.Drawing.Point(598, 32)
        Me.Command6.Size = New System.Drawing.Size(50, 25)
        Me.Command6.TabIndex = 6
        Me.Command6.Text = "Nr."
        Me.Command6.UseVisualStyleBackColor = True
        Me.Command6.Name = "Command6"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(655, 36)
        Me.Label9.Size = New System.Drawing.Size(65, 20)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Unik.nr.:"
        Me.Label9.Name = "Label9"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(720, 36)
        Me.Label5.Size = New System.Drawing.Size(75, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Jauns"
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 66)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Datums:"
        Me.Label3.Name = "Label3"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(100, 63)
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker1.TabIndex = 10
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(310, 66)
        Me.Label4.Size = New System.Drawing.Size(88, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Valūta:"
        Me.Label4.Name = "Label4"
        '
        'Combo5
        '
        Me.Combo5.Location = New System.Drawing.Point(400, 63)
        Me.Combo5.Size = New System.Drawing.Size(80, 23)
        Me.Combo5.TabIndex = 12
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.Name = "Combo5"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(490, 66)
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "1"
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 96)
        Me.Label7.Size = New System.Drawing.Size(90, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Klients:"
        Me.Label7.Name = "Label7"
        '
        'cbx_Klients
        '
        Me.cbx_Klients.Location = New System.Drawing.Point(100, 93)
        Me.cbx_Klients.Size = New System.Drawing.Size(494, 23)
        Me.cbx_Klients.TabIndex = 15
        Me.cbx_Klients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cbx_Klients.Name = "cbx_Klients"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 126)
        Me.Label8.Size = New System.Drawing.Size(90, 20)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Pamatojums:"
        Me.Label8.Name = "Label8"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(100, 123)
        Me.Text2.Size = New System.Drawing.Size(690, 23)
        Me.Text2.TabIndex = 17
        Me.Text2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.Text2.Name = "Text2"
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Professional
        Me.IGrid1.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.Etched
        Me.IGrid1.Location = New System.Drawing.Point(0, 156)
        Me.IGrid1.Size = New System.Drawing.Size(800, 264)
        Me.IGrid1.TabIndex = 18
        Me.IGrid1.Name = "IGrid1"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Command2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Command3)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 425)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(800, 45)
        Me.FlowLayoutPanel1.TabIndex = 19
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'Command2
        '
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command2.Size = New System.Drawing.Size(140, 37)
        Me.Command2.TabIndex = 0
        Me.Command2.Text = "Pievienot rindu"
        Me.Command2.UseVisualStyleBackColor = True
        Me.Command2.Name = "Command2"
        '
        'Command3
        '
        Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command3.Size = New System.Drawing.Size(140, 37)
        Me.Command3.TabIndex = 1
        Me.Command3.Text = "Dzēst rindu"
        Me.Command3.UseVisualStyleBackColor = True
        Me.Command3.Name = "Command3"
        '
        'frmgrama
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 470)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Command6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Combo5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cbx_Klients)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.KeyPreview = True
        Me.Name = "frmgrama"
        Me.Text = "Parasts grāmatojums"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Command6 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbx_Klients As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.ComboBox
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
End Class
