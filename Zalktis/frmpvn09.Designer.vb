<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmpvn09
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.IGridPVN = New TenTec.Windows.iGridLib.iGrid()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.NumBoxPVN1I = New System.Windows.Forms.NumericUpDown()
        Me.IGridPVN1I = New TenTec.Windows.iGridLib.iGrid()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.IGridPVN1II = New TenTec.Windows.iGridLib.iGrid()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.NumBoxPVN1III = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.IGridPVN1III = New TenTec.Windows.iGridLib.iGrid()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.IGridPVN2 = New TenTec.Windows.iGridLib.iGrid()
        Me.FileSave = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.IGridPVN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumBoxPVN1I, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGridPVN1I, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGridPVN1II, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumBoxPVN1III, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGridPVN1III, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGridPVN2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Aprēķināt"
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Drukāt PVN deklarāciju"
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Eksports uz VID EDS"
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.Text = "Periods:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(64, 32)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(70, 21)
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(140, 32)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(130, 21)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(8, 62)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1084, 610)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.IGridPVN)
        Me.TabPage1.Controls.Add(Me.CheckBox2)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.NumericUpDown2)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.TextBox2)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.NumericUpDown1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1076, 584)
        Me.TabPage1.Text = "PVN deklarācija"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Command2)
        Me.TabPage2.Controls.Add(Me.Command3)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.Check1)
        Me.TabPage2.Controls.Add(Me.NumBoxPVN1I)
        Me.TabPage2.Controls.Add(Me.IGridPVN1I)
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1076, 584)
        Me.TabPage2.Text = "PVN1 I daļa"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.IGridPVN1II)
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1076, 584)
        Me.TabPage3.Text = "PVN1 II daļa"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button2)
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Controls.Add(Me.CheckBox4)
        Me.TabPage4.Controls.Add(Me.CheckBox3)
        Me.TabPage4.Controls.Add(Me.NumBoxPVN1III)
        Me.TabPage4.Controls.Add(Me.CheckBox5)
        Me.TabPage4.Controls.Add(Me.IGridPVN1III)
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1076, 584)
        Me.TabPage4.Text = "PVN1 III daļa"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Button6)
        Me.TabPage5.Controls.Add(Me.Button5)
        Me.TabPage5.Controls.Add(Me.IGridPVN2)
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1076, 584)
        Me.TabPage5.Text = "PVN 2"
        '
        'IGridPVN
        '
        Me.IGridPVN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGridPVN.Location = New System.Drawing.Point(6, 6)
        Me.IGridPVN.Name = "IGridPVN"
        Me.IGridPVN.Size = New System.Drawing.Size(1060, 470)
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox2.Location = New System.Drawing.Point(6, 484)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(300, 17)
        Me.CheckBox2.Text = "Pārskaitīt pārmaksāto PVN summu uz kontu"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(320, 485)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 13)
        Me.Label4.Text = "Pārskaitāmā summa:"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.NumericUpDown2.DecimalPlaces = 2
        Me.NumericUpDown2.Location = New System.Drawing.Point(440, 482)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(100, 20)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(560, 485)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 13)
        Me.Label5.Text = "Konta Nr. IBAN:"
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(660, 482)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(220, 20)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(6, 512)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(420, 13)
        Me.Label6.Text = "Pārmaksātā PVN summa, kas pārsniedz 1422.87 euro:"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.NumericUpDown1.DecimalPlaces = 2
        Me.NumericUpDown1.Location = New System.Drawing.Point(440, 509)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(100, 20)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(560, 512)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(300, 13)
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(6, 6)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(110, 24)
        Me.Command2.Text = "Pievienot rindu"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(122, 6)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(110, 24)
        Me.Command3.Text = "Dzēst rindu"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(250, 9)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(260, 17)
        Me.CheckBox1.Text = "Apvienot partnera darījumus zem robežas (V)"
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(520, 9)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(120, 17)
        Me.Check1.Text = "Grupēt līdz"
        '
        'NumBoxPVN1I
        '
        Me.NumBoxPVN1I.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.NumBoxPVN1I.DecimalPlaces = 2
        Me.NumBoxPVN1I.Location = New System.Drawing.Point(640, 7)
        Me.NumBoxPVN1I.Name = "NumBoxPVN1I"
        Me.NumBoxPVN1I.Size = New System.Drawing.Size(80, 20)
        '
        'IGridPVN1I
        '
        Me.IGridPVN1I.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGridPVN1I.Location = New System.Drawing.Point(6, 36)
        Me.IGridPVN1I.Name = "IGridPVN1I"
        Me.IGridPVN1I.Size = New System.Drawing.Size(1060, 480)
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(6, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(110, 24)
        Me.Button4.Text = "Pievienot rindu"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(122, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 24)
        Me.Button3.Text = "Dzēst rindu"
        '
        'IGridPVN1II
        '
        Me.IGridPVN1II.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGridPVN1II.Location = New System.Drawing.Point(6, 36)
        Me.IGridPVN1II.Name = "IGridPVN1II"
        Me.IGridPVN1II.Size = New System.Drawing.Size(1060, 480)
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(110, 24)
        Me.Button2.Text = "Pievienot rindu"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(122, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 24)
        Me.Button1.Text = "Dzēst rindu"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(250, 9)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(260, 17)
        Me.CheckBox4.Text = "Apvienot partnera darījumus zem robežas (V)"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(520, 9)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(120, 17)
        Me.CheckBox3.Text = "Grupēt līdz"
        '
        'NumBoxPVN1III
        '
        Me.NumBoxPVN1III.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.NumBoxPVN1III.DecimalPlaces = 2
        Me.NumBoxPVN1III.Location = New System.Drawing.Point(640, 7)
        Me.NumBoxPVN1III.Name = "NumBoxPVN1III"
        Me.NumBoxPVN1III.Size = New System.Drawing.Size(80, 20)
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(740, 9)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(300, 17)
        Me.CheckBox5.Text = "Apvienot darījumus bez PVN numura (X)"
        '
        'IGridPVN1III
        '
        Me.IGridPVN1III.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGridPVN1III.Location = New System.Drawing.Point(6, 36)
        Me.IGridPVN1III.Name = "IGridPVN1III"
        Me.IGridPVN1III.Size = New System.Drawing.Size(1060, 480)
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(6, 6)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(110, 24)
        Me.Button6.Text = "Pievienot rindu"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(122, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(110, 24)
        Me.Button5.Text = "Dzēst rindu"
        '
        'IGridPVN2
        '
        Me.IGridPVN2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGridPVN2.Location = New System.Drawing.Point(6, 36)
        Me.IGridPVN2.Name = "IGridPVN2"
        Me.IGridPVN2.Size = New System.Drawing.Size(1060, 480)
        '
        'FileSave
        '
        '
        'frmpvn09
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 680)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmpvn09"
        Me.Text = "PVN deklarācija (no 2020.g.)"
        CType(Me.IGridPVN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumBoxPVN1I, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGridPVN1I, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGridPVN1II, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumBoxPVN1III, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGridPVN1III, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGridPVN2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents NumBoxPVN1I As System.Windows.Forms.NumericUpDown
    Friend WithEvents IGridPVN1I As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents NumBoxPVN1III As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents IGridPVN1III As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents IGridPVN2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents FileSave As System.Windows.Forms.SaveFileDialog
End Class
