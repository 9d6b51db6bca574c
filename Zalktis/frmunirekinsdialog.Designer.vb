<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmunirekinsdialog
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_Summa = New System.Windows.Forms.TextBox()
        Me.chk_RaditIzdruka = New System.Windows.Forms.CheckBox()
        Me.btn_Piesaistit = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(560, 20)
        Me.Label1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Piesaistītie maksājumi"
        '
        'IGrid1
        '
        Me.IGrid1.Header.Height = 18
        Me.IGrid1.Location = New System.Drawing.Point(9, 54)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.Size = New System.Drawing.Size(560, 130)
        Me.IGrid1.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(300, 18)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Klienta maksājumu dokumenti"
        '
        'IGrid2
        '
        Me.IGrid2.Header.Height = 18
        Me.IGrid2.Location = New System.Drawing.Point(9, 212)
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.Size = New System.Drawing.Size(560, 160)
        Me.IGrid2.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(9, 384)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 18)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Summa"
        '
        'txt_Summa
        '
        Me.txt_Summa.Location = New System.Drawing.Point(80, 381)
        Me.txt_Summa.Name = "txt_Summa"
        Me.txt_Summa.Size = New System.Drawing.Size(100, 22)
        Me.txt_Summa.TabIndex = 6
        '
        'chk_RaditIzdruka
        '
        Me.chk_RaditIzdruka.Checked = True
        Me.chk_RaditIzdruka.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_RaditIzdruka.Location = New System.Drawing.Point(192, 381)
        Me.chk_RaditIzdruka.Name = "chk_RaditIzdruka"
        Me.chk_RaditIzdruka.Size = New System.Drawing.Size(140, 24)
        Me.chk_RaditIzdruka.TabIndex = 7
        Me.chk_RaditIzdruka.Text = "Rādīt izdrukā"
        '
        'btn_Piesaistit
        '
        Me.btn_Piesaistit.Location = New System.Drawing.Point(340, 378)
        Me.btn_Piesaistit.Name = "btn_Piesaistit"
        Me.btn_Piesaistit.Size = New System.Drawing.Size(110, 30)
        Me.btn_Piesaistit.TabIndex = 8
        Me.btn_Piesaistit.Text = "Piesaistīt"
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(459, 378)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(110, 30)
        Me.btn_Close.TabIndex = 9
        Me.btn_Close.Text = "Aizvērt"
        '
        'frmunirekinsdialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 416)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.IGrid2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_Summa)
        Me.Controls.Add(Me.chk_RaditIzdruka)
        Me.Controls.Add(Me.btn_Piesaistit)
        Me.Controls.Add(Me.btn_Close)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Name = "frmunirekinsdialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rēķina apmaksa"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_Summa As System.Windows.Forms.TextBox
    Friend WithEvents chk_RaditIzdruka As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Piesaistit As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
