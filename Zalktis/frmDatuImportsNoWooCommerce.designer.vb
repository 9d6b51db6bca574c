<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDatuImportsNoWooCommerce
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datums = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dokuments = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DokNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Partneris = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RegNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PVNNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Paskaidrojums = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Summa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PVNLikme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PVN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaArPVN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(209, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(413, 41)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "XML datnes izvēle datu importēšanai"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(7, 413)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(185, 33)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Saglabāt"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Datums, Me.Dokuments, Me.DokNr, Me.Partneris, Me.RegNr, Me.PVNNr, Me.Paskaidrojums, Me.Summa, Me.PVNLikme, Me.PVN, Me.SummaArPVN})
        Me.DataGridView1.Location = New System.Drawing.Point(5, 60)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 20
        Me.DataGridView1.Size = New System.Drawing.Size(965, 347)
        Me.DataGridView1.TabIndex = 7
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(775, 413)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(185, 33)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Uzstādījumi"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.MinimumWidth = 10
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 25
        '
        'Datums
        '
        DataGridViewCellStyle1.Format = "dd.MM.yyyy"
        DataGridViewCellStyle1.NullValue = "{null}"
        Me.Datums.DefaultCellStyle = DataGridViewCellStyle1
        Me.Datums.HeaderText = "Datums"
        Me.Datums.MinimumWidth = 10
        Me.Datums.Name = "Datums"
        Me.Datums.ReadOnly = True
        Me.Datums.Width = 70
        '
        'Dokuments
        '
        Me.Dokuments.HeaderText = "Dokuments"
        Me.Dokuments.MinimumWidth = 10
        Me.Dokuments.Name = "Dokuments"
        Me.Dokuments.Width = 75
        '
        'DokNr
        '
        Me.DokNr.HeaderText = "Dok.Nr."
        Me.DokNr.MinimumWidth = 10
        Me.DokNr.Name = "DokNr"
        '
        'Partneris
        '
        Me.Partneris.HeaderText = "Partneris"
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
        'Paskaidrojums
        '
        Me.Paskaidrojums.HeaderText = "Paskaidrojums"
        Me.Paskaidrojums.MinimumWidth = 10
        Me.Paskaidrojums.Name = "Paskaidrojums"
        Me.Paskaidrojums.ReadOnly = True
        '
        'Summa
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle2.Format = "0.00"
        DataGridViewCellStyle2.NullValue = "{null}"
        Me.Summa.DefaultCellStyle = DataGridViewCellStyle2
        Me.Summa.HeaderText = "Summa"
        Me.Summa.MinimumWidth = 10
        Me.Summa.Name = "Summa"
        Me.Summa.ReadOnly = True
        Me.Summa.Width = 75
        '
        'PVNLikme
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle3.Format = "0.0"
        DataGridViewCellStyle3.NullValue = "{null}"
        Me.PVNLikme.DefaultCellStyle = DataGridViewCellStyle3
        Me.PVNLikme.HeaderText = "PVN likme"
        Me.PVNLikme.MinimumWidth = 10
        Me.PVNLikme.Name = "PVNLikme"
        Me.PVNLikme.ReadOnly = True
        Me.PVNLikme.Width = 65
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
        'frmDatuImportsNoWooCommerce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(972, 458)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDatuImportsNoWooCommerce"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Izpildīto pasūtījumu imports no WooCommerce"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button3 As Button
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Datums As DataGridViewTextBoxColumn
    Friend WithEvents Dokuments As DataGridViewTextBoxColumn
    Friend WithEvents DokNr As DataGridViewTextBoxColumn
    Friend WithEvents Partneris As DataGridViewTextBoxColumn
    Friend WithEvents RegNr As DataGridViewTextBoxColumn
    Friend WithEvents PVNNr As DataGridViewTextBoxColumn
    Friend WithEvents Paskaidrojums As DataGridViewTextBoxColumn
    Friend WithEvents Summa As DataGridViewTextBoxColumn
    Friend WithEvents PVNLikme As DataGridViewTextBoxColumn
    Friend WithEvents PVN As DataGridViewTextBoxColumn
    Friend WithEvents SummaArPVN As DataGridViewTextBoxColumn
End Class
