<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmpzsaraksti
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
        Me.lblDokumenti = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.lblNoliktava = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.lblKlients = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.lblProjekts = New System.Windows.Forms.Label()
        Me.CB_Projekts = New System.Windows.Forms.ComboBox()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblLidz = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.lblAgents = New System.Windows.Forms.Label()
        Me.CB_Agents = New System.Windows.Forms.ComboBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDokumenti
        '
        Me.lblDokumenti.Location = New System.Drawing.Point(8, 11)
        Me.lblDokumenti.Name = "lblDokumenti"
        Me.lblDokumenti.Size = New System.Drawing.Size(70, 13)
        Me.lblDokumenti.TabIndex = 0
        Me.lblDokumenti.Text = "Dokumenti:"
        Me.lblDokumenti.AutoSize = True
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(90, 8)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(250, 21)
        Me.Combo1.TabIndex = 1
        '
        'lblNoliktava
        '
        Me.lblNoliktava.Location = New System.Drawing.Point(360, 11)
        Me.lblNoliktava.Name = "lblNoliktava"
        Me.lblNoliktava.Size = New System.Drawing.Size(70, 13)
        Me.lblNoliktava.TabIndex = 2
        Me.lblNoliktava.Text = "Noliktava:"
        Me.lblNoliktava.AutoSize = True
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(440, 8)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(250, 21)
        Me.Combo3.TabIndex = 3
        '
        'lblKlients
        '
        Me.lblKlients.Location = New System.Drawing.Point(8, 39)
        Me.lblKlients.Name = "lblKlients"
        Me.lblKlients.Size = New System.Drawing.Size(60, 13)
        Me.lblKlients.TabIndex = 4
        Me.lblKlients.Text = "Klients:"
        Me.lblKlients.AutoSize = True
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(90, 36)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(250, 21)
        Me.Combo2.TabIndex = 5
        '
        'lblProjekts
        '
        Me.lblProjekts.Location = New System.Drawing.Point(360, 39)
        Me.lblProjekts.Name = "lblProjekts"
        Me.lblProjekts.Size = New System.Drawing.Size(70, 13)
        Me.lblProjekts.TabIndex = 6
        Me.lblProjekts.Text = "Projekts:"
        Me.lblProjekts.AutoSize = True
        '
        'CB_Projekts
        '
        Me.CB_Projekts.Location = New System.Drawing.Point(440, 36)
        Me.CB_Projekts.Name = "CB_Projekts"
        Me.CB_Projekts.Size = New System.Drawing.Size(250, 21)
        Me.CB_Projekts.TabIndex = 7
        '
        'lblNo
        '
        Me.lblNo.Location = New System.Drawing.Point(8, 67)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(75, 13)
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
        'lblAgents
        '
        Me.lblAgents.Location = New System.Drawing.Point(360, 67)
        Me.lblAgents.Name = "lblAgents"
        Me.lblAgents.Size = New System.Drawing.Size(70, 13)
        Me.lblAgents.TabIndex = 12
        Me.lblAgents.Text = "Aģents:"
        Me.lblAgents.AutoSize = True
        '
        'CB_Agents
        '
        Me.CB_Agents.Location = New System.Drawing.Point(440, 64)
        Me.CB_Agents.Name = "CB_Agents"
        Me.CB_Agents.Size = New System.Drawing.Size(250, 21)
        Me.CB_Agents.TabIndex = 13
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(90, 92)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(130, 17)
        Me.Check1.TabIndex = 14
        Me.Check1.Text = "Kontēti dokumenti"
        Me.Check1.Checked = True
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(245, 92)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(140, 17)
        Me.Check2.TabIndex = 15
        Me.Check2.Text = "Nekontēti dokumenti"
        Me.Check2.Checked = True
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(710, 6)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(110, 25)
        Me.Command1.TabIndex = 16
        Me.Command1.Text = "Atlasīt"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.DefaultCol.CellStyle = Me.IGrid1DefaultCellStyle
        Me.IGrid1.DefaultCol.ColHdrStyle = Me.IGrid1DefaultColHdrStyle
        Me.IGrid1.Header.Height = 20
        Me.IGrid1.RowTextCol.CellStyle = Me.IGrid1RowTextColCellStyle
        Me.IGrid1.Location = New System.Drawing.Point(0, 118)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.Size = New System.Drawing.Size(900, 380)
        Me.IGrid1.TabIndex = 17
        '
        'Command2
        '
        Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command2.Location = New System.Drawing.Point(8, 504)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(110, 25)
        Me.Command2.TabIndex = 18
        Me.Command2.Text = "Labot"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command5
        '
        Me.Command5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command5.Location = New System.Drawing.Point(124, 504)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(110, 25)
        Me.Command5.TabIndex = 19
        Me.Command5.Text = "Skatīt"
        Me.Command5.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command3.Location = New System.Drawing.Point(240, 504)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(110, 25)
        Me.Command3.TabIndex = 20
        Me.Command3.Text = "Kopēt"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command4
        '
        Me.Command4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command4.Location = New System.Drawing.Point(356, 504)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(110, 25)
        Me.Command4.TabIndex = 21
        Me.Command4.Text = "Drukāt"
        Me.Command4.UseVisualStyleBackColor = True
        '
        'frmpzsaraksti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 535)
        Me.Controls.Add(Me.lblDokumenti)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.lblNoliktava)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.lblKlients)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.lblProjekts)
        Me.Controls.Add(Me.CB_Projekts)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.lblLidz)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.lblAgents)
        Me.Controls.Add(Me.CB_Agents)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command5)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command4)
        Me.Name = "frmpzsaraksti"
        Me.Text = "Noliktavas dokumenti"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblDokumenti As System.Windows.Forms.Label
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents lblNoliktava As System.Windows.Forms.Label
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents lblKlients As System.Windows.Forms.Label
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents lblProjekts As System.Windows.Forms.Label
    Public WithEvents CB_Projekts As System.Windows.Forms.ComboBox
    Public WithEvents lblNo As System.Windows.Forms.Label
    Public WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents lblLidz As System.Windows.Forms.Label
    Public WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Public WithEvents lblAgents As System.Windows.Forms.Label
    Public WithEvents CB_Agents As System.Windows.Forms.ComboBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
End Class
