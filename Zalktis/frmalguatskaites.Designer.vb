<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmalguatskaites
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.btnSaraksts = New System.Windows.Forms.Button()
        Me.btnSaraksts2 = New System.Windows.Forms.Button()
        Me.btnBankai = New System.Windows.Forms.Button()
        Me.btnIzmaksu = New System.Windows.Forms.Button()
        Me.btnAvansu = New System.Windows.Forms.Button()
        Me.btnTeritorijas = New System.Windows.Forms.Button()
        Me.btnLapinas = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.IGrid5 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid4 = New TenTec.Windows.iGridLib.iGrid()
        Me.btnKartite = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.btnNotikumi = New System.Windows.Forms.Button()
        Me.btnAtvalinajumi = New System.Windows.Forms.Button()
        Me.btnVSAOI = New System.Windows.Forms.Button()
        Me.btnZinasFP = New System.Windows.Forms.Button()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.IGrid2)
        Me.GroupBox1.Controls.Add(Me.btnSaraksts)
        Me.GroupBox1.Controls.Add(Me.btnSaraksts2)
        Me.GroupBox1.Controls.Add(Me.btnBankai)
        Me.GroupBox1.Controls.Add(Me.btnIzmaksu)
        Me.GroupBox1.Controls.Add(Me.btnAvansu)
        Me.GroupBox1.Controls.Add(Me.btnTeritorijas)
        Me.GroupBox1.Controls.Add(Me.btnLapinas)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(560, 420)
        Me.GroupBox1.Text = "Algu saraksti"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        '
        'IGrid2
        '
        Me.IGrid2.Location = New System.Drawing.Point(8, 22)
        Me.IGrid2.Size = New System.Drawing.Size(544, 200)
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.TabIndex = 1
        '
        'btnSaraksts
        '
        Me.btnSaraksts.Location = New System.Drawing.Point(8, 230)
        Me.btnSaraksts.Size = New System.Drawing.Size(268, 27)
        Me.btnSaraksts.Text = "Algu aprēķinu saraksts"
        Me.btnSaraksts.UseVisualStyleBackColor = True
        Me.btnSaraksts.Tag = "aralgusaraksts"
        Me.btnSaraksts.Name = "btnSaraksts"
        Me.btnSaraksts.TabIndex = 2
        '
        'btnSaraksts2
        '
        Me.btnSaraksts2.Location = New System.Drawing.Point(284, 230)
        Me.btnSaraksts2.Size = New System.Drawing.Size(268, 27)
        Me.btnSaraksts2.Text = "Algu aprēķinu saraksts (2. veids)"
        Me.btnSaraksts2.UseVisualStyleBackColor = True
        Me.btnSaraksts2.Tag = "aralgusaraksts11"
        Me.btnSaraksts2.Name = "btnSaraksts2"
        Me.btnSaraksts2.TabIndex = 3
        '
        'btnBankai
        '
        Me.btnBankai.Location = New System.Drawing.Point(8, 262)
        Me.btnBankai.Size = New System.Drawing.Size(268, 27)
        Me.btnBankai.Text = "Algu izmaksas saraksts bankai"
        Me.btnBankai.UseVisualStyleBackColor = True
        Me.btnBankai.Tag = "aralgusaraksts3"
        Me.btnBankai.Name = "btnBankai"
        Me.btnBankai.TabIndex = 4
        '
        'btnIzmaksu
        '
        Me.btnIzmaksu.Location = New System.Drawing.Point(284, 262)
        Me.btnIzmaksu.Size = New System.Drawing.Size(268, 27)
        Me.btnIzmaksu.Text = "Algu izmaksu saraksts"
        Me.btnIzmaksu.UseVisualStyleBackColor = True
        Me.btnIzmaksu.Tag = "aralgusaraksts31"
        Me.btnIzmaksu.Name = "btnIzmaksu"
        Me.btnIzmaksu.TabIndex = 5
        '
        'btnAvansu
        '
        Me.btnAvansu.Location = New System.Drawing.Point(8, 294)
        Me.btnAvansu.Size = New System.Drawing.Size(268, 27)
        Me.btnAvansu.Text = "Avansu izmaksu saraksts"
        Me.btnAvansu.UseVisualStyleBackColor = True
        Me.btnAvansu.Tag = "aralgusaraksts32"
        Me.btnAvansu.Name = "btnAvansu"
        Me.btnAvansu.TabIndex = 6
        '
        'btnTeritorijas
        '
        Me.btnTeritorijas.Location = New System.Drawing.Point(284, 294)
        Me.btnTeritorijas.Size = New System.Drawing.Size(268, 27)
        Me.btnTeritorijas.Text = "IIN sadalījums pa teritorijām"
        Me.btnTeritorijas.UseVisualStyleBackColor = True
        Me.btnTeritorijas.Tag = "aralgusaraksts8"
        Me.btnTeritorijas.Name = "btnTeritorijas"
        Me.btnTeritorijas.TabIndex = 7
        '
        'btnLapinas
        '
        Me.btnLapinas.Location = New System.Drawing.Point(8, 340)
        Me.btnLapinas.Size = New System.Drawing.Size(268, 27)
        Me.btnLapinas.Text = "Algas aprēķina lapiņas"
        Me.btnLapinas.UseVisualStyleBackColor = True
        Me.btnLapinas.Name = "btnLapinas"
        Me.btnLapinas.TabIndex = 8
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(284, 330)
        Me.RadioButton2.Size = New System.Drawing.Size(200, 24)
        Me.RadioButton2.Text = "drukāt"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabIndex = 9
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(284, 356)
        Me.RadioButton1.Size = New System.Drawing.Size(268, 24)
        Me.RadioButton1.Text = "sūtīt darbiniekiem pa e-pastu"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabIndex = 10
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.IGrid5)
        Me.GroupBox2.Controls.Add(Me.IGrid4)
        Me.GroupBox2.Controls.Add(Me.btnKartite)
        Me.GroupBox2.Location = New System.Drawing.Point(576, 8)
        Me.GroupBox2.Size = New System.Drawing.Size(400, 300)
        Me.GroupBox2.Text = "Darbinieka gada kartīte"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 11
        '
        'IGrid5
        '
        Me.IGrid5.Location = New System.Drawing.Point(8, 22)
        Me.IGrid5.Size = New System.Drawing.Size(70, 230)
        Me.IGrid5.Name = "IGrid5"
        Me.IGrid5.TabIndex = 12
        '
        'IGrid4
        '
        Me.IGrid4.Location = New System.Drawing.Point(84, 22)
        Me.IGrid4.Size = New System.Drawing.Size(308, 230)
        Me.IGrid4.Name = "IGrid4"
        Me.IGrid4.TabIndex = 13
        '
        'btnKartite
        '
        Me.btnKartite.Location = New System.Drawing.Point(84, 262)
        Me.btnKartite.Size = New System.Drawing.Size(308, 27)
        Me.btnKartite.Text = "Darbinieka algu kartīte"
        Me.btnKartite.UseVisualStyleBackColor = True
        Me.btnKartite.Tag = "aralgusaraksts5"
        Me.btnKartite.Name = "btnKartite"
        Me.btnKartite.TabIndex = 14
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox3.Controls.Add(Me.btnNotikumi)
        Me.GroupBox3.Controls.Add(Me.btnAtvalinajumi)
        Me.GroupBox3.Location = New System.Drawing.Point(576, 316)
        Me.GroupBox3.Size = New System.Drawing.Size(400, 112)
        Me.GroupBox3.Text = "Periods"
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 15
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(8, 24)
        Me.DateTimePicker1.Size = New System.Drawing.Size(120, 23)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.TabIndex = 16
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(136, 24)
        Me.DateTimePicker2.Size = New System.Drawing.Size(120, 23)
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.TabIndex = 17
        '
        'btnNotikumi
        '
        Me.btnNotikumi.Location = New System.Drawing.Point(8, 56)
        Me.btnNotikumi.Size = New System.Drawing.Size(190, 27)
        Me.btnNotikumi.Text = "Ziņas par darba ņēmējiem"
        Me.btnNotikumi.UseVisualStyleBackColor = True
        Me.btnNotikumi.Tag = "aralgusaraksts24"
        Me.btnNotikumi.Name = "btnNotikumi"
        Me.btnNotikumi.TabIndex = 18
        '
        'btnAtvalinajumi
        '
        Me.btnAtvalinajumi.Location = New System.Drawing.Point(202, 56)
        Me.btnAtvalinajumi.Size = New System.Drawing.Size(190, 27)
        Me.btnAtvalinajumi.Text = "Atvaļinājumu pārskats"
        Me.btnAtvalinajumi.UseVisualStyleBackColor = True
        Me.btnAtvalinajumi.Tag = "aralgusaraksts25"
        Me.btnAtvalinajumi.Name = "btnAtvalinajumi"
        Me.btnAtvalinajumi.TabIndex = 19
        '
        'btnVSAOI
        '
        Me.btnVSAOI.Location = New System.Drawing.Point(8, 436)
        Me.btnVSAOI.Size = New System.Drawing.Size(480, 27)
        Me.btnVSAOI.Text = "Darba devēja ziņojums (VSAOI un IIN)"
        Me.btnVSAOI.UseVisualStyleBackColor = True
        Me.btnVSAOI.Name = "btnVSAOI"
        Me.btnVSAOI.TabIndex = 20
        '
        'btnZinasFP
        '
        Me.btnZinasFP.Location = New System.Drawing.Point(496, 436)
        Me.btnZinasFP.Size = New System.Drawing.Size(480, 27)
        Me.btnZinasFP.Text = "Ziņas par izmaksām fiziskām personām"
        Me.btnZinasFP.UseVisualStyleBackColor = True
        Me.btnZinasFP.Name = "btnZinasFP"
        Me.btnZinasFP.TabIndex = 21
        '
        'frmalguatskaites
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 472)
        Me.Controls.Add(Me.btnZinasFP)
        Me.Controls.Add(Me.btnVSAOI)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Name = "frmalguatskaites"
        Me.Text = "Algu atskaites"
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents btnSaraksts As System.Windows.Forms.Button
    Friend WithEvents btnSaraksts2 As System.Windows.Forms.Button
    Friend WithEvents btnBankai As System.Windows.Forms.Button
    Friend WithEvents btnIzmaksu As System.Windows.Forms.Button
    Friend WithEvents btnAvansu As System.Windows.Forms.Button
    Friend WithEvents btnTeritorijas As System.Windows.Forms.Button
    Friend WithEvents btnLapinas As System.Windows.Forms.Button
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents IGrid5 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid4 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents btnKartite As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnNotikumi As System.Windows.Forms.Button
    Friend WithEvents btnAtvalinajumi As System.Windows.Forms.Button
    Friend WithEvents btnVSAOI As System.Windows.Forms.Button
    Friend WithEvents btnZinasFP As System.Windows.Forms.Button
End Class
