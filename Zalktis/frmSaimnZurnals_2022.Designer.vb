<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSaimnZurnals_2022
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MDIParent = frmMain
		frmMain.Show
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents Command1 As System.Windows.Forms.Button
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.Command1 = New System.Windows.Forms.Button()
    Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
    Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
    Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
    Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.Button8 = New System.Windows.Forms.Button()
    Me.Button7 = New System.Windows.Forms.Button()
    Me.Button2 = New System.Windows.Forms.Button()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.CBgads = New System.Windows.Forms.ComboBox()
    Me.CBmenesis = New System.Windows.Forms.ComboBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
    CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TableLayoutPanel1.SuspendLayout()
    Me.FlowLayoutPanel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'Command1
    '
    Me.Command1.BackColor = System.Drawing.SystemColors.Control
    Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Command1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Command1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
    Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Command1.Location = New System.Drawing.Point(342, 3)
    Me.Command1.Name = "Command1"
    Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Command1.Size = New System.Drawing.Size(144, 27)
    Me.Command1.TabIndex = 2
    Me.Command1.Text = "Aprēķināt"
    Me.Command1.UseVisualStyleBackColor = False
    '
    'IGrid1
    '
    Me.IGrid1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.IGrid1.DefaultCol.CellStyle = Me.IGrid1DefaultCellStyle
    Me.IGrid1.DefaultCol.ColHdrStyle = Me.IGrid1DefaultColHdrStyle
    Me.IGrid1.Location = New System.Drawing.Point(4, 44)
    Me.IGrid1.Name = "IGrid1"
    Me.IGrid1.Size = New System.Drawing.Size(902, 430)
    Me.IGrid1.TabIndex = 4
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.TableLayoutPanel1.ColumnCount = 3
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.Button1, 2, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.Button8, 1, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.Button7, 0, 0)
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 480)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 1
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(481, 36)
    Me.TableLayoutPanel1.TabIndex = 32
    '
    'Button1
    '
    Me.Button1.BackColor = System.Drawing.SystemColors.Control
    Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
    Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
    Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button1.Image = ikonas.PrintPreviewHS
    Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Button1.Location = New System.Drawing.Point(243, 3)
    Me.Button1.Name = "Button1"
    Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Button1.Size = New System.Drawing.Size(183, 27)
    Me.Button1.TabIndex = 5
    Me.Button1.Text = "Drukāt 2 daļās"
    Me.Button1.UseVisualStyleBackColor = False
    '
    'Button8
    '
    Me.Button8.BackColor = System.Drawing.SystemColors.Control
    Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
    Me.Button8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Button8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
    Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
    Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button8.Image = ikonas.PrintPreviewHS
    Me.Button8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Button8.Location = New System.Drawing.Point(123, 3)
    Me.Button8.Name = "Button8"
    Me.Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Button8.Size = New System.Drawing.Size(109, 27)
    Me.Button8.TabIndex = 4
    Me.Button8.Text = "Drukāt"
    Me.Button8.UseVisualStyleBackColor = False
    '
    'Button7
    '
    Me.Button7.BackColor = System.Drawing.SystemColors.Control
    Me.Button7.Cursor = System.Windows.Forms.Cursors.Default
    Me.Button7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Button7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
    Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
    Me.Button7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button7.Image = ikonas.Edit_UndoHS
    Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Button7.Location = New System.Drawing.Point(3, 3)
    Me.Button7.Name = "Button7"
    Me.Button7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Button7.Size = New System.Drawing.Size(109, 27)
    Me.Button7.TabIndex = 3
    Me.Button7.Text = "Iziet"
    Me.Button7.UseVisualStyleBackColor = False
    '
    'Button2
    '
    Me.Button2.BackColor = System.Drawing.SystemColors.Control
    Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
    Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
    Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button2.Image = ikonas.PrintPreviewHS
    Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Button2.Location = New System.Drawing.Point(123, 3)
    Me.Button2.Name = "Button2"
    Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Button2.Size = New System.Drawing.Size(114, 27)
    Me.Button2.TabIndex = 5
    Me.Button2.Text = "Drukāt 2 daļās"
    Me.Button2.UseVisualStyleBackColor = False
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(3, 3)
    Me.Label2.Margin = New System.Windows.Forms.Padding(3)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(54, 16)
    Me.Label2.TabIndex = 6
    Me.Label2.Text = "Periods:"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'CBgads
    '
    Me.CBgads.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CBgads.FormattingEnabled = True
    Me.CBgads.Location = New System.Drawing.Point(63, 3)
    Me.CBgads.Name = "CBgads"
    Me.CBgads.Size = New System.Drawing.Size(102, 24)
    Me.CBgads.TabIndex = 7
    '
    'CBmenesis
    '
    Me.CBmenesis.BackColor = System.Drawing.SystemColors.Window
    Me.CBmenesis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CBmenesis.FormattingEnabled = True
    Me.CBmenesis.Location = New System.Drawing.Point(199, 3)
    Me.CBmenesis.MaxDropDownItems = 13
    Me.CBmenesis.Name = "CBmenesis"
    Me.CBmenesis.Size = New System.Drawing.Size(137, 24)
    Me.CBmenesis.TabIndex = 8
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(171, 3)
    Me.Label3.Margin = New System.Windows.Forms.Padding(3)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(22, 16)
    Me.Label3.TabIndex = 34
    Me.Label3.Text = ".g."
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'FlowLayoutPanel1
    '
    Me.FlowLayoutPanel1.AllowDrop = True
    Me.FlowLayoutPanel1.AutoSize = True
    Me.FlowLayoutPanel1.Controls.Add(Me.Label2)
    Me.FlowLayoutPanel1.Controls.Add(Me.CBgads)
    Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
    Me.FlowLayoutPanel1.Controls.Add(Me.CBmenesis)
    Me.FlowLayoutPanel1.Controls.Add(Me.Command1)
    Me.FlowLayoutPanel1.Location = New System.Drawing.Point(5, 5)
    Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
    Me.FlowLayoutPanel1.Size = New System.Drawing.Size(599, 33)
    Me.FlowLayoutPanel1.TabIndex = 34
    Me.FlowLayoutPanel1.WrapContents = False
    '
    'frmSaimnZurnals_2022
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(912, 522)
    Me.Controls.Add(Me.FlowLayoutPanel1)
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.Controls.Add(Me.IGrid1)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
    Me.KeyPreview = True
    Me.Location = New System.Drawing.Point(4, 23)
    Me.Name = "frmSaimnZurnals_2022"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "IIN maksātāja saimnieciskās darbības ieņēmumu un izdevumu uzskaites žurnāls (no " &
        "2022.g.)"
    CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.FlowLayoutPanel1.ResumeLayout(False)
    Me.FlowLayoutPanel1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents Button7 As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBgads As System.Windows.Forms.ComboBox
    Friend WithEvents CBmenesis As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As Label
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
#End Region
End Class
