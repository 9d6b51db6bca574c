Partial Class frmoptio3
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        DotNetBarTabcontrol1 = New Zalktis.DotNetBarTabcontrol
        Uznemumarekviziti = New System.Windows.Forms.TabPage
        gbUznemumarekviziti = New System.Windows.Forms.GroupBox
        txtEPasts = New System.Windows.Forms.TextBox
        Label74 = New System.Windows.Forms.Label
        Text17 = New System.Windows.Forms.TextBox
        txtIlnNr = New System.Windows.Forms.TextBox
        Text8 = New System.Windows.Forms.TextBox
        Label61 = New System.Windows.Forms.Label
        Text6 = New System.Windows.Forms.TextBox
        Combo3 = New System.Windows.Forms.ComboBox
        Text1 = New System.Windows.Forms.TextBox
        TextBox2 = New System.Windows.Forms.TextBox
        Text2 = New System.Windows.Forms.TextBox
        Label31 = New System.Windows.Forms.Label
        Text3 = New System.Windows.Forms.TextBox
        Text4 = New System.Windows.Forms.TextBox
        TextBox1 = New System.Windows.Forms.TextBox
        Text5 = New System.Windows.Forms.TextBox
        Label30 = New System.Windows.Forms.Label
        Text7 = New System.Windows.Forms.TextBox
        Label20 = New System.Windows.Forms.Label
        Text9 = New System.Windows.Forms.TextBox
        Label1 = New System.Windows.Forms.Label
        Label26 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label9 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label8 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label7 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        Strukturvienibas = New System.Windows.Forms.TabPage
        gbStrukturvienibas = New System.Windows.Forms.GroupBox
        IGrid2 = New TenTec.Windows.iGridLib.iGrid
        Command2 = New System.Windows.Forms.Button
        Command1 = New System.Windows.Forms.Button
        Sistema = New System.Windows.Forms.TabPage
        gbSistema = New System.Windows.Forms.GroupBox
        Button4 = New System.Windows.Forms.Button
        Label55 = New System.Windows.Forms.Label
        Label54 = New System.Windows.Forms.Label
        Label53 = New System.Windows.Forms.Label
        Label52 = New System.Windows.Forms.Label
        Button1 = New System.Windows.Forms.Button
        IGrid1 = New TenTec.Windows.iGridLib.iGrid
        Label45 = New System.Windows.Forms.Label
        Label49 = New System.Windows.Forms.Label
        Rezerveskopijas = New System.Windows.Forms.TabPage
        gbRezervesKopijas = New System.Windows.Forms.GroupBox
        BTN_Mapi_Dzēst = New System.Windows.Forms.Button
        TXTBFailaAdreseuzDBrezervesVietu = New System.Windows.Forms.TextBox
        BTN_Mape = New System.Windows.Forms.Button
        Label59 = New System.Windows.Forms.Label
        Label60 = New System.Windows.Forms.Label
        Pavadzimes = New System.Windows.Forms.TabPage
        gbPavadzimes = New System.Windows.Forms.GroupBox
        TabControl1 = New System.Windows.Forms.TabControl
        tbVisasPavadzimes = New System.Windows.Forms.TabPage
        TextBox3 = New System.Windows.Forms.TextBox
        CB_NolPav_Bridin_Par_Neg_Atlikumu = New System.Windows.Forms.ComboBox
        Label41 = New System.Windows.Forms.Label
        Label14 = New System.Windows.Forms.Label
        Label56 = New System.Windows.Forms.Label
        Text21 = New System.Windows.Forms.TextBox
        TextBox11 = New System.Windows.Forms.TextBox
        Label11 = New System.Windows.Forms.Label
        Text38 = New System.Windows.Forms.TextBox
        _Label21_0 = New System.Windows.Forms.Label
        Text18 = New System.Windows.Forms.TextBox
        Label10 = New System.Windows.Forms.Label
        Label37 = New System.Windows.Forms.Label
        tbPavadzime1 = New System.Windows.Forms.TabPage
        Label68 = New System.Windows.Forms.Label
        tbPavpilnsparaksts = New System.Windows.Forms.TextBox
        tbPav14paraksts = New System.Windows.Forms.TextBox
        tbPav13paraksts = New System.Windows.Forms.TextBox
        tbPav12paraksts = New System.Windows.Forms.TextBox
        tbPav11paraksts = New System.Windows.Forms.TextBox
        tbPav4paraksts = New System.Windows.Forms.TextBox
        tbPav3paraksts = New System.Windows.Forms.TextBox
        tbPav2paraksts = New System.Windows.Forms.TextBox
        Button7 = New System.Windows.Forms.Button
        tbPav1paraksts = New System.Windows.Forms.TextBox
        Label67 = New System.Windows.Forms.Label
        tbPavparakstsapaksejais = New System.Windows.Forms.TextBox
        Label66 = New System.Windows.Forms.Label
        tbPavadzime1_2 = New System.Windows.Forms.TabPage
        Button2 = New System.Windows.Forms.Button
        Button3 = New System.Windows.Forms.Button
        Label50 = New System.Windows.Forms.Label
        Label46 = New System.Windows.Forms.Label
        PictureBox1 = New System.Windows.Forms.PictureBox
        tbPavadzime3 = New System.Windows.Forms.TabPage
        TextBoxBankaTeksts = New System.Windows.Forms.TextBox
        TextBoxTitulTeksts = New System.Windows.Forms.TextBox
        Label64 = New System.Windows.Forms.Label
        Label63 = New System.Windows.Forms.Label
        Label32 = New System.Windows.Forms.Label
        Button5 = New System.Windows.Forms.Button
        Label40 = New System.Windows.Forms.Label
        Button6 = New System.Windows.Forms.Button
        PictureBoxPavadzimeV3 = New System.Windows.Forms.PictureBox
        Banka = New System.Windows.Forms.TabPage
        gbBanka = New System.Windows.Forms.GroupBox
        Text22 = New System.Windows.Forms.TextBox
        Frame2 = New System.Windows.Forms.GroupBox
        Text11 = New System.Windows.Forms.TextBox
        Text10 = New System.Windows.Forms.TextBox
        Combo2 = New System.Windows.Forms.ComboBox
        Combo1 = New System.Windows.Forms.ComboBox
        Label13 = New System.Windows.Forms.Label
        Label12 = New System.Windows.Forms.Label
        Label23 = New System.Windows.Forms.Label
        Label24 = New System.Windows.Forms.Label
        Label25 = New System.Windows.Forms.Label
        ComboBox1 = New System.Windows.Forms.ComboBox
        Label28 = New System.Windows.Forms.Label
        Label15 = New System.Windows.Forms.Label
        Parejiedati = New System.Windows.Forms.TabPage
        gbParejieDati = New System.Windows.Forms.GroupBox
        CheckBox2 = New System.Windows.Forms.CheckBox
        Label16 = New System.Windows.Forms.Label
        Label43 = New System.Windows.Forms.Label
        Label21 = New System.Windows.Forms.Label
        ComboBox4 = New System.Windows.Forms.ComboBox
        Combo6 = New System.Windows.Forms.ComboBox
        Combo4 = New System.Windows.Forms.ComboBox
        Check4 = New System.Windows.Forms.CheckBox
        ComboBox2 = New System.Windows.Forms.ComboBox
        Check3 = New System.Windows.Forms.CheckBox
        Label42 = New System.Windows.Forms.Label
        Text13 = New System.Windows.Forms.TextBox
        DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Text14 = New System.Windows.Forms.TextBox
        Label19 = New System.Windows.Forms.Label
        Text15 = New System.Windows.Forms.TextBox
        Label18 = New System.Windows.Forms.Label
        Text16 = New System.Windows.Forms.TextBox
        Label17 = New System.Windows.Forms.Label
        Label39 = New System.Windows.Forms.Label
        Label33 = New System.Windows.Forms.Label
        Label22 = New System.Windows.Forms.Label
        Druka = New System.Windows.Forms.TabPage
        gbDruka = New System.Windows.Forms.GroupBox
        MstHtmlEditor1 = New BaiqiSoft.HtmlEditorControl.MstHtmlEditor
        TBEpastaSubject = New System.Windows.Forms.TextBox
        Label65 = New System.Windows.Forms.Label
        CheckBox4 = New System.Windows.Forms.CheckBox
        Label44 = New System.Windows.Forms.Label
        ComboBox7 = New System.Windows.Forms.ComboBox
        Label27 = New System.Windows.Forms.Label
        Label38 = New System.Windows.Forms.Label
        TextBox9 = New System.Windows.Forms.TextBox
        Label36 = New System.Windows.Forms.Label
        Label51 = New System.Windows.Forms.Label
        Label35 = New System.Windows.Forms.Label
        TextBox8 = New System.Windows.Forms.TextBox
        Label34 = New System.Windows.Forms.Label
        Label29 = New System.Windows.Forms.Label
        TextBox4 = New System.Windows.Forms.TextBox
        TextBox7 = New System.Windows.Forms.TextBox
        TextBox5 = New System.Windows.Forms.TextBox
        TextBox6 = New System.Windows.Forms.TextBox
        Aploksne = New System.Windows.Forms.TabPage
        gbAploksne = New System.Windows.Forms.GroupBox
        GroupBox1 = New System.Windows.Forms.GroupBox
        RadioButton5 = New System.Windows.Forms.RadioButton
        RadioButton4 = New System.Windows.Forms.RadioButton
        RadioButton3 = New System.Windows.Forms.RadioButton
        RadioButton2 = New System.Windows.Forms.RadioButton
        RadioButton1 = New System.Windows.Forms.RadioButton
        Label58 = New System.Windows.Forms.Label
        Label57 = New System.Windows.Forms.Label
        ComboBox3 = New System.Windows.Forms.ComboBox
        Label62 = New System.Windows.Forms.Label
        Noliktava = New System.Windows.Forms.TabPage
        gbNoliktava = New System.Windows.Forms.GroupBox
        Label69 = New System.Windows.Forms.Label
        ComboBox5 = New System.Windows.Forms.ComboBox
        Datuapmaina = New System.Windows.Forms.TabPage
        gbDatuApmaina = New System.Windows.Forms.GroupBox
        tb_VIDEDScertificate_User = New System.Windows.Forms.TextBox
        Label70 = New System.Windows.Forms.Label
        tb_VIDEDSCertificateDate = New System.Windows.Forms.TextBox
        btn_ClearCertificate = New System.Windows.Forms.Button
        Label48 = New System.Windows.Forms.Label
        Label47 = New System.Windows.Forms.Label
        tb_VIDEDSAPICertificate = New System.Windows.Forms.TextBox
        TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Label76 = New System.Windows.Forms.Label
        Label77 = New System.Windows.Forms.Label
        Label78 = New System.Windows.Forms.Label
        Label79 = New System.Windows.Forms.Label
        Label80 = New System.Windows.Forms.Label
        cbTelemaServisaAdrese = New System.Windows.Forms.ComboBox
        tbTelemaKlientaAtslega = New System.Windows.Forms.TextBox
        tbTelemaKlientaID = New System.Windows.Forms.TextBox
        Label72 = New System.Windows.Forms.Label
        btn_LoadCertificate = New System.Windows.Forms.Button
        DotNetBarTabcontrol1.SuspendLayout()
        Uznemumarekviziti.SuspendLayout()
        gbUznemumarekviziti.SuspendLayout()
        Strukturvienibas.SuspendLayout()
        gbStrukturvienibas.SuspendLayout()
        CType(IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Sistema.SuspendLayout()
        gbSistema.SuspendLayout()
        CType(IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Rezerveskopijas.SuspendLayout()
        gbRezervesKopijas.SuspendLayout()
        Pavadzimes.SuspendLayout()
        gbPavadzimes.SuspendLayout()
        TabControl1.SuspendLayout()
        tbVisasPavadzimes.SuspendLayout()
        tbPavadzime1.SuspendLayout()
        tbPavadzime1_2.SuspendLayout()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        tbPavadzime3.SuspendLayout()
        CType(PictureBoxPavadzimeV3, System.ComponentModel.ISupportInitialize).BeginInit()
        Banka.SuspendLayout()
        gbBanka.SuspendLayout()
        Frame2.SuspendLayout()
        Parejiedati.SuspendLayout()
        gbParejieDati.SuspendLayout()
        Druka.SuspendLayout()
        gbDruka.SuspendLayout()
        Aploksne.SuspendLayout()
        gbAploksne.SuspendLayout()
        GroupBox1.SuspendLayout()
        Noliktava.SuspendLayout()
        gbNoliktava.SuspendLayout()
        Datuapmaina.SuspendLayout()
        gbDatuApmaina.SuspendLayout()
        TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DotNetBarTabcontrol1
        '
        DotNetBarTabcontrol1.Alignment = System.Windows.Forms.TabAlignment.Left
        DotNetBarTabcontrol1.Controls.Add(Uznemumarekviziti)
        DotNetBarTabcontrol1.Controls.Add(Strukturvienibas)
        DotNetBarTabcontrol1.Controls.Add(Sistema)
        DotNetBarTabcontrol1.Controls.Add(Rezerveskopijas)
        DotNetBarTabcontrol1.Controls.Add(Pavadzimes)
        DotNetBarTabcontrol1.Controls.Add(Banka)
        DotNetBarTabcontrol1.Controls.Add(Parejiedati)
        DotNetBarTabcontrol1.Controls.Add(Druka)
        DotNetBarTabcontrol1.Controls.Add(Aploksne)
        DotNetBarTabcontrol1.Controls.Add(Noliktava)
        DotNetBarTabcontrol1.Controls.Add(Datuapmaina)
        DotNetBarTabcontrol1.ItemSize = New System.Drawing.Size(35, 136)
        DotNetBarTabcontrol1.Location = New System.Drawing.Point(12, 12)
        DotNetBarTabcontrol1.Multiline = True
        DotNetBarTabcontrol1.Name = "DotNetBarTabcontrol1"
        DotNetBarTabcontrol1.SelectedIndex = 0
        DotNetBarTabcontrol1.Size = New System.Drawing.Size(947, 511)
        DotNetBarTabcontrol1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        DotNetBarTabcontrol1.TabIndex = 12
        '
        'Uznemumarekviziti
        '
        Uznemumarekviziti.BackColor = System.Drawing.Color.White
        Uznemumarekviziti.Controls.Add(gbUznemumarekviziti)
        Uznemumarekviziti.Location = New System.Drawing.Point(140, 4)
        Uznemumarekviziti.Name = "Uznemumarekviziti"
        Uznemumarekviziti.Padding = New System.Windows.Forms.Padding(3)
        Uznemumarekviziti.Size = New System.Drawing.Size(803, 503)
        Uznemumarekviziti.TabIndex = 0
        Uznemumarekviziti.Text = "Uzņēmuma rekvizīti"
        '
        'gbUznemumarekviziti
        '
        gbUznemumarekviziti.Controls.Add(txtEPasts)
        gbUznemumarekviziti.Controls.Add(Label74)
        gbUznemumarekviziti.Controls.Add(Text17)
        gbUznemumarekviziti.Controls.Add(txtIlnNr)
        gbUznemumarekviziti.Controls.Add(Text8)
        gbUznemumarekviziti.Controls.Add(Label61)
        gbUznemumarekviziti.Controls.Add(Text6)
        gbUznemumarekviziti.Controls.Add(Combo3)
        gbUznemumarekviziti.Controls.Add(Text1)
        gbUznemumarekviziti.Controls.Add(TextBox2)
        gbUznemumarekviziti.Controls.Add(Text2)
        gbUznemumarekviziti.Controls.Add(Label31)
        gbUznemumarekviziti.Controls.Add(Text3)
        gbUznemumarekviziti.Controls.Add(Text4)
        gbUznemumarekviziti.Controls.Add(TextBox1)
        gbUznemumarekviziti.Controls.Add(Text5)
        gbUznemumarekviziti.Controls.Add(Label30)
        gbUznemumarekviziti.Controls.Add(Text7)
        gbUznemumarekviziti.Controls.Add(Label20)
        gbUznemumarekviziti.Controls.Add(Text9)
        gbUznemumarekviziti.Controls.Add(Label1)
        gbUznemumarekviziti.Controls.Add(Label26)
        gbUznemumarekviziti.Controls.Add(Label2)
        gbUznemumarekviziti.Controls.Add(Label9)
        gbUznemumarekviziti.Controls.Add(Label3)
        gbUznemumarekviziti.Controls.Add(Label8)
        gbUznemumarekviziti.Controls.Add(Label4)
        gbUznemumarekviziti.Controls.Add(Label7)
        gbUznemumarekviziti.Controls.Add(Label5)
        gbUznemumarekviziti.Controls.Add(Label6)
        gbUznemumarekviziti.Location = New System.Drawing.Point(20, 17)
        gbUznemumarekviziti.Name = "gbUznemumarekviziti"
        gbUznemumarekviziti.Size = New System.Drawing.Size(757, 444)
        gbUznemumarekviziti.TabIndex = 2
        gbUznemumarekviziti.TabStop = False
        gbUznemumarekviziti.Text = "Uzņēmuma rekvizīti, amatpersonas"
        '
        'txtEPasts
        '
        txtEPasts.AcceptsReturn = True
        txtEPasts.BackColor = System.Drawing.SystemColors.Window
        txtEPasts.Cursor = System.Windows.Forms.Cursors.IBeam
        txtEPasts.ForeColor = System.Drawing.SystemColors.WindowText
        txtEPasts.Location = New System.Drawing.Point(147, 227)
        txtEPasts.MaxLength = 0
        txtEPasts.Name = "txtEPasts"
        txtEPasts.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtEPasts.Size = New System.Drawing.Size(169, 23)
        txtEPasts.TabIndex = 153
        '
        'Label74
        '
        Label74.BackColor = System.Drawing.Color.Transparent
        Label74.Cursor = System.Windows.Forms.Cursors.Default
        Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Label74.Location = New System.Drawing.Point(18, 227)
        Label74.Name = "Label74"
        Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label74.Size = New System.Drawing.Size(101, 31)
        Label74.TabIndex = 154
        Label74.Text = "E-pasts:"
        '
        'Text17
        '
        Text17.AcceptsReturn = True
        Text17.BackColor = System.Drawing.SystemColors.Window
        Text17.Cursor = System.Windows.Forms.Cursors.IBeam
        Text17.ForeColor = System.Drawing.SystemColors.WindowText
        Text17.Location = New System.Drawing.Point(147, 410)
        Text17.MaxLength = 0
        Text17.Name = "Text17"
        Text17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text17.Size = New System.Drawing.Size(369, 23)
        Text17.TabIndex = 152
        Text17.Text = "Text17"
        '
        'txtIlnNr
        '
        txtIlnNr.AcceptsReturn = True
        txtIlnNr.BackColor = System.Drawing.SystemColors.Window
        txtIlnNr.Cursor = System.Windows.Forms.Cursors.IBeam
        txtIlnNr.ForeColor = System.Drawing.SystemColors.WindowText
        txtIlnNr.Location = New System.Drawing.Point(573, 39)
        txtIlnNr.MaxLength = 0
        txtIlnNr.Name = "txtIlnNr"
        txtIlnNr.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtIlnNr.Size = New System.Drawing.Size(168, 23)
        txtIlnNr.TabIndex = 136
        txtIlnNr.Text = "TextBox12"
        '
        'Text8
        '
        Text8.AcceptsReturn = True
        Text8.BackColor = System.Drawing.SystemColors.Window
        Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Text8.ForeColor = System.Drawing.SystemColors.WindowText
        Text8.Location = New System.Drawing.Point(147, 256)
        Text8.MaxLength = 0
        Text8.Name = "Text8"
        Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text8.Size = New System.Drawing.Size(369, 23)
        Text8.TabIndex = 132
        Text8.Text = "Text8"
        '
        'Label61
        '
        Label61.BackColor = System.Drawing.Color.Transparent
        Label61.Cursor = System.Windows.Forms.Cursors.Default
        Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Label61.Location = New System.Drawing.Point(522, 42)
        Label61.Name = "Label61"
        Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label61.Size = New System.Drawing.Size(54, 19)
        Label61.TabIndex = 151
        Label61.Text = "ILN Nr."
        '
        'Text6
        '
        Text6.AcceptsReturn = True
        Text6.BackColor = System.Drawing.SystemColors.Window
        Text6.Cursor = System.Windows.Forms.Cursors.IBeam
        Text6.ForeColor = System.Drawing.SystemColors.WindowText
        Text6.Location = New System.Drawing.Point(147, 175)
        Text6.MaxLength = 0
        Text6.Name = "Text6"
        Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text6.Size = New System.Drawing.Size(169, 23)
        Text6.TabIndex = 130
        Text6.Text = "Text6"
        '
        'Combo3
        '
        Combo3.BackColor = System.Drawing.SystemColors.Window
        Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Combo3.ItemHeight = 16
        Combo3.Location = New System.Drawing.Point(374, 370)
        Combo3.Name = "Combo3"
        Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Combo3.Size = New System.Drawing.Size(142, 24)
        Combo3.TabIndex = 137
        '
        'Text1
        '
        Text1.AcceptsReturn = True
        Text1.BackColor = System.Drawing.SystemColors.Window
        Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Text1.Location = New System.Drawing.Point(147, 39)
        Text1.MaxLength = 250
        Text1.Name = "Text1"
        Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1.Size = New System.Drawing.Size(369, 23)
        Text1.TabIndex = 125
        Text1.Text = "Text1"
        '
        'TextBox2
        '
        TextBox2.AcceptsReturn = True
        TextBox2.BackColor = System.Drawing.SystemColors.Window
        TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        TextBox2.Location = New System.Drawing.Point(147, 330)
        TextBox2.MaxLength = 0
        TextBox2.Name = "TextBox2"
        TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextBox2.Size = New System.Drawing.Size(369, 23)
        TextBox2.TabIndex = 135
        TextBox2.Text = "TextBox2"
        '
        'Text2
        '
        Text2.AcceptsReturn = True
        Text2.BackColor = System.Drawing.SystemColors.Window
        Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Text2.Location = New System.Drawing.Point(147, 66)
        Text2.MaxLength = 0
        Text2.Name = "Text2"
        Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text2.Size = New System.Drawing.Size(169, 23)
        Text2.TabIndex = 126
        Text2.Text = "Text2"
        '
        'Label31
        '
        Label31.BackColor = System.Drawing.Color.Transparent
        Label31.Cursor = System.Windows.Forms.Cursors.Default
        Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Label31.Location = New System.Drawing.Point(18, 332)
        Label31.Name = "Label31"
        Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label31.Size = New System.Drawing.Size(136, 28)
        Label31.TabIndex = 150
        Label31.Text = "Grāmatvedis(amats):"
        '
        'Text3
        '
        Text3.AcceptsReturn = True
        Text3.BackColor = System.Drawing.SystemColors.Window
        Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Text3.Location = New System.Drawing.Point(147, 92)
        Text3.MaxLength = 0
        Text3.Name = "Text3"
        Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text3.Size = New System.Drawing.Size(169, 23)
        Text3.TabIndex = 127
        Text3.Text = "Text3"
        '
        'Text4
        '
        Text4.AcceptsReturn = True
        Text4.BackColor = System.Drawing.SystemColors.Window
        Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Text4.Location = New System.Drawing.Point(147, 120)
        Text4.MaxLength = 0
        Text4.Name = "Text4"
        Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text4.Size = New System.Drawing.Size(369, 23)
        Text4.TabIndex = 128
        Text4.Text = "Text4"
        '
        'TextBox1
        '
        TextBox1.AcceptsReturn = True
        TextBox1.BackColor = System.Drawing.SystemColors.Window
        TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        TextBox1.Location = New System.Drawing.Point(147, 280)
        TextBox1.MaxLength = 0
        TextBox1.Name = "TextBox1"
        TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextBox1.Size = New System.Drawing.Size(369, 23)
        TextBox1.TabIndex = 133
        TextBox1.Text = "TextBox1"
        '
        'Text5
        '
        Text5.AcceptsReturn = True
        Text5.BackColor = System.Drawing.SystemColors.Window
        Text5.Cursor = System.Windows.Forms.Cursors.IBeam
        Text5.ForeColor = System.Drawing.SystemColors.WindowText
        Text5.Location = New System.Drawing.Point(147, 147)
        Text5.MaxLength = 0
        Text5.Name = "Text5"
        Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text5.Size = New System.Drawing.Size(369, 23)
        Text5.TabIndex = 129
        Text5.Text = "Text5"
        '
        'Label30
        '
        Label30.BackColor = System.Drawing.Color.Transparent
        Label30.Cursor = System.Windows.Forms.Cursors.Default
        Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Label30.Location = New System.Drawing.Point(18, 283)
        Label30.Name = "Label30"
        Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label30.Size = New System.Drawing.Size(136, 19)
        Label30.TabIndex = 149
        Label30.Text = "Vadītājs (amats):"
        '
        'Text7
        '
        Text7.AcceptsReturn = True
        Text7.BackColor = System.Drawing.SystemColors.Window
        Text7.Cursor = System.Windows.Forms.Cursors.IBeam
        Text7.ForeColor = System.Drawing.SystemColors.WindowText
        Text7.Location = New System.Drawing.Point(147, 202)
        Text7.MaxLength = 0
        Text7.Name = "Text7"
        Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text7.Size = New System.Drawing.Size(169, 23)
        Text7.TabIndex = 131
        Text7.Text = "Text7"
        '
        'Label20
        '
        Label20.BackColor = System.Drawing.Color.Transparent
        Label20.Cursor = System.Windows.Forms.Cursors.Default
        Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Label20.Location = New System.Drawing.Point(18, 410)
        Label20.Name = "Label20"
        Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label20.Size = New System.Drawing.Size(114, 25)
        Label20.TabIndex = 148
        Label20.Text = "VID nosaukums:"
        '
        'Text9
        '
        Text9.AcceptsReturn = True
        Text9.BackColor = System.Drawing.SystemColors.Window
        Text9.Cursor = System.Windows.Forms.Cursors.IBeam
        Text9.ForeColor = System.Drawing.SystemColors.WindowText
        Text9.Location = New System.Drawing.Point(147, 306)
        Text9.MaxLength = 0
        Text9.Name = "Text9"
        Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text9.Size = New System.Drawing.Size(369, 23)
        Text9.TabIndex = 134
        Text9.Text = "Text9"
        '
        'Label1
        '
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Cursor = System.Windows.Forms.Cursors.Default
        Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Label1.Location = New System.Drawing.Point(18, 42)
        Label1.Name = "Label1"
        Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label1.Size = New System.Drawing.Size(81, 28)
        Label1.TabIndex = 147
        Label1.Text = "Nosaukums:"
        '
        'Label26
        '
        Label26.BackColor = System.Drawing.Color.White
        Label26.Cursor = System.Windows.Forms.Cursors.Default
        Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Label26.Location = New System.Drawing.Point(18, 370)
        Label26.Name = "Label26"
        Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label26.Size = New System.Drawing.Size(356, 41)
        Label26.TabIndex = 138
        Label26.Text = "Ja nodokļu pārskatos (PVN) jānorāda ""atbildīgā persona"", tad iedrukā datus par:"
        '
        'Label2
        '
        Label2.BackColor = System.Drawing.Color.Transparent
        Label2.Cursor = System.Windows.Forms.Cursors.Default
        Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Label2.Location = New System.Drawing.Point(18, 69)
        Label2.Name = "Label2"
        Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label2.Size = New System.Drawing.Size(123, 22)
        Label2.TabIndex = 146
        Label2.Text = "NMR Nr. (pers.kods)"
        '
        'Label9
        '
        Label9.BackColor = System.Drawing.Color.Transparent
        Label9.Cursor = System.Windows.Forms.Cursors.Default
        Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Label9.Location = New System.Drawing.Point(18, 312)
        Label9.Name = "Label9"
        Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label9.Size = New System.Drawing.Size(136, 28)
        Label9.TabIndex = 139
        Label9.Text = "Grāmatvedis(v.,uzv.):"
        '
        'Label3
        '
        Label3.BackColor = System.Drawing.Color.Transparent
        Label3.Cursor = System.Windows.Forms.Cursors.Default
        Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Label3.Location = New System.Drawing.Point(18, 95)
        Label3.Name = "Label3"
        Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label3.Size = New System.Drawing.Size(81, 19)
        Label3.TabIndex = 145
        Label3.Text = "PVN reģ. Nr."
        '
        'Label8
        '
        Label8.BackColor = System.Drawing.Color.Transparent
        Label8.Cursor = System.Windows.Forms.Cursors.Default
        Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Label8.Location = New System.Drawing.Point(18, 261)
        Label8.Name = "Label8"
        Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label8.Size = New System.Drawing.Size(136, 19)
        Label8.TabIndex = 140
        Label8.Text = "Vadītājs(vārds,uzv.):"
        '
        'Label4
        '
        Label4.BackColor = System.Drawing.Color.Transparent
        Label4.Cursor = System.Windows.Forms.Cursors.Default
        Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Label4.Location = New System.Drawing.Point(18, 124)
        Label4.Name = "Label4"
        Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label4.Size = New System.Drawing.Size(114, 28)
        Label4.TabIndex = 144
        Label4.Text = "Pilsēta,pagasts"
        '
        'Label7
        '
        Label7.BackColor = System.Drawing.Color.Transparent
        Label7.Cursor = System.Windows.Forms.Cursors.Default
        Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Label7.Location = New System.Drawing.Point(18, 205)
        Label7.Name = "Label7"
        Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label7.Size = New System.Drawing.Size(101, 28)
        Label7.TabIndex = 141
        Label7.Text = "Tālrunis:"
        '
        'Label5
        '
        Label5.BackColor = System.Drawing.Color.Transparent
        Label5.Cursor = System.Windows.Forms.Cursors.Default
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Label5.Location = New System.Drawing.Point(18, 151)
        Label5.Name = "Label5"
        Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label5.Size = New System.Drawing.Size(81, 19)
        Label5.TabIndex = 143
        Label5.Text = "Iela, māja:"
        '
        'Label6
        '
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Cursor = System.Windows.Forms.Cursors.Default
        Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Label6.Location = New System.Drawing.Point(18, 178)
        Label6.Name = "Label6"
        Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label6.Size = New System.Drawing.Size(114, 28)
        Label6.TabIndex = 142
        Label6.Text = "Pasta indekss:"
        '
        'Strukturvienibas
        '
        Strukturvienibas.BackColor = System.Drawing.Color.White
        Strukturvienibas.Controls.Add(gbStrukturvienibas)
        Strukturvienibas.Location = New System.Drawing.Point(140, 4)
        Strukturvienibas.Name = "Strukturvienibas"
        Strukturvienibas.Padding = New System.Windows.Forms.Padding(3)
        Strukturvienibas.Size = New System.Drawing.Size(803, 503)
        Strukturvienibas.TabIndex = 1
        Strukturvienibas.Text = "Struktūrvienības"
        '
        'gbStrukturvienibas
        '
        gbStrukturvienibas.Controls.Add(IGrid2)
        gbStrukturvienibas.Controls.Add(Command2)
        gbStrukturvienibas.Controls.Add(Command1)
        gbStrukturvienibas.Location = New System.Drawing.Point(20, 17)
        gbStrukturvienibas.Name = "gbStrukturvienibas"
        gbStrukturvienibas.Size = New System.Drawing.Size(757, 444)
        gbStrukturvienibas.TabIndex = 3
        gbStrukturvienibas.TabStop = False
        gbStrukturvienibas.Text = "Struktūrvienības"
        '
        'IGrid2
        '
        IGrid2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        IGrid2.Location = New System.Drawing.Point(6, 31)
        IGrid2.Name = "IGrid2"
        IGrid2.Size = New System.Drawing.Size(745, 254)
        IGrid2.TabIndex = 93
        '
        'Command2
        '
        Command2.BackColor = System.Drawing.SystemColors.Control
        Command2.Cursor = System.Windows.Forms.Cursors.Default
        Command2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Command2.Location = New System.Drawing.Point(28, 283)
        Command2.Name = "Command2"
        Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Command2.Size = New System.Drawing.Size(25, 28)
        Command2.TabIndex = 95
        Command2.Text = "-"
        Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Command1.BackColor = System.Drawing.SystemColors.Control
        Command1.Cursor = System.Windows.Forms.Cursors.Default
        Command1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Command1.Location = New System.Drawing.Point(6, 283)
        Command1.Name = "Command1"
        Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Command1.Size = New System.Drawing.Size(25, 28)
        Command1.TabIndex = 94
        Command1.Text = "+"
        Command1.UseVisualStyleBackColor = False
        '
        'Sistema
        '
        Sistema.BackColor = System.Drawing.Color.White
        Sistema.Controls.Add(gbSistema)
        Sistema.Location = New System.Drawing.Point(140, 4)
        Sistema.Name = "Sistema"
        Sistema.Padding = New System.Windows.Forms.Padding(3)
        Sistema.Size = New System.Drawing.Size(803, 503)
        Sistema.TabIndex = 2
        Sistema.Text = "Sistēma"
        '
        'gbSistema
        '
        gbSistema.Controls.Add(Button4)
        gbSistema.Controls.Add(Label55)
        gbSistema.Controls.Add(Label54)
        gbSistema.Controls.Add(Label53)
        gbSistema.Controls.Add(Label52)
        gbSistema.Controls.Add(Button1)
        gbSistema.Controls.Add(IGrid1)
        gbSistema.Controls.Add(Label45)
        gbSistema.Controls.Add(Label49)
        gbSistema.Location = New System.Drawing.Point(20, 17)
        gbSistema.Name = "gbSistema"
        gbSistema.Size = New System.Drawing.Size(757, 444)
        gbSistema.TabIndex = 5
        gbSistema.TabStop = False
        gbSistema.Text = "Sistēma"
        '
        'Button4
        '
        Button4.Location = New System.Drawing.Point(19, 339)
        Button4.Name = "Button4"
        Button4.Size = New System.Drawing.Size(288, 54)
        Button4.TabIndex = 131
        Button4.Text = "Reģionālo uzstādījumu uzstādīšana"
        Button4.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Label55.AutoSize = True
        Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Label55.Location = New System.Drawing.Point(584, 167)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(166, 20)
        Label55.TabIndex = 130
        Label55.Text = "0.702804 LVL = 1 €"
        '
        'Label54
        '
        Label54.Location = New System.Drawing.Point(442, 135)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(153, 114)
        Label54.TabIndex = 129
        Label54.Text = "Valūtas kurss LVL/EUR summas attēlošanai rēķinos un pavadzīmēs laikā no 01.10.201" & _
            "3. - 30.06.2014., ja rēķini ir LVL vai EUR valūtā."
        '
        'Label53
        '
        Label53.AutoSize = True
        Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Label53.Location = New System.Drawing.Point(611, 97)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(73, 20)
        Label53.TabIndex = 128
        Label53.Text = "Label53"
        '
        'Label52
        '
        Label52.AutoSize = True
        Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Label52.Location = New System.Drawing.Point(441, 55)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(263, 16)
        Label52.TabIndex = 127
        Label52.Text = "Latvijas Nacionālais euro ieviešanas plāns"
        '
        'Button1
        '
        Button1.Location = New System.Drawing.Point(92, 256)
        Button1.Name = "Button1"
        Button1.Size = New System.Drawing.Size(153, 26)
        Button1.TabIndex = 126
        Button1.Text = "Pievienot jaunu likmi"
        Button1.UseVisualStyleBackColor = True
        '
        'IGrid1
        '
        IGrid1.Location = New System.Drawing.Point(92, 55)
        IGrid1.Name = "IGrid1"
        IGrid1.Size = New System.Drawing.Size(153, 194)
        IGrid1.TabIndex = 124
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Location = New System.Drawing.Point(439, 101)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(145, 16)
        Label45.TabIndex = 123
        Label45.Text = "Datubāzes pamatvalūta:"
        '
        'Label49
        '
        Label49.Location = New System.Drawing.Point(7, 55)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(86, 69)
        Label49.TabIndex = 125
        Label49.Text = "PVN likmju saraksts"
        '
        'Rezerveskopijas
        '
        Rezerveskopijas.BackColor = System.Drawing.Color.White
        Rezerveskopijas.Controls.Add(gbRezervesKopijas)
        Rezerveskopijas.Location = New System.Drawing.Point(140, 4)
        Rezerveskopijas.Name = "Rezerveskopijas"
        Rezerveskopijas.Padding = New System.Windows.Forms.Padding(3)
        Rezerveskopijas.Size = New System.Drawing.Size(803, 503)
        Rezerveskopijas.TabIndex = 11
        Rezerveskopijas.Text = "Rezerves kopijas"
        '
        'gbRezervesKopijas
        '
        gbRezervesKopijas.Controls.Add(BTN_Mapi_Dzēst)
        gbRezervesKopijas.Controls.Add(TXTBFailaAdreseuzDBrezervesVietu)
        gbRezervesKopijas.Controls.Add(BTN_Mape)
        gbRezervesKopijas.Controls.Add(Label59)
        gbRezervesKopijas.Controls.Add(Label60)
        gbRezervesKopijas.Location = New System.Drawing.Point(23, 29)
        gbRezervesKopijas.Name = "gbRezervesKopijas"
        gbRezervesKopijas.Size = New System.Drawing.Size(757, 444)
        gbRezervesKopijas.TabIndex = 7
        gbRezervesKopijas.TabStop = False
        gbRezervesKopijas.Text = "Rezerves kopijas"
        '
        'BTN_Mapi_Dzēst
        '
        BTN_Mapi_Dzēst.Location = New System.Drawing.Point(669, 108)
        BTN_Mapi_Dzēst.Name = "BTN_Mapi_Dzēst"
        BTN_Mapi_Dzēst.Size = New System.Drawing.Size(81, 26)
        BTN_Mapi_Dzēst.TabIndex = 14
        BTN_Mapi_Dzēst.Text = "Dzēst"
        BTN_Mapi_Dzēst.UseVisualStyleBackColor = True
        '
        'TXTBFailaAdreseuzDBrezervesVietu
        '
        TXTBFailaAdreseuzDBrezervesVietu.Location = New System.Drawing.Point(192, 109)
        TXTBFailaAdreseuzDBrezervesVietu.Name = "TXTBFailaAdreseuzDBrezervesVietu"
        TXTBFailaAdreseuzDBrezervesVietu.ReadOnly = True
        TXTBFailaAdreseuzDBrezervesVietu.Size = New System.Drawing.Size(367, 23)
        TXTBFailaAdreseuzDBrezervesVietu.TabIndex = 12
        '
        'BTN_Mape
        '
        BTN_Mape.Location = New System.Drawing.Point(558, 108)
        BTN_Mape.Name = "BTN_Mape"
        BTN_Mape.Size = New System.Drawing.Size(113, 26)
        BTN_Mape.TabIndex = 13
        BTN_Mape.Text = "Mape"
        BTN_Mape.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Label59.Location = New System.Drawing.Point(10, 99)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(184, 113)
        Label59.TabIndex = 10
        Label59.Text = "Jūs varat norādīt, ka papildus tam katru dienu pie pirmās pieslēgšanas veidot dat" & _
            "ubāzes faila kopiju arī uz jūsu norādīto mapi:"
        '
        'Label60
        '
        Label60.AutoSize = True
        Label60.Location = New System.Drawing.Point(10, 52)
        Label60.Name = "Label60"
        Label60.Size = New System.Drawing.Size(585, 16)
        Label60.TabIndex = 11
        Label60.Text = "Zalktis ik dienu šim datubāzes failam veido rezerves kopijas blakus datubāzes fai" & _
            "lam taja pašā mapē."
        '
        'Pavadzimes
        '
        Pavadzimes.BackColor = System.Drawing.Color.White
        Pavadzimes.Controls.Add(gbPavadzimes)
        Pavadzimes.Location = New System.Drawing.Point(140, 4)
        Pavadzimes.Name = "Pavadzimes"
        Pavadzimes.Size = New System.Drawing.Size(803, 503)
        Pavadzimes.TabIndex = 5
        Pavadzimes.Text = "Pavadzīmes"
        '
        'gbPavadzimes
        '
        gbPavadzimes.Controls.Add(TabControl1)
        gbPavadzimes.Location = New System.Drawing.Point(20, 17)
        gbPavadzimes.Name = "gbPavadzimes"
        gbPavadzimes.Size = New System.Drawing.Size(757, 444)
        gbPavadzimes.TabIndex = 8
        gbPavadzimes.TabStop = False
        gbPavadzimes.Text = "Pavadzīmes"
        '
        'TabControl1
        '
        TabControl1.Controls.Add(tbVisasPavadzimes)
        TabControl1.Controls.Add(tbPavadzime1)
        TabControl1.Controls.Add(tbPavadzime1_2)
        TabControl1.Controls.Add(tbPavadzime3)
        TabControl1.Location = New System.Drawing.Point(13, 22)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New System.Drawing.Size(733, 403)
        TabControl1.TabIndex = 0
        '
        'tbVisasPavadzimes
        '
        tbVisasPavadzimes.Controls.Add(TextBox3)
        tbVisasPavadzimes.Controls.Add(CB_NolPav_Bridin_Par_Neg_Atlikumu)
        tbVisasPavadzimes.Controls.Add(Label41)
        tbVisasPavadzimes.Controls.Add(Label14)
        tbVisasPavadzimes.Controls.Add(Label56)
        tbVisasPavadzimes.Controls.Add(Text21)
        tbVisasPavadzimes.Controls.Add(TextBox11)
        tbVisasPavadzimes.Controls.Add(Label11)
        tbVisasPavadzimes.Controls.Add(Text38)
        tbVisasPavadzimes.Controls.Add(_Label21_0)
        tbVisasPavadzimes.Controls.Add(Text18)
        tbVisasPavadzimes.Controls.Add(Label10)
        tbVisasPavadzimes.Controls.Add(Label37)
        tbVisasPavadzimes.Location = New System.Drawing.Point(4, 25)
        tbVisasPavadzimes.Name = "tbVisasPavadzimes"
        tbVisasPavadzimes.Padding = New System.Windows.Forms.Padding(3)
        tbVisasPavadzimes.Size = New System.Drawing.Size(725, 374)
        tbVisasPavadzimes.TabIndex = 0
        tbVisasPavadzimes.Text = "Visas pavadzīmes"
        tbVisasPavadzimes.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        TextBox3.AcceptsReturn = True
        TextBox3.BackColor = System.Drawing.SystemColors.Window
        TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        TextBox3.Location = New System.Drawing.Point(395, 254)
        TextBox3.MaxLength = 99
        TextBox3.Name = "TextBox3"
        TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextBox3.Size = New System.Drawing.Size(325, 23)
        TextBox3.TabIndex = 112
        TextBox3.Text = "TextBox3"
        TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_NolPav_Bridin_Par_Neg_Atlikumu
        '
        CB_NolPav_Bridin_Par_Neg_Atlikumu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CB_NolPav_Bridin_Par_Neg_Atlikumu.FormattingEnabled = True
        CB_NolPav_Bridin_Par_Neg_Atlikumu.Location = New System.Drawing.Point(464, 212)
        CB_NolPav_Bridin_Par_Neg_Atlikumu.Name = "CB_NolPav_Bridin_Par_Neg_Atlikumu"
        CB_NolPav_Bridin_Par_Neg_Atlikumu.Size = New System.Drawing.Size(237, 24)
        CB_NolPav_Bridin_Par_Neg_Atlikumu.TabIndex = 117
        '
        'Label41
        '
        Label41.BackColor = System.Drawing.Color.Transparent
        Label41.Cursor = System.Windows.Forms.Cursors.Default
        Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Label41.Location = New System.Drawing.Point(8, 257)
        Label41.Name = "Label41"
        Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label41.Size = New System.Drawing.Size(386, 28)
        Label41.TabIndex = 113
        Label41.Text = "Izejošām pavadzīmēm izdrukāt dokumenta nosaukumu:"
        '
        'Label14
        '
        Label14.BackColor = System.Drawing.Color.Transparent
        Label14.Cursor = System.Windows.Forms.Cursors.Default
        Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Label14.Location = New System.Drawing.Point(8, 25)
        Label14.Name = "Label14"
        Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label14.Size = New System.Drawing.Size(334, 27)
        Label14.TabIndex = 118
        Label14.Text = "Paraksta daļā parakstītaja vārds, uzvārds {darbinieks}:"
        '
        'Label56
        '
        Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(129, Byte), Integer))
        Label56.Location = New System.Drawing.Point(3, 209)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(451, 48)
        Label56.TabIndex = 116
        Label56.Text = "Vai pirms noliktavas dokumentu saglabāšanas brīdināt par preču atlikumu negatīvo " & _
            "atlikumu?"
        '
        'Text21
        '
        Text21.AcceptsReturn = True
        Text21.BackColor = System.Drawing.SystemColors.Window
        Text21.Cursor = System.Windows.Forms.Cursors.IBeam
        Text21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Text21.Location = New System.Drawing.Point(348, 22)
        Text21.MaxLength = 99
        Text21.Name = "Text21"
        Text21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text21.Size = New System.Drawing.Size(292, 23)
        Text21.TabIndex = 107
        Text21.Text = "Text21"
        Text21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox11
        '
        TextBox11.AcceptsReturn = True
        TextBox11.BackColor = System.Drawing.SystemColors.Window
        TextBox11.Cursor = System.Windows.Forms.Cursors.IBeam
        TextBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        TextBox11.Location = New System.Drawing.Point(348, 53)
        TextBox11.MaxLength = 99
        TextBox11.Name = "TextBox11"
        TextBox11.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextBox11.Size = New System.Drawing.Size(292, 23)
        TextBox11.TabIndex = 114
        TextBox11.Text = "TextBox11"
        TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Label11.BackColor = System.Drawing.Color.Transparent
        Label11.Cursor = System.Windows.Forms.Cursors.Default
        Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Label11.Location = New System.Drawing.Point(8, 52)
        Label11.Name = "Label11"
        Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label11.Size = New System.Drawing.Size(362, 28)
        Label11.TabIndex = 115
        Label11.Text = "Paraksta daļā parakstītaja datums (ieteicams: {Datums}):"
        '
        'Text38
        '
        Text38.AcceptsReturn = True
        Text38.BackColor = System.Drawing.SystemColors.Window
        Text38.Cursor = System.Windows.Forms.Cursors.IBeam
        Text38.ForeColor = System.Drawing.SystemColors.WindowText
        Text38.Location = New System.Drawing.Point(244, 105)
        Text38.MaxLength = 765
        Text38.Multiline = True
        Text38.Name = "Text38"
        Text38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text38.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Text38.Size = New System.Drawing.Size(476, 101)
        Text38.TabIndex = 111
        '
        '_Label21_0
        '
        _Label21_0.BackColor = System.Drawing.Color.Transparent
        _Label21_0.Cursor = System.Windows.Forms.Cursors.Default
        _Label21_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        _Label21_0.Location = New System.Drawing.Point(8, 80)
        _Label21_0.Name = "_Label21_0"
        _Label21_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label21_0.Size = New System.Drawing.Size(329, 28)
        _Label21_0.TabIndex = 109
        _Label21_0.Text = "Pavadzīmju izdrukā tekstu nobīde uz leju par cm:"
        '
        'Text18
        '
        Text18.AcceptsReturn = True
        Text18.BackColor = System.Drawing.SystemColors.Window
        Text18.Cursor = System.Windows.Forms.Cursors.IBeam
        Text18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Text18.Location = New System.Drawing.Point(348, 80)
        Text18.MaxLength = 99
        Text18.Name = "Text18"
        Text18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text18.Size = New System.Drawing.Size(65, 23)
        Text18.TabIndex = 108
        Text18.Text = "Text18"
        Text18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(72, 292)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(238, 16)
        Label10.TabIndex = 3
        Label10.Text = "Combobox: Location 195,0 Size 757;444"
        Label10.Visible = False
        '
        'Label37
        '
        Label37.BackColor = System.Drawing.Color.Transparent
        Label37.Cursor = System.Windows.Forms.Cursors.Default
        Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Label37.Location = New System.Drawing.Point(8, 108)
        Label37.Name = "Label37"
        Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label37.Size = New System.Drawing.Size(231, 38)
        Label37.TabIndex = 110
        Label37.Text = "Pavadzīmei teksta izdruka apakšdaļā"
        '
        'tbPavadzime1
        '
        tbPavadzime1.Controls.Add(Label68)
        tbPavadzime1.Controls.Add(tbPavpilnsparaksts)
        tbPavadzime1.Controls.Add(tbPav14paraksts)
        tbPavadzime1.Controls.Add(tbPav13paraksts)
        tbPavadzime1.Controls.Add(tbPav12paraksts)
        tbPavadzime1.Controls.Add(tbPav11paraksts)
        tbPavadzime1.Controls.Add(tbPav4paraksts)
        tbPavadzime1.Controls.Add(tbPav3paraksts)
        tbPavadzime1.Controls.Add(tbPav2paraksts)
        tbPavadzime1.Controls.Add(Button7)
        tbPavadzime1.Controls.Add(tbPav1paraksts)
        tbPavadzime1.Controls.Add(Label67)
        tbPavadzime1.Controls.Add(tbPavparakstsapaksejais)
        tbPavadzime1.Controls.Add(Label66)
        tbPavadzime1.Location = New System.Drawing.Point(4, 25)
        tbPavadzime1.Name = "tbPavadzime1"
        tbPavadzime1.Padding = New System.Windows.Forms.Padding(3)
        tbPavadzime1.Size = New System.Drawing.Size(725, 374)
        tbPavadzime1.TabIndex = 1
        tbPavadzime1.Text = "Pavadzīme v.1"
        tbPavadzime1.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Label68.BackColor = System.Drawing.Color.Transparent
        Label68.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label68.Cursor = System.Windows.Forms.Cursors.Default
        Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Label68.Location = New System.Drawing.Point(12, 246)
        Label68.Name = "Label68"
        Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label68.Size = New System.Drawing.Size(697, 28)
        Label68.TabIndex = 131
        Label68.Text = "Piezīmes: (no pavadzīmes ievades formas, maināms)"
        '
        'tbPavpilnsparaksts
        '
        tbPavpilnsparaksts.AcceptsReturn = True
        tbPavpilnsparaksts.BackColor = System.Drawing.SystemColors.Window
        tbPavpilnsparaksts.Cursor = System.Windows.Forms.Cursors.IBeam
        tbPavpilnsparaksts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        tbPavpilnsparaksts.Location = New System.Drawing.Point(12, 195)
        tbPavpilnsparaksts.MaxLength = 254
        tbPavpilnsparaksts.Multiline = True
        tbPavpilnsparaksts.Name = "tbPavpilnsparaksts"
        tbPavpilnsparaksts.RightToLeft = System.Windows.Forms.RightToLeft.No
        tbPavpilnsparaksts.Size = New System.Drawing.Size(697, 48)
        tbPavpilnsparaksts.TabIndex = 130
        tbPavpilnsparaksts.Text = "tbPavpilnsparaksts"
        '
        'tbPav14paraksts
        '
        tbPav14paraksts.AcceptsReturn = True
        tbPav14paraksts.BackColor = System.Drawing.SystemColors.Window
        tbPav14paraksts.Cursor = System.Windows.Forms.Cursors.IBeam
        tbPav14paraksts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        tbPav14paraksts.Location = New System.Drawing.Point(372, 164)
        tbPav14paraksts.MaxLength = 99
        tbPav14paraksts.Name = "tbPav14paraksts"
        tbPav14paraksts.RightToLeft = System.Windows.Forms.RightToLeft.No
        tbPav14paraksts.Size = New System.Drawing.Size(337, 23)
        tbPav14paraksts.TabIndex = 129
        tbPav14paraksts.Text = "tbPav14paraksts"
        '
        'tbPav13paraksts
        '
        tbPav13paraksts.AcceptsReturn = True
        tbPav13paraksts.BackColor = System.Drawing.SystemColors.Window
        tbPav13paraksts.Cursor = System.Windows.Forms.Cursors.IBeam
        tbPav13paraksts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        tbPav13paraksts.Location = New System.Drawing.Point(372, 133)
        tbPav13paraksts.MaxLength = 99
        tbPav13paraksts.Name = "tbPav13paraksts"
        tbPav13paraksts.RightToLeft = System.Windows.Forms.RightToLeft.No
        tbPav13paraksts.Size = New System.Drawing.Size(337, 23)
        tbPav13paraksts.TabIndex = 128
        tbPav13paraksts.Text = "tbPav13paraksts"
        '
        'tbPav12paraksts
        '
        tbPav12paraksts.AcceptsReturn = True
        tbPav12paraksts.BackColor = System.Drawing.SystemColors.Window
        tbPav12paraksts.Cursor = System.Windows.Forms.Cursors.IBeam
        tbPav12paraksts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        tbPav12paraksts.Location = New System.Drawing.Point(372, 102)
        tbPav12paraksts.MaxLength = 99
        tbPav12paraksts.Name = "tbPav12paraksts"
        tbPav12paraksts.RightToLeft = System.Windows.Forms.RightToLeft.No
        tbPav12paraksts.Size = New System.Drawing.Size(337, 23)
        tbPav12paraksts.TabIndex = 127
        tbPav12paraksts.Text = "tbPav12paraksts"
        '
        'tbPav11paraksts
        '
        tbPav11paraksts.AcceptsReturn = True
        tbPav11paraksts.BackColor = System.Drawing.SystemColors.Window
        tbPav11paraksts.Cursor = System.Windows.Forms.Cursors.IBeam
        tbPav11paraksts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        tbPav11paraksts.Location = New System.Drawing.Point(372, 71)
        tbPav11paraksts.MaxLength = 99
        tbPav11paraksts.Name = "tbPav11paraksts"
        tbPav11paraksts.RightToLeft = System.Windows.Forms.RightToLeft.No
        tbPav11paraksts.Size = New System.Drawing.Size(337, 23)
        tbPav11paraksts.TabIndex = 126
        tbPav11paraksts.Text = "tbPav11paraksts"
        '
        'tbPav4paraksts
        '
        tbPav4paraksts.AcceptsReturn = True
        tbPav4paraksts.BackColor = System.Drawing.SystemColors.Window
        tbPav4paraksts.Cursor = System.Windows.Forms.Cursors.IBeam
        tbPav4paraksts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        tbPav4paraksts.Location = New System.Drawing.Point(12, 164)
        tbPav4paraksts.MaxLength = 99
        tbPav4paraksts.Name = "tbPav4paraksts"
        tbPav4paraksts.RightToLeft = System.Windows.Forms.RightToLeft.No
        tbPav4paraksts.Size = New System.Drawing.Size(333, 23)
        tbPav4paraksts.TabIndex = 125
        tbPav4paraksts.Text = "tbPav4paraksts"
        '
        'tbPav3paraksts
        '
        tbPav3paraksts.AcceptsReturn = True
        tbPav3paraksts.BackColor = System.Drawing.SystemColors.Window
        tbPav3paraksts.Cursor = System.Windows.Forms.Cursors.IBeam
        tbPav3paraksts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        tbPav3paraksts.Location = New System.Drawing.Point(12, 133)
        tbPav3paraksts.MaxLength = 99
        tbPav3paraksts.Name = "tbPav3paraksts"
        tbPav3paraksts.RightToLeft = System.Windows.Forms.RightToLeft.No
        tbPav3paraksts.Size = New System.Drawing.Size(333, 23)
        tbPav3paraksts.TabIndex = 124
        tbPav3paraksts.Text = "tbPav3paraksts"
        '
        'tbPav2paraksts
        '
        tbPav2paraksts.AcceptsReturn = True
        tbPav2paraksts.BackColor = System.Drawing.SystemColors.Window
        tbPav2paraksts.Cursor = System.Windows.Forms.Cursors.IBeam
        tbPav2paraksts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        tbPav2paraksts.Location = New System.Drawing.Point(12, 102)
        tbPav2paraksts.MaxLength = 99
        tbPav2paraksts.Name = "tbPav2paraksts"
        tbPav2paraksts.RightToLeft = System.Windows.Forms.RightToLeft.No
        tbPav2paraksts.Size = New System.Drawing.Size(333, 23)
        tbPav2paraksts.TabIndex = 123
        tbPav2paraksts.Text = "tbPav2paraksts"
        '
        'Button7
        '
        Button7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Button7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button7.Location = New System.Drawing.Point(12, 8)
        Button7.Name = "Button7"
        Button7.Size = New System.Drawing.Size(305, 35)
        Button7.TabIndex = 122
        Button7.Text = "Atjaunot paraksta sadaļu ar standarta tekstiem"
        Button7.UseVisualStyleBackColor = True
        '
        'tbPav1paraksts
        '
        tbPav1paraksts.AcceptsReturn = True
        tbPav1paraksts.BackColor = System.Drawing.SystemColors.Window
        tbPav1paraksts.Cursor = System.Windows.Forms.Cursors.IBeam
        tbPav1paraksts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        tbPav1paraksts.Location = New System.Drawing.Point(12, 71)
        tbPav1paraksts.MaxLength = 99
        tbPav1paraksts.Name = "tbPav1paraksts"
        tbPav1paraksts.RightToLeft = System.Windows.Forms.RightToLeft.No
        tbPav1paraksts.Size = New System.Drawing.Size(333, 23)
        tbPav1paraksts.TabIndex = 121
        tbPav1paraksts.Text = "tbPav1paraksts"
        '
        'Label67
        '
        Label67.BackColor = System.Drawing.Color.Transparent
        Label67.Cursor = System.Windows.Forms.Cursors.Default
        Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Label67.Location = New System.Drawing.Point(9, 46)
        Label67.Name = "Label67"
        Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label67.Size = New System.Drawing.Size(211, 22)
        Label67.TabIndex = 120
        Label67.Text = "Pavadzīmes v.1 paraksta sadaļa:"
        '
        'tbPavparakstsapaksejais
        '
        tbPavparakstsapaksejais.AcceptsReturn = True
        tbPavparakstsapaksejais.BackColor = System.Drawing.SystemColors.Window
        tbPavparakstsapaksejais.Cursor = System.Windows.Forms.Cursors.IBeam
        tbPavparakstsapaksejais.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        tbPavparakstsapaksejais.Location = New System.Drawing.Point(215, 288)
        tbPavparakstsapaksejais.MaxLength = 765
        tbPavparakstsapaksejais.Multiline = True
        tbPavparakstsapaksejais.Name = "tbPavparakstsapaksejais"
        tbPavparakstsapaksejais.RightToLeft = System.Windows.Forms.RightToLeft.No
        tbPavparakstsapaksejais.Size = New System.Drawing.Size(494, 72)
        tbPavparakstsapaksejais.TabIndex = 118
        tbPavparakstsapaksejais.Text = "tbPavparakstsapaksejais"
        '
        'Label66
        '
        Label66.BackColor = System.Drawing.Color.Transparent
        Label66.Cursor = System.Windows.Forms.Cursors.Default
        Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Label66.Location = New System.Drawing.Point(12, 291)
        Label66.Name = "Label66"
        Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label66.Size = New System.Drawing.Size(197, 51)
        Label66.TabIndex = 119
        Label66.Text = "Apakšējais pilna platuma teksts līdz 254 zīmēm:"
        '
        'tbPavadzime1_2
        '
        tbPavadzime1_2.Controls.Add(Button2)
        tbPavadzime1_2.Controls.Add(Button3)
        tbPavadzime1_2.Controls.Add(Label50)
        tbPavadzime1_2.Controls.Add(Label46)
        tbPavadzime1_2.Controls.Add(PictureBox1)
        tbPavadzime1_2.Location = New System.Drawing.Point(4, 25)
        tbPavadzime1_2.Name = "tbPavadzime1_2"
        tbPavadzime1_2.Size = New System.Drawing.Size(725, 374)
        tbPavadzime1_2.TabIndex = 2
        tbPavadzime1_2.Text = "Pavadzīme v.1-v.2"
        tbPavadzime1_2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Button2.BackColor = System.Drawing.SystemColors.Window
        Button2.Cursor = System.Windows.Forms.Cursors.Default
        Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Button2.Location = New System.Drawing.Point(629, 19)
        Button2.Name = "Button2"
        Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button2.Size = New System.Drawing.Size(67, 37)
        Button2.TabIndex = 115
        Button2.Text = "Dzēst"
        Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Button3.BackColor = System.Drawing.SystemColors.Window
        Button3.Cursor = System.Windows.Forms.Cursors.Default
        Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Button3.Location = New System.Drawing.Point(564, 19)
        Button3.Name = "Button3"
        Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button3.Size = New System.Drawing.Size(69, 37)
        Button3.TabIndex = 113
        Button3.Text = "Fails"
        Button3.UseVisualStyleBackColor = False
        '
        'Label50
        '
        Label50.BackColor = System.Drawing.SystemColors.Window
        Label50.Cursor = System.Windows.Forms.Cursors.Default
        Label50.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Label50.ForeColor = System.Drawing.Color.Black
        Label50.Location = New System.Drawing.Point(14, 22)
        Label50.Name = "Label50"
        Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label50.Size = New System.Drawing.Size(135, 56)
        Label50.TabIndex = 112
        Label50.Text = "Logo faila izdruka uz pavadzīmes:"
        '
        'Label46
        '
        Label46.BackColor = System.Drawing.SystemColors.Window
        Label46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label46.Cursor = System.Windows.Forms.Cursors.Default
        Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Label46.Location = New System.Drawing.Point(150, 19)
        Label46.Name = "Label46"
        Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label46.Size = New System.Drawing.Size(417, 37)
        Label46.TabIndex = 114
        '
        'PictureBox1
        '
        PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        PictureBox1.Location = New System.Drawing.Point(150, 55)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New System.Drawing.Size(173, 123)
        PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox1.TabIndex = 116
        PictureBox1.TabStop = False
        '
        'tbPavadzime3
        '
        tbPavadzime3.Controls.Add(TextBoxBankaTeksts)
        tbPavadzime3.Controls.Add(TextBoxTitulTeksts)
        tbPavadzime3.Controls.Add(Label64)
        tbPavadzime3.Controls.Add(Label63)
        tbPavadzime3.Controls.Add(Label32)
        tbPavadzime3.Controls.Add(Button5)
        tbPavadzime3.Controls.Add(Label40)
        tbPavadzime3.Controls.Add(Button6)
        tbPavadzime3.Controls.Add(PictureBoxPavadzimeV3)
        tbPavadzime3.Location = New System.Drawing.Point(4, 25)
        tbPavadzime3.Name = "tbPavadzime3"
        tbPavadzime3.Padding = New System.Windows.Forms.Padding(3)
        tbPavadzime3.Size = New System.Drawing.Size(725, 374)
        tbPavadzime3.TabIndex = 3
        tbPavadzime3.Text = "Pavadzīme v.3"
        tbPavadzime3.UseVisualStyleBackColor = True
        '
        'TextBoxBankaTeksts
        '
        TextBoxBankaTeksts.Location = New System.Drawing.Point(287, 87)
        TextBoxBankaTeksts.Multiline = True
        TextBoxBankaTeksts.Name = "TextBoxBankaTeksts"
        TextBoxBankaTeksts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        TextBoxBankaTeksts.Size = New System.Drawing.Size(295, 101)
        TextBoxBankaTeksts.TabIndex = 129
        '
        'TextBoxTitulTeksts
        '
        TextBoxTitulTeksts.Location = New System.Drawing.Point(287, 21)
        TextBoxTitulTeksts.Multiline = True
        TextBoxTitulTeksts.Name = "TextBoxTitulTeksts"
        TextBoxTitulTeksts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        TextBoxTitulTeksts.Size = New System.Drawing.Size(295, 60)
        TextBoxTitulTeksts.TabIndex = 128
        '
        'Label64
        '
        Label64.BackColor = System.Drawing.Color.Transparent
        Label64.Cursor = System.Windows.Forms.Cursors.Default
        Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Label64.Location = New System.Drawing.Point(15, 83)
        Label64.Name = "Label64"
        Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label64.Size = New System.Drawing.Size(239, 27)
        Label64.TabIndex = 127
        Label64.Text = "Bankas rekvizītu lauka teksts:"
        '
        'Label63
        '
        Label63.BackColor = System.Drawing.Color.Transparent
        Label63.Cursor = System.Windows.Forms.Cursors.Default
        Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Label63.Location = New System.Drawing.Point(15, 24)
        Label63.Name = "Label63"
        Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label63.Size = New System.Drawing.Size(281, 27)
        Label63.TabIndex = 126
        Label63.Text = "Pavadzīmes augšējā daļā pa kreisi titulteksts:"
        '
        'Label32
        '
        Label32.BackColor = System.Drawing.Color.Transparent
        Label32.Cursor = System.Windows.Forms.Cursors.Default
        Label32.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Label32.ForeColor = System.Drawing.Color.Navy
        Label32.Location = New System.Drawing.Point(15, 201)
        Label32.Name = "Label32"
        Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label32.Size = New System.Drawing.Size(143, 56)
        Label32.TabIndex = 121
        Label32.Text = "Logo faila izdruka uz pavadzīmes:"
        '
        'Button5
        '
        Button5.BackColor = System.Drawing.Color.Transparent
        Button5.Cursor = System.Windows.Forms.Cursors.Default
        Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Button5.Location = New System.Drawing.Point(643, 201)
        Button5.Name = "Button5"
        Button5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button5.Size = New System.Drawing.Size(67, 37)
        Button5.TabIndex = 124
        Button5.Text = "Dzēst"
        Button5.UseVisualStyleBackColor = False
        '
        'Label40
        '
        Label40.BackColor = System.Drawing.Color.Transparent
        Label40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label40.Cursor = System.Windows.Forms.Cursors.Default
        Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Label40.Location = New System.Drawing.Point(164, 201)
        Label40.Name = "Label40"
        Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label40.Size = New System.Drawing.Size(414, 37)
        Label40.TabIndex = 123
        '
        'Button6
        '
        Button6.BackColor = System.Drawing.Color.Transparent
        Button6.Cursor = System.Windows.Forms.Cursors.Default
        Button6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Button6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Button6.Location = New System.Drawing.Point(578, 201)
        Button6.Name = "Button6"
        Button6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button6.Size = New System.Drawing.Size(69, 37)
        Button6.TabIndex = 122
        Button6.Text = "Fails"
        Button6.UseVisualStyleBackColor = False
        '
        'PictureBoxPavadzimeV3
        '
        PictureBoxPavadzimeV3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        PictureBoxPavadzimeV3.Cursor = System.Windows.Forms.Cursors.Default
        PictureBoxPavadzimeV3.Location = New System.Drawing.Point(164, 237)
        PictureBoxPavadzimeV3.Name = "PictureBoxPavadzimeV3"
        PictureBoxPavadzimeV3.Size = New System.Drawing.Size(183, 116)
        PictureBoxPavadzimeV3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBoxPavadzimeV3.TabIndex = 125
        PictureBoxPavadzimeV3.TabStop = False
        '
        'Banka
        '
        Banka.BackColor = System.Drawing.Color.White
        Banka.Controls.Add(gbBanka)
        Banka.Location = New System.Drawing.Point(140, 4)
        Banka.Name = "Banka"
        Banka.Size = New System.Drawing.Size(803, 503)
        Banka.TabIndex = 6
        Banka.Text = "Banka"
        '
        'gbBanka
        '
        gbBanka.Controls.Add(Text22)
        gbBanka.Controls.Add(Frame2)
        gbBanka.Controls.Add(ComboBox1)
        gbBanka.Controls.Add(Label28)
        gbBanka.Controls.Add(Label15)
        gbBanka.Location = New System.Drawing.Point(20, 17)
        gbBanka.Name = "gbBanka"
        gbBanka.Size = New System.Drawing.Size(757, 444)
        gbBanka.TabIndex = 9
        gbBanka.TabStop = False
        gbBanka.Text = "Banka"
        '
        'Text22
        '
        Text22.AcceptsReturn = True
        Text22.BackColor = System.Drawing.SystemColors.Window
        Text22.Cursor = System.Windows.Forms.Cursors.IBeam
        Text22.ForeColor = System.Drawing.SystemColors.WindowText
        Text22.Location = New System.Drawing.Point(424, 244)
        Text22.MaxLength = 0
        Text22.Name = "Text22"
        Text22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text22.Size = New System.Drawing.Size(58, 23)
        Text22.TabIndex = 38
        Text22.Text = "Text22"
        Text22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Frame2
        '
        Frame2.BackColor = System.Drawing.Color.White
        Frame2.Controls.Add(Text11)
        Frame2.Controls.Add(Text10)
        Frame2.Controls.Add(Combo2)
        Frame2.Controls.Add(Combo1)
        Frame2.Controls.Add(Label13)
        Frame2.Controls.Add(Label12)
        Frame2.Controls.Add(Label23)
        Frame2.Controls.Add(Label24)
        Frame2.Controls.Add(Label25)
        Frame2.ForeColor = System.Drawing.Color.Black
        Frame2.Location = New System.Drawing.Point(13, 59)
        Frame2.Name = "Frame2"
        Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame2.Size = New System.Drawing.Size(713, 137)
        Frame2.TabIndex = 39
        Frame2.TabStop = False
        Frame2.Text = "Kontu plāna bankas konta rekvizīti, izmantojams izdrukai maksājuma uzdevumos un p" & _
            "avadzīmēs"
        '
        'Text11
        '
        Text11.AcceptsReturn = True
        Text11.BackColor = System.Drawing.SystemColors.Window
        Text11.Cursor = System.Windows.Forms.Cursors.IBeam
        Text11.ForeColor = System.Drawing.SystemColors.WindowText
        Text11.Location = New System.Drawing.Point(472, 63)
        Text11.MaxLength = 40
        Text11.Name = "Text11"
        Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text11.Size = New System.Drawing.Size(233, 23)
        Text11.TabIndex = 25
        '
        'Text10
        '
        Text10.AcceptsReturn = True
        Text10.BackColor = System.Drawing.SystemColors.Window
        Text10.Cursor = System.Windows.Forms.Cursors.IBeam
        Text10.ForeColor = System.Drawing.SystemColors.WindowText
        Text10.Location = New System.Drawing.Point(128, 100)
        Text10.MaxLength = 40
        Text10.Name = "Text10"
        Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text10.Size = New System.Drawing.Size(281, 23)
        Text10.TabIndex = 23
        '
        'Combo2
        '
        Combo2.BackColor = System.Drawing.SystemColors.Window
        Combo2.Cursor = System.Windows.Forms.Cursors.Default
        Combo2.ForeColor = System.Drawing.SystemColors.WindowText
        Combo2.Location = New System.Drawing.Point(128, 63)
        Combo2.Name = "Combo2"
        Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Combo2.Size = New System.Drawing.Size(281, 24)
        Combo2.TabIndex = 21
        '
        'Combo1
        '
        Combo1.BackColor = System.Drawing.SystemColors.Window
        Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Combo1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Combo1.Location = New System.Drawing.Point(48, 27)
        Combo1.Name = "Combo1"
        Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Combo1.Size = New System.Drawing.Size(105, 24)
        Combo1.TabIndex = 18
        '
        'Label13
        '
        Label13.BackColor = System.Drawing.Color.Transparent
        Label13.Cursor = System.Windows.Forms.Cursors.Default
        Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Label13.Location = New System.Drawing.Point(392, 63)
        Label13.Name = "Label13"
        Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label13.Size = New System.Drawing.Size(81, 28)
        Label13.TabIndex = 27
        Label13.Text = "Konts:"
        Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Label12.BackColor = System.Drawing.Color.Transparent
        Label12.Cursor = System.Windows.Forms.Cursors.Default
        Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Label12.Location = New System.Drawing.Point(32, 100)
        Label12.Name = "Label12"
        Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label12.Size = New System.Drawing.Size(97, 28)
        Label12.TabIndex = 24
        Label12.Text = "Bankas kods:"
        Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Label23.BackColor = System.Drawing.Color.Transparent
        Label23.Cursor = System.Windows.Forms.Cursors.Default
        Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Label23.Location = New System.Drawing.Point(0, 63)
        Label23.Name = "Label23"
        Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label23.Size = New System.Drawing.Size(129, 19)
        Label23.TabIndex = 22
        Label23.Text = "Bankas nosaukums:"
        Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Label24.BackColor = System.Drawing.Color.Transparent
        Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Label24.Cursor = System.Windows.Forms.Cursors.Default
        Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Label24.Location = New System.Drawing.Point(152, 27)
        Label24.Name = "Label24"
        Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label24.Size = New System.Drawing.Size(553, 28)
        Label24.TabIndex = 20
        '
        'Label25
        '
        Label25.BackColor = System.Drawing.Color.Transparent
        Label25.Cursor = System.Windows.Forms.Cursors.Default
        Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Label25.Location = New System.Drawing.Point(-8, 27)
        Label25.Name = "Label25"
        Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label25.Size = New System.Drawing.Size(49, 28)
        Label25.TabIndex = 19
        Label25.Text = "Konts:"
        Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox1
        '
        ComboBox1.Location = New System.Drawing.Point(424, 212)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New System.Drawing.Size(298, 24)
        ComboBox1.TabIndex = 36
        '
        'Label28
        '
        Label28.BackColor = System.Drawing.Color.White
        Label28.Cursor = System.Windows.Forms.Cursors.Default
        Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Label28.Location = New System.Drawing.Point(13, 248)
        Label28.Name = "Label28"
        Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label28.Size = New System.Drawing.Size(370, 31)
        Label28.TabIndex = 37
        Label28.Text = "Izdrukāt maksājuma uzdevumu skaitu (var 1-4):"
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(13, 216)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(389, 16)
        Label15.TabIndex = 40
        Label15.Text = "Kontu plāna bankas k.rekvizītu izmantošana PPR un rēķinu izdrukās"
        '
        'Parejiedati
        '
        Parejiedati.BackColor = System.Drawing.Color.White
        Parejiedati.Controls.Add(gbParejieDati)
        Parejiedati.Location = New System.Drawing.Point(140, 4)
        Parejiedati.Name = "Parejiedati"
        Parejiedati.Size = New System.Drawing.Size(803, 503)
        Parejiedati.TabIndex = 7
        Parejiedati.Text = "Pārējie dati"
        '
        'gbParejieDati
        '
        gbParejieDati.Controls.Add(CheckBox2)
        gbParejieDati.Controls.Add(Label16)
        gbParejieDati.Controls.Add(Label43)
        gbParejieDati.Controls.Add(Label21)
        gbParejieDati.Controls.Add(ComboBox4)
        gbParejieDati.Controls.Add(Combo6)
        gbParejieDati.Controls.Add(Combo4)
        gbParejieDati.Controls.Add(Check4)
        gbParejieDati.Controls.Add(ComboBox2)
        gbParejieDati.Controls.Add(Check3)
        gbParejieDati.Controls.Add(Label42)
        gbParejieDati.Controls.Add(Text13)
        gbParejieDati.Controls.Add(DateTimePicker1)
        gbParejieDati.Controls.Add(Text14)
        gbParejieDati.Controls.Add(Label19)
        gbParejieDati.Controls.Add(Text15)
        gbParejieDati.Controls.Add(Label18)
        gbParejieDati.Controls.Add(Text16)
        gbParejieDati.Controls.Add(Label17)
        gbParejieDati.Controls.Add(Label39)
        gbParejieDati.Controls.Add(Label33)
        gbParejieDati.Controls.Add(Label22)
        gbParejieDati.Location = New System.Drawing.Point(20, 17)
        gbParejieDati.Name = "gbParejieDati"
        gbParejieDati.Size = New System.Drawing.Size(757, 444)
        gbParejieDati.TabIndex = 10
        gbParejieDati.TabStop = False
        gbParejieDati.Text = "Pārējie dati"
        '
        'CheckBox2
        '
        CheckBox2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        CheckBox2.Location = New System.Drawing.Point(322, 203)
        CheckBox2.Name = "CheckBox2"
        CheckBox2.Size = New System.Drawing.Size(422, 25)
        CheckBox2.TabIndex = 154
        CheckBox2.Text = "Svītrkodu drukā rādīt pirmsdruku apskati"
        CheckBox2.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Label16.BackColor = System.Drawing.Color.Transparent
        Label16.Cursor = System.Windows.Forms.Cursors.Default
        Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Label16.Location = New System.Drawing.Point(24, 18)
        Label16.Name = "Label16"
        Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label16.Size = New System.Drawing.Size(157, 37)
        Label16.TabIndex = 140
        Label16.Text = "Atļauti grāmatojumi no:"
        Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label43
        '
        Label43.BackColor = System.Drawing.Color.White
        Label43.Cursor = System.Windows.Forms.Cursors.Default
        Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Label43.Location = New System.Drawing.Point(319, 143)
        Label43.Name = "Label43"
        Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label43.Size = New System.Drawing.Size(190, 57)
        Label43.TabIndex = 152
        Label43.Text = "Uz kādu printeri drukāt svītrkodu uzlīmes no preču-pakalpojumu saraksta"
        '
        'Label21
        '
        Label21.ForeColor = System.Drawing.Color.Red
        Label21.Location = New System.Drawing.Point(345, 118)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(399, 19)
        Label21.TabIndex = 149
        Label21.Text = "Label21"
        Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox4
        '
        ComboBox4.BackColor = System.Drawing.SystemColors.Window
        ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
        ComboBox4.ForeColor = System.Drawing.SystemColors.WindowText
        ComboBox4.Location = New System.Drawing.Point(515, 143)
        ComboBox4.Name = "ComboBox4"
        ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        ComboBox4.Size = New System.Drawing.Size(229, 24)
        ComboBox4.TabIndex = 153
        ComboBox4.Text = "ComboBox4"
        '
        'Combo6
        '
        Combo6.BackColor = System.Drawing.SystemColors.Window
        Combo6.Cursor = System.Windows.Forms.Cursors.Default
        Combo6.ForeColor = System.Drawing.SystemColors.WindowText
        Combo6.Location = New System.Drawing.Point(515, 86)
        Combo6.Name = "Combo6"
        Combo6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Combo6.Size = New System.Drawing.Size(235, 24)
        Combo6.TabIndex = 147
        Combo6.Text = "Combo6"
        '
        'Combo4
        '
        Combo4.BackColor = System.Drawing.SystemColors.Window
        Combo4.Cursor = System.Windows.Forms.Cursors.Default
        Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Combo4.ForeColor = System.Drawing.SystemColors.WindowText
        Combo4.Location = New System.Drawing.Point(174, 387)
        Combo4.Name = "Combo4"
        Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Combo4.Size = New System.Drawing.Size(169, 24)
        Combo4.TabIndex = 145
        '
        'Check4
        '
        Check4.BackColor = System.Drawing.Color.White
        Check4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Check4.Cursor = System.Windows.Forms.Cursors.Default
        Check4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Check4.ForeColor = System.Drawing.SystemColors.WindowText
        Check4.Location = New System.Drawing.Point(15, 332)
        Check4.Name = "Check4"
        Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Check4.Size = New System.Drawing.Size(273, 49)
        Check4.TabIndex = 143
        Check4.Text = "Pēc katras parastas grāmatojuma saglabāšanas rādīt kārtas numuru"
        Check4.UseVisualStyleBackColor = False
        '
        'ComboBox2
        '
        ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox2.FormattingEnabled = True
        ComboBox2.Location = New System.Drawing.Point(515, 255)
        ComboBox2.Name = "ComboBox2"
        ComboBox2.Size = New System.Drawing.Size(229, 24)
        ComboBox2.TabIndex = 151
        '
        'Check3
        '
        Check3.BackColor = System.Drawing.Color.White
        Check3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Check3.Cursor = System.Windows.Forms.Cursors.Default
        Check3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Check3.ForeColor = System.Drawing.SystemColors.WindowText
        Check3.Location = New System.Drawing.Point(15, 259)
        Check3.Name = "Check3"
        Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Check3.Size = New System.Drawing.Size(273, 67)
        Check3.TabIndex = 142
        Check3.Text = "Parastā grāmatojumā un rēķinos pirms saglabāšanas pārbaudīt dokumenta numura esa" & _
            "mību tekošā gada robežās"
        Check3.UseVisualStyleBackColor = False
        '
        'Label42
        '
        Label42.Location = New System.Drawing.Point(319, 259)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(192, 96)
        Label42.TabIndex = 150
        Label42.Text = "Pārskata periods (ļoti uzmanīgi lietot, no tā atkarīga gada kārtas nr. piešķirša" & _
            "nas pareizība katram grāmatojumam):"
        '
        'Text13
        '
        Text13.AcceptsReturn = True
        Text13.BackColor = System.Drawing.SystemColors.Window
        Text13.Cursor = System.Windows.Forms.Cursors.IBeam
        Text13.ForeColor = System.Drawing.SystemColors.WindowText
        Text13.Location = New System.Drawing.Point(191, 64)
        Text13.MaxLength = 0
        Text13.Name = "Text13"
        Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text13.Size = New System.Drawing.Size(65, 23)
        Text13.TabIndex = 136
        '
        'DateTimePicker1
        '
        DateTimePicker1.CustomFormat = "dd.MM.yyyy"
        DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        DateTimePicker1.Location = New System.Drawing.Point(185, 15)
        DateTimePicker1.Name = "DateTimePicker1"
        DateTimePicker1.Size = New System.Drawing.Size(136, 23)
        DateTimePicker1.TabIndex = 148
        '
        'Text14
        '
        Text14.AcceptsReturn = True
        Text14.BackColor = System.Drawing.SystemColors.Window
        Text14.Cursor = System.Windows.Forms.Cursors.IBeam
        Text14.ForeColor = System.Drawing.SystemColors.WindowText
        Text14.Location = New System.Drawing.Point(191, 91)
        Text14.MaxLength = 0
        Text14.Name = "Text14"
        Text14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text14.Size = New System.Drawing.Size(65, 23)
        Text14.TabIndex = 135
        '
        'Label19
        '
        Label19.BackColor = System.Drawing.Color.Transparent
        Label19.Cursor = System.Windows.Forms.Cursors.Default
        Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Label19.Location = New System.Drawing.Point(47, 145)
        Label19.Name = "Label19"
        Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label19.Size = New System.Drawing.Size(137, 28)
        Label19.TabIndex = 137
        Label19.Text = "Valūtas peļņas konts:"
        Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Text15
        '
        Text15.AcceptsReturn = True
        Text15.BackColor = System.Drawing.SystemColors.Window
        Text15.Cursor = System.Windows.Forms.Cursors.IBeam
        Text15.ForeColor = System.Drawing.SystemColors.WindowText
        Text15.Location = New System.Drawing.Point(191, 118)
        Text15.MaxLength = 0
        Text15.Name = "Text15"
        Text15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text15.Size = New System.Drawing.Size(65, 23)
        Text15.TabIndex = 134
        '
        'Label18
        '
        Label18.BackColor = System.Drawing.Color.Transparent
        Label18.Cursor = System.Windows.Forms.Cursors.Default
        Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Label18.Location = New System.Drawing.Point(7, 118)
        Label18.Name = "Label18"
        Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label18.Size = New System.Drawing.Size(177, 19)
        Label18.TabIndex = 138
        Label18.Text = "Valūtas zaudējumu konts:"
        Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Text16
        '
        Text16.AcceptsReturn = True
        Text16.BackColor = System.Drawing.SystemColors.Window
        Text16.Cursor = System.Windows.Forms.Cursors.IBeam
        Text16.ForeColor = System.Drawing.SystemColors.WindowText
        Text16.Location = New System.Drawing.Point(191, 145)
        Text16.MaxLength = 0
        Text16.Name = "Text16"
        Text16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text16.Size = New System.Drawing.Size(65, 23)
        Text16.TabIndex = 133
        '
        'Label17
        '
        Label17.BackColor = System.Drawing.Color.Transparent
        Label17.Cursor = System.Windows.Forms.Cursors.Default
        Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Label17.Location = New System.Drawing.Point(15, 91)
        Label17.Name = "Label17"
        Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label17.Size = New System.Drawing.Size(169, 19)
        Label17.TabIndex = 139
        Label17.Text = "Biežāk lietotais PVN konts:"
        Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label39
        '
        Label39.BackColor = System.Drawing.Color.White
        Label39.Cursor = System.Windows.Forms.Cursors.Default
        Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Label39.Location = New System.Drawing.Point(319, 86)
        Label39.Name = "Label39"
        Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label39.Size = New System.Drawing.Size(190, 57)
        Label39.TabIndex = 146
        Label39.Text = "Uz kādu printeri drukāt adresu uzlīmes no klientu saraksta"
        '
        'Label33
        '
        Label33.BackColor = System.Drawing.Color.Transparent
        Label33.Cursor = System.Windows.Forms.Cursors.Default
        Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Label33.Location = New System.Drawing.Point(15, 384)
        Label33.Name = "Label33"
        Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label33.Size = New System.Drawing.Size(153, 46)
        Label33.TabIndex = 144
        Label33.Text = "Grāmatvedības kontu apgrozījumos rādīt:"
        '
        'Label22
        '
        Label22.BackColor = System.Drawing.Color.Transparent
        Label22.Cursor = System.Windows.Forms.Cursors.Default
        Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Label22.Location = New System.Drawing.Point(15, 64)
        Label22.Name = "Label22"
        Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label22.Size = New System.Drawing.Size(169, 19)
        Label22.TabIndex = 141
        Label22.Text = "Biežāk lietotā PVN likme %:"
        Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Druka
        '
        Druka.BackColor = System.Drawing.Color.White
        Druka.Controls.Add(gbDruka)
        Druka.Location = New System.Drawing.Point(140, 4)
        Druka.Name = "Druka"
        Druka.Size = New System.Drawing.Size(803, 503)
        Druka.TabIndex = 8
        Druka.Text = "Druka"
        '
        'gbDruka
        '
        gbDruka.Controls.Add(MstHtmlEditor1)
        gbDruka.Controls.Add(TBEpastaSubject)
        gbDruka.Controls.Add(Label65)
        gbDruka.Controls.Add(CheckBox4)
        gbDruka.Controls.Add(Label44)
        gbDruka.Controls.Add(ComboBox7)
        gbDruka.Controls.Add(Label27)
        gbDruka.Controls.Add(Label38)
        gbDruka.Controls.Add(TextBox9)
        gbDruka.Controls.Add(Label36)
        gbDruka.Controls.Add(Label51)
        gbDruka.Controls.Add(Label35)
        gbDruka.Controls.Add(TextBox8)
        gbDruka.Controls.Add(Label34)
        gbDruka.Controls.Add(Label29)
        gbDruka.Controls.Add(TextBox4)
        gbDruka.Controls.Add(TextBox7)
        gbDruka.Controls.Add(TextBox5)
        gbDruka.Controls.Add(TextBox6)
        gbDruka.Location = New System.Drawing.Point(20, 17)
        gbDruka.Name = "gbDruka"
        gbDruka.Size = New System.Drawing.Size(757, 483)
        gbDruka.TabIndex = 10
        gbDruka.TabStop = False
        gbDruka.Text = "Druka"
        '
        'MstHtmlEditor1
        '
        MstHtmlEditor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        MstHtmlEditor1.LanguageConfig = Nothing
        MstHtmlEditor1.Location = New System.Drawing.Point(6, 280)
        MstHtmlEditor1.Name = "MstHtmlEditor1"
        MstHtmlEditor1.ShowEditorModeToolbar = False
        MstHtmlEditor1.ShowFormattingToolbar = False
        MstHtmlEditor1.ShowStandardToolbar = False
        MstHtmlEditor1.Size = New System.Drawing.Size(745, 197)
        MstHtmlEditor1.TabIndex = 87
        '
        'TBEpastaSubject
        '
        TBEpastaSubject.Location = New System.Drawing.Point(220, 235)
        TBEpastaSubject.Name = "TBEpastaSubject"
        TBEpastaSubject.Size = New System.Drawing.Size(204, 23)
        TBEpastaSubject.TabIndex = 86
        '
        'Label65
        '
        Label65.AutoSize = True
        Label65.Location = New System.Drawing.Point(12, 238)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(146, 16)
        Label65.TabIndex = 85
        Label65.Text = "E-vēstules tēmas teksts:"
        '
        'CheckBox4
        '
        CheckBox4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        CheckBox4.Location = New System.Drawing.Point(14, 184)
        CheckBox4.Name = "CheckBox4"
        CheckBox4.Size = New System.Drawing.Size(221, 23)
        CheckBox4.TabIndex = 84
        CheckBox4.Text = "SSL protokols"
        CheckBox4.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Label44.AutoSize = True
        Label44.Location = New System.Drawing.Point(5, 17)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(209, 16)
        Label44.TabIndex = 69
        Label44.Text = "No pirmsdrukas e-vēstules sūtīšana"
        '
        'ComboBox7
        '
        ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox7.FormattingEnabled = True
        ComboBox7.Location = New System.Drawing.Point(220, 14)
        ComboBox7.Name = "ComboBox7"
        ComboBox7.Size = New System.Drawing.Size(526, 24)
        ComboBox7.TabIndex = 68
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Location = New System.Drawing.Point(12, 261)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(166, 16)
        Label27.TabIndex = 82
        Label27.Text = "E-vēstules teksta redaktors:"
        '
        'Label38
        '
        Label38.AutoSize = True
        Label38.Location = New System.Drawing.Point(11, 79)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(114, 16)
        Label38.TabIndex = 70
        Label38.Text = "SMTP lietotājvārds"
        '
        'TextBox9
        '
        TextBox9.Location = New System.Drawing.Point(220, 207)
        TextBox9.Name = "TextBox9"
        TextBox9.Size = New System.Drawing.Size(204, 23)
        TextBox9.TabIndex = 81
        '
        'Label36
        '
        Label36.AutoSize = True
        Label36.Location = New System.Drawing.Point(12, 107)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(80, 16)
        Label36.TabIndex = 71
        Label36.Text = "SMTP parole"
        '
        'Label51
        '
        Label51.AutoSize = True
        Label51.Location = New System.Drawing.Point(12, 210)
        Label51.Name = "Label51"
        Label51.Size = New System.Drawing.Size(185, 16)
        Label51.TabIndex = 80
        Label51.Text = "Vēstuļu kopijas sūtīt uz e-pastu"
        '
        'Label35
        '
        Label35.AutoSize = True
        Label35.Location = New System.Drawing.Point(12, 135)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(130, 16)
        Label35.TabIndex = 72
        Label35.Text = "SMTP servera adrese"
        '
        'TextBox8
        '
        TextBox8.Location = New System.Drawing.Point(220, 49)
        TextBox8.Name = "TextBox8"
        TextBox8.Size = New System.Drawing.Size(204, 23)
        TextBox8.TabIndex = 79
        '
        'Label34
        '
        Label34.AutoSize = True
        Label34.Location = New System.Drawing.Point(11, 164)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(120, 16)
        Label34.TabIndex = 73
        Label34.Text = "SMTP servera ports"
        '
        'Label29
        '
        Label29.AutoSize = True
        Label29.Location = New System.Drawing.Point(11, 52)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(180, 16)
        Label29.TabIndex = 78
        Label29.Text = "SMTP lietotāja e-pasta adrese"
        '
        'TextBox4
        '
        TextBox4.Location = New System.Drawing.Point(220, 76)
        TextBox4.Name = "TextBox4"
        TextBox4.Size = New System.Drawing.Size(204, 23)
        TextBox4.TabIndex = 74
        '
        'TextBox7
        '
        TextBox7.Location = New System.Drawing.Point(220, 161)
        TextBox7.Name = "TextBox7"
        TextBox7.Size = New System.Drawing.Size(204, 23)
        TextBox7.TabIndex = 77
        '
        'TextBox5
        '
        TextBox5.Location = New System.Drawing.Point(220, 104)
        TextBox5.Name = "TextBox5"
        TextBox5.Size = New System.Drawing.Size(204, 23)
        TextBox5.TabIndex = 75
        '
        'TextBox6
        '
        TextBox6.Location = New System.Drawing.Point(220, 132)
        TextBox6.Name = "TextBox6"
        TextBox6.Size = New System.Drawing.Size(204, 23)
        TextBox6.TabIndex = 76
        '
        'Aploksne
        '
        Aploksne.BackColor = System.Drawing.Color.White
        Aploksne.Controls.Add(gbAploksne)
        Aploksne.Location = New System.Drawing.Point(140, 4)
        Aploksne.Name = "Aploksne"
        Aploksne.Size = New System.Drawing.Size(803, 503)
        Aploksne.TabIndex = 9
        Aploksne.Text = "Aploksne"
        '
        'gbAploksne
        '
        gbAploksne.Controls.Add(GroupBox1)
        gbAploksne.Controls.Add(ComboBox3)
        gbAploksne.Controls.Add(Label62)
        gbAploksne.Location = New System.Drawing.Point(20, 17)
        gbAploksne.Name = "gbAploksne"
        gbAploksne.Size = New System.Drawing.Size(757, 444)
        gbAploksne.TabIndex = 10
        gbAploksne.TabStop = False
        gbAploksne.Text = "Aploksne"
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(RadioButton5)
        GroupBox1.Controls.Add(RadioButton4)
        GroupBox1.Controls.Add(RadioButton3)
        GroupBox1.Controls.Add(RadioButton2)
        GroupBox1.Controls.Add(RadioButton1)
        GroupBox1.Controls.Add(Label58)
        GroupBox1.Controls.Add(Label57)
        GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        GroupBox1.Location = New System.Drawing.Point(43, 129)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(468, 249)
        GroupBox1.TabIndex = 16
        GroupBox1.TabStop = False
        '
        'RadioButton5
        '
        RadioButton5.AutoSize = True
        RadioButton5.Location = New System.Drawing.Point(6, 215)
        RadioButton5.Name = "RadioButton5"
        RadioButton5.Size = New System.Drawing.Size(116, 21)
        RadioButton5.TabIndex = 14
        RadioButton5.TabStop = True
        RadioButton5.Text = "Izvietojums nr.5"
        RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        RadioButton4.AutoSize = True
        RadioButton4.Location = New System.Drawing.Point(6, 163)
        RadioButton4.Name = "RadioButton4"
        RadioButton4.Size = New System.Drawing.Size(116, 21)
        RadioButton4.TabIndex = 13
        RadioButton4.TabStop = True
        RadioButton4.Text = "Izvietojums nr.4"
        RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        RadioButton3.AutoSize = True
        RadioButton3.Location = New System.Drawing.Point(5, 117)
        RadioButton3.Name = "RadioButton3"
        RadioButton3.Size = New System.Drawing.Size(116, 21)
        RadioButton3.TabIndex = 12
        RadioButton3.TabStop = True
        RadioButton3.Text = "Izvietojums nr.3"
        RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        RadioButton2.AutoSize = True
        RadioButton2.Location = New System.Drawing.Point(4, 68)
        RadioButton2.Name = "RadioButton2"
        RadioButton2.Size = New System.Drawing.Size(116, 21)
        RadioButton2.TabIndex = 11
        RadioButton2.TabStop = True
        RadioButton2.Text = "Izvietojums nr.2"
        RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        RadioButton1.AutoSize = True
        RadioButton1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        RadioButton1.FlatAppearance.BorderSize = 2
        RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        RadioButton1.ForeColor = System.Drawing.SystemColors.ControlText
        RadioButton1.Location = New System.Drawing.Point(5, 25)
        RadioButton1.Name = "RadioButton1"
        RadioButton1.Size = New System.Drawing.Size(115, 20)
        RadioButton1.TabIndex = 10
        RadioButton1.TabStop = True
        RadioButton1.Text = "Izvietojums nr.1"
        RadioButton1.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Label58.BackColor = System.Drawing.Color.Silver
        Label58.Location = New System.Drawing.Point(364, 36)
        Label58.Name = "Label58"
        Label58.Size = New System.Drawing.Size(85, 51)
        Label58.TabIndex = 9
        Label58.Text = "Pastmarka"
        Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Label57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label57.Location = New System.Drawing.Point(163, 83)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(162, 87)
        Label57.TabIndex = 8
        Label57.Text = "Klienta rekvizīti"
        Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox3
        '
        ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox3.FormattingEnabled = True
        ComboBox3.Location = New System.Drawing.Point(43, 76)
        ComboBox3.Name = "ComboBox3"
        ComboBox3.Size = New System.Drawing.Size(316, 24)
        ComboBox3.TabIndex = 15
        '
        'Label62
        '
        Label62.AutoSize = True
        Label62.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Label62.Location = New System.Drawing.Point(46, 44)
        Label62.Name = "Label62"
        Label62.Size = New System.Drawing.Size(320, 17)
        Label62.TabIndex = 14
        Label62.Text = "Aploksnes apdrukas parametri un rekvizītu izvietojumi"
        '
        'Noliktava
        '
        Noliktava.BackColor = System.Drawing.Color.White
        Noliktava.Controls.Add(gbNoliktava)
        Noliktava.Location = New System.Drawing.Point(140, 4)
        Noliktava.Name = "Noliktava"
        Noliktava.Size = New System.Drawing.Size(803, 503)
        Noliktava.TabIndex = 10
        Noliktava.Text = "Noliktava"
        '
        'gbNoliktava
        '
        gbNoliktava.Controls.Add(Label69)
        gbNoliktava.Controls.Add(ComboBox5)
        gbNoliktava.Location = New System.Drawing.Point(20, 17)
        gbNoliktava.Name = "gbNoliktava"
        gbNoliktava.Size = New System.Drawing.Size(757, 444)
        gbNoliktava.TabIndex = 11
        gbNoliktava.TabStop = False
        gbNoliktava.Text = "Noliktava"
        '
        'Label69
        '
        Label69.Location = New System.Drawing.Point(9, 56)
        Label69.Name = "Label69"
        Label69.Size = New System.Drawing.Size(266, 23)
        Label69.TabIndex = 4
        Label69.Text = "Izejošās pavadzīmēs rādīt akcīzes markas aili:"
        '
        'ComboBox5
        '
        ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox5.FormattingEnabled = True
        ComboBox5.Location = New System.Drawing.Point(281, 56)
        ComboBox5.Name = "ComboBox5"
        ComboBox5.Size = New System.Drawing.Size(73, 24)
        ComboBox5.TabIndex = 3
        '
        'Datuapmaina
        '
        Datuapmaina.BackColor = System.Drawing.Color.White
        Datuapmaina.Controls.Add(gbDatuApmaina)
        Datuapmaina.Location = New System.Drawing.Point(140, 4)
        Datuapmaina.Name = "Datuapmaina"
        Datuapmaina.Size = New System.Drawing.Size(803, 503)
        Datuapmaina.TabIndex = 3
        Datuapmaina.Text = "Datu apmaiņa"
        '
        'gbDatuApmaina
        '
        gbDatuApmaina.Controls.Add(tb_VIDEDScertificate_User)
        gbDatuApmaina.Controls.Add(Label70)
        gbDatuApmaina.Controls.Add(tb_VIDEDSCertificateDate)
        gbDatuApmaina.Controls.Add(btn_ClearCertificate)
        gbDatuApmaina.Controls.Add(Label48)
        gbDatuApmaina.Controls.Add(Label47)
        gbDatuApmaina.Controls.Add(tb_VIDEDSAPICertificate)
        gbDatuApmaina.Controls.Add(TableLayoutPanel2)
        gbDatuApmaina.Controls.Add(Label72)
        gbDatuApmaina.Controls.Add(btn_LoadCertificate)
        gbDatuApmaina.Location = New System.Drawing.Point(23, 29)
        gbDatuApmaina.Name = "gbDatuApmaina"
        gbDatuApmaina.Size = New System.Drawing.Size(757, 444)
        gbDatuApmaina.TabIndex = 12
        gbDatuApmaina.TabStop = False
        gbDatuApmaina.Text = "Datu apmaiņa"
        '
        'tb_VIDEDScertificate_User
        '
        tb_VIDEDScertificate_User.Location = New System.Drawing.Point(298, 62)
        tb_VIDEDScertificate_User.MaxLength = 700
        tb_VIDEDScertificate_User.Multiline = True
        tb_VIDEDScertificate_User.Name = "tb_VIDEDScertificate_User"
        tb_VIDEDScertificate_User.ReadOnly = True
        tb_VIDEDScertificate_User.Size = New System.Drawing.Size(441, 29)
        tb_VIDEDScertificate_User.TabIndex = 18
        '
        'Label70
        '
        Label70.AutoSize = True
        Label70.Location = New System.Drawing.Point(128, 70)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(119, 16)
        Label70.TabIndex = 17
        Label70.Text = "Sertifikāta lietotājs:"
        '
        'tb_VIDEDSCertificateDate
        '
        tb_VIDEDSCertificateDate.Location = New System.Drawing.Point(298, 138)
        tb_VIDEDSCertificateDate.MaxLength = 700
        tb_VIDEDSCertificateDate.Multiline = True
        tb_VIDEDSCertificateDate.Name = "tb_VIDEDSCertificateDate"
        tb_VIDEDSCertificateDate.ReadOnly = True
        tb_VIDEDSCertificateDate.Size = New System.Drawing.Size(441, 26)
        tb_VIDEDSCertificateDate.TabIndex = 16
        '
        'btn_ClearCertificate
        '
        btn_ClearCertificate.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        btn_ClearCertificate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        btn_ClearCertificate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        btn_ClearCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btn_ClearCertificate.Location = New System.Drawing.Point(298, 170)
        btn_ClearCertificate.Name = "btn_ClearCertificate"
        btn_ClearCertificate.Size = New System.Drawing.Size(123, 34)
        btn_ClearCertificate.TabIndex = 15
        btn_ClearCertificate.Text = "Dzēst sertifikātu"
        btn_ClearCertificate.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Label48.AutoSize = True
        Label48.Location = New System.Drawing.Point(128, 141)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(160, 16)
        Label48.TabIndex = 14
        Label48.Text = "Sertifikāta ielādes datums:"
        '
        'Label47
        '
        Label47.AutoSize = True
        Label47.Location = New System.Drawing.Point(128, 108)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(77, 16)
        Label47.TabIndex = 13
        Label47.Text = "Nosaukums:"
        '
        'tb_VIDEDSAPICertificate
        '
        tb_VIDEDSAPICertificate.Location = New System.Drawing.Point(298, 102)
        tb_VIDEDSAPICertificate.MaxLength = 700
        tb_VIDEDSAPICertificate.Multiline = True
        tb_VIDEDSAPICertificate.Name = "tb_VIDEDSAPICertificate"
        tb_VIDEDSAPICertificate.ReadOnly = True
        tb_VIDEDSAPICertificate.Size = New System.Drawing.Size(441, 29)
        tb_VIDEDSAPICertificate.TabIndex = 8
        '
        'TableLayoutPanel2
        '
        TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel2.ColumnCount = 2
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.80447!))
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.19553!))
        TableLayoutPanel2.Controls.Add(Label76, 0, 3)
        TableLayoutPanel2.Controls.Add(Label77, 0, 2)
        TableLayoutPanel2.Controls.Add(Label78, 0, 1)
        TableLayoutPanel2.Controls.Add(Label79, 1, 0)
        TableLayoutPanel2.Controls.Add(Label80, 0, 0)
        TableLayoutPanel2.Controls.Add(cbTelemaServisaAdrese, 1, 1)
        TableLayoutPanel2.Controls.Add(tbTelemaKlientaAtslega, 1, 3)
        TableLayoutPanel2.Controls.Add(tbTelemaKlientaID, 1, 2)
        TableLayoutPanel2.Location = New System.Drawing.Point(9, 302)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 4
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel2.Size = New System.Drawing.Size(717, 126)
        TableLayoutPanel2.TabIndex = 3
        TableLayoutPanel2.Visible = False
        '
        'Label76
        '
        Label76.AutoSize = True
        Label76.Dock = System.Windows.Forms.DockStyle.Fill
        Label76.Location = New System.Drawing.Point(4, 94)
        Label76.Name = "Label76"
        Label76.Padding = New System.Windows.Forms.Padding(3)
        Label76.Size = New System.Drawing.Size(278, 31)
        Label76.TabIndex = 6
        Label76.Text = "API atslēga:"
        Label76.Visible = False
        '
        'Label77
        '
        Label77.AutoSize = True
        Label77.Dock = System.Windows.Forms.DockStyle.Fill
        Label77.Location = New System.Drawing.Point(4, 63)
        Label77.Name = "Label77"
        Label77.Padding = New System.Windows.Forms.Padding(3)
        Label77.Size = New System.Drawing.Size(278, 30)
        Label77.TabIndex = 4
        Label77.Text = "Kanāla ID:"
        Label77.Visible = False
        '
        'Label78
        '
        Label78.AutoSize = True
        Label78.Dock = System.Windows.Forms.DockStyle.Fill
        Label78.Location = New System.Drawing.Point(4, 32)
        Label78.Name = "Label78"
        Label78.Padding = New System.Windows.Forms.Padding(3)
        Label78.Size = New System.Drawing.Size(278, 30)
        Label78.TabIndex = 2
        Label78.Text = "API servisa adrese:"
        Label78.Visible = False
        '
        'Label79
        '
        Label79.AutoSize = True
        Label79.Dock = System.Windows.Forms.DockStyle.Fill
        Label79.Location = New System.Drawing.Point(289, 1)
        Label79.Name = "Label79"
        Label79.Padding = New System.Windows.Forms.Padding(3)
        Label79.Size = New System.Drawing.Size(424, 30)
        Label79.TabIndex = 1
        Label79.Text = "Lietotāja vērtības"
        Label79.Visible = False
        '
        'Label80
        '
        Label80.AutoSize = True
        Label80.Dock = System.Windows.Forms.DockStyle.Fill
        Label80.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Label80.Location = New System.Drawing.Point(4, 1)
        Label80.Name = "Label80"
        Label80.Padding = New System.Windows.Forms.Padding(3)
        Label80.Size = New System.Drawing.Size(278, 30)
        Label80.TabIndex = 0
        Label80.Text = "Telema datu apmaiņas iestatījumi"
        Label80.Visible = False
        '
        'cbTelemaServisaAdrese
        '
        cbTelemaServisaAdrese.Dock = System.Windows.Forms.DockStyle.Fill
        cbTelemaServisaAdrese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cbTelemaServisaAdrese.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        cbTelemaServisaAdrese.Location = New System.Drawing.Point(289, 35)
        cbTelemaServisaAdrese.Name = "cbTelemaServisaAdrese"
        cbTelemaServisaAdrese.Size = New System.Drawing.Size(424, 24)
        cbTelemaServisaAdrese.TabIndex = 7
        cbTelemaServisaAdrese.Visible = False
        '
        'tbTelemaKlientaAtslega
        '
        tbTelemaKlientaAtslega.Dock = System.Windows.Forms.DockStyle.Fill
        tbTelemaKlientaAtslega.Location = New System.Drawing.Point(289, 97)
        tbTelemaKlientaAtslega.Name = "tbTelemaKlientaAtslega"
        tbTelemaKlientaAtslega.Size = New System.Drawing.Size(424, 23)
        tbTelemaKlientaAtslega.TabIndex = 8
        tbTelemaKlientaAtslega.Visible = False
        tbTelemaKlientaAtslega.WordWrap = False
        '
        'tbTelemaKlientaID
        '
        tbTelemaKlientaID.Dock = System.Windows.Forms.DockStyle.Fill
        tbTelemaKlientaID.Location = New System.Drawing.Point(289, 66)
        tbTelemaKlientaID.Name = "tbTelemaKlientaID"
        tbTelemaKlientaID.Size = New System.Drawing.Size(424, 23)
        tbTelemaKlientaID.TabIndex = 9
        tbTelemaKlientaID.Visible = False
        tbTelemaKlientaID.WordWrap = False
        '
        'Label72
        '
        Label72.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Label72.Location = New System.Drawing.Point(6, 29)
        Label72.Name = "Label72"
        Label72.Padding = New System.Windows.Forms.Padding(3)
        Label72.Size = New System.Drawing.Size(245, 28)
        Label72.TabIndex = 0
        Label72.Text = "VID EDS API saskarnes sertifikāts:"
        '
        'btn_LoadCertificate
        '
        btn_LoadCertificate.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        btn_LoadCertificate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        btn_LoadCertificate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        btn_LoadCertificate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btn_LoadCertificate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        btn_LoadCertificate.Location = New System.Drawing.Point(9, 104)
        btn_LoadCertificate.Name = "btn_LoadCertificate"
        btn_LoadCertificate.Size = New System.Drawing.Size(110, 30)
        btn_LoadCertificate.TabIndex = 12
        btn_LoadCertificate.Text = "Ielādēt sertifikātu:"
        btn_LoadCertificate.UseVisualStyleBackColor = True
        '
        'frmoptio3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(973, 535)
        Me.Controls.Add(DotNetBarTabcontrol1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmoptio3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Galveno pamatdatu uzstādīšana"
        DotNetBarTabcontrol1.ResumeLayout(False)
        Uznemumarekviziti.ResumeLayout(False)
        gbUznemumarekviziti.ResumeLayout(False)
        gbUznemumarekviziti.PerformLayout()
        Strukturvienibas.ResumeLayout(False)
        gbStrukturvienibas.ResumeLayout(False)
        CType(IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Sistema.ResumeLayout(False)
        gbSistema.ResumeLayout(False)
        gbSistema.PerformLayout()
        CType(IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Rezerveskopijas.ResumeLayout(False)
        gbRezervesKopijas.ResumeLayout(False)
        gbRezervesKopijas.PerformLayout()
        Pavadzimes.ResumeLayout(False)
        gbPavadzimes.ResumeLayout(False)
        TabControl1.ResumeLayout(False)
        tbVisasPavadzimes.ResumeLayout(False)
        tbVisasPavadzimes.PerformLayout()
        tbPavadzime1.ResumeLayout(False)
        tbPavadzime1.PerformLayout()
        tbPavadzime1_2.ResumeLayout(False)
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        tbPavadzime3.ResumeLayout(False)
        tbPavadzime3.PerformLayout()
        CType(PictureBoxPavadzimeV3, System.ComponentModel.ISupportInitialize).EndInit()
        Banka.ResumeLayout(False)
        gbBanka.ResumeLayout(False)
        gbBanka.PerformLayout()
        Frame2.ResumeLayout(False)
        Frame2.PerformLayout()
        Parejiedati.ResumeLayout(False)
        gbParejieDati.ResumeLayout(False)
        gbParejieDati.PerformLayout()
        Druka.ResumeLayout(False)
        gbDruka.ResumeLayout(False)
        gbDruka.PerformLayout()
        Aploksne.ResumeLayout(False)
        gbAploksne.ResumeLayout(False)
        gbAploksne.PerformLayout()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        Noliktava.ResumeLayout(False)
        gbNoliktava.ResumeLayout(False)
        Datuapmaina.ResumeLayout(False)
        gbDatuApmaina.ResumeLayout(False)
        gbDatuApmaina.PerformLayout()
        TableLayoutPanel2.ResumeLayout(False)
        TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
