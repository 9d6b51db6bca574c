<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatuImportsNoUniFiedPost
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.PašuID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RekVeids = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datums = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dokuments = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DokNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Partneris = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RegNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PVNNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PVNlikme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Summa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PVN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaArPVN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valūta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(224, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(413, 41)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Ielādēt XML datnu sarakstu"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(7, 448)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(185, 33)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Saglabāt"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.LinkLabel1.Location = New System.Drawing.Point(785, 468)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(159, 16)
        Me.LinkLabel1.TabIndex = 6
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "https://www.unifiedpost.lv"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PašuID, Me.RekVeids, Me.Datums, Me.Dokuments, Me.DokNr, Me.Partneris, Me.RegNr, Me.PVNNr, Me.Tax, Me.PVNlikme, Me.Summa, Me.PVN, Me.SummaArPVN, Me.Valūta})
        Me.DataGridView1.Location = New System.Drawing.Point(5, 59)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 20
        Me.DataGridView1.Size = New System.Drawing.Size(1152, 383)
        Me.DataGridView1.TabIndex = 7
        '
        'PašuID
        '
        Me.PašuID.HeaderText = "Reģ.Nr."
        Me.PašuID.MinimumWidth = 10
        Me.PašuID.Name = "PašuID"
        Me.PašuID.ReadOnly = True
        Me.PašuID.Width = 70
        '
        'RekVeids
        '
        Me.RekVeids.HeaderText = "Rēķ. veids"
        Me.RekVeids.MaxInputLength = 255
        Me.RekVeids.MinimumWidth = 15
        Me.RekVeids.Name = "RekVeids"
        Me.RekVeids.Width = 70
        '
        'Datums
        '
        DataGridViewCellStyle1.Format = "dd.MM.yyyy"
        DataGridViewCellStyle1.NullValue = "{null}"
        Me.Datums.DefaultCellStyle = DataGridViewCellStyle1
        Me.Datums.HeaderText = "Datums"
        Me.Datums.MaxInputLength = 16
        Me.Datums.MinimumWidth = 10
        Me.Datums.Name = "Datums"
        Me.Datums.ReadOnly = True
        Me.Datums.Width = 70
        '
        'Dokuments
        '
        Me.Dokuments.HeaderText = "Dokuments"
        Me.Dokuments.MaxInputLength = 255
        Me.Dokuments.MinimumWidth = 10
        Me.Dokuments.Name = "Dokuments"
        Me.Dokuments.Width = 75
        '
        'DokNr
        '
        Me.DokNr.HeaderText = "Dok.Nr."
        Me.DokNr.MaxInputLength = 255
        Me.DokNr.MinimumWidth = 10
        Me.DokNr.Name = "DokNr"
        Me.DokNr.Width = 80
        '
        'Partneris
        '
        Me.Partneris.HeaderText = "Partneris"
        Me.Partneris.MaxInputLength = 255
        Me.Partneris.MinimumWidth = 10
        Me.Partneris.Name = "Partneris"
        Me.Partneris.ReadOnly = True
        '
        'RegNr
        '
        Me.RegNr.HeaderText = "Reģ. Nr."
        Me.RegNr.MinimumWidth = 10
        Me.RegNr.Name = "RegNr"
        Me.RegNr.ReadOnly = True
        '
        'PVNNr
        '
        Me.PVNNr.HeaderText = "PVN Nr."
        Me.PVNNr.MinimumWidth = 10
        Me.PVNNr.Name = "PVNNr"
        Me.PVNNr.ReadOnly = True
        '
        'Tax
        '
        Me.Tax.HeaderText = "Tax"
        Me.Tax.MinimumWidth = 10
        Me.Tax.Name = "Tax"
        Me.Tax.ReadOnly = True
        Me.Tax.Visible = False
        Me.Tax.Width = 40
        '
        'PVNlikme
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PVNlikme.DefaultCellStyle = DataGridViewCellStyle2
        Me.PVNlikme.HeaderText = "PVN likme"
        Me.PVNlikme.MinimumWidth = 10
        Me.PVNlikme.Name = "PVNlikme"
        Me.PVNlikme.ReadOnly = True
        Me.PVNlikme.Visible = False
        Me.PVNlikme.Width = 40
        '
        'Summa
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle3.Format = "0.00"
        DataGridViewCellStyle3.NullValue = "{null}"
        Me.Summa.DefaultCellStyle = DataGridViewCellStyle3
        Me.Summa.HeaderText = "Summa"
        Me.Summa.MinimumWidth = 10
        Me.Summa.Name = "Summa"
        Me.Summa.ReadOnly = True
        Me.Summa.Width = 75
        '
        'PVN
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle4.Format = "0.00"
        DataGridViewCellStyle4.NullValue = "{null}"
        Me.PVN.DefaultCellStyle = DataGridViewCellStyle4
        Me.PVN.HeaderText = "PVN"
        Me.PVN.MinimumWidth = 10
        Me.PVN.Name = "PVN"
        Me.PVN.ReadOnly = True
        Me.PVN.Width = 60
        '
        'SummaArPVN
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle5.Format = "0.00"
        DataGridViewCellStyle5.NullValue = "{null}"
        Me.SummaArPVN.DefaultCellStyle = DataGridViewCellStyle5
        Me.SummaArPVN.HeaderText = "Summa ar PVN"
        Me.SummaArPVN.MinimumWidth = 10
        Me.SummaArPVN.Name = "SummaArPVN"
        Me.SummaArPVN.ReadOnly = True
        Me.SummaArPVN.Width = 80
        '
        'Valūta
        '
        Me.Valūta.HeaderText = "Valūta"
        Me.Valūta.Name = "Valūta"
        Me.Valūta.ReadOnly = True
        Me.Valūta.Width = 50
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(962, 448)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(185, 33)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Uzstādījumi"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.LinkLabel2.Location = New System.Drawing.Point(635, 448)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(309, 16)
        Me.LinkLabel2.TabIndex = 9
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "https://www.banqup.lv/uznemumiem/lespejas/rekini"
        '
        'frmDatuImportsNoUniFiedPost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1159, 493)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDatuImportsNoUniFiedPost"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-rēķinu imports no UniFiedPost sistēmas"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PašuID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RekVeids As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datums As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dokuments As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DokNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Partneris As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RegNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PVNNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PVNlikme As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Summa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PVN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SummaArPVN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Valūta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel


End Class
