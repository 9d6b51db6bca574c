<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmjklienti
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
        Me.ToolStripButtonSaglabat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonJauns = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Text11 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text12 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text13 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSaglabat, Me.ToolStripButtonJauns})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(620, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButtonSaglabat
        '
        Me.ToolStripButtonSaglabat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSaglabat.Size = New System.Drawing.Size(74, 22)
        Me.ToolStripButtonSaglabat.Text = "Saglabāt"
        Me.ToolStripButtonSaglabat.Name = "ToolStripButtonSaglabat"
        '
        'ToolStripButtonJauns
        '
        Me.ToolStripButtonJauns.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonJauns.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButtonJauns.Text = "Jauns"
        Me.ToolStripButtonJauns.Name = "ToolStripButtonJauns"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 39)
        Me.Label1.Size = New System.Drawing.Size(200, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tips:"
        Me.Label1.Name = "Label1"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(215, 36)
        Me.ComboBox1.Size = New System.Drawing.Size(390, 23)
        Me.ComboBox1.TabIndex = 2
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 68)
        Me.Label2.Size = New System.Drawing.Size(200, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nosaukums vai uzvārds:"
        Me.Label2.Name = "Label2"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(215, 65)
        Me.Text1.Size = New System.Drawing.Size(390, 23)
        Me.Text1.TabIndex = 4
        Me.Text1.Name = "Text1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 97)
        Me.Label3.Size = New System.Drawing.Size(200, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Vārds (fiziskai personai):"
        Me.Label3.Name = "Label3"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(215, 94)
        Me.Text2.Size = New System.Drawing.Size(390, 23)
        Me.Text2.TabIndex = 6
        Me.Text2.Name = "Text2"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 126)
        Me.Label4.Size = New System.Drawing.Size(200, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Reģ. nr. vai personas kods:"
        Me.Label4.Name = "Label4"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(215, 123)
        Me.Text3.Size = New System.Drawing.Size(390, 23)
        Me.Text3.TabIndex = 8
        Me.Text3.Name = "Text3"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 155)
        Me.Label5.Size = New System.Drawing.Size(200, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "PVN reģ. nr.:"
        Me.Label5.Name = "Label5"
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(215, 152)
        Me.Text4.Size = New System.Drawing.Size(390, 23)
        Me.Text4.TabIndex = 10
        Me.Text4.Name = "Text4"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 184)
        Me.Label6.Size = New System.Drawing.Size(200, 20)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Iela, māja:"
        Me.Label6.Name = "Label6"
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(215, 181)
        Me.Text5.Size = New System.Drawing.Size(390, 23)
        Me.Text5.TabIndex = 12
        Me.Text5.Name = "Text5"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 213)
        Me.Label7.Size = New System.Drawing.Size(200, 20)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Pilsēta:"
        Me.Label7.Name = "Label7"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(215, 210)
        Me.Text6.Size = New System.Drawing.Size(390, 23)
        Me.Text6.TabIndex = 14
        Me.Text6.Name = "Text6"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 242)
        Me.Label8.Size = New System.Drawing.Size(200, 20)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Pasta indekss:"
        Me.Label8.Name = "Label8"
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(215, 239)
        Me.Text7.Size = New System.Drawing.Size(390, 23)
        Me.Text7.TabIndex = 16
        Me.Text7.Name = "Text7"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 271)
        Me.Label9.Size = New System.Drawing.Size(200, 20)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Banka:"
        Me.Label9.Name = "Label9"
        '
        'Text8
        '
        Me.Text8.Location = New System.Drawing.Point(215, 268)
        Me.Text8.Size = New System.Drawing.Size(390, 23)
        Me.Text8.TabIndex = 18
        Me.Text8.Name = "Text8"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 300)
        Me.Label10.Size = New System.Drawing.Size(200, 20)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Bankas kods:"
        Me.Label10.Name = "Label10"
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(215, 297)
        Me.Text9.Size = New System.Drawing.Size(390, 23)
        Me.Text9.TabIndex = 20
        Me.Text9.Name = "Text9"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 329)
        Me.Label11.Size = New System.Drawing.Size(200, 20)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Konts:"
        Me.Label11.Name = "Label11"
        '
        'Text10
        '
        Me.Text10.Location = New System.Drawing.Point(215, 326)
        Me.Text10.Size = New System.Drawing.Size(390, 23)
        Me.Text10.TabIndex = 22
        Me.Text10.Name = "Text10"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 358)
        Me.Label12.Size = New System.Drawing.Size(200, 20)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "E-pasts:"
        Me.Label12.Name = "Label12"
        '
        'Text11
        '
        Me.Text11.Location = New System.Drawing.Point(215, 355)
        Me.Text11.Size = New System.Drawing.Size(390, 23)
        Me.Text11.TabIndex = 24
        Me.Text11.Name = "Text11"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 387)
        Me.Label13.Size = New System.Drawing.Size(200, 20)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Tālrunis:"
        Me.Label13.Name = "Label13"
        '
        'Text12
        '
        Me.Text12.Location = New System.Drawing.Point(215, 384)
        Me.Text12.Size = New System.Drawing.Size(390, 23)
        Me.Text12.TabIndex = 26
        Me.Text12.Name = "Text12"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(10, 416)
        Me.Label14.Size = New System.Drawing.Size(200, 20)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Piezīmes:"
        Me.Label14.Name = "Label14"
        '
        'Text13
        '
        Me.Text13.Location = New System.Drawing.Point(215, 413)
        Me.Text13.Size = New System.Drawing.Size(390, 23)
        Me.Text13.TabIndex = 28
        Me.Text13.Name = "Text13"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(215, 442)
        Me.CheckBox1.Size = New System.Drawing.Size(390, 22)
        Me.CheckBox1.TabIndex = 29
        Me.CheckBox1.Text = "Aktīvs"
        Me.CheckBox1.Name = "CheckBox1"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(215, 468)
        Me.CheckBox2.Size = New System.Drawing.Size(390, 22)
        Me.CheckBox2.TabIndex = 30
        Me.CheckBox2.Text = "Rādīt personas kodu rēķinos"
        Me.CheckBox2.Name = "CheckBox2"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(215, 494)
        Me.CheckBox3.Size = New System.Drawing.Size(390, 22)
        Me.CheckBox3.TabIndex = 31
        Me.CheckBox3.Text = "Autoratlīdzības saņēmējs"
        Me.CheckBox3.Name = "CheckBox3"
        '
        'frmjklienti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 546)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Text9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Text10)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Text11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Text12)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Text13)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox3)
        Me.Name = "frmjklienti"
        Me.Text = "Klienta kartīte"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonSaglabat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonJauns As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Text5 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Text6 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Text7 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Text8 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Text9 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Text10 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Text11 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Text12 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Text13 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
End Class
