Partial Class Frmrekins
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmrekins))
		Me.cb_DokName = New System.Windows.Forms.ComboBox()
		Me.Command6 = New System.Windows.Forms.Button()
		Me.SSTab1 = New System.Windows.Forms.TabControl()
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
		Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
		Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.cb_Bankasrekviziti = New System.Windows.Forms.ComboBox()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.cb_Agent = New System.Windows.Forms.ComboBox()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Label27 = New System.Windows.Forms.Label()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.ComboBox2 = New System.Windows.Forms.ComboBox()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.Combo13 = New System.Windows.Forms.ComboBox()
		Me.Combo12 = New System.Windows.Forms.ComboBox()
		Me.Command8 = New System.Windows.Forms.Button()
		Me.Command7 = New System.Windows.Forms.Button()
		Me.cbx_Carrier = New System.Windows.Forms.ComboBox()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
		Me.cb_ApmaksasKartiba = New System.Windows.Forms.ComboBox()
		Me.Command5 = New System.Windows.Forms.Button()
		Me.IGrid2DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
		Me.IGrid2DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
		Me.IGrid2RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
		Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
		Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
		Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
		Me.Label13 = New System.Windows.Forms.Label()
		Me.cb_CurrencyCode = New System.Windows.Forms.ComboBox()
		Me.Command4 = New System.Windows.Forms.Button()
		Me.cb_SanemsVieta = New System.Windows.Forms.ComboBox()
		Me.cb_izsniegsVieta = New System.Windows.Forms.ComboBox()
		Me.cb_PrintTemplate = New System.Windows.Forms.ComboBox()
		Me.cb_Serial = New System.Windows.Forms.ComboBox()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.txt_Note = New System.Windows.Forms.TextBox()
		Me.tb_DocNr = New System.Windows.Forms.TextBox()
		Me.cb_InvoiceTips = New System.Windows.Forms.ComboBox()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
		Me.IGrid4DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
		Me.IGrid4DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
		Me.IGrid4RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
		Me.Label20 = New System.Windows.Forms.Label()
		Me.cb_Project = New System.Windows.Forms.ComboBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.btn_riki = New System.Windows.Forms.Button()
		Me.btn_EInvoice = New System.Windows.Forms.Button()
		Me.cbx_Klients = New System.Windows.Forms.ComboBox()
		Me.btn_Save = New System.Windows.Forms.Button()
		Me.btn_Print = New System.Windows.Forms.Button()
		Me.btn_FastPrint = New System.Windows.Forms.Button()
		Me.btn_SendEmail = New System.Windows.Forms.Button()
		Me.btn_spec = New System.Windows.Forms.Button()
		Me.btn_Settings = New System.Windows.Forms.Button()
		Me.SSTab1.SuspendLayout()
		Me._SSTab1_TabPage0.SuspendLayout()
		CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._SSTab1_TabPage1.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cb_DokName
		'
		Me.cb_DokName.BackColor = System.Drawing.SystemColors.Window
		Me.cb_DokName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cb_DokName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cb_DokName.Location = New System.Drawing.Point(246, 17)
		Me.cb_DokName.Name = "cb_DokName"
		Me.cb_DokName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cb_DokName.Size = New System.Drawing.Size(277, 24)
		Me.cb_DokName.TabIndex = 12
		'
		'Command6
		'
		Me.Command6.BackColor = System.Drawing.SystemColors.Control
		Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command6.Location = New System.Drawing.Point(713, 15)
		Me.Command6.Name = "Command6"
		Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command6.Size = New System.Drawing.Size(19, 27)
		Me.Command6.TabIndex = 5
		Me.Command6.Text = "N"
		Me.Command6.UseVisualStyleBackColor = False
		'
		'SSTab1
		'
		Me.SSTab1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
		Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
		Me.SSTab1.Location = New System.Drawing.Point(9, 128)
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 0
		Me.SSTab1.Size = New System.Drawing.Size(933, 368)
		Me.SSTab1.TabIndex = 23
		'
		'_SSTab1_TabPage0
		'
		Me._SSTab1_TabPage0.Controls.Add(Me.IGrid2)
		Me._SSTab1_TabPage0.Controls.Add(Me.IGrid1)
		Me._SSTab1_TabPage0.Controls.Add(Me.Command2)
		Me._SSTab1_TabPage0.Controls.Add(Me.Command3)
		Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
		Me._SSTab1_TabPage0.Size = New System.Drawing.Size(925, 342)
		Me._SSTab1_TabPage0.TabIndex = 0
		Me._SSTab1_TabPage0.Text = "Preču un pakalpojumu saraksts"
		'
		'IGrid2
		'
		Me.IGrid2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.IGrid2.Header.Height = 18
		Me.IGrid2.Location = New System.Drawing.Point(412, 211)
		Me.IGrid2.Name = "IGrid2"
		Me.IGrid2.Size = New System.Drawing.Size(498, 126)
		Me.IGrid2.TabIndex = 3
		'
		'IGrid1
		'
		Me.IGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.IGrid1.Header.Height = 18
		Me.IGrid1.Location = New System.Drawing.Point(9, 3)
		Me.IGrid1.Name = "IGrid1"
		Me.IGrid1.Size = New System.Drawing.Size(902, 202)
		Me.IGrid1.TabIndex = 0
		'
		'Command2
		'
		Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(9, 206)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(38, 27)
		Me.Command2.TabIndex = 1
		Me.Command2.Text = "+"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Command3
		'
		Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Command3.BackColor = System.Drawing.SystemColors.Control
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(50, 206)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(38, 27)
		Me.Command3.TabIndex = 2
		Me.Command3.Text = "-"
		Me.Command3.UseVisualStyleBackColor = False
		'
		'_SSTab1_TabPage1
		'
		Me._SSTab1_TabPage1.Controls.Add(Me.Label24)
		Me._SSTab1_TabPage1.Controls.Add(Me.cb_Bankasrekviziti)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame4)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame3)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame2)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame1)
		Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
		Me._SSTab1_TabPage1.Size = New System.Drawing.Size(925, 342)
		Me._SSTab1_TabPage1.TabIndex = 1
		Me._SSTab1_TabPage1.Text = "Pārējie dati"
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.Label24.Location = New System.Drawing.Point(613, 138)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(85, 14)
		Me.Label24.TabIndex = 59
		Me.Label24.Text = "Bankas rekvizīti:"
		'
		'cb_Bankasrekviziti
		'
		Me.cb_Bankasrekviziti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cb_Bankasrekviziti.FormattingEnabled = True
		Me.cb_Bankasrekviziti.Location = New System.Drawing.Point(713, 133)
		Me.cb_Bankasrekviziti.Name = "cb_Bankasrekviziti"
		Me.cb_Bankasrekviziti.Size = New System.Drawing.Size(174, 24)
		Me.cb_Bankasrekviziti.TabIndex = 58
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.cb_Agent)
		Me.Frame4.Controls.Add(Me.Text4)
		Me.Frame4.Controls.Add(Me.Label27)
		Me.Frame4.Controls.Add(Me.Label26)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(613, 26)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(285, 86)
		Me.Frame4.TabIndex = 57
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Citi dati"
		'
		'cb_Agent
		'
		Me.cb_Agent.BackColor = System.Drawing.SystemColors.Window
		Me.cb_Agent.Cursor = System.Windows.Forms.Cursors.Default
		Me.cb_Agent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cb_Agent.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cb_Agent.Location = New System.Drawing.Point(101, 51)
		Me.cb_Agent.Name = "cb_Agent"
		Me.cb_Agent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cb_Agent.Size = New System.Drawing.Size(174, 24)
		Me.cb_Agent.TabIndex = 60
		'
		'Text4
		'
		Me.Text4.AcceptsReturn = True
		Me.Text4.BackColor = System.Drawing.SystemColors.Window
		Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.Location = New System.Drawing.Point(101, 17)
		Me.Text4.MaxLength = 0
		Me.Text4.Name = "Text4"
		Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text4.Size = New System.Drawing.Size(174, 22)
		Me.Text4.TabIndex = 59
		'
		'Label27
		'
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(9, 51)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(93, 27)
		Me.Label27.TabIndex = 61
		Me.Label27.Text = "Aģents"
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(9, 26)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(125, 18)
		Me.Label26.TabIndex = 58
		Me.Label26.Text = "Projekta kods"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.ComboBox2)
		Me.Frame3.Controls.Add(Me.Text5)
		Me.Frame3.Controls.Add(Me.Text3)
		Me.Frame3.Controls.Add(Me.Label18)
		Me.Frame3.Controls.Add(Me.Label21)
		Me.Frame3.Controls.Add(Me.Label11)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(9, 26)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(577, 112)
		Me.Frame3.TabIndex = 43
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Papilduinformācija"
		'
		'ComboBox2
		'
		Me.ComboBox2.FormattingEnabled = True
		Me.ComboBox2.Location = New System.Drawing.Point(146, 21)
		Me.ComboBox2.Name = "ComboBox2"
		Me.ComboBox2.Size = New System.Drawing.Size(421, 24)
		Me.ComboBox2.TabIndex = 50
		'
		'Text5
		'
		Me.Text5.AcceptsReturn = True
		Me.Text5.BackColor = System.Drawing.SystemColors.Window
		Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text5.Location = New System.Drawing.Point(146, 77)
		Me.Text5.MaxLength = 0
		Me.Text5.Name = "Text5"
		Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text5.Size = New System.Drawing.Size(421, 22)
		Me.Text5.TabIndex = 45
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.SystemColors.Window
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.Location = New System.Drawing.Point(146, 51)
		Me.Text3.MaxLength = 0
		Me.Text3.Name = "Text3"
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.Size = New System.Drawing.Size(421, 22)
		Me.Text3.TabIndex = 44
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(9, 77)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(166, 18)
		Me.Label18.TabIndex = 49
		Me.Label18.Text = "Dabas res.nodoklis"
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(9, 26)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(157, 27)
		Me.Label21.TabIndex = 48
		Me.Label21.Text = "Saimn.darīj.apraksts"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(9, 51)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(184, 18)
		Me.Label11.TabIndex = 47
		Me.Label11.Text = "Info par iepakojumu"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Combo13)
		Me.Frame2.Controls.Add(Me.Combo12)
		Me.Frame2.Controls.Add(Me.Command8)
		Me.Frame2.Controls.Add(Me.Command7)
		Me.Frame2.Controls.Add(Me.cbx_Carrier)
		Me.Frame2.Controls.Add(Me.Label16)
		Me.Frame2.Controls.Add(Me.Label23)
		Me.Frame2.Controls.Add(Me.Label7)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(9, 239)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(577, 112)
		Me.Frame2.TabIndex = 38
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Transportlīdzeklis"
		'
		'Combo13
		'
		Me.Combo13.BackColor = System.Drawing.SystemColors.Window
		Me.Combo13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo13.Location = New System.Drawing.Point(174, 77)
		Me.Combo13.Name = "Combo13"
		Me.Combo13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo13.Size = New System.Drawing.Size(366, 24)
		Me.Combo13.TabIndex = 56
		'
		'Combo12
		'
		Me.Combo12.BackColor = System.Drawing.SystemColors.Window
		Me.Combo12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo12.Location = New System.Drawing.Point(174, 51)
		Me.Combo12.Name = "Combo12"
		Me.Combo12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo12.Size = New System.Drawing.Size(366, 24)
		Me.Combo12.TabIndex = 55
		'
		'Command8
		'
		Me.Command8.BackColor = System.Drawing.SystemColors.Control
		Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command8.Image = CType(resources.GetObject("Command8.Image"), System.Drawing.Image)
		Me.Command8.Location = New System.Drawing.Point(539, 77)
		Me.Command8.Name = "Command8"
		Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command8.Size = New System.Drawing.Size(29, 27)
		Me.Command8.TabIndex = 54
		Me.Command8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Command8.UseVisualStyleBackColor = False
		'
		'Command7
		'
		Me.Command7.BackColor = System.Drawing.SystemColors.Control
		Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command7.Image = CType(resources.GetObject("Command7.Image"), System.Drawing.Image)
		Me.Command7.Location = New System.Drawing.Point(539, 51)
		Me.Command7.Name = "Command7"
		Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command7.Size = New System.Drawing.Size(29, 27)
		Me.Command7.TabIndex = 53
		Me.Command7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Command7.UseVisualStyleBackColor = False
		'
		'cbx_Carrier
		'
		Me.cbx_Carrier.BackColor = System.Drawing.SystemColors.Window
		Me.cbx_Carrier.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbx_Carrier.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbx_Carrier.Location = New System.Drawing.Point(174, 26)
		Me.cbx_Carrier.Name = "cbx_Carrier"
		Me.cbx_Carrier.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbx_Carrier.Size = New System.Drawing.Size(394, 24)
		Me.cbx_Carrier.TabIndex = 39
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(9, 77)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(157, 18)
		Me.Label16.TabIndex = 42
		Me.Label16.Text = "Šoferis"
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.Transparent
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(9, 26)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(157, 18)
		Me.Label23.TabIndex = 41
		Me.Label23.Text = "Pārvadātājs"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(9, 51)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(166, 18)
		Me.Label7.TabIndex = 40
		Me.Label7.Text = "Transportlīdzekļa v.reģ.nr."
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.DateTimePicker2)
		Me.Frame1.Controls.Add(Me.cb_ApmaksasKartiba)
		Me.Frame1.Controls.Add(Me.Command5)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(9, 137)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(577, 95)
		Me.Frame1.TabIndex = 35
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Apmaksas termiņš un kārtība"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(374, 60)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(33, 16)
		Me.Label2.TabIndex = 39
		Me.Label2.Text = ";līdz:"
		'
		'DateTimePicker2
		'
		Me.DateTimePicker2.CustomFormat = "dd.MM.yyyy"
		Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DateTimePicker2.Location = New System.Drawing.Point(416, 57)
		Me.DateTimePicker2.Name = "DateTimePicker2"
		Me.DateTimePicker2.ShowCheckBox = True
		Me.DateTimePicker2.Size = New System.Drawing.Size(124, 22)
		Me.DateTimePicker2.TabIndex = 38
		'
		'cb_ApmaksasKartiba
		'
		Me.cb_ApmaksasKartiba.BackColor = System.Drawing.SystemColors.Window
		Me.cb_ApmaksasKartiba.Cursor = System.Windows.Forms.Cursors.Default
		Me.cb_ApmaksasKartiba.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cb_ApmaksasKartiba.Location = New System.Drawing.Point(9, 26)
		Me.cb_ApmaksasKartiba.Name = "cb_ApmaksasKartiba"
		Me.cb_ApmaksasKartiba.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cb_ApmaksasKartiba.Size = New System.Drawing.Size(531, 24)
		Me.cb_ApmaksasKartiba.TabIndex = 37
		Me.cb_ApmaksasKartiba.Text = "Combo5"
		'
		'Command5
		'
		Me.Command5.BackColor = System.Drawing.SystemColors.Control
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command5.Image = CType(resources.GetObject("Command5.Image"), System.Drawing.Image)
		Me.Command5.Location = New System.Drawing.Point(539, 26)
		Me.Command5.Name = "Command5"
		Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command5.Size = New System.Drawing.Size(29, 27)
		Me.Command5.TabIndex = 36
		Me.Command5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Command5.UseVisualStyleBackColor = False
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(-4992, 56)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(153, 17)
		Me.Label13.TabIndex = 26
		Me.Label13.Text = "Transportlīdzekļa v.reģ.nr."
		'
		'cb_CurrencyCode
		'
		Me.cb_CurrencyCode.BackColor = System.Drawing.SystemColors.Window
		Me.cb_CurrencyCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.cb_CurrencyCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cb_CurrencyCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cb_CurrencyCode.Location = New System.Drawing.Point(741, 17)
		Me.cb_CurrencyCode.Name = "cb_CurrencyCode"
		Me.cb_CurrencyCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cb_CurrencyCode.Size = New System.Drawing.Size(83, 24)
		Me.cb_CurrencyCode.TabIndex = 15
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.SystemColors.Control
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Image = CType(resources.GetObject("Command4.Image"), System.Drawing.Image)
		Me.Command4.Location = New System.Drawing.Point(461, 43)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(29, 27)
		Me.Command4.TabIndex = 19
		Me.Command4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Command4, "Labot/apskatīt  klienta informāciju")
		Me.Command4.UseVisualStyleBackColor = False
		'
		'cb_SanemsVieta
		'
		Me.cb_SanemsVieta.BackColor = System.Drawing.SystemColors.Window
		Me.cb_SanemsVieta.Cursor = System.Windows.Forms.Cursors.Default
		Me.cb_SanemsVieta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cb_SanemsVieta.Location = New System.Drawing.Point(93, 97)
		Me.cb_SanemsVieta.Name = "cb_SanemsVieta"
		Me.cb_SanemsVieta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cb_SanemsVieta.Size = New System.Drawing.Size(368, 24)
		Me.cb_SanemsVieta.TabIndex = 18
		'
		'cb_izsniegsVieta
		'
		Me.cb_izsniegsVieta.BackColor = System.Drawing.SystemColors.Window
		Me.cb_izsniegsVieta.Cursor = System.Windows.Forms.Cursors.Default
		Me.cb_izsniegsVieta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cb_izsniegsVieta.Location = New System.Drawing.Point(93, 71)
		Me.cb_izsniegsVieta.Name = "cb_izsniegsVieta"
		Me.cb_izsniegsVieta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cb_izsniegsVieta.Size = New System.Drawing.Size(368, 24)
		Me.cb_izsniegsVieta.TabIndex = 17
		'
		'cb_PrintTemplate
		'
		Me.cb_PrintTemplate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cb_PrintTemplate.BackColor = System.Drawing.SystemColors.Window
		Me.cb_PrintTemplate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cb_PrintTemplate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cb_PrintTemplate.Location = New System.Drawing.Point(409, 499)
		Me.cb_PrintTemplate.Name = "cb_PrintTemplate"
		Me.cb_PrintTemplate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cb_PrintTemplate.Size = New System.Drawing.Size(243, 24)
		Me.cb_PrintTemplate.TabIndex = 25
		Me.cb_PrintTemplate.Text = "PrintTemplate"
		'
		'cb_Serial
		'
		Me.cb_Serial.BackColor = System.Drawing.SystemColors.Window
		Me.cb_Serial.Cursor = System.Windows.Forms.Cursors.Default
		Me.cb_Serial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cb_Serial.Location = New System.Drawing.Point(530, 17)
		Me.cb_Serial.Name = "cb_Serial"
		Me.cb_Serial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cb_Serial.Size = New System.Drawing.Size(83, 24)
		Me.cb_Serial.TabIndex = 13
		'
		'Check1
		'
		Me.Check1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Check1.BackColor = System.Drawing.SystemColors.Control
		Me.Check1.Checked = True
		Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.Location = New System.Drawing.Point(251, 493)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(80, 38)
		Me.Check1.TabIndex = 24
		Me.Check1.Text = "Kontēt"
		Me.Check1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Check1.UseVisualStyleBackColor = False
		'
		'txt_Note
		'
		Me.txt_Note.AcceptsReturn = True
		Me.txt_Note.BackColor = System.Drawing.SystemColors.Window
		Me.txt_Note.Cursor = System.Windows.Forms.Cursors.Default
		Me.txt_Note.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.txt_Note.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_Note.Location = New System.Drawing.Point(558, 47)
		Me.txt_Note.MaxLength = 0
		Me.txt_Note.Multiline = True
		Me.txt_Note.Name = "txt_Note"
		Me.txt_Note.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_Note.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txt_Note.Size = New System.Drawing.Size(346, 48)
		Me.txt_Note.TabIndex = 21
		'
		'tb_DocNr
		'
		Me.tb_DocNr.AcceptsReturn = True
		Me.tb_DocNr.BackColor = System.Drawing.SystemColors.Window
		Me.tb_DocNr.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.tb_DocNr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.tb_DocNr.Location = New System.Drawing.Point(613, 18)
		Me.tb_DocNr.MaxLength = 0
		Me.tb_DocNr.Name = "tb_DocNr"
		Me.tb_DocNr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.tb_DocNr.Size = New System.Drawing.Size(100, 22)
		Me.tb_DocNr.TabIndex = 14
		'
		'cb_InvoiceTips
		'
		Me.cb_InvoiceTips.BackColor = System.Drawing.SystemColors.Window
		Me.cb_InvoiceTips.Cursor = System.Windows.Forms.Cursors.Default
		Me.cb_InvoiceTips.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cb_InvoiceTips.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cb_InvoiceTips.Location = New System.Drawing.Point(119, 17)
		Me.cb_InvoiceTips.Name = "cb_InvoiceTips"
		Me.cb_InvoiceTips.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cb_InvoiceTips.Size = New System.Drawing.Size(119, 24)
		Me.cb_InvoiceTips.TabIndex = 11
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(245, 0)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(167, 18)
		Me.Label25.TabIndex = 52
		Me.Label25.Text = "Dokumenta nosaukums"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(823, 17)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(81, 27)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Label1"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(823, 0)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(56, 18)
		Me.Label10.TabIndex = 29
		Me.Label10.Text = "Kurss:"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(741, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(56, 18)
		Me.Label4.TabIndex = 28
		Me.Label4.Text = "Valūta:"
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.Transparent
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(5, 99)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(102, 27)
		Me.Label22.TabIndex = 22
		Me.Label22.Text = "Saņemš.vieta"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(6, 72)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(93, 27)
		Me.Label15.TabIndex = 21
		Me.Label15.Text = "Izsniegš.vieta"
		'
		'Label12
		'
		Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(334, 501)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(71, 27)
		Me.Label12.TabIndex = 20
		Me.Label12.Text = "Drukāt uz"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(530, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(65, 18)
		Me.Label3.TabIndex = 19
		Me.Label3.Text = "Sērija"
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(119, 0)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(120, 18)
		Me.Label17.TabIndex = 17
		Me.Label17.Text = "Rēķina tips"
		'
		'Label5
		'
		Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(78, 501)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(167, 27)
		Me.Label5.TabIndex = 14
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(467, 74)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(92, 21)
		Me.Label14.TabIndex = 15
		Me.Label14.Text = "Pamatojums:"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 49)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(51, 18)
		Me.Label9.TabIndex = 14
		Me.Label9.Text = "Klients"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(613, 0)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(65, 18)
		Me.Label8.TabIndex = 13
		Me.Label8.Text = "Numurs"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(9, 0)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(74, 18)
		Me.Label6.TabIndex = 0
		Me.Label6.Text = "Datums"
		'
		'Label19
		'
		Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label19.BackColor = System.Drawing.Color.Transparent
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(14, 501)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(80, 18)
		Me.Label19.TabIndex = 18
		Me.Label19.Text = "Kārtas Nr."
		'
		'DateTimePicker1
		'
		Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy"
		Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DateTimePicker1.Location = New System.Drawing.Point(9, 17)
		Me.DateTimePicker1.Name = "DateTimePicker1"
		Me.DateTimePicker1.Size = New System.Drawing.Size(108, 22)
		Me.DateTimePicker1.TabIndex = 10
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.Transparent
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(470, 101)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(88, 24)
		Me.Label20.TabIndex = 66
		Me.Label20.Text = "Projekts"
		'
		'cb_Project
		'
		Me.cb_Project.BackColor = System.Drawing.SystemColors.Window
		Me.cb_Project.Cursor = System.Windows.Forms.Cursors.Default
		Me.cb_Project.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cb_Project.Location = New System.Drawing.Point(558, 98)
		Me.cb_Project.Name = "cb_Project"
		Me.cb_Project.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cb_Project.Size = New System.Drawing.Size(346, 24)
		Me.cb_Project.TabIndex = 22
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.SystemColors.Control
		Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button1.Image = ikonas.NewDocumentHS
		Me.Button1.Location = New System.Drawing.Point(488, 43)
		Me.Button1.Name = "Button1"
		Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button1.Size = New System.Drawing.Size(29, 27)
		Me.Button1.TabIndex = 20
		Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.Button1, "Izveidot jaunu klientu")
		Me.Button1.UseVisualStyleBackColor = False
		'
		'btn_riki
		'
		Me.btn_riki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btn_riki.FlatAppearance.BorderColor = System.Drawing.Color.Silver
		Me.btn_riki.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btn_riki.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
		Me.btn_riki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_riki.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.btn_riki.Location = New System.Drawing.Point(572, 535)
		Me.btn_riki.Name = "btn_riki"
		Me.btn_riki.Size = New System.Drawing.Size(94, 30)
		Me.btn_riki.TabIndex = 74
		Me.btn_riki.Text = "Rīki"
		Me.ToolTip1.SetToolTip(Me.btn_riki, "Rīks parastā rēķina parvēršana par universālo rēķinu")
		Me.btn_riki.UseVisualStyleBackColor = True
		'
		'btn_EInvoice
		'
		Me.btn_EInvoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btn_EInvoice.FlatAppearance.BorderColor = System.Drawing.Color.Silver
		Me.btn_EInvoice.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btn_EInvoice.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
		Me.btn_EInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_EInvoice.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.btn_EInvoice.Location = New System.Drawing.Point(441, 535)
		Me.btn_EInvoice.Name = "btn_EInvoice"
		Me.btn_EInvoice.Size = New System.Drawing.Size(125, 30)
		Me.btn_EInvoice.TabIndex = 72
		Me.btn_EInvoice.Text = "Izveidot E-rēķinu"
		Me.ToolTip1.SetToolTip(Me.btn_EInvoice, "Var izveidot e-rēķinu ")
		Me.btn_EInvoice.UseVisualStyleBackColor = True
		'
		'cbx_Klients
		'
		Me.cbx_Klients.FormattingEnabled = True
		Me.cbx_Klients.Location = New System.Drawing.Point(93, 46)
		Me.cbx_Klients.Name = "cbx_Klients"
		Me.cbx_Klients.Size = New System.Drawing.Size(368, 24)
		Me.cbx_Klients.TabIndex = 16
		'
		'btn_Save
		'
		Me.btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btn_Save.FlatAppearance.BorderColor = System.Drawing.Color.Silver
		Me.btn_Save.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btn_Save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
		Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Save.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.btn_Save.Location = New System.Drawing.Point(7, 535)
		Me.btn_Save.Name = "btn_Save"
		Me.btn_Save.Size = New System.Drawing.Size(100, 30)
		Me.btn_Save.TabIndex = 67
		Me.btn_Save.Text = "Saglabāt"
		Me.btn_Save.UseVisualStyleBackColor = True
		'
		'btn_Print
		'
		Me.btn_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btn_Print.FlatAppearance.BorderColor = System.Drawing.Color.Silver
		Me.btn_Print.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btn_Print.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
		Me.btn_Print.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Print.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.btn_Print.Location = New System.Drawing.Point(113, 535)
		Me.btn_Print.Name = "btn_Print"
		Me.btn_Print.Size = New System.Drawing.Size(102, 30)
		Me.btn_Print.TabIndex = 68
		Me.btn_Print.Text = "Drukāt"
		Me.btn_Print.UseVisualStyleBackColor = True
		'
		'btn_FastPrint
		'
		Me.btn_FastPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btn_FastPrint.FlatAppearance.BorderColor = System.Drawing.Color.Silver
		Me.btn_FastPrint.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btn_FastPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
		Me.btn_FastPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_FastPrint.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.btn_FastPrint.Location = New System.Drawing.Point(221, 535)
		Me.btn_FastPrint.Name = "btn_FastPrint"
		Me.btn_FastPrint.Size = New System.Drawing.Size(98, 30)
		Me.btn_FastPrint.TabIndex = 69
		Me.btn_FastPrint.Text = "Ātri drukāt"
		Me.btn_FastPrint.UseVisualStyleBackColor = True
		'
		'btn_SendEmail
		'
		Me.btn_SendEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btn_SendEmail.FlatAppearance.BorderColor = System.Drawing.Color.Silver
		Me.btn_SendEmail.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btn_SendEmail.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
		Me.btn_SendEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_SendEmail.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.btn_SendEmail.Location = New System.Drawing.Point(325, 535)
		Me.btn_SendEmail.Name = "btn_SendEmail"
		Me.btn_SendEmail.Size = New System.Drawing.Size(110, 30)
		Me.btn_SendEmail.TabIndex = 70
		Me.btn_SendEmail.Text = "Sūtīt e-vēstuli"
		Me.btn_SendEmail.UseVisualStyleBackColor = True
		'
		'btn_spec
		'
		Me.btn_spec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btn_spec.FlatAppearance.BorderColor = System.Drawing.Color.Silver
		Me.btn_spec.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btn_spec.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
		Me.btn_spec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_spec.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.btn_spec.Location = New System.Drawing.Point(672, 535)
		Me.btn_spec.Name = "btn_spec"
		Me.btn_spec.Size = New System.Drawing.Size(137, 30)
		Me.btn_spec.TabIndex = 71
		Me.btn_spec.Text = "Zalktis/Welvadex/RēķinaSūtīšana"
		Me.btn_spec.UseVisualStyleBackColor = True
		'
		'btn_Settings
		'
		Me.btn_Settings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btn_Settings.FlatAppearance.BorderColor = System.Drawing.Color.Silver
		Me.btn_Settings.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btn_Settings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
		Me.btn_Settings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btn_Settings.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.btn_Settings.Location = New System.Drawing.Point(832, 535)
		Me.btn_Settings.Name = "btn_Settings"
		Me.btn_Settings.Size = New System.Drawing.Size(110, 30)
		Me.btn_Settings.TabIndex = 73
		Me.btn_Settings.Text = "Uzstādījumi"
		Me.btn_Settings.UseVisualStyleBackColor = True
		'
		'Frmrekins
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(952, 571)
		Me.Controls.Add(Me.btn_riki)
		Me.Controls.Add(Me.btn_Settings)
		Me.Controls.Add(Me.btn_EInvoice)
		Me.Controls.Add(Me.btn_spec)
		Me.Controls.Add(Me.btn_SendEmail)
		Me.Controls.Add(Me.btn_FastPrint)
		Me.Controls.Add(Me.btn_Print)
		Me.Controls.Add(Me.btn_Save)
		Me.Controls.Add(Me.cbx_Klients)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.cb_Project)
		Me.Controls.Add(Me.Label20)
		Me.Controls.Add(Me.DateTimePicker1)
		Me.Controls.Add(Me.cb_DokName)
		Me.Controls.Add(Me.Command6)
		Me.Controls.Add(Me.SSTab1)
		Me.Controls.Add(Me.cb_CurrencyCode)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.cb_SanemsVieta)
		Me.Controls.Add(Me.cb_izsniegsVieta)
		Me.Controls.Add(Me.cb_PrintTemplate)
		Me.Controls.Add(Me.cb_Serial)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.txt_Note)
		Me.Controls.Add(Me.tb_DocNr)
		Me.Controls.Add(Me.cb_InvoiceTips)
		Me.Controls.Add(Me.Label25)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label22)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label19)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "Frmrekins"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Rēķins"
		Me.SSTab1.ResumeLayout(False)
		Me._SSTab1_TabPage0.ResumeLayout(False)
		CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
		Me._SSTab1_TabPage1.ResumeLayout(False)
		Me._SSTab1_TabPage1.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
