<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdarbinieks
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonJauns = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSaglabat = New System.Windows.Forms.ToolStripButton()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtVards = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUzvards = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPK = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIela = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPilseta = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIndekss = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEpasts = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTelefons = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBanka = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtKonts = New System.Windows.Forms.TextBox()
        Me.chkAktivs = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.numAlga = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.numStundasLikme = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAmats = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtProfKods = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtGramatinasNr = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtGramatinasReg = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTeritorija = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.IGridAlgaNodGramatina = New TenTec.Windows.iGridLib.iGrid()
        Me.btnJauns1 = New System.Windows.Forms.Button()
        Me.btnLabot1 = New System.Windows.Forms.Button()
        Me.btnDzest1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.IGridPrognNeapliekMinimums = New TenTec.Windows.iGridLib.iGrid()
        Me.btnJauns2 = New System.Windows.Forms.Button()
        Me.btnLabot2 = New System.Windows.Forms.Button()
        Me.btnDzest2 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.IGridVSAOIStatuss = New TenTec.Windows.iGridLib.iGrid()
        Me.btnJauns3 = New System.Windows.Forms.Button()
        Me.btnLabot3 = New System.Windows.Forms.Button()
        Me.btnDzest3 = New System.Windows.Forms.Button()
        CType(Me.numAlga, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStundasLikme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGridAlgaNodGramatina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGridPrognNeapliekMinimums, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGridVSAOIStatuss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonJauns, Me.ToolStripButtonSaglabat})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButtonJauns
        '
        Me.ToolStripButtonJauns.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonJauns.Text = "Jauns darbinieks"
        Me.ToolStripButtonJauns.Name = "ToolStripButtonJauns"
        '
        'ToolStripButtonSaglabat
        '
        Me.ToolStripButtonSaglabat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSaglabat.Text = "Saglabāt"
        Me.ToolStripButtonSaglabat.Name = "ToolStripButtonSaglabat"
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(8, 32)
        Me.List1.Size = New System.Drawing.Size(220, 560)
        Me.List1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.List1.IntegralHeight = False
        Me.List1.Name = "List1"
        Me.List1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(240, 39)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Vārds"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 4
        '
        'txtVards
        '
        Me.txtVards.Location = New System.Drawing.Point(340, 36)
        Me.txtVards.Size = New System.Drawing.Size(210, 23)
        Me.txtVards.Name = "txtVards"
        Me.txtVards.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(240, 67)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Uzvārds"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 6
        '
        'txtUzvards
        '
        Me.txtUzvards.Location = New System.Drawing.Point(340, 64)
        Me.txtUzvards.Size = New System.Drawing.Size(210, 23)
        Me.txtUzvards.Name = "txtUzvards"
        Me.txtUzvards.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(240, 95)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Personas kods"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 8
        '
        'txtPK
        '
        Me.txtPK.Location = New System.Drawing.Point(340, 92)
        Me.txtPK.Size = New System.Drawing.Size(210, 23)
        Me.txtPK.Name = "txtPK"
        Me.txtPK.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(240, 123)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Adrese (iela)"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 10
        '
        'txtIela
        '
        Me.txtIela.Location = New System.Drawing.Point(340, 120)
        Me.txtIela.Size = New System.Drawing.Size(210, 23)
        Me.txtIela.Name = "txtIela"
        Me.txtIela.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(240, 151)
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Pilsēta"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 12
        '
        'txtPilseta
        '
        Me.txtPilseta.Location = New System.Drawing.Point(340, 148)
        Me.txtPilseta.Size = New System.Drawing.Size(210, 23)
        Me.txtPilseta.Name = "txtPilseta"
        Me.txtPilseta.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(570, 39)
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Pasta indekss"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 14
        '
        'txtIndekss
        '
        Me.txtIndekss.Location = New System.Drawing.Point(670, 36)
        Me.txtIndekss.Size = New System.Drawing.Size(210, 23)
        Me.txtIndekss.Name = "txtIndekss"
        Me.txtIndekss.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(570, 67)
        Me.Label7.AutoSize = True
        Me.Label7.Text = "E-pasts"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 16
        '
        'txtEpasts
        '
        Me.txtEpasts.Location = New System.Drawing.Point(670, 64)
        Me.txtEpasts.Size = New System.Drawing.Size(210, 23)
        Me.txtEpasts.Name = "txtEpasts"
        Me.txtEpasts.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(570, 95)
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Telefons"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 18
        '
        'txtTelefons
        '
        Me.txtTelefons.Location = New System.Drawing.Point(670, 92)
        Me.txtTelefons.Size = New System.Drawing.Size(210, 23)
        Me.txtTelefons.Name = "txtTelefons"
        Me.txtTelefons.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(570, 123)
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Banka"
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 20
        '
        'txtBanka
        '
        Me.txtBanka.Location = New System.Drawing.Point(670, 120)
        Me.txtBanka.Size = New System.Drawing.Size(210, 23)
        Me.txtBanka.Name = "txtBanka"
        Me.txtBanka.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(570, 151)
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Konts"
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 22
        '
        'txtKonts
        '
        Me.txtKonts.Location = New System.Drawing.Point(670, 148)
        Me.txtKonts.Size = New System.Drawing.Size(210, 23)
        Me.txtKonts.Name = "txtKonts"
        Me.txtKonts.TabIndex = 23
        '
        'chkAktivs
        '
        Me.chkAktivs.Location = New System.Drawing.Point(240, 180)
        Me.chkAktivs.Size = New System.Drawing.Size(100, 24)
        Me.chkAktivs.Text = "Aktīvs"
        Me.chkAktivs.UseVisualStyleBackColor = True
        Me.chkAktivs.Name = "chkAktivs"
        Me.chkAktivs.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(240, 215)
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Mēnešalga"
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 25
        '
        'numAlga
        '
        Me.numAlga.Location = New System.Drawing.Point(340, 212)
        Me.numAlga.Size = New System.Drawing.Size(120, 23)
        Me.numAlga.DecimalPlaces = 2
        Me.numAlga.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.numAlga.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numAlga.Name = "numAlga"
        Me.numAlga.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(240, 243)
        Me.Label12.AutoSize = True
        Me.Label12.Text = "Stundas likme"
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 27
        '
        'numStundasLikme
        '
        Me.numStundasLikme.Location = New System.Drawing.Point(340, 240)
        Me.numStundasLikme.Size = New System.Drawing.Size(120, 23)
        Me.numStundasLikme.DecimalPlaces = 4
        Me.numStundasLikme.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.numStundasLikme.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numStundasLikme.Name = "numStundasLikme"
        Me.numStundasLikme.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(240, 271)
        Me.Label13.AutoSize = True
        Me.Label13.Text = "Amats"
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 29
        '
        'txtAmats
        '
        Me.txtAmats.Location = New System.Drawing.Point(340, 268)
        Me.txtAmats.Size = New System.Drawing.Size(210, 23)
        Me.txtAmats.Name = "txtAmats"
        Me.txtAmats.TabIndex = 30
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(240, 299)
        Me.Label14.AutoSize = True
        Me.Label14.Text = "Profesijas kods"
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 31
        '
        'txtProfKods
        '
        Me.txtProfKods.Location = New System.Drawing.Point(340, 296)
        Me.txtProfKods.Size = New System.Drawing.Size(210, 23)
        Me.txtProfKods.Name = "txtProfKods"
        Me.txtProfKods.TabIndex = 32
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(570, 215)
        Me.Label15.AutoSize = True
        Me.Label15.Text = "Nod.grāmatiņas Nr."
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 33
        '
        'txtGramatinasNr
        '
        Me.txtGramatinasNr.Location = New System.Drawing.Point(670, 212)
        Me.txtGramatinasNr.Size = New System.Drawing.Size(210, 23)
        Me.txtGramatinasNr.Name = "txtGramatinasNr"
        Me.txtGramatinasNr.TabIndex = 34
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(570, 243)
        Me.Label16.AutoSize = True
        Me.Label16.Text = "Grāmatiņas reģ.Nr., datums"
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 35
        '
        'txtGramatinasReg
        '
        Me.txtGramatinasReg.Location = New System.Drawing.Point(670, 240)
        Me.txtGramatinasReg.Size = New System.Drawing.Size(210, 23)
        Me.txtGramatinasReg.Name = "txtGramatinasReg"
        Me.txtGramatinasReg.TabIndex = 36
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(570, 271)
        Me.Label17.AutoSize = True
        Me.Label17.Text = "Teritorijas kods"
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 37
        '
        'txtTeritorija
        '
        Me.txtTeritorija.Location = New System.Drawing.Point(670, 268)
        Me.txtTeritorija.Size = New System.Drawing.Size(210, 23)
        Me.txtTeritorija.Name = "txtTeritorija"
        Me.txtTeritorija.TabIndex = 38
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.IGridAlgaNodGramatina)
        Me.GroupBox1.Controls.Add(Me.btnJauns1)
        Me.GroupBox1.Controls.Add(Me.btnLabot1)
        Me.GroupBox1.Controls.Add(Me.btnDzest1)
        Me.GroupBox1.Location = New System.Drawing.Point(240, 330)
        Me.GroupBox1.Size = New System.Drawing.Size(216, 262)
        Me.GroupBox1.Text = "Iesniegtā algas nodokļa grāmatiņa"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 39
        '
        'IGridAlgaNodGramatina
        '
        Me.IGridAlgaNodGramatina.Location = New System.Drawing.Point(6, 22)
        Me.IGridAlgaNodGramatina.Size = New System.Drawing.Size(204, 200)
        Me.IGridAlgaNodGramatina.Name = "IGridAlgaNodGramatina"
        Me.IGridAlgaNodGramatina.TabIndex = 40
        '
        'btnJauns1
        '
        Me.btnJauns1.Location = New System.Drawing.Point(6, 228)
        Me.btnJauns1.Size = New System.Drawing.Size(64, 26)
        Me.btnJauns1.Text = "Jauns"
        Me.btnJauns1.UseVisualStyleBackColor = True
        Me.btnJauns1.Name = "btnJauns1"
        Me.btnJauns1.TabIndex = 41
        '
        'btnLabot1
        '
        Me.btnLabot1.Location = New System.Drawing.Point(76, 228)
        Me.btnLabot1.Size = New System.Drawing.Size(64, 26)
        Me.btnLabot1.Text = "Labot"
        Me.btnLabot1.UseVisualStyleBackColor = True
        Me.btnLabot1.Name = "btnLabot1"
        Me.btnLabot1.TabIndex = 42
        '
        'btnDzest1
        '
        Me.btnDzest1.Location = New System.Drawing.Point(146, 228)
        Me.btnDzest1.Size = New System.Drawing.Size(64, 26)
        Me.btnDzest1.Text = "Dzēst"
        Me.btnDzest1.UseVisualStyleBackColor = True
        Me.btnDzest1.Name = "btnDzest1"
        Me.btnDzest1.TabIndex = 43
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.IGridPrognNeapliekMinimums)
        Me.GroupBox2.Controls.Add(Me.btnJauns2)
        Me.GroupBox2.Controls.Add(Me.btnLabot2)
        Me.GroupBox2.Controls.Add(Me.btnDzest2)
        Me.GroupBox2.Location = New System.Drawing.Point(462, 330)
        Me.GroupBox2.Size = New System.Drawing.Size(216, 262)
        Me.GroupBox2.Text = "Prognozētais neapliekamais minimums"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 44
        '
        'IGridPrognNeapliekMinimums
        '
        Me.IGridPrognNeapliekMinimums.Location = New System.Drawing.Point(6, 22)
        Me.IGridPrognNeapliekMinimums.Size = New System.Drawing.Size(204, 200)
        Me.IGridPrognNeapliekMinimums.Name = "IGridPrognNeapliekMinimums"
        Me.IGridPrognNeapliekMinimums.TabIndex = 45
        '
        'btnJauns2
        '
        Me.btnJauns2.Location = New System.Drawing.Point(6, 228)
        Me.btnJauns2.Size = New System.Drawing.Size(64, 26)
        Me.btnJauns2.Text = "Jauns"
        Me.btnJauns2.UseVisualStyleBackColor = True
        Me.btnJauns2.Name = "btnJauns2"
        Me.btnJauns2.TabIndex = 46
        '
        'btnLabot2
        '
        Me.btnLabot2.Location = New System.Drawing.Point(76, 228)
        Me.btnLabot2.Size = New System.Drawing.Size(64, 26)
        Me.btnLabot2.Text = "Labot"
        Me.btnLabot2.UseVisualStyleBackColor = True
        Me.btnLabot2.Name = "btnLabot2"
        Me.btnLabot2.TabIndex = 47
        '
        'btnDzest2
        '
        Me.btnDzest2.Location = New System.Drawing.Point(146, 228)
        Me.btnDzest2.Size = New System.Drawing.Size(64, 26)
        Me.btnDzest2.Text = "Dzēst"
        Me.btnDzest2.UseVisualStyleBackColor = True
        Me.btnDzest2.Name = "btnDzest2"
        Me.btnDzest2.TabIndex = 48
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.IGridVSAOIStatuss)
        Me.GroupBox3.Controls.Add(Me.btnJauns3)
        Me.GroupBox3.Controls.Add(Me.btnLabot3)
        Me.GroupBox3.Controls.Add(Me.btnDzest3)
        Me.GroupBox3.Location = New System.Drawing.Point(684, 330)
        Me.GroupBox3.Size = New System.Drawing.Size(216, 262)
        Me.GroupBox3.Text = "VSAOI statuss"
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 49
        '
        'IGridVSAOIStatuss
        '
        Me.IGridVSAOIStatuss.Location = New System.Drawing.Point(6, 22)
        Me.IGridVSAOIStatuss.Size = New System.Drawing.Size(204, 200)
        Me.IGridVSAOIStatuss.Name = "IGridVSAOIStatuss"
        Me.IGridVSAOIStatuss.TabIndex = 50
        '
        'btnJauns3
        '
        Me.btnJauns3.Location = New System.Drawing.Point(6, 228)
        Me.btnJauns3.Size = New System.Drawing.Size(64, 26)
        Me.btnJauns3.Text = "Jauns"
        Me.btnJauns3.UseVisualStyleBackColor = True
        Me.btnJauns3.Name = "btnJauns3"
        Me.btnJauns3.TabIndex = 51
        '
        'btnLabot3
        '
        Me.btnLabot3.Location = New System.Drawing.Point(76, 228)
        Me.btnLabot3.Size = New System.Drawing.Size(64, 26)
        Me.btnLabot3.Text = "Labot"
        Me.btnLabot3.UseVisualStyleBackColor = True
        Me.btnLabot3.Name = "btnLabot3"
        Me.btnLabot3.TabIndex = 52
        '
        'btnDzest3
        '
        Me.btnDzest3.Location = New System.Drawing.Point(146, 228)
        Me.btnDzest3.Size = New System.Drawing.Size(64, 26)
        Me.btnDzest3.Text = "Dzēst"
        Me.btnDzest3.UseVisualStyleBackColor = True
        Me.btnDzest3.Name = "btnDzest3"
        Me.btnDzest3.TabIndex = 53
        '
        'frmdarbinieks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 600)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtTeritorija)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtGramatinasReg)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtGramatinasNr)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtProfKods)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtAmats)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.numStundasLikme)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.numAlga)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.chkAktivs)
        Me.Controls.Add(Me.txtKonts)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtBanka)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTelefons)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtEpasts)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtIndekss)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPilseta)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtIela)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPK)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUzvards)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtVards)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Name = "frmdarbinieks"
        Me.Text = "Darbinieku kartītes"
        CType(Me.numAlga, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStundasLikme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGridAlgaNodGramatina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGridPrognNeapliekMinimums, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGridVSAOIStatuss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonJauns As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSaglabat As System.Windows.Forms.ToolStripButton
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtVards As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUzvards As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPK As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIela As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPilseta As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIndekss As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEpasts As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTelefons As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBanka As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtKonts As System.Windows.Forms.TextBox
    Friend WithEvents chkAktivs As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents numAlga As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents numStundasLikme As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAmats As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtProfKods As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtGramatinasNr As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtGramatinasReg As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtTeritorija As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents IGridAlgaNodGramatina As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents btnJauns1 As System.Windows.Forms.Button
    Friend WithEvents btnLabot1 As System.Windows.Forms.Button
    Friend WithEvents btnDzest1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents IGridPrognNeapliekMinimums As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents btnJauns2 As System.Windows.Forms.Button
    Friend WithEvents btnLabot2 As System.Windows.Forms.Button
    Friend WithEvents btnDzest2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents IGridVSAOIStatuss As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents btnJauns3 As System.Windows.Forms.Button
    Friend WithEvents btnLabot3 As System.Windows.Forms.Button
    Friend WithEvents btnDzest3 As System.Windows.Forms.Button
End Class
