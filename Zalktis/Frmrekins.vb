' Holds the designer half of a Windows Forms form: fields for its buttons, labels, combo boxes,
' date pickers, tab pages, group boxes and two iGrid controls with their style objects, plus three
' form-level state fields. The constructor first builds every control through InitializeComponent.
' It then makes the form an MDI child of frmMain and shows that parent. Dispose frees the
' designer's component container before passing control to the base form's cleanup.
Imports TenTec.Windows.iGridLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Frmrekins
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to a control's events with Handles clauses.
    ''' These fields stay Nothing until InitializeComponent assigns them in the constructor.
    ''' </summary>
    Public WithEvents cb_DokName As System.Windows.Forms.ComboBox
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Command8 As System.Windows.Forms.Button
    Friend WithEvents Command7 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Command5 As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Command4 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' IGrid2 and IGrid1 come from the imported TenTec iGrid library. Each grid has its own default
    ''' cell style, column header style and row-text cell style declared beside it.
    ''' </summary>
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid2DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid2RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents IGrid4DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid4DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid4RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cb_Bankasrekviziti As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cbx_Klients As ComboBox
    Friend WithEvents btn_Save As Button
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents btn_FastPrint As Button
    Friend WithEvents btn_SendEmail As System.Windows.Forms.Button
    Friend WithEvents btn_spec As System.Windows.Forms.Button
    Friend WithEvents btn_EInvoice As Button
    Friend WithEvents btn_Settings As System.Windows.Forms.Button
    Friend WithEvents btn_riki As System.Windows.Forms.Button

    ''' <summary>
    ''' Plain form state rather than controls. The Integers start at 0 and the Boolean at False
    ''' until code assigns them. hronoidentifikācija is Public, so code outside the form can set it,
    ''' for example before the form is shown.
    ''' </summary>
    Private gramatojtips As Integer
    Public hronoidentifikācija As Integer
    Dim JauninatKlientuSarakstu As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'Šis izsaukums ir vajadzīgs dizainam
        InitializeComponent()
        ' Setting MdiParent places this form inside frmMain's client area. WinForms throws
        ' ArgumentException here if frmMain is not an MDI container. Showing frmMain afterwards
        ' makes sure the parent window is visible so the child can appear; calling Show on an
        ' already visible form changes nothing.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, so the component container is
        ' released on that path and skipped when the runtime finalizes the form. components can be
        ' Nothing when the designer added nothing that needs a container, hence the check.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths, so the base form always releases its controls and window handle.
        MyBase.Dispose(Disposing)
    End Sub
End Class
