<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmprecusaraksts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.IGrid3 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid3DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid3DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid3RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.lblValuta = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.IGrid4 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid4DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid4DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid4RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        CType(Me.IGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IGrid3
        '
        Me.IGrid3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.IGrid3.DefaultCol.CellStyle = Me.IGrid3DefaultCellStyle
        Me.IGrid3.DefaultCol.ColHdrStyle = Me.IGrid3DefaultColHdrStyle
        Me.IGrid3.Header.Height = 20
        Me.IGrid3.RowTextCol.CellStyle = Me.IGrid3RowTextColCellStyle
        Me.IGrid3.Location = New System.Drawing.Point(0, 0)
        Me.IGrid3.Name = "IGrid3"
        Me.IGrid3.Size = New System.Drawing.Size(220, 470)
        Me.IGrid3.TabIndex = 0
        '
        'lblValuta
        '
        Me.lblValuta.Location = New System.Drawing.Point(230, 11)
        Me.lblValuta.Name = "lblValuta"
        Me.lblValuta.Size = New System.Drawing.Size(90, 13)
        Me.lblValuta.TabIndex = 1
        Me.lblValuta.Text = "Cenas valūtā:"
        Me.lblValuta.AutoSize = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(325, 8)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'IGrid4
        '
        Me.IGrid4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid4.DefaultCol.CellStyle = Me.IGrid4DefaultCellStyle
        Me.IGrid4.DefaultCol.ColHdrStyle = Me.IGrid4DefaultColHdrStyle
        Me.IGrid4.Header.Height = 20
        Me.IGrid4.RowTextCol.CellStyle = Me.IGrid4RowTextColCellStyle
        Me.IGrid4.Location = New System.Drawing.Point(226, 36)
        Me.IGrid4.Name = "IGrid4"
        Me.IGrid4.Size = New System.Drawing.Size(774, 434)
        Me.IGrid4.TabIndex = 3
        '
        'Command1
        '
        Me.Command1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command1.Location = New System.Drawing.Point(226, 476)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(110, 25)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "Jauna prece"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command2.Location = New System.Drawing.Point(342, 476)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(110, 25)
        Me.Command2.TabIndex = 5
        Me.Command2.Text = "Saglabāt"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command3.Location = New System.Drawing.Point(458, 476)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(110, 25)
        Me.Command3.TabIndex = 6
        Me.Command3.Text = "Dzēst"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command4
        '
        Me.Command4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command4.Location = New System.Drawing.Point(574, 476)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(110, 25)
        Me.Command4.TabIndex = 7
        Me.Command4.Text = "Drukāt"
        Me.Command4.UseVisualStyleBackColor = True
        '
        'frmprecusaraksts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 505)
        Me.Controls.Add(Me.IGrid3)
        Me.Controls.Add(Me.lblValuta)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.IGrid4)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command4)
        Me.Name = "frmprecusaraksts"
        Me.Text = "Preču un pakalpojumu saraksts"
        CType(Me.IGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents IGrid3 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid3DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid3DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid3RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Public WithEvents lblValuta As System.Windows.Forms.Label
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents IGrid4 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid4DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid4DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid4RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
End Class
