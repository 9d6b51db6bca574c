' Declares the application's main window as a Windows Forms form. Its content here is one
' MenuStrip, the menu entries and separators it can hold, and a Boolean flag kept at form level.
' Every control field is declared WithEvents, so handlers in the class can attach through Handles
' clauses instead of AddHandler calls. The DesignerGenerated attribute marks the class as
' maintained by the Windows Forms designer, which creates and places these controls. Option
' Explicit On makes any undeclared variable in the class a compile error.
Option Explicit On
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Data.OleDb
Imports EaseWin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a different object to one moves its
    ''' Handles-bound handlers to the new object and detaches them from the old one, so a menu item
    ''' replaced at runtime keeps its click handling.
    ''' </summary>
    Friend WithEvents JaunaZiņaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ÂToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWindowArrangeIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowTileVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowTileHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DatuImportsNoTaviRēķiniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoHorizonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ĀjiParolesUnToTiesībasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LietotājiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParolesMaiņaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LietotājuTiesībasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite its name this field is a ToolStripSeparator, not a menu item, so it gives no useful
    ''' Click and cannot be cast to ToolStripMenuItem; the same holds for ToolStripMenuItem9.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LietotājuAutentifikācijasŽurnālsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LietotājuDarbībasŽurnālsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DatuImportsNoObratecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoMozelloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaturēķinuImportsNoCostPocketToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoPayTraqToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IerakstuReģistrsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PamataInformācijaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReģistrsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoUniFiedPostToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoIndividualamSistēmāmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SistemaNr1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SistemaNr2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoWooCommerceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformācijasPanelisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportsnoEstionia12xmlfile As ToolStripMenuItem

#Region "Mainigie"
    ''' <summary>
    ''' A class-level Dim declares a Private field visible only inside frmMain; it reads False until
    ''' some code assigns it.
    ''' </summary>
    Dim CharDecimal As Boolean

#End Region

End Class
