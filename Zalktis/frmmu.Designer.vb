<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmu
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
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbx_Klients = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3})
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
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Bankas konts:"
        Me.Label1.Name = "Label1"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(120, 33)
        Me.Combo1.Size = New System.Drawing.Size(330, 23)
        Me.Combo1.TabIndex = 2
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Name = "Combo1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(456, 36)
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = ""
        Me.Label2.Name = "Label2"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(520, 36)
        Me.Label10.Size = New System.Drawing.Size(65, 20)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Unik.nr.:"
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(590, 36)
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Jauns"
        Me.Label11.Name = "Label11"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 66)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Numurs:"
        Me.Label3.Name = "Label3"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(120, 63)
        Me.Text1.Size = New System.Drawing.Size(200, 23)
        Me.Text1.TabIndex = 7
        Me.Text1.Name = "Text1"
        '
        'Command6
        '
        Me.Command6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command6.Location = New System.Drawing.Point(326, 62)
        Me.Command6.Size = New System.Drawing.Size(50, 25)
        Me.Command6.TabIndex = 8
        Me.Command6.Text = "Nr."
        Me.Command6.UseVisualStyleBackColor = True
        Me.Command6.Name = "Command6"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 96)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Datums:"
        Me.Label4.Name = "Label4"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(120, 93)
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 23)
        Me.DateTimePicker1.TabIndex = 10
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 126)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Saņēmējs:"
        Me.Label5.Name = "Label5"
        '
        'cbx_Klients
        '
        Me.cbx_Klients.Location = New System.Drawing.Point(120, 123)
        Me.cbx_Klients.Size = New System.Drawing.Size(450, 23)
        Me.cbx_Klients.TabIndex = 12
        Me.cbx_Klients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cbx_Klients.Name = "cbx_Klients"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 156)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Summa:"
        Me.Label6.Name = "Label6"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(120, 153)
        Me.Text3.Size = New System.Drawing.Size(120, 23)
        Me.Text3.TabIndex = 14
        Me.Text3.Name = "Text3"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 186)
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Debeta konts:"
        Me.Label8.Name = "Label8"
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(120, 183)
        Me.Combo2.Size = New System.Drawing.Size(450, 23)
        Me.Combo2.TabIndex = 16
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Name = "Combo2"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 216)
        Me.Label9.Size = New System.Drawing.Size(110, 20)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Pamatojums:"
        Me.Label9.Name = "Label9"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(120, 213)
        Me.Text2.Size = New System.Drawing.Size(560, 23)
        Me.Text2.TabIndex = 18
        Me.Text2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.Text2.Name = "Text2"
        '
        'frmmu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 250)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Command6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbx_Klients)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text2)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.KeyPreview = True
        Me.Name = "frmmu"
        Me.Text = "Maksājuma uzdevums"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Command6 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbx_Klients As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.ComboBox
End Class
