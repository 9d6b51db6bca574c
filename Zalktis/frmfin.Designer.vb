<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmfin
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Command9 = New System.Windows.Forms.Button()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.Command11 = New System.Windows.Forms.Button()
        Me.Command12 = New System.Windows.Forms.Button()
        Me.Command13 = New System.Windows.Forms.Button()
        Me.Command14 = New System.Windows.Forms.Button()
        Me.Command15 = New System.Windows.Forms.Button()
        Me.Command16 = New System.Windows.Forms.Button()
        Me.Command17 = New System.Windows.Forms.Button()
        Me.Command18 = New System.Windows.Forms.Button()
        Me.Command19 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Command1)
        Me.GroupBox1.Controls.Add(Me.Command2)
        Me.GroupBox1.Controls.Add(Me.Command3)
        Me.GroupBox1.Controls.Add(Me.Command4)
        Me.GroupBox1.Controls.Add(Me.Command5)
        Me.GroupBox1.Controls.Add(Me.Command6)
        Me.GroupBox1.Controls.Add(Me.Command7)
        Me.GroupBox1.Controls.Add(Me.Command8)
        Me.GroupBox1.Controls.Add(Me.Command9)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(470, 480)
        Me.GroupBox1.Text = "Nodokļu pārskati"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Command10)
        Me.GroupBox2.Controls.Add(Me.Command11)
        Me.GroupBox2.Controls.Add(Me.Command12)
        Me.GroupBox2.Controls.Add(Me.Command13)
        Me.GroupBox2.Controls.Add(Me.Command14)
        Me.GroupBox2.Controls.Add(Me.Command15)
        Me.GroupBox2.Controls.Add(Me.Command16)
        Me.GroupBox2.Controls.Add(Me.Command17)
        Me.GroupBox2.Controls.Add(Me.Command18)
        Me.GroupBox2.Controls.Add(Me.Command19)
        Me.GroupBox2.Location = New System.Drawing.Point(486, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(470, 480)
        Me.GroupBox2.Text = "Finanšu pārskati"
        '
        'Command1
        '
        Me.Command1.UseVisualStyleBackColor = True
        Me.Command1.Location = New System.Drawing.Point(12, 22)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(446, 40)
        Me.Command1.Text = "PVN deklarācija (no 2013.g.)"
        '
        'Command2
        '
        Me.Command2.UseVisualStyleBackColor = True
        Me.Command2.Location = New System.Drawing.Point(12, 67)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(446, 40)
        Me.Command2.Text = "PVN deklarācija (no 2018.g.)"
        '
        'Command3
        '
        Me.Command3.UseVisualStyleBackColor = True
        Me.Command3.Location = New System.Drawing.Point(12, 112)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(446, 40)
        Me.Command3.Text = "PVN deklarācija (no 2020.g.)"
        '
        'Command4
        '
        Me.Command4.UseVisualStyleBackColor = True
        Me.Command4.Location = New System.Drawing.Point(12, 157)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(446, 40)
        Me.Command4.Text = "PVN žurnāls IIN maksātājiem vienkāršā uzskaites sistēmā (no 01.2013.)"
        '
        'Command5
        '
        Me.Command5.UseVisualStyleBackColor = True
        Me.Command5.Location = New System.Drawing.Point(12, 202)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(446, 40)
        Me.Command5.Text = "Saimn. darbības ieņēmumu un izdevumu uzskaites žurnāls (IIN maksātājiem)"
        '
        'Command6
        '
        Me.Command6.UseVisualStyleBackColor = True
        Me.Command6.Location = New System.Drawing.Point(12, 247)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(446, 40)
        Me.Command6.Text = "Saimn. darbības ieņēmumu un izdevumu uzskaites žurnāls (no 2018.-2022.g.)"
        '
        'Command7
        '
        Me.Command7.UseVisualStyleBackColor = True
        Me.Command7.Location = New System.Drawing.Point(12, 292)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(446, 40)
        Me.Command7.Text = "IIN maksātāja saimn. darbības ieņēmumu un izdevumu uzsk. žurnāls (no 2022.g.)"
        '
        'Command8
        '
        Me.Command8.UseVisualStyleBackColor = True
        Me.Command8.Location = New System.Drawing.Point(12, 337)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(446, 40)
        Me.Command8.Text = "Mikrouzņēmumu NM saimn. darbības ieņēmumu un izdevumu uzskaites žurnāls"
        '
        'Command9
        '
        Me.Command9.UseVisualStyleBackColor = True
        Me.Command9.Location = New System.Drawing.Point(12, 382)
        Me.Command9.Name = "Command9"
        Me.Command9.Size = New System.Drawing.Size(446, 40)
        Me.Command9.Text = "Deklarācija par skaidrās naudas veiktajiem darījumiem"
        '
        'Command10
        '
        Me.Command10.UseVisualStyleBackColor = True
        Me.Command10.Location = New System.Drawing.Point(12, 22)
        Me.Command10.Name = "Command10"
        Me.Command10.Size = New System.Drawing.Size(446, 40)
        Me.Command10.Text = "Peļņas vai zaudējumu aprēķins pēc izdevumu funkcijām"
        '
        'Command11
        '
        Me.Command11.UseVisualStyleBackColor = True
        Me.Command11.Location = New System.Drawing.Point(12, 67)
        Me.Command11.Name = "Command11"
        Me.Command11.Size = New System.Drawing.Size(446, 40)
        Me.Command11.Text = "Peļņas vai zaudējumu aprēķins pēc izdevumu funkcijām (2. variants)"
        '
        'Command12
        '
        Me.Command12.UseVisualStyleBackColor = True
        Me.Command12.Location = New System.Drawing.Point(12, 112)
        Me.Command12.Name = "Command12"
        Me.Command12.Size = New System.Drawing.Size(446, 40)
        Me.Command12.Text = "Peļņas vai zaudējumu aprēķins pēc izdevumu funkcijām (no 2022.g.)"
        '
        'Command13
        '
        Me.Command13.UseVisualStyleBackColor = True
        Me.Command13.Location = New System.Drawing.Point(12, 157)
        Me.Command13.Name = "Command13"
        Me.Command13.Size = New System.Drawing.Size(446, 40)
        Me.Command13.Text = "Peļņas vai zaudējumu aprēķins pēc izdevumu veidiem"
        '
        'Command14
        '
        Me.Command14.UseVisualStyleBackColor = True
        Me.Command14.Location = New System.Drawing.Point(12, 202)
        Me.Command14.Name = "Command14"
        Me.Command14.Size = New System.Drawing.Size(446, 40)
        Me.Command14.Text = "Peļņas vai zaudējumu aprēķins pēc izdevumu veidiem (2. variants)"
        '
        'Command15
        '
        Me.Command15.UseVisualStyleBackColor = True
        Me.Command15.Location = New System.Drawing.Point(12, 247)
        Me.Command15.Name = "Command15"
        Me.Command15.Size = New System.Drawing.Size(446, 40)
        Me.Command15.Text = "Bilance"
        '
        'Command16
        '
        Me.Command16.UseVisualStyleBackColor = True
        Me.Command16.Location = New System.Drawing.Point(12, 292)
        Me.Command16.Name = "Command16"
        Me.Command16.Size = New System.Drawing.Size(446, 40)
        Me.Command16.Text = "Bilance (2. variants)"
        '
        'Command17
        '
        Me.Command17.UseVisualStyleBackColor = True
        Me.Command17.Location = New System.Drawing.Point(12, 337)
        Me.Command17.Name = "Command17"
        Me.Command17.Size = New System.Drawing.Size(446, 40)
        Me.Command17.Text = "Bilance (no 2016.g.)"
        '
        'Command18
        '
        Me.Command18.UseVisualStyleBackColor = True
        Me.Command18.Location = New System.Drawing.Point(12, 382)
        Me.Command18.Name = "Command18"
        Me.Command18.Size = New System.Drawing.Size(446, 40)
        Me.Command18.Text = "Biedrības bilance (no 2022.g.)"
        '
        'Command19
        '
        Me.Command19.UseVisualStyleBackColor = True
        Me.Command19.Location = New System.Drawing.Point(12, 427)
        Me.Command19.Name = "Command19"
        Me.Command19.Size = New System.Drawing.Size(446, 40)
        Me.Command19.Text = "Biedrību ieņēmumu un izdevumu pārskats"
        '
        'frmfin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 496)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "frmfin"
        Me.Text = "Nodokļu un finansu pārskati"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents Command8 As System.Windows.Forms.Button
    Public WithEvents Command9 As System.Windows.Forms.Button
    Public WithEvents Command10 As System.Windows.Forms.Button
    Public WithEvents Command11 As System.Windows.Forms.Button
    Public WithEvents Command12 As System.Windows.Forms.Button
    Public WithEvents Command13 As System.Windows.Forms.Button
    Public WithEvents Command14 As System.Windows.Forms.Button
    Public WithEvents Command15 As System.Windows.Forms.Button
    Public WithEvents Command16 As System.Windows.Forms.Button
    Public WithEvents Command17 As System.Windows.Forms.Button
    Public WithEvents Command18 As System.Windows.Forms.Button
    Public WithEvents Command19 As System.Windows.Forms.Button
End Class
