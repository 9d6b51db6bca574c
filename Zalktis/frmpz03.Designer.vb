<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmpz03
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
        Me.lblKonts = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.lblKlients = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.lblPrece = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.lblGrupa = New System.Windows.Forms.Label()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblLidz = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblKonts
        '
        Me.lblKonts.Location = New System.Drawing.Point(8, 11)
        Me.lblKonts.Name = "lblKonts"
        Me.lblKonts.Size = New System.Drawing.Size(60, 13)
        Me.lblKonts.TabIndex = 0
        Me.lblKonts.Text = "Konts:"
        Me.lblKonts.AutoSize = True
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(90, 8)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(250, 21)
        Me.Combo1.TabIndex = 1
        '
        'lblKlients
        '
        Me.lblKlients.Location = New System.Drawing.Point(360, 11)
        Me.lblKlients.Name = "lblKlients"
        Me.lblKlients.Size = New System.Drawing.Size(60, 13)
        Me.lblKlients.TabIndex = 2
        Me.lblKlients.Text = "Klients:"
        Me.lblKlients.AutoSize = True
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(440, 8)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(250, 21)
        Me.Combo2.TabIndex = 3
        '
        'lblPrece
        '
        Me.lblPrece.Location = New System.Drawing.Point(8, 39)
        Me.lblPrece.Name = "lblPrece"
        Me.lblPrece.Size = New System.Drawing.Size(60, 13)
        Me.lblPrece.TabIndex = 4
        Me.lblPrece.Text = "Prece:"
        Me.lblPrece.AutoSize = True
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(90, 36)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(250, 21)
        Me.Combo3.TabIndex = 5
        '
        'lblGrupa
        '
        Me.lblGrupa.Location = New System.Drawing.Point(360, 39)
        Me.lblGrupa.Name = "lblGrupa"
        Me.lblGrupa.Size = New System.Drawing.Size(75, 13)
        Me.lblGrupa.TabIndex = 6
        Me.lblGrupa.Text = "Preču grupa:"
        Me.lblGrupa.AutoSize = True
        '
        'Combo4
        '
        Me.Combo4.Location = New System.Drawing.Point(440, 36)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(250, 21)
        Me.Combo4.TabIndex = 7
        '
        'lblNo
        '
        Me.lblNo.Location = New System.Drawing.Point(8, 67)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(60, 13)
        Me.lblNo.TabIndex = 8
        Me.lblNo.Text = "Periods no:"
        Me.lblNo.AutoSize = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(90, 64)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker1.TabIndex = 9
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lblLidz
        '
        Me.lblLidz.Location = New System.Drawing.Point(210, 67)
        Me.lblLidz.Name = "lblLidz"
        Me.lblLidz.Size = New System.Drawing.Size(30, 13)
        Me.lblLidz.TabIndex = 10
        Me.lblLidz.Text = "līdz:"
        Me.lblLidz.AutoSize = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(245, 64)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker2.TabIndex = 11
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(370, 66)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(120, 17)
        Me.Check1.TabIndex = 12
        Me.Check1.Text = "Kontēti dokumenti"
        Me.Check1.Checked = True
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(500, 66)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(130, 17)
        Me.Check2.TabIndex = 13
        Me.Check2.Text = "Nekontēti dokumenti"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(710, 6)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(110, 25)
        Me.Command1.TabIndex = 14
        Me.Command1.Text = "Atlasīt"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(710, 34)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(110, 25)
        Me.Command2.TabIndex = 15
        Me.Command2.Text = "Drukāt"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.DefaultCol.CellStyle = Me.IGrid1DefaultCellStyle
        Me.IGrid1.DefaultCol.ColHdrStyle = Me.IGrid1DefaultColHdrStyle
        Me.IGrid1.Header.Height = 20
        Me.IGrid1.RowTextCol.CellStyle = Me.IGrid1RowTextColCellStyle
        Me.IGrid1.Location = New System.Drawing.Point(0, 96)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.Size = New System.Drawing.Size(900, 400)
        Me.IGrid1.TabIndex = 16
        '
        'frmpz03
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.lblKonts)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.lblKlients)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.lblPrece)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.lblGrupa)
        Me.Controls.Add(Me.Combo4)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.lblLidz)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.IGrid1)
        Me.Name = "frmpz03"
        Me.Text = "Realizācijas apgrozījumu pārskats"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblKonts As System.Windows.Forms.Label
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents lblKlients As System.Windows.Forms.Label
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents lblPrece As System.Windows.Forms.Label
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents lblGrupa As System.Windows.Forms.Label
    Public WithEvents Combo4 As System.Windows.Forms.ComboBox
    Public WithEvents lblNo As System.Windows.Forms.Label
    Public WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents lblLidz As System.Windows.Forms.Label
    Public WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
End Class
