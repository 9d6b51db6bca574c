Imports Zalktis
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreksaraksti
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents cbx_Agent As System.Windows.Forms.ComboBox
    Public DialogFileOpen As System.Windows.Forms.OpenFileDialog
    Public DialogFileSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cbx_InvoicesTypes As System.Windows.Forms.ComboBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cbx_Agent = New System.Windows.Forms.ComboBox()
        Me.DialogFileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.DialogFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.cbx_InvoicesTypes = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.igr_InvoiceTable = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid1RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.igr_Klients = New TenTec.Windows.iGridLib.iGrid()
        Me.IGrid2DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.IGrid2DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle(True)
        Me.IGrid2RowTextColCellStyle = New TenTec.Windows.iGridLib.iGCellStyle(True)
        Me.cbx_Project = New System.Windows.Forms.ComboBox()
        Me.btn_New = New System.Windows.Forms.Button()
        Me.CMenuS_New = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_New_Rekins = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_New_UnivRekins = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_Edit = New System.Windows.Forms.Button()
        Me.btn_Copy = New System.Windows.Forms.Button()
        Me.btn_Storno = New System.Windows.Forms.Button()
        Me.btn_FileExport = New System.Windows.Forms.Button()
        Me.btn_FastPrint = New System.Windows.Forms.Button()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.CMenuS_Print = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_RekSarArDaudzumiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Manu_RekSaraskstsArApmaksasDatumiem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_RekinuSaraksts = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMenuS_FileExport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_IzverstaisRekSarakstsxls = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_RekinuSarakstsxls = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_AgentuApgrozijums = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_AtzimetoRekEksportsUzUnifiedPost = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CMenuS_ERekini = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cms_EInvoice_ImportFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.cms_EInvoice_ExportFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.cms_EInvoice_SendEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.cms_EInvoice_SendEmailWithpdf = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame1.SuspendLayout()
        CType(Me.igr_InvoiceTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.igr_Klients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMenuS_New.SuspendLayout()
        Me.CMenuS_Print.SuspendLayout()
        Me.CMenuS_FileExport.SuspendLayout()
        Me.CMenuS_ERekini.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbx_Agent
        '
        Me.cbx_Agent.BackColor = System.Drawing.SystemColors.Window
        Me.cbx_Agent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbx_Agent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_Agent.DropDownWidth = 250
        Me.cbx_Agent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbx_Agent.Location = New System.Drawing.Point(538, 34)
        Me.cbx_Agent.Name = "cbx_Agent"
        Me.cbx_Agent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbx_Agent.Size = New System.Drawing.Size(183, 24)
        Me.cbx_Agent.TabIndex = 27
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(482, 65)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(239, 34)
        Me.Command4.TabIndex = 9
        Me.Command4.Text = "Parādīt !"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Check2)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(368, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(105, 78)
        Me.Frame1.TabIndex = 6
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Dokumenti"
        '
        'Check2
        '
        Me.Check2.BackColor = System.Drawing.SystemColors.Control
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(8, 51)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(97, 17)
        Me.Check2.TabIndex = 8
        Me.Check2.Text = "Nekontēti"
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(8, 26)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(97, 17)
        Me.Check1.TabIndex = 7
        Me.Check1.Text = "Kontēti"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'cbx_InvoicesTypes
        '
        Me.cbx_InvoicesTypes.BackColor = System.Drawing.SystemColors.Window
        Me.cbx_InvoicesTypes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbx_InvoicesTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_InvoicesTypes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbx_InvoicesTypes.Location = New System.Drawing.Point(88, 4)
        Me.cbx_InvoicesTypes.Name = "cbx_InvoicesTypes"
        Me.cbx_InvoicesTypes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbx_InvoicesTypes.Size = New System.Drawing.Size(273, 24)
        Me.cbx_InvoicesTypes.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(479, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 18)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Aģents:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(479, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(105, 18)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Projekts"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(89, 27)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Klients:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(81, 27)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Periodā no:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(197, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 27)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "līdz"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Dokumenti:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(88, 55)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(105, 23)
        Me.DateTimePicker1.TabIndex = 28
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd.MM.yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(240, 55)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(121, 23)
        Me.DateTimePicker2.TabIndex = 29
        '
        'igr_InvoiceTable
        '
        Me.igr_InvoiceTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.igr_InvoiceTable.DefaultCol.CellStyle = Me.IGrid1DefaultCellStyle
        Me.igr_InvoiceTable.DefaultCol.ColHdrStyle = Me.IGrid1DefaultColHdrStyle
        Me.igr_InvoiceTable.Location = New System.Drawing.Point(8, 106)
        Me.igr_InvoiceTable.Name = "igr_InvoiceTable"
        Me.igr_InvoiceTable.Size = New System.Drawing.Size(929, 424)
        Me.igr_InvoiceTable.TabIndex = 30
        '
        'igr_Klients
        '
        Me.igr_Klients.DefaultCol.CellStyle = Me.IGrid2DefaultCellStyle
        Me.igr_Klients.DefaultCol.ColHdrStyle = Me.IGrid2DefaultColHdrStyle
        Me.igr_Klients.Location = New System.Drawing.Point(88, 30)
        Me.igr_Klients.Name = "igr_Klients"
        Me.igr_Klients.Size = New System.Drawing.Size(273, 26)
        Me.igr_Klients.TabIndex = 32
        '
        'cbx_Project
        '
        Me.cbx_Project.DropDownWidth = 250
        Me.cbx_Project.FormattingEnabled = True
        Me.cbx_Project.Location = New System.Drawing.Point(538, 5)
        Me.cbx_Project.MaxDropDownItems = 15
        Me.cbx_Project.Name = "cbx_Project"
        Me.cbx_Project.Size = New System.Drawing.Size(183, 24)
        Me.cbx_Project.TabIndex = 34
        '
        'btn_New
        '
        Me.btn_New.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_New.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_New.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_New.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_New.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_New.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.btn_New.Location = New System.Drawing.Point(9, 536)
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(100, 32)
        Me.btn_New.TabIndex = 68
        Me.btn_New.Text = "Jauns"
        Me.btn_New.UseVisualStyleBackColor = True
        '
        'CMenuS_New
        '
        Me.CMenuS_New.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.CMenuS_New.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_New_Rekins, Me.Menu_New_UnivRekins})
        Me.CMenuS_New.Name = "CMenuS_New"
        Me.CMenuS_New.Size = New System.Drawing.Size(181, 48)
        '
        'Menu_New_Rekins
        '
        Me.Menu_New_Rekins.Name = "Menu_New_Rekins"
        Me.Menu_New_Rekins.Size = New System.Drawing.Size(180, 22)
        Me.Menu_New_Rekins.Text = "Rēķins"
        '
        'Menu_New_UnivRekins
        '
        Me.Menu_New_UnivRekins.Name = "Menu_New_UnivRekins"
        Me.Menu_New_UnivRekins.Size = New System.Drawing.Size(180, 22)
        Me.Menu_New_UnivRekins.Text = "Universālais rēķins"
        '
        'btn_Edit
        '
        Me.btn_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Edit.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Edit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Edit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.btn_Edit.Location = New System.Drawing.Point(115, 536)
        Me.btn_Edit.Name = "btn_Edit"
        Me.btn_Edit.Size = New System.Drawing.Size(100, 32)
        Me.btn_Edit.TabIndex = 69
        Me.btn_Edit.Text = "Labot"
        Me.btn_Edit.UseVisualStyleBackColor = True
        '
        'btn_Copy
        '
        Me.btn_Copy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Copy.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Copy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Copy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_Copy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Copy.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.btn_Copy.Location = New System.Drawing.Point(221, 536)
        Me.btn_Copy.Name = "btn_Copy"
        Me.btn_Copy.Size = New System.Drawing.Size(100, 32)
        Me.btn_Copy.TabIndex = 70
        Me.btn_Copy.Text = "Kopēt"
        Me.btn_Copy.UseVisualStyleBackColor = True
        '
        'btn_Storno
        '
        Me.btn_Storno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Storno.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Storno.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Storno.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_Storno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Storno.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.btn_Storno.Location = New System.Drawing.Point(327, 536)
        Me.btn_Storno.Name = "btn_Storno"
        Me.btn_Storno.Size = New System.Drawing.Size(100, 32)
        Me.btn_Storno.TabIndex = 71
        Me.btn_Storno.Text = "Stornēt"
        Me.btn_Storno.UseVisualStyleBackColor = True
        '
        'btn_FileExport
        '
        Me.btn_FileExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_FileExport.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_FileExport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_FileExport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_FileExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_FileExport.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.btn_FileExport.Location = New System.Drawing.Point(645, 536)
        Me.btn_FileExport.Name = "btn_FileExport"
        Me.btn_FileExport.Size = New System.Drawing.Size(100, 32)
        Me.btn_FileExport.TabIndex = 72
        Me.btn_FileExport.Text = "Eksports"
        Me.btn_FileExport.UseVisualStyleBackColor = True
        '
        'btn_FastPrint
        '
        Me.btn_FastPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_FastPrint.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_FastPrint.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_FastPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_FastPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_FastPrint.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.btn_FastPrint.Location = New System.Drawing.Point(539, 536)
        Me.btn_FastPrint.Name = "btn_FastPrint"
        Me.btn_FastPrint.Size = New System.Drawing.Size(100, 32)
        Me.btn_FastPrint.TabIndex = 73
        Me.btn_FastPrint.Text = "Ātri drukāt"
        Me.btn_FastPrint.UseVisualStyleBackColor = True
        '
        'btn_Print
        '
        Me.btn_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Print.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Print.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Print.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_Print.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Print.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.btn_Print.Location = New System.Drawing.Point(433, 536)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(100, 32)
        Me.btn_Print.TabIndex = 74
        Me.btn_Print.Text = "Drukāt"
        Me.btn_Print.UseVisualStyleBackColor = True
        '
        'CMenuS_Print
        '
        Me.CMenuS_Print.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.CMenuS_Print.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_RekSarArDaudzumiem, Me.Manu_RekSaraskstsArApmaksasDatumiem, Me.Menu_RekinuSaraksts})
        Me.CMenuS_Print.Name = "CMenuS_Print"
        Me.CMenuS_Print.Size = New System.Drawing.Size(303, 70)
        '
        'Menu_RekSarArDaudzumiem
        '
        Me.Menu_RekSarArDaudzumiem.Name = "Menu_RekSarArDaudzumiem"
        Me.Menu_RekSarArDaudzumiem.Size = New System.Drawing.Size(302, 22)
        Me.Menu_RekSarArDaudzumiem.Text = "Izvērsts rēķinu saraksts ar daudzumiem"
        '
        'Manu_RekSaraskstsArApmaksasDatumiem
        '
        Me.Manu_RekSaraskstsArApmaksasDatumiem.Name = "Manu_RekSaraskstsArApmaksasDatumiem"
        Me.Manu_RekSaraskstsArApmaksasDatumiem.Size = New System.Drawing.Size(302, 22)
        Me.Manu_RekSaraskstsArApmaksasDatumiem.Text = "Rēķinu saraksts ar apmaksas termiņiem"
        '
        'Menu_RekinuSaraksts
        '
        Me.Menu_RekinuSaraksts.Name = "Menu_RekinuSaraksts"
        Me.Menu_RekinuSaraksts.Size = New System.Drawing.Size(302, 22)
        Me.Menu_RekinuSaraksts.Text = "Rēķinu saraksts"
        '
        'CMenuS_FileExport
        '
        Me.CMenuS_FileExport.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.CMenuS_FileExport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_IzverstaisRekSarakstsxls, Me.Menu_RekinuSarakstsxls, Me.Menu_AgentuApgrozijums, Me.menu_AtzimetoRekEksportsUzUnifiedPost})
        Me.CMenuS_FileExport.Name = "CMenuS_FileExport"
        Me.CMenuS_FileExport.Size = New System.Drawing.Size(337, 92)
        '
        'Menu_IzverstaisRekSarakstsxls
        '
        Me.Menu_IzverstaisRekSarakstsxls.Name = "Menu_IzverstaisRekSarakstsxls"
        Me.Menu_IzverstaisRekSarakstsxls.Size = New System.Drawing.Size(336, 22)
        Me.Menu_IzverstaisRekSarakstsxls.Text = "Izvērstais rēķinu saraksts (xls)"
        '
        'Menu_RekinuSarakstsxls
        '
        Me.Menu_RekinuSarakstsxls.Name = "Menu_RekinuSarakstsxls"
        Me.Menu_RekinuSarakstsxls.Size = New System.Drawing.Size(336, 22)
        Me.Menu_RekinuSarakstsxls.Text = "Rēķinu saraksts (xls)"
        '
        'Menu_AgentuApgrozijums
        '
        Me.Menu_AgentuApgrozijums.Name = "Menu_AgentuApgrozijums"
        Me.Menu_AgentuApgrozijums.Size = New System.Drawing.Size(336, 22)
        Me.Menu_AgentuApgrozijums.Text = "Aģentu apgrozījumi (xls)"
        '
        'menu_AtzimetoRekEksportsUzUnifiedPost
        '
        Me.menu_AtzimetoRekEksportsUzUnifiedPost.Name = "menu_AtzimetoRekEksportsUzUnifiedPost"
        Me.menu_AtzimetoRekEksportsUzUnifiedPost.Size = New System.Drawing.Size(336, 22)
        Me.menu_AtzimetoRekEksportsUzUnifiedPost.Text = "Atzīmētā rēķina eksports uz UniFiedPost (xml)"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Button1.Location = New System.Drawing.Point(750, 536)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 32)
        Me.Button1.TabIndex = 75
        Me.Button1.Text = "E-rēķini"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CMenuS_ERekini
        '
        Me.CMenuS_ERekini.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.CMenuS_ERekini.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cms_EInvoice_ImportFile, Me.cms_EInvoice_ExportFile, Me.cms_EInvoice_SendEmail, Me.cms_EInvoice_SendEmailWithpdf})
        Me.CMenuS_ERekini.Name = "CMenuS_FileExport"
        Me.CMenuS_ERekini.Size = New System.Drawing.Size(284, 92)
        '
        'cms_EInvoice_ImportFile
        '
        Me.cms_EInvoice_ImportFile.Name = "cms_EInvoice_ImportFile"
        Me.cms_EInvoice_ImportFile.Size = New System.Drawing.Size(283, 22)
        Me.cms_EInvoice_ImportFile.Text = "Importēt pirkšanas e-rēķinu"
        '
        'cms_EInvoice_ExportFile
        '
        Me.cms_EInvoice_ExportFile.Name = "cms_EInvoice_ExportFile"
        Me.cms_EInvoice_ExportFile.Size = New System.Drawing.Size(283, 22)
        Me.cms_EInvoice_ExportFile.Text = "Eksportēt e-rēķinu"
        Me.cms_EInvoice_ExportFile.Visible = False
        '
        'cms_EInvoice_SendEmail
        '
        Me.cms_EInvoice_SendEmail.Name = "cms_EInvoice_SendEmail"
        Me.cms_EInvoice_SendEmail.Size = New System.Drawing.Size(283, 22)
        Me.cms_EInvoice_SendEmail.Text = "Nosūtīt e-rēķinu pa e-pastu"
        Me.cms_EInvoice_SendEmail.Visible = False
        '
        'cms_EInvoice_SendEmailWithpdf
        '
        Me.cms_EInvoice_SendEmailWithpdf.Name = "cms_EInvoice_SendEmailWithpdf"
        Me.cms_EInvoice_SendEmailWithpdf.Size = New System.Drawing.Size(283, 22)
        Me.cms_EInvoice_SendEmailWithpdf.Text = "Nosūtīt e-rēķinu pa pastu ar pdf failu"
        Me.cms_EInvoice_SendEmailWithpdf.Visible = False
        '
        'frmreksaraksti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(945, 578)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_Print)
        Me.Controls.Add(Me.btn_FastPrint)
        Me.Controls.Add(Me.btn_FileExport)
        Me.Controls.Add(Me.btn_Storno)
        Me.Controls.Add(Me.btn_Copy)
        Me.Controls.Add(Me.btn_Edit)
        Me.Controls.Add(Me.btn_New)
        Me.Controls.Add(Me.cbx_Project)
        Me.Controls.Add(Me.igr_Klients)
        Me.Controls.Add(Me.igr_InvoiceTable)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.cbx_Agent)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cbx_InvoicesTypes)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 23)
        Me.Name = "frmreksaraksti"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rēķinu saraksts"
        Me.Frame1.ResumeLayout(False)
        CType(Me.igr_InvoiceTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.igr_Klients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMenuS_New.ResumeLayout(False)
        Me.CMenuS_Print.ResumeLayout(False)
        Me.CMenuS_FileExport.ResumeLayout(False)
        Me.CMenuS_ERekini.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents igr_InvoiceTable As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents igr_Klients As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid2DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid2RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents cbx_Project As System.Windows.Forms.ComboBox
    Friend WithEvents btn_New As System.Windows.Forms.Button
    Friend WithEvents CMenuS_New As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Menu_New_Rekins As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_New_UnivRekins As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Edit As System.Windows.Forms.Button
    Friend WithEvents btn_Copy As System.Windows.Forms.Button
    Friend WithEvents btn_Storno As System.Windows.Forms.Button
    Friend WithEvents btn_FileExport As System.Windows.Forms.Button
    Friend WithEvents btn_FastPrint As System.Windows.Forms.Button
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents CMenuS_Print As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMenuS_FileExport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Menu_RekSarArDaudzumiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Manu_RekSaraskstsArApmaksasDatumiem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_RekinuSaraksts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_IzverstaisRekSarakstsxls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_RekinuSarakstsxls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_AgentuApgrozijums As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_AtzimetoRekEksportsUzUnifiedPost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CMenuS_ERekini As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cms_EInvoice_ImportFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cms_EInvoice_ExportFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cms_EInvoice_SendEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cms_EInvoice_SendEmailWithpdf As System.Windows.Forms.ToolStripMenuItem
End Class
