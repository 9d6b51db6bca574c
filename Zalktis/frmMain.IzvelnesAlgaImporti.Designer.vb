Partial Class frmMain
    Inherits System.Windows.Forms.Form


    Friend WithEvents NolikatvasAtskaitesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnualga As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnudarbin As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu45 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnudarbalaiks As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu11 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnualgusar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnunodatskalgam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CitasIzmaksasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnupl As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPLgrupa As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPLsaraksti As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPLatskaites As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuplnol As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuparametri As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuValûta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnupartneri As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnukontuplans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjektuSarakstsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnutekstusagatves As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu_2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuadmin As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnusistemzurnals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EpastaSūtījumuŽurnālsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnueksp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatubazesEksportsUnImportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu20 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuToolsOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu21 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuatlik As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnupzparam As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuauton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DažāduDatuImportsUnEksportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZalktisDatuImportsUnEksportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZalktisDatuImportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DatuImportsNoStoraHouseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoAlgoregoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoSales7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoNorgateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoDAIStxtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatuImportsNoEdiSoftpasūtījumiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
