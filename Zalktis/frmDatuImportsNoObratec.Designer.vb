<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatuImportsNoObratec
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAdrese = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtKods = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAtslega = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDebets = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtKredits = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPVNDebets = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPVNKredits = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Dgv = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.Dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pakalpojuma adrese (URL)"
        '
        'txtAdrese
        '
        Me.txtAdrese.Location = New System.Drawing.Point(185, 12)
        Me.txtAdrese.Name = "txtAdrese"
        Me.txtAdrese.Size = New System.Drawing.Size(300, 22)
        Me.txtAdrese.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Klienta kods"
        '
        'txtKods
        '
        Me.txtKods.Location = New System.Drawing.Point(185, 40)
        Me.txtKods.Name = "txtKods"
        Me.txtKods.Size = New System.Drawing.Size(300, 22)
        Me.txtKods.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Klienta atslēga"
        '
        'txtAtslega
        '
        Me.txtAtslega.Location = New System.Drawing.Point(185, 68)
        Me.txtAtslega.Name = "txtAtslega"
        Me.txtAtslega.Size = New System.Drawing.Size(300, 22)
        Me.txtAtslega.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(520, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Debets (pircēji)"
        '
        'txtDebets
        '
        Me.txtDebets.Location = New System.Drawing.Point(672, 12)
        Me.txtDebets.Name = "txtDebets"
        Me.txtDebets.Size = New System.Drawing.Size(110, 22)
        Me.txtDebets.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(520, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Kredīts (ieņēmumi)"
        '
        'txtKredits
        '
        Me.txtKredits.Location = New System.Drawing.Point(672, 40)
        Me.txtKredits.Name = "txtKredits"
        Me.txtKredits.Size = New System.Drawing.Size(110, 22)
        Me.txtKredits.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(520, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "PVN debets"
        '
        'txtPVNDebets
        '
        Me.txtPVNDebets.Location = New System.Drawing.Point(672, 68)
        Me.txtPVNDebets.Name = "txtPVNDebets"
        Me.txtPVNDebets.Size = New System.Drawing.Size(110, 22)
        Me.txtPVNDebets.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(520, 99)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "PVN kredīts"
        '
        'txtPVNKredits
        '
        Me.txtPVNKredits.Location = New System.Drawing.Point(672, 96)
        Me.txtPVNKredits.Name = "txtPVNKredits"
        Me.txtPVNKredits.Size = New System.Drawing.Size(110, 22)
        Me.txtPVNKredits.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 20)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Rēķini, mainīti kopš"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(185, 96)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(130, 22)
        Me.DateTimePicker1.TabIndex = 15
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(330, 97)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(180, 22)
        Me.CheckBox1.TabIndex = 16
        Me.CheckBox1.Text = "Tikai atvērtie rēķini"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 130)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(473, 31)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Rēķinu nolasīšana no Obratec"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Dgv
        '
        Me.Dgv.AllowUserToAddRows = False
        Me.Dgv.AllowUserToDeleteRows = False
        Me.Dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv.Location = New System.Drawing.Point(12, 170)
        Me.Dgv.Name = "Dgv"
        Me.Dgv.ReadOnly = True
        Me.Dgv.Size = New System.Drawing.Size(770, 300)
        Me.Dgv.TabIndex = 18
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(12, 478)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(185, 31)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "Saglabāt"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmDatuImportsNoObratec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 516)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Dgv)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPVNKredits)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtPVNDebets)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtKredits)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDebets)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtAtslega)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtKods)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAdrese)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDatuImportsNoObratec"
        Me.Text = "Datu imports no Obratec"
        CType(Me.Dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAdrese As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtKods As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAtslega As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDebets As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtKredits As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPVNDebets As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPVNKredits As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
