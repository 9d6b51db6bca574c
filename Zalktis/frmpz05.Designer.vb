<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmpz05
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
        Me.lblNoliktava = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.lblGrupa = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.lblProjekts = New System.Windows.Forms.Label()
        Me.CB_Projekts = New System.Windows.Forms.ComboBox()
        Me.lblAgents = New System.Windows.Forms.Label()
        Me.CB_Agents = New System.Windows.Forms.ComboBox()
        Me.lblDatums = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNoliktava
        '
        Me.lblNoliktava.Location = New System.Drawing.Point(8, 11)
        Me.lblNoliktava.Name = "lblNoliktava"
        Me.lblNoliktava.Size = New System.Drawing.Size(70, 13)
        Me.lblNoliktava.TabIndex = 0
        Me.lblNoliktava.Text = "Noliktava:"
        Me.lblNoliktava.AutoSize = True
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(100, 8)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(250, 21)
        Me.Combo1.TabIndex = 1
        '
        'lblGrupa
        '
        Me.lblGrupa.Location = New System.Drawing.Point(370, 11)
        Me.lblGrupa.Name = "lblGrupa"
        Me.lblGrupa.Size = New System.Drawing.Size(75, 13)
        Me.lblGrupa.TabIndex = 2
        Me.lblGrupa.Text = "Preču grupa:"
        Me.lblGrupa.AutoSize = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(450, 8)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(250, 21)
        Me.ComboBox1.TabIndex = 3
        '
        'lblProjekts
        '
        Me.lblProjekts.Location = New System.Drawing.Point(8, 39)
        Me.lblProjekts.Name = "lblProjekts"
        Me.lblProjekts.Size = New System.Drawing.Size(70, 13)
        Me.lblProjekts.TabIndex = 4
        Me.lblProjekts.Text = "Projekts:"
        Me.lblProjekts.AutoSize = True
        '
        'CB_Projekts
        '
        Me.CB_Projekts.Location = New System.Drawing.Point(100, 36)
        Me.CB_Projekts.Name = "CB_Projekts"
        Me.CB_Projekts.Size = New System.Drawing.Size(250, 21)
        Me.CB_Projekts.TabIndex = 5
        '
        'lblAgents
        '
        Me.lblAgents.Location = New System.Drawing.Point(370, 39)
        Me.lblAgents.Name = "lblAgents"
        Me.lblAgents.Size = New System.Drawing.Size(70, 13)
        Me.lblAgents.TabIndex = 6
        Me.lblAgents.Text = "Aģents:"
        Me.lblAgents.AutoSize = True
        '
        'CB_Agents
        '
        Me.CB_Agents.Location = New System.Drawing.Point(450, 36)
        Me.CB_Agents.Name = "CB_Agents"
        Me.CB_Agents.Size = New System.Drawing.Size(250, 21)
        Me.CB_Agents.TabIndex = 7
        '
        'lblDatums
        '
        Me.lblDatums.Location = New System.Drawing.Point(8, 67)
        Me.lblDatums.Name = "lblDatums"
        Me.lblDatums.Size = New System.Drawing.Size(85, 13)
        Me.lblDatums.TabIndex = 8
        Me.lblDatums.Text = "Stāvoklis uz:"
        Me.lblDatums.AutoSize = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(100, 64)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker1.TabIndex = 9
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(710, 6)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(110, 25)
        Me.Command1.TabIndex = 10
        Me.Command1.Text = "Atlasīt"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(710, 34)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(110, 25)
        Me.Command2.TabIndex = 11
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
        Me.IGrid1.TabIndex = 12
        '
        'frmpz05
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.lblNoliktava)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.lblGrupa)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.lblProjekts)
        Me.Controls.Add(Me.CB_Projekts)
        Me.Controls.Add(Me.lblAgents)
        Me.Controls.Add(Me.CB_Agents)
        Me.Controls.Add(Me.lblDatums)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.IGrid1)
        Me.Name = "frmpz05"
        Me.Text = "Krājumu inventarizācijas akts"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblNoliktava As System.Windows.Forms.Label
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents lblGrupa As System.Windows.Forms.Label
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents lblProjekts As System.Windows.Forms.Label
    Public WithEvents CB_Projekts As System.Windows.Forms.ComboBox
    Public WithEvents lblAgents As System.Windows.Forms.Label
    Public WithEvents CB_Agents As System.Windows.Forms.ComboBox
    Public WithEvents lblDatums As System.Windows.Forms.Label
    Public WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
End Class
