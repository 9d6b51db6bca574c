<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatuImportsNoEstonia12xml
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DueDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RekTips = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datums = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dokuments = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DokNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pardevejs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PardevejsRegNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PardevejsPVNNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pircejs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RegNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PVNNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Summa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PVN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummaArPVN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valuta = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Button2.Location = New System.Drawing.Point(7, 480)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(185, 33)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Saglabāt"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(100, 23)
        Me.LinkLabel1.TabIndex = 9
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.DueDate, Me.RekTips, Me.Datums, Me.Dokuments, Me.DokNr, Me.Pardevejs, Me.PardevejsRegNr, Me.PardevejsPVNNr, Me.Pircejs, Me.RegNr, Me.PVNNr, Me.Summa, Me.PVN, Me.SummaArPVN, Me.Valuta})
        Me.DataGridView1.Location = New System.Drawing.Point(7, 60)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersWidth = 20
        Me.DataGridView1.Size = New System.Drawing.Size(1122, 414)
        Me.DataGridView1.TabIndex = 7
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(932, 480)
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
        'DueDate
        '
        Me.DueDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DueDate.HeaderText = "DueDate"
        Me.DueDate.MinimumWidth = 2
        Me.DueDate.Name = "DueDate"
        Me.DueDate.ReadOnly = True
        Me.DueDate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DueDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DueDate.Width = 2
        '
        'RekTips
        '
        Me.RekTips.HeaderText = "Rēķ. tips"
        Me.RekTips.MaxInputLength = 100
        Me.RekTips.Name = "RekTips"
        Me.RekTips.ReadOnly = True
        Me.RekTips.Width = 50
        '
        'Datums
        '
        DataGridViewCellStyle11.Format = "dd.MM.yyyy"
        DataGridViewCellStyle11.NullValue = "{null}"
        Me.Datums.DefaultCellStyle = DataGridViewCellStyle11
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
        Me.Dokuments.ReadOnly = True
        Me.Dokuments.Width = 75
        '
        'DokNr
        '
        Me.DokNr.HeaderText = "Dok.Nr."
        Me.DokNr.MinimumWidth = 10
        Me.DokNr.Name = "DokNr"
        Me.DokNr.ReadOnly = True
        Me.DokNr.Width = 70
        '
        'Pardevejs
        '
        Me.Pardevejs.HeaderText = "Pārdevējs"
        Me.Pardevejs.Name = "Pardevejs"
        Me.Pardevejs.ReadOnly = True
        '
        'PardevejsRegNr
        '
        Me.PardevejsRegNr.HeaderText = "Pārd.reg.Nr."
        Me.PardevejsRegNr.Name = "PardevejsRegNr"
        Me.PardevejsRegNr.ReadOnly = True
        Me.PardevejsRegNr.Width = 90
        '
        'PardevejsPVNNr
        '
        Me.PardevejsPVNNr.HeaderText = "Pārdev.PVN.Nr."
        Me.PardevejsPVNNr.Name = "PardevejsPVNNr"
        Me.PardevejsPVNNr.ReadOnly = True
        Me.PardevejsPVNNr.Width = 5
        '
        'Pircejs
        '
        Me.Pircejs.HeaderText = "Pircējs"
        Me.Pircejs.MinimumWidth = 10
        Me.Pircejs.Name = "Pircejs"
        Me.Pircejs.ReadOnly = True
        '
        'RegNr
        '
        Me.RegNr.HeaderText = "Reģ. Nr."
        Me.RegNr.MinimumWidth = 10
        Me.RegNr.Name = "RegNr"
        Me.RegNr.ReadOnly = True
        Me.RegNr.Width = 90
        '
        'PVNNr
        '
        Me.PVNNr.HeaderText = "PVN Nr."
        Me.PVNNr.MinimumWidth = 10
        Me.PVNNr.Name = "PVNNr"
        Me.PVNNr.ReadOnly = True
        Me.PVNNr.Width = 90
        '
        'Summa
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle12.Format = "0.00"
        DataGridViewCellStyle12.NullValue = "{null}"
        Me.Summa.DefaultCellStyle = DataGridViewCellStyle12
        Me.Summa.HeaderText = "Summa"
        Me.Summa.MinimumWidth = 10
        Me.Summa.Name = "Summa"
        Me.Summa.ReadOnly = True
        Me.Summa.Width = 75
        '
        'PVN
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle13.Format = "0.00"
        DataGridViewCellStyle13.NullValue = "{null}"
        Me.PVN.DefaultCellStyle = DataGridViewCellStyle13
        Me.PVN.HeaderText = "PVN"
        Me.PVN.MinimumWidth = 10
        Me.PVN.Name = "PVN"
        Me.PVN.ReadOnly = True
        Me.PVN.Width = 60
        '
        'SummaArPVN
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle14.Format = "0.00"
        DataGridViewCellStyle14.NullValue = "{null}"
        Me.SummaArPVN.DefaultCellStyle = DataGridViewCellStyle14
        Me.SummaArPVN.HeaderText = "Summa ar PVN"
        Me.SummaArPVN.MinimumWidth = 10
        Me.SummaArPVN.Name = "SummaArPVN"
        Me.SummaArPVN.ReadOnly = True
        Me.SummaArPVN.Width = 80
        '
        'Valuta
        '
        Me.Valuta.HeaderText = "Valūta"
        Me.Valuta.Name = "Valuta"
        Me.Valuta.ReadOnly = True
        Me.Valuta.Width = 45
        '
        'frmDatuImportsNoEstonia12xml
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1129, 525)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDatuImportsNoEstonia12xml"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Digitalizēto rēķinu imports no CostPocket  (xml fails Igaunijas e-rēķina versija" &
    " 1.2 formātā)"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button3 As Button
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents DueDate As DataGridViewTextBoxColumn
    Friend WithEvents RekTips As DataGridViewTextBoxColumn
    Friend WithEvents Datums As DataGridViewTextBoxColumn
    Friend WithEvents Dokuments As DataGridViewTextBoxColumn
    Friend WithEvents DokNr As DataGridViewTextBoxColumn
    Friend WithEvents Pardevejs As DataGridViewTextBoxColumn
    Friend WithEvents PardevejsRegNr As DataGridViewTextBoxColumn
    Friend WithEvents PardevejsPVNNr As DataGridViewTextBoxColumn
    Friend WithEvents Pircejs As DataGridViewTextBoxColumn
    Friend WithEvents RegNr As DataGridViewTextBoxColumn
    Friend WithEvents PVNNr As DataGridViewTextBoxColumn
    Friend WithEvents Summa As DataGridViewTextBoxColumn
    Friend WithEvents PVN As DataGridViewTextBoxColumn
    Friend WithEvents SummaArPVN As DataGridViewTextBoxColumn
    Friend WithEvents Valuta As DataGridViewTextBoxColumn
End Class
