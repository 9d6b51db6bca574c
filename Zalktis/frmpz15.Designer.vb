<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmpz15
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
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblDokuments = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Combo10 = New System.Windows.Forms.ComboBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.lblDatums = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblSagDatums = New System.Windows.Forms.Label()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.lblTermins = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.lblKlients = New System.Windows.Forms.Label()
        Me.cbx_Customer = New System.Windows.Forms.ComboBox()
        Me.lblValuta = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblFadr = New System.Windows.Forms.Label()
        Me.Combo8 = New System.Windows.Forms.ComboBox()
        Me.lblKadr = New System.Windows.Forms.Label()
        Me.Combo9 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.lblPamatojums = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.lblApmaksa = New System.Windows.Forms.Label()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.lblParvadatajs = New System.Windows.Forms.Label()
        Me.cbx_carrier = New System.Windows.Forms.ComboBox()
        Me.lblAuto = New System.Windows.Forms.Label()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.lblSoferis = New System.Windows.Forms.Label()
        Me.Combo7 = New System.Windows.Forms.ComboBox()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.lblDarijums = New System.Windows.Forms.Label()
        Me.Combo11 = New System.Windows.Forms.ComboBox()
        Me.lblIepakojums = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.lblDRN = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.lb_Line = New System.Windows.Forms.Label()
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid2DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid2RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.FLPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.cbx_PrintTemplates = New System.Windows.Forms.ComboBox()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.btn_FastPrint = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.FLPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.TabPage1)
        Me.SSTab1.Controls.Add(Me.TabPage2)
        Me.SSTab1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSTab1.Location = New System.Drawing.Point(0, 0)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.Size = New System.Drawing.Size(984, 212)
        Me.SSTab1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblDokuments)
        Me.TabPage1.Controls.Add(Me.Text3)
        Me.TabPage1.Controls.Add(Me.Combo10)
        Me.TabPage1.Controls.Add(Me.Text2)
        Me.TabPage1.Controls.Add(Me.Command4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Check1)
        Me.TabPage1.Controls.Add(Me.lblDatums)
        Me.TabPage1.Controls.Add(Me.DateTimePicker1)
        Me.TabPage1.Controls.Add(Me.lblSagDatums)
        Me.TabPage1.Controls.Add(Me.DateTimePicker3)
        Me.TabPage1.Controls.Add(Me.lblTermins)
        Me.TabPage1.Controls.Add(Me.DateTimePicker2)
        Me.TabPage1.Controls.Add(Me.lblKlients)
        Me.TabPage1.Controls.Add(Me.cbx_Customer)
        Me.TabPage1.Controls.Add(Me.lblValuta)
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.lblFadr)
        Me.TabPage1.Controls.Add(Me.Combo8)
        Me.TabPage1.Controls.Add(Me.lblKadr)
        Me.TabPage1.Controls.Add(Me.Combo9)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Combo3)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.ComboBox2)
        Me.TabPage1.Controls.Add(Me.lblPamatojums)
        Me.TabPage1.Controls.Add(Me.Text1)
        Me.TabPage1.Controls.Add(Me.lblApmaksa)
        Me.TabPage1.Controls.Add(Me.Combo5)
        Me.TabPage1.Controls.Add(Me.Command6)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Pamatdati"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblParvadatajs)
        Me.TabPage2.Controls.Add(Me.cbx_carrier)
        Me.TabPage2.Controls.Add(Me.lblAuto)
        Me.TabPage2.Controls.Add(Me.Combo6)
        Me.TabPage2.Controls.Add(Me.Command7)
        Me.TabPage2.Controls.Add(Me.lblSoferis)
        Me.TabPage2.Controls.Add(Me.Combo7)
        Me.TabPage2.Controls.Add(Me.Command8)
        Me.TabPage2.Controls.Add(Me.lblDarijums)
        Me.TabPage2.Controls.Add(Me.Combo11)
        Me.TabPage2.Controls.Add(Me.lblIepakojums)
        Me.TabPage2.Controls.Add(Me.Text4)
        Me.TabPage2.Controls.Add(Me.lblDRN)
        Me.TabPage2.Controls.Add(Me.Text5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Transports"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblDokuments
        '
        Me.lblDokuments.Location = New System.Drawing.Point(6, 11)
        Me.lblDokuments.Name = "lblDokuments"
        Me.lblDokuments.Size = New System.Drawing.Size(70, 13)
        Me.lblDokuments.TabIndex = 3
        Me.lblDokuments.Text = "Dokuments:"
        Me.lblDokuments.AutoSize = True
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(90, 8)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(150, 20)
        Me.Text3.TabIndex = 4
        '
        'Combo10
        '
        Me.Combo10.Location = New System.Drawing.Point(246, 8)
        Me.Combo10.Name = "Combo10"
        Me.Combo10.Size = New System.Drawing.Size(60, 21)
        Me.Combo10.TabIndex = 5
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(312, 8)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(100, 20)
        Me.Text2.TabIndex = 6
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(418, 6)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(40, 23)
        Me.Command4.TabIndex = 7
        Me.Command4.Text = "Nr."
        Me.Command4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(470, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Jauns"
        Me.Label5.AutoSize = True
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(620, 9)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(80, 17)
        Me.Check1.TabIndex = 9
        Me.Check1.Text = "Kontēts"
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'lblDatums
        '
        Me.lblDatums.Location = New System.Drawing.Point(6, 39)
        Me.lblDatums.Name = "lblDatums"
        Me.lblDatums.Size = New System.Drawing.Size(50, 13)
        Me.lblDatums.TabIndex = 10
        Me.lblDatums.Text = "Datums:"
        Me.lblDatums.AutoSize = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(90, 36)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker1.TabIndex = 11
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lblSagDatums
        '
        Me.lblSagDatums.Location = New System.Drawing.Point(210, 39)
        Me.lblSagDatums.Name = "lblSagDatums"
        Me.lblSagDatums.Size = New System.Drawing.Size(60, 13)
        Me.lblSagDatums.TabIndex = 12
        Me.lblSagDatums.Text = "Izrakstīts:"
        Me.lblSagDatums.AutoSize = True
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Location = New System.Drawing.Point(275, 36)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker3.TabIndex = 13
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lblTermins
        '
        Me.lblTermins.Location = New System.Drawing.Point(395, 39)
        Me.lblTermins.Name = "lblTermins"
        Me.lblTermins.Size = New System.Drawing.Size(80, 13)
        Me.lblTermins.TabIndex = 14
        Me.lblTermins.Text = "Apm. termiņš:"
        Me.lblTermins.AutoSize = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(480, 36)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(130, 20)
        Me.DateTimePicker2.TabIndex = 15
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.ShowCheckBox = True
        '
        'lblKlients
        '
        Me.lblKlients.Location = New System.Drawing.Point(6, 67)
        Me.lblKlients.Name = "lblKlients"
        Me.lblKlients.Size = New System.Drawing.Size(50, 13)
        Me.lblKlients.TabIndex = 16
        Me.lblKlients.Text = "Klients:"
        Me.lblKlients.AutoSize = True
        '
        'cbx_Customer
        '
        Me.cbx_Customer.Location = New System.Drawing.Point(90, 64)
        Me.cbx_Customer.Name = "cbx_Customer"
        Me.cbx_Customer.Size = New System.Drawing.Size(300, 21)
        Me.cbx_Customer.TabIndex = 17
        '
        'lblValuta
        '
        Me.lblValuta.Location = New System.Drawing.Point(400, 67)
        Me.lblValuta.Name = "lblValuta"
        Me.lblValuta.Size = New System.Drawing.Size(45, 13)
        Me.lblValuta.TabIndex = 18
        Me.lblValuta.Text = "Valūta:"
        Me.lblValuta.AutoSize = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(450, 64)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox1.TabIndex = 19
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(530, 67)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 13)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Kurss:"
        Me.Label23.AutoSize = True
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(575, 67)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 13)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = ""
        Me.Label22.AutoSize = True
        '
        'lblFadr
        '
        Me.lblFadr.Location = New System.Drawing.Point(6, 95)
        Me.lblFadr.Name = "lblFadr"
        Me.lblFadr.Size = New System.Drawing.Size(80, 13)
        Me.lblFadr.TabIndex = 22
        Me.lblFadr.Text = "Izsn. adrese:"
        Me.lblFadr.AutoSize = True
        '
        'Combo8
        '
        Me.Combo8.Location = New System.Drawing.Point(90, 92)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.Size = New System.Drawing.Size(300, 21)
        Me.Combo8.TabIndex = 23
        '
        'lblKadr
        '
        Me.lblKadr.Location = New System.Drawing.Point(400, 95)
        Me.lblKadr.Name = "lblKadr"
        Me.lblKadr.Size = New System.Drawing.Size(80, 13)
        Me.lblKadr.TabIndex = 24
        Me.lblKadr.Text = "Saņ. adrese:"
        Me.lblKadr.AutoSize = True
        '
        'Combo9
        '
        Me.Combo9.Location = New System.Drawing.Point(480, 92)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(300, 21)
        Me.Combo9.TabIndex = 25
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(6, 123)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 13)
        Me.Label24.TabIndex = 26
        Me.Label24.Text = "Noliktava:"
        Me.Label24.AutoSize = True
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(90, 120)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(300, 21)
        Me.Combo3.TabIndex = 27
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(400, 123)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 13)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "Projekts:"
        Me.Label25.AutoSize = True
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(480, 120)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(300, 21)
        Me.ComboBox2.TabIndex = 29
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblPamatojums
        '
        Me.lblPamatojums.Location = New System.Drawing.Point(6, 151)
        Me.lblPamatojums.Name = "lblPamatojums"
        Me.lblPamatojums.Size = New System.Drawing.Size(75, 13)
        Me.lblPamatojums.TabIndex = 30
        Me.lblPamatojums.Text = "Pamatojums:"
        Me.lblPamatojums.AutoSize = True
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(90, 148)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(300, 20)
        Me.Text1.TabIndex = 31
        '
        'lblApmaksa
        '
        Me.lblApmaksa.Location = New System.Drawing.Point(400, 151)
        Me.lblApmaksa.Name = "lblApmaksa"
        Me.lblApmaksa.Size = New System.Drawing.Size(60, 13)
        Me.lblApmaksa.TabIndex = 32
        Me.lblApmaksa.Text = "Apmaksa:"
        Me.lblApmaksa.AutoSize = True
        '
        'Combo5
        '
        Me.Combo5.Location = New System.Drawing.Point(480, 148)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(300, 21)
        Me.Combo5.TabIndex = 33
        '
        'Command6
        '
        Me.Command6.Location = New System.Drawing.Point(786, 146)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(30, 23)
        Me.Command6.TabIndex = 34
        Me.Command6.Text = "..."
        Me.Command6.UseVisualStyleBackColor = True
        '
        'lblParvadatajs
        '
        Me.lblParvadatajs.Location = New System.Drawing.Point(6, 11)
        Me.lblParvadatajs.Name = "lblParvadatajs"
        Me.lblParvadatajs.Size = New System.Drawing.Size(80, 13)
        Me.lblParvadatajs.TabIndex = 35
        Me.lblParvadatajs.Text = "Pārvadātājs:"
        Me.lblParvadatajs.AutoSize = True
        '
        'cbx_carrier
        '
        Me.cbx_carrier.Location = New System.Drawing.Point(110, 8)
        Me.cbx_carrier.Name = "cbx_carrier"
        Me.cbx_carrier.Size = New System.Drawing.Size(300, 21)
        Me.cbx_carrier.TabIndex = 36
        '
        'lblAuto
        '
        Me.lblAuto.Location = New System.Drawing.Point(6, 39)
        Me.lblAuto.Name = "lblAuto"
        Me.lblAuto.Size = New System.Drawing.Size(80, 13)
        Me.lblAuto.TabIndex = 37
        Me.lblAuto.Text = "Automašīna:"
        Me.lblAuto.AutoSize = True
        '
        'Combo6
        '
        Me.Combo6.Location = New System.Drawing.Point(110, 36)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(300, 21)
        Me.Combo6.TabIndex = 38
        '
        'Command7
        '
        Me.Command7.Location = New System.Drawing.Point(416, 34)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(30, 23)
        Me.Command7.TabIndex = 39
        Me.Command7.Text = "..."
        Me.Command7.UseVisualStyleBackColor = True
        '
        'lblSoferis
        '
        Me.lblSoferis.Location = New System.Drawing.Point(6, 67)
        Me.lblSoferis.Name = "lblSoferis"
        Me.lblSoferis.Size = New System.Drawing.Size(80, 13)
        Me.lblSoferis.TabIndex = 40
        Me.lblSoferis.Text = "Šoferis:"
        Me.lblSoferis.AutoSize = True
        '
        'Combo7
        '
        Me.Combo7.Location = New System.Drawing.Point(110, 64)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.Size = New System.Drawing.Size(300, 21)
        Me.Combo7.TabIndex = 41
        '
        'Command8
        '
        Me.Command8.Location = New System.Drawing.Point(416, 62)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(30, 23)
        Me.Command8.TabIndex = 42
        Me.Command8.Text = "..."
        Me.Command8.UseVisualStyleBackColor = True
        '
        'lblDarijums
        '
        Me.lblDarijums.Location = New System.Drawing.Point(6, 95)
        Me.lblDarijums.Name = "lblDarijums"
        Me.lblDarijums.Size = New System.Drawing.Size(100, 13)
        Me.lblDarijums.TabIndex = 43
        Me.lblDarijums.Text = "Darījuma apraksts:"
        Me.lblDarijums.AutoSize = True
        '
        'Combo11
        '
        Me.Combo11.Location = New System.Drawing.Point(110, 92)
        Me.Combo11.Name = "Combo11"
        Me.Combo11.Size = New System.Drawing.Size(400, 21)
        Me.Combo11.TabIndex = 44
        '
        'lblIepakojums
        '
        Me.lblIepakojums.Location = New System.Drawing.Point(6, 123)
        Me.lblIepakojums.Name = "lblIepakojums"
        Me.lblIepakojums.Size = New System.Drawing.Size(80, 13)
        Me.lblIepakojums.TabIndex = 45
        Me.lblIepakojums.Text = "Iepakojums:"
        Me.lblIepakojums.AutoSize = True
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(110, 120)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(200, 20)
        Me.Text4.TabIndex = 46
        '
        'lblDRN
        '
        Me.lblDRN.Location = New System.Drawing.Point(320, 123)
        Me.lblDRN.Name = "lblDRN"
        Me.lblDRN.Size = New System.Drawing.Size(35, 13)
        Me.lblDRN.TabIndex = 47
        Me.lblDRN.Text = "DRN:"
        Me.lblDRN.AutoSize = True
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(360, 120)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(150, 20)
        Me.Text5.TabIndex = 48
        '
        'lb_Line
        '
        Me.lb_Line.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb_Line.Location = New System.Drawing.Point(0, 214)
        Me.lb_Line.Name = "lb_Line"
        Me.lb_Line.Size = New System.Drawing.Size(984, 2)
        Me.lb_Line.TabIndex = 49
        Me.lb_Line.Text = ""
        Me.lb_Line.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.DefaultCol.CellStyle = Me.IGrid1DefaultCellStyle
        Me.IGrid1.DefaultCol.ColHdrStyle = Me.IGrid1DefaultColHdrStyle
        Me.IGrid1.Header.Height = 20
        Me.IGrid1.RowTextCol.CellStyle = Me.IGrid1RowTextColCellStyle
        Me.IGrid1.Location = New System.Drawing.Point(0, 218)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.Size = New System.Drawing.Size(984, 280)
        Me.IGrid1.TabIndex = 50
        '
        'IGrid2
        '
        Me.IGrid2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.IGrid2.DefaultCol.CellStyle = Me.IGrid2DefaultCellStyle
        Me.IGrid2.DefaultCol.ColHdrStyle = Me.IGrid2DefaultColHdrStyle
        Me.IGrid2.Header.Height = 20
        Me.IGrid2.RowTextCol.CellStyle = Me.IGrid2RowTextColCellStyle
        Me.IGrid2.Location = New System.Drawing.Point(0, 504)
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.Size = New System.Drawing.Size(600, 110)
        Me.IGrid2.TabIndex = 51
        '
        'FLPanel
        '
        Me.FLPanel.Controls.Add(Me.Command2)
        Me.FLPanel.Controls.Add(Me.Command3)
        Me.FLPanel.Controls.Add(Me.Command5)
        Me.FLPanel.Controls.Add(Me.cbx_PrintTemplates)
        Me.FLPanel.Controls.Add(Me.btn_Print)
        Me.FLPanel.Controls.Add(Me.btn_FastPrint)
        Me.FLPanel.Controls.Add(Me.btn_Save)
        Me.FLPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FLPanel.Location = New System.Drawing.Point(606, 504)
        Me.FLPanel.Name = "FLPanel"
        Me.FLPanel.Size = New System.Drawing.Size(378, 110)
        Me.FLPanel.TabIndex = 52
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(3, 3)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(110, 25)
        Me.Command2.TabIndex = 53
        Me.Command2.Text = "Pievienot rindu"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(119, 3)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(110, 25)
        Me.Command3.TabIndex = 54
        Me.Command3.Text = "Dzēst rindu"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(235, 3)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(130, 25)
        Me.Command5.TabIndex = 55
        Me.Command5.Text = "Rādīt kontējumus"
        Me.Command5.UseVisualStyleBackColor = True
        Me.Command5.Tag = "0"
        '
        'cbx_PrintTemplates
        '
        Me.cbx_PrintTemplates.Location = New System.Drawing.Point(3, 34)
        Me.cbx_PrintTemplates.Name = "cbx_PrintTemplates"
        Me.cbx_PrintTemplates.Size = New System.Drawing.Size(230, 21)
        Me.cbx_PrintTemplates.TabIndex = 56
        '
        'btn_Print
        '
        Me.btn_Print.Location = New System.Drawing.Point(239, 34)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(110, 25)
        Me.btn_Print.TabIndex = 57
        Me.btn_Print.Text = "Drukāt"
        Me.btn_Print.UseVisualStyleBackColor = True
        '
        'btn_FastPrint
        '
        Me.btn_FastPrint.Location = New System.Drawing.Point(3, 65)
        Me.btn_FastPrint.Name = "btn_FastPrint"
        Me.btn_FastPrint.Size = New System.Drawing.Size(110, 25)
        Me.btn_FastPrint.TabIndex = 58
        Me.btn_FastPrint.Text = "Ātrā druka"
        Me.btn_FastPrint.UseVisualStyleBackColor = True
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(119, 65)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(110, 25)
        Me.btn_Save.TabIndex = 59
        Me.btn_Save.Text = "Saglabāt"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'frmpz15
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 620)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.lb_Line)
        Me.Controls.Add(Me.IGrid1)
        Me.Controls.Add(Me.IGrid2)
        Me.Controls.Add(Me.FLPanel)
        Me.KeyPreview = True
        Me.Name = "frmpz15"
        Me.Text = "Izejošā pavadzīme"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FLPanel.ResumeLayout(False)
        Me.FLPanel.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents lblDokuments As System.Windows.Forms.Label
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents lblDatums As System.Windows.Forms.Label
    Public WithEvents lblSagDatums As System.Windows.Forms.Label
    Public WithEvents lblTermins As System.Windows.Forms.Label
    Public WithEvents lblKlients As System.Windows.Forms.Label
    Public WithEvents lblValuta As System.Windows.Forms.Label
    Public WithEvents lblFadr As System.Windows.Forms.Label
    Public WithEvents lblKadr As System.Windows.Forms.Label
    Public WithEvents lblPamatojums As System.Windows.Forms.Label
    Public WithEvents lblApmaksa As System.Windows.Forms.Label
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents lblParvadatajs As System.Windows.Forms.Label
    Public WithEvents lblAuto As System.Windows.Forms.Label
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents lblSoferis As System.Windows.Forms.Label
    Public WithEvents Command8 As System.Windows.Forms.Button
    Public WithEvents lblDarijums As System.Windows.Forms.Label
    Public WithEvents lblIepakojums As System.Windows.Forms.Label
    Public WithEvents lblDRN As System.Windows.Forms.Label
    Public WithEvents Command3 As System.Windows.Forms.Button
End Class
