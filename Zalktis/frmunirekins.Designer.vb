' The layout of the universal invoice window, which no file of the form held: the controls its pieces
' declare, placed as on its sibling Frmrekins (same fields; the goods lines carry a VAT rate each, so
' there is no invoice type or print template choice), with the transport data on a third tab.
Partial Class frmunirekins
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Combo101 = New System.Windows.Forms.ComboBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.txtFields = New System.Windows.Forms.TextBox()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command9 = New System.Windows.Forms.Button()
        Me.Combo8 = New System.Windows.Forms.ComboBox()
        Me.Combo9 = New System.Windows.Forms.ComboBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Combo14 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.Combo12 = New System.Windows.Forms.ComboBox()
        Me.Combo13 = New System.Windows.Forms.ComboBox()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnUzstadijumi = New System.Windows.Forms.Button()
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid2RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid3DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid3DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid3RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid4DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid4DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid4RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(9, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 18)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Datums"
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
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(245, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(167, 18)
        Me.Label25.TabIndex = 52
        Me.Label25.Text = "Dokumenta nosaukums"
        '
        'Combo101
        '
        Me.Combo101.Location = New System.Drawing.Point(246, 17)
        Me.Combo101.Name = "Combo101"
        Me.Combo101.Size = New System.Drawing.Size(277, 24)
        Me.Combo101.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(530, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 18)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Sērija"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(530, 17)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(83, 24)
        Me.Combo1.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(613, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 18)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Numurs"
        '
        'txtFields
        '
        Me.txtFields.Location = New System.Drawing.Point(613, 18)
        Me.txtFields.Name = "txtFields"
        Me.txtFields.Size = New System.Drawing.Size(100, 22)
        Me.txtFields.TabIndex = 14
        '
        'Command6
        '
        Me.Command6.Location = New System.Drawing.Point(713, 15)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(19, 27)
        Me.Command6.TabIndex = 5
        Me.Command6.Text = "N"
        Me.ToolTip1.SetToolTip(Me.Command6, "Nākamais dokumenta numurs")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(741, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 18)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Valūta:"
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Location = New System.Drawing.Point(741, 17)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(83, 24)
        Me.Combo3.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(823, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 18)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Kurss:"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(823, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 27)
        Me.Label1.TabIndex = 8
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 18)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Klients"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(93, 46)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(368, 24)
        Me.ComboBox1.TabIndex = 16
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(461, 43)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(29, 27)
        Me.Command4.TabIndex = 19
        Me.Command4.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Command4, "Labot/apskatīt  klienta informāciju")
        '
        'Command9
        '
        Me.Command9.Image = ikonas.NewDocumentHS
        Me.Command9.Location = New System.Drawing.Point(488, 43)
        Me.Command9.Name = "Command9"
        Me.Command9.Size = New System.Drawing.Size(29, 27)
        Me.Command9.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.Command9, "Izveidot jaunu klientu")
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(93, 27)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Izsniegš.vieta"
        '
        'Combo8
        '
        Me.Combo8.Location = New System.Drawing.Point(93, 71)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.Size = New System.Drawing.Size(368, 24)
        Me.Combo8.TabIndex = 17
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(5, 99)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(102, 27)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "Saņemš.vieta"
        '
        'Combo9
        '
        Me.Combo9.Location = New System.Drawing.Point(93, 97)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(368, 24)
        Me.Combo9.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(467, 74)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 21)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Pamatojums:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(558, 47)
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text1.Size = New System.Drawing.Size(346, 48)
        Me.Text1.TabIndex = 21
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(470, 101)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 24)
        Me.Label20.TabIndex = 66
        Me.Label20.Text = "Projekts"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New System.Drawing.Point(558, 98)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(346, 24)
        Me.ComboBox3.TabIndex = 22
        '
        'SSTab1
        '
        Me.SSTab1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.TabPage1)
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
        'IGrid2
        '
        Me.IGrid2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid2.Header.Height = 18
        Me.IGrid2.Location = New System.Drawing.Point(412, 211)
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.Size = New System.Drawing.Size(498, 126)
        Me.IGrid2.TabIndex = 3
        '
        'Command2
        '
        Me.Command2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Command2.Location = New System.Drawing.Point(9, 206)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(38, 27)
        Me.Command2.TabIndex = 1
        Me.Command2.Text = "+"
        '
        'Command3
        '
        Me.Command3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Command3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Command3.Location = New System.Drawing.Point(50, 206)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(38, 27)
        Me.Command3.TabIndex = 2
        Me.Command3.Text = "-"
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.Label24)
        Me._SSTab1_TabPage1.Controls.Add(Me.ComboBox4)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame4)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(925, 342)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Pārējie dati"
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.ComboBox2)
        Me.Frame3.Controls.Add(Me.Text3)
        Me.Frame3.Controls.Add(Me.Text5)
        Me.Frame3.Controls.Add(Me.Label21)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Controls.Add(Me.Label18)
        Me.Frame3.Location = New System.Drawing.Point(9, 26)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(577, 112)
        Me.Frame3.TabIndex = 43
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Papilduinformācija"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(9, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(137, 27)
        Me.Label21.TabIndex = 48
        Me.Label21.Text = "Saimn.darīj.apraksts"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(146, 21)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(421, 24)
        Me.ComboBox2.TabIndex = 50
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(9, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(137, 18)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "Info par iepakojumu"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(146, 51)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(421, 22)
        Me.Text3.TabIndex = 44
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(9, 77)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(137, 18)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "Dabas res.nodoklis"
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(146, 77)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(421, 22)
        Me.Text5.TabIndex = 45
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Combo5)
        Me.Frame1.Controls.Add(Me.Command5)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.DateTimePicker2)
        Me.Frame1.Location = New System.Drawing.Point(9, 144)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(577, 95)
        Me.Frame1.TabIndex = 35
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Apmaksas termiņš un kārtība"
        '
        'Combo5
        '
        Me.Combo5.Location = New System.Drawing.Point(9, 26)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(531, 24)
        Me.Combo5.TabIndex = 37
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(539, 26)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(29, 27)
        Me.Command5.TabIndex = 36
        Me.Command5.Text = "..."
        Me.ToolTip1.SetToolTip(Me.Command5, "Teksta sagataves")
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
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.Label27)
        Me.Frame4.Controls.Add(Me.Combo14)
        Me.Frame4.Location = New System.Drawing.Point(613, 26)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(285, 60)
        Me.Frame4.TabIndex = 57
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Citi dati"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(9, 26)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(93, 27)
        Me.Label27.TabIndex = 61
        Me.Label27.Text = "Aģents"
        '
        'Combo14
        '
        Me.Combo14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo14.Location = New System.Drawing.Point(101, 23)
        Me.Combo14.Name = "Combo14"
        Me.Combo14.Size = New System.Drawing.Size(174, 24)
        Me.Combo14.TabIndex = 60
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(613, 103)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 14)
        Me.Label24.TabIndex = 59
        Me.Label24.Text = "Bankas rekvizīti:"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(713, 98)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(174, 24)
        Me.ComboBox4.TabIndex = 58
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Combo6)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Combo12)
        Me.TabPage1.Controls.Add(Me.Command7)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Combo13)
        Me.TabPage1.Controls.Add(Me.Command8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(925, 342)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Transportlīdzeklis"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(9, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(157, 18)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "Pārvadātājs"
        '
        'Combo6
        '
        Me.Combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo6.Location = New System.Drawing.Point(174, 26)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(394, 24)
        Me.Combo6.TabIndex = 39
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(9, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(166, 18)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Transportlīdzekļa v.reģ.nr."
        '
        'Combo12
        '
        Me.Combo12.Location = New System.Drawing.Point(174, 51)
        Me.Combo12.Name = "Combo12"
        Me.Combo12.Size = New System.Drawing.Size(366, 24)
        Me.Combo12.TabIndex = 55
        '
        'Command7
        '
        Me.Command7.Location = New System.Drawing.Point(539, 51)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(29, 27)
        Me.Command7.TabIndex = 53
        Me.Command7.Text = "..."
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(9, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(157, 18)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Šoferis"
        '
        'Combo13
        '
        Me.Combo13.Location = New System.Drawing.Point(174, 77)
        Me.Combo13.Name = "Combo13"
        Me.Combo13.Size = New System.Drawing.Size(366, 24)
        Me.Combo13.TabIndex = 56
        '
        'Command8
        '
        Me.Command8.Location = New System.Drawing.Point(539, 77)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(29, 27)
        Me.Command8.TabIndex = 54
        Me.Command8.Text = "..."
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.Location = New System.Drawing.Point(14, 501)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 18)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Kārtas Nr."
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(94, 501)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(167, 27)
        Me.Label5.TabIndex = 14
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Check1
        '
        Me.Check1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check1.Location = New System.Drawing.Point(271, 493)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(80, 38)
        Me.Check1.TabIndex = 24
        Me.Check1.Text = "Kontēt"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.Location = New System.Drawing.Point(360, 501)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 27)
        Me.Label12.TabIndex = 20
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(-4992, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(153, 17)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Transportlīdzekļa v.reģ.nr."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 531)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(108, 36)
        Me.TableLayoutPanel1.TabIndex = 67
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 67
        Me.Button3.Text = "Saglabāt"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button5, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button6, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button7, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnUzstadijumi, 4, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(121, 531)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(600, 36)
        Me.TableLayoutPanel2.TabIndex = 68
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 68
        Me.Button4.Text = "Drukāt"
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 69
        Me.Button5.Text = "Ātri drukāt"
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 70
        Me.Button6.Text = "Sūtīt e-vēstuli"
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 71
        Me.Button7.Text = "Apmaksa"
        Me.ToolTip1.SetToolTip(Me.Button7, "Piesaistīt maksājuma dokumentus")
        '
        'btnUzstadijumi
        '
        Me.btnUzstadijumi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnUzstadijumi.Name = "btnUzstadijumi"
        Me.btnUzstadijumi.TabIndex = 72
        Me.btnUzstadijumi.Text = "Uzstādījumi"
        '
        'frmunirekins
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 571)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Combo9)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Combo8)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Command9)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Command6)
        Me.Controls.Add(Me.txtFields)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Combo101)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.KeyPreview = True
        Me.Name = "frmunirekins"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Universālais rēķins"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me._SSTab1_TabPage1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
