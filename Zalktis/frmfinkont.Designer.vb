<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmfinkont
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cb_Account = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.Text = "Pārskats:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(70, 8)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(520, 21)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.Text = "Pārskata rindas"
        '
        'IGrid1
        '
        Me.IGrid1.Location = New System.Drawing.Point(8, 58)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.Size = New System.Drawing.Size(480, 400)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 470)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.Text = "Rindas kods:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(90, 467)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(180, 465)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(130, 24)
        Me.Command1.Text = "Pievienot rindu"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(500, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 13)
        Me.Label4.Text = "Rindai piesaistītie konti"
        '
        'IGrid2
        '
        Me.IGrid2.Location = New System.Drawing.Point(500, 58)
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.Size = New System.Drawing.Size(480, 300)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(500, 370)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.Text = "Konts:"
        '
        'cb_Account
        '
        Me.cb_Account.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_Account.Location = New System.Drawing.Point(545, 367)
        Me.cb_Account.Name = "cb_Account"
        Me.cb_Account.Size = New System.Drawing.Size(435, 21)
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(545, 394)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(100, 21)
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New System.Drawing.Point(651, 394)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(50, 21)
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Location = New System.Drawing.Point(707, 394)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(120, 21)
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(545, 425)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(130, 24)
        Me.Command2.Text = "Pievienot kontu"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(681, 425)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(130, 24)
        Me.Command3.Text = "Dzēst kontu"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(850, 465)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(130, 24)
        Me.Command4.Text = "Drukāt"
        '
        'frmfinkont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 500)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.IGrid2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cb_Account)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command4)
        Me.Name = "frmfinkont"
        Me.Text = "Nodokļu un finansu pārskatiem kontu piesaistīšana"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cb_Account As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Command4 As System.Windows.Forms.Button
End Class
