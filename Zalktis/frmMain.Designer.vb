Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuSistema = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ĀjiParolesUnToTiesībasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LietotājiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParolesMaiņaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LietotājuTiesībasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.LietotājuAutentifikācijasŽurnālsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LietotājuDarbībasŽurnālsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileBar3 = New System.Windows.Forms.ToolStripSeparator()
        Me.IerakstuReģistrsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PamataInformācijaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReģistrsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KalkulatorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuvirsgr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHronologiskais_zurnals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnukontapgr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuvirsg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuna = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupvn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuparametrinodokliem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuklientapgr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuklientuapgr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusasaite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnubanka = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnukase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnurekini = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuavanss = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnukvitssar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnukomunalarekinvediba = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_0 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnugrâmatojumi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnurekins = New System.Windows.Forms.ToolStripMenuItem()
        Me.UniversālaisRēķinsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuw = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuvalkurss = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoliktavaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrečuGrupuSarakstsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrečuUnPakalpojumuSarakstsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecepšuSarakstsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ĀPavadzīmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.NoliktavasDokuemntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NolikatvasAtskaitesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnualga = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudarbin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu45 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnudarbalaiks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnualgusar = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnunodatskalgam = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CitasIzmaksasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPLgrupa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPLsaraksti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPLatskaites = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuplnol = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuparametri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuValûta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupartneri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnukontuplans = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjektuSarakstsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnutekstusagatves = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformācijasPanelisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuadmin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusistemzurnals = New System.Windows.Forms.ToolStripMenuItem()
        Me.EpastaSūtījumuŽurnālsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnueksp = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatubazesEksportsUnImportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuToolsOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuatlik = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupzparam = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuauton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DažāduDatuImportsUnEksportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZalktisDatuImportsUnEksportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZalktisDatuImportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.DatuImportsNoStoraHouseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoAlgoregoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoSales7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoNorgateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoDAIStxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoEdiSoftpasūtījumiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoTaviRēķiniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoHorizonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoObratecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoMozelloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaturēķinuImportsNoCostPocketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoPayTraqToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoUniFiedPostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoWooCommerceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportsnoEstionia12xmlfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatuImportsNoIndividualamSistēmāmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SistemaNr1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SistemaNr2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogi = New System.Windows.Forms.ToolStripMenuItem()
        Me.JaunaZiņaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÂToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWindowArrangeIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowTileVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowTileHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuSistema
        '
        Me.mnuSistema.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.ToolStripMenuItem9, Me.ĀjiParolesUnToTiesībasToolStripMenuItem, Me.mnuFileBar3, Me.IerakstuReģistrsToolStripMenuItem, Me.KalkulatorsToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuFileExit})
        Me.mnuSistema.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuSistema.Name = "mnuSistema"
        Me.mnuSistema.Size = New System.Drawing.Size(73, 24)
        Me.mnuSistema.Text = "Sistēma"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Size = New System.Drawing.Size(280, 24)
        Me.mnuFileOpen.Text = "Datubāžu faila maiņa"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(277, 6)
        '
        'ĀjiParolesUnToTiesībasToolStripMenuItem
        '
        Me.ĀjiParolesUnToTiesībasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LietotājiToolStripMenuItem, Me.ParolesMaiņaToolStripMenuItem, Me.LietotājuTiesībasToolStripMenuItem, Me.ToolStripMenuItem8, Me.LietotājuAutentifikācijasŽurnālsToolStripMenuItem, Me.LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem, Me.LietotājuDarbībasŽurnālsToolStripMenuItem})
        Me.ĀjiParolesUnToTiesībasToolStripMenuItem.Name = "ĀjiParolesUnToTiesībasToolStripMenuItem"
        Me.ĀjiParolesUnToTiesībasToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.ĀjiParolesUnToTiesībasToolStripMenuItem.Text = "Lietotāji, paroles un to tiesības"
        '
        'LietotājiToolStripMenuItem
        '
        Me.LietotājiToolStripMenuItem.Name = "LietotājiToolStripMenuItem"
        Me.LietotājiToolStripMenuItem.Size = New System.Drawing.Size(289, 24)
        Me.LietotājiToolStripMenuItem.Text = "Lietotāji"
        '
        'ParolesMaiņaToolStripMenuItem
        '
        Me.ParolesMaiņaToolStripMenuItem.Name = "ParolesMaiņaToolStripMenuItem"
        Me.ParolesMaiņaToolStripMenuItem.Size = New System.Drawing.Size(289, 24)
        Me.ParolesMaiņaToolStripMenuItem.Text = "Paroles maiņa"
        '
        'LietotājuTiesībasToolStripMenuItem
        '
        Me.LietotājuTiesībasToolStripMenuItem.Enabled = False
        Me.LietotājuTiesībasToolStripMenuItem.Name = "LietotājuTiesībasToolStripMenuItem"
        Me.LietotājuTiesībasToolStripMenuItem.Size = New System.Drawing.Size(289, 24)
        Me.LietotājuTiesībasToolStripMenuItem.Text = "Lietotāju tiesības"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(286, 6)
        '
        'LietotājuAutentifikācijasŽurnālsToolStripMenuItem
        '
        Me.LietotājuAutentifikācijasŽurnālsToolStripMenuItem.Name = "LietotājuAutentifikācijasŽurnālsToolStripMenuItem"
        Me.LietotājuAutentifikācijasŽurnālsToolStripMenuItem.Size = New System.Drawing.Size(289, 24)
        Me.LietotājuAutentifikācijasŽurnālsToolStripMenuItem.Text = "Lietotāju autentifikācijas žurnāls"
        '
        'LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem
        '
        Me.LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem.Name = "LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem"
        Me.LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem.Size = New System.Drawing.Size(289, 24)
        Me.LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem.Text = "Lietotāju datu izmaiņu žurnāls"
        '
        'LietotājuDarbībasŽurnālsToolStripMenuItem
        '
        Me.LietotājuDarbībasŽurnālsToolStripMenuItem.Enabled = False
        Me.LietotājuDarbībasŽurnālsToolStripMenuItem.Name = "LietotājuDarbībasŽurnālsToolStripMenuItem"
        Me.LietotājuDarbībasŽurnālsToolStripMenuItem.Size = New System.Drawing.Size(289, 24)
        Me.LietotājuDarbībasŽurnālsToolStripMenuItem.Text = "Lietotāju darbības žurnāls"
        '
        'mnuFileBar3
        '
        Me.mnuFileBar3.Name = "mnuFileBar3"
        Me.mnuFileBar3.Size = New System.Drawing.Size(277, 6)
        '
        'IerakstuReģistrsToolStripMenuItem
        '
        Me.IerakstuReģistrsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PamataInformācijaToolStripMenuItem, Me.ReģistrsToolStripMenuItem})
        Me.IerakstuReģistrsToolStripMenuItem.Name = "IerakstuReģistrsToolStripMenuItem"
        Me.IerakstuReģistrsToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.IerakstuReģistrsToolStripMenuItem.Text = "Grāmatojumu izmaiņu reģistrs"
        '
        'PamataInformācijaToolStripMenuItem
        '
        Me.PamataInformācijaToolStripMenuItem.Name = "PamataInformācijaToolStripMenuItem"
        Me.PamataInformācijaToolStripMenuItem.Size = New System.Drawing.Size(206, 24)
        Me.PamataInformācijaToolStripMenuItem.Text = "Pamata informācija"
        '
        'ReģistrsToolStripMenuItem
        '
        Me.ReģistrsToolStripMenuItem.Name = "ReģistrsToolStripMenuItem"
        Me.ReģistrsToolStripMenuItem.Size = New System.Drawing.Size(206, 24)
        Me.ReģistrsToolStripMenuItem.Text = "Reģistrs"
        '
        'KalkulatorsToolStripMenuItem
        '
        Me.KalkulatorsToolStripMenuItem.Name = "KalkulatorsToolStripMenuItem"
        Me.KalkulatorsToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.KalkulatorsToolStripMenuItem.Text = "Kalkulators"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(277, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(280, 24)
        Me.mnuFileExit.Text = "Izeja"
        '
        'mnuvirsgr
        '
        Me.mnuvirsgr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHronologiskais_zurnals, Me.mnukontapgr, Me.mnuvirsg, Me.mnu14, Me.mnuna, Me.mnu15, Me.mnuklientapgr, Me.mnuklientuapgr, Me.mnusasaite, Me.mnu_3, Me.mnubanka, Me.mnukase, Me.mnurekini, Me.mnuavanss, Me.mnukvitssar, Me.mnukomunalarekinvediba, Me.ToolStripMenuItem1, Me.mnu_0, Me.mnugrâmatojumi, Me.mnumu, Me.mnurekins, Me.UniversālaisRēķinsToolStripMenuItem, Me.mnuw, Me.mnuvalkurss})
        Me.mnuvirsgr.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuvirsgr.Name = "mnuvirsgr"
        Me.mnuvirsgr.Size = New System.Drawing.Size(153, 24)
        Me.mnuvirsgr.Text = "Žurnāls-virsgrāmata"
        '
        'mnuHronologiskais_zurnals
        '
        Me.mnuHronologiskais_zurnals.Name = "mnuHronologiskais_zurnals"
        Me.mnuHronologiskais_zurnals.Size = New System.Drawing.Size(344, 24)
        Me.mnuHronologiskais_zurnals.Text = "Hronoloģiskais žurnāls"
        '
        'mnukontapgr
        '
        Me.mnukontapgr.Name = "mnukontapgr"
        Me.mnukontapgr.Size = New System.Drawing.Size(344, 24)
        Me.mnukontapgr.Text = "Konta apgrozījumu pārskats"
        '
        'mnuvirsg
        '
        Me.mnuvirsg.Name = "mnuvirsg"
        Me.mnuvirsg.Size = New System.Drawing.Size(344, 24)
        Me.mnuvirsg.Text = "Virsgrāmata"
        '
        'mnu14
        '
        Me.mnu14.Name = "mnu14"
        Me.mnu14.Size = New System.Drawing.Size(341, 6)
        '
        'mnuna
        '
        Me.mnuna.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnupvn, Me.mnu12, Me.mnuparametrinodokliem})
        Me.mnuna.Name = "mnuna"
        Me.mnuna.Size = New System.Drawing.Size(344, 24)
        Me.mnuna.Text = "Nodokļu un finansu atskaites"
        '
        'mnupvn
        '
        Me.mnupvn.Name = "mnupvn"
        Me.mnupvn.Size = New System.Drawing.Size(412, 24)
        Me.mnupvn.Text = "Nodokļu un finansu pārskati"
        '
        'mnu12
        '
        Me.mnu12.Name = "mnu12"
        Me.mnu12.Size = New System.Drawing.Size(409, 6)
        '
        'mnuparametrinodokliem
        '
        Me.mnuparametrinodokliem.Name = "mnuparametrinodokliem"
        Me.mnuparametrinodokliem.Size = New System.Drawing.Size(412, 24)
        Me.mnuparametrinodokliem.Text = "Nodokļu un finansu pārskatiem kontu piesaistīšana"
        '
        'mnu15
        '
        Me.mnu15.Name = "mnu15"
        Me.mnu15.Size = New System.Drawing.Size(341, 6)
        '
        'mnuklientapgr
        '
        Me.mnuklientapgr.Name = "mnuklientapgr"
        Me.mnuklientapgr.Size = New System.Drawing.Size(344, 24)
        Me.mnuklientapgr.Text = "Klienta apgrozījumi"
        '
        'mnuklientuapgr
        '
        Me.mnuklientuapgr.Name = "mnuklientuapgr"
        Me.mnuklientuapgr.Size = New System.Drawing.Size(344, 24)
        Me.mnuklientuapgr.Text = "Klientu apgrozījumu pārskats"
        '
        'mnusasaite
        '
        Me.mnusasaite.Name = "mnusasaite"
        Me.mnusasaite.Size = New System.Drawing.Size(344, 24)
        Me.mnusasaite.Text = "Apmaksas dokumentu kontroles saraksts"
        '
        'mnu_3
        '
        Me.mnu_3.Name = "mnu_3"
        Me.mnu_3.Size = New System.Drawing.Size(341, 6)
        '
        'mnubanka
        '
        Me.mnubanka.Name = "mnubanka"
        Me.mnubanka.Size = New System.Drawing.Size(344, 24)
        Me.mnubanka.Text = "Bankas dokumenti"
        '
        'mnukase
        '
        Me.mnukase.Name = "mnukase"
        Me.mnukase.Size = New System.Drawing.Size(344, 24)
        Me.mnukase.Text = "Kases grāmata"
        '
        'mnurekini
        '
        Me.mnurekini.Name = "mnurekini"
        Me.mnurekini.Size = New System.Drawing.Size(344, 24)
        Me.mnurekini.Text = "Rēķinu saraksts"
        '
        'mnuavanss
        '
        Me.mnuavanss.Name = "mnuavanss"
        Me.mnuavanss.Size = New System.Drawing.Size(344, 24)
        Me.mnuavanss.Text = "Avansa norēķini"
        '
        'mnukvitssar
        '
        Me.mnukvitssar.Name = "mnukvitssar"
        Me.mnukvitssar.Size = New System.Drawing.Size(344, 24)
        Me.mnukvitssar.Text = "Kvīšu saraksti"
        '
        'mnukomunalarekinvediba
        '
        Me.mnukomunalarekinvediba.Name = "mnukomunalarekinvediba"
        Me.mnukomunalarekinvediba.Size = New System.Drawing.Size(344, 24)
        Me.mnukomunalarekinvediba.Text = "Komunālā rēķinvedība"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(344, 24)
        Me.ToolStripMenuItem1.Text = "Automašīnu ceļazīmes"
        '
        'mnu_0
        '
        Me.mnu_0.Name = "mnu_0"
        Me.mnu_0.Size = New System.Drawing.Size(341, 6)
        '
        'mnugrâmatojumi
        '
        Me.mnugrâmatojumi.Name = "mnugrâmatojumi"
        Me.mnugrâmatojumi.Size = New System.Drawing.Size(344, 24)
        Me.mnugrâmatojumi.Text = "Parasts grāmatojums"
        '
        'mnumu
        '
        Me.mnumu.Name = "mnumu"
        Me.mnumu.Size = New System.Drawing.Size(344, 24)
        Me.mnumu.Text = "Maksājuma uzdevums"
        '
        'mnurekins
        '
        Me.mnurekins.Name = "mnurekins"
        Me.mnurekins.Size = New System.Drawing.Size(344, 24)
        Me.mnurekins.Text = "Rēķins"
        '
        'UniversālaisRēķinsToolStripMenuItem
        '
        Me.UniversālaisRēķinsToolStripMenuItem.Name = "UniversālaisRēķinsToolStripMenuItem"
        Me.UniversālaisRēķinsToolStripMenuItem.Size = New System.Drawing.Size(344, 24)
        Me.UniversālaisRēķinsToolStripMenuItem.Text = "Universālais rēķins"
        '
        'mnuw
        '
        Me.mnuw.Name = "mnuw"
        Me.mnuw.Size = New System.Drawing.Size(341, 6)
        '
        'mnuvalkurss
        '
        Me.mnuvalkurss.Name = "mnuvalkurss"
        Me.mnuvalkurss.Size = New System.Drawing.Size(344, 24)
        Me.mnuvalkurss.Text = "Valūtas kursa starpības grāmatojums"
        '
        'NoliktavaToolStripMenuItem
        '
        Me.NoliktavaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrečuGrupuSarakstsToolStripMenuItem, Me.PrečuUnPakalpojumuSarakstsToolStripMenuItem, Me.RecepšuSarakstsToolStripMenuItem, Me.ToolStripSeparator11, Me.ĀPavadzīmeToolStripMenuItem, Me.ToolStripSeparator8, Me.NoliktavasDokuemntiToolStripMenuItem, Me.NolikatvasAtskaitesToolStripMenuItem})
        Me.NoliktavaToolStripMenuItem.Name = "NoliktavaToolStripMenuItem"
        Me.NoliktavaToolStripMenuItem.Size = New System.Drawing.Size(84, 24)
        Me.NoliktavaToolStripMenuItem.Text = "Noliktava"
        '
        'PrečuGrupuSarakstsToolStripMenuItem
        '
        Me.PrečuGrupuSarakstsToolStripMenuItem.Name = "PrečuGrupuSarakstsToolStripMenuItem"
        Me.PrečuGrupuSarakstsToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.PrečuGrupuSarakstsToolStripMenuItem.Text = "Preču grupu saraksts"
        '
        'PrečuUnPakalpojumuSarakstsToolStripMenuItem
        '
        Me.PrečuUnPakalpojumuSarakstsToolStripMenuItem.Name = "PrečuUnPakalpojumuSarakstsToolStripMenuItem"
        Me.PrečuUnPakalpojumuSarakstsToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.PrečuUnPakalpojumuSarakstsToolStripMenuItem.Text = "Preču un pakalpojumu saraksts"
        '
        'RecepšuSarakstsToolStripMenuItem
        '
        Me.RecepšuSarakstsToolStripMenuItem.Name = "RecepšuSarakstsToolStripMenuItem"
        Me.RecepšuSarakstsToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.RecepšuSarakstsToolStripMenuItem.Text = "Recepšu saraksts"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(277, 6)
        '
        'ĀPavadzīmeToolStripMenuItem
        '
        Me.ĀPavadzīmeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripSeparator9, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripSeparator10, Me.ToolStripMenuItem7})
        Me.ĀPavadzīmeToolStripMenuItem.Name = "ĀPavadzīmeToolStripMenuItem"
        Me.ĀPavadzīmeToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.ĀPavadzīmeToolStripMenuItem.Text = "Jauni dokumenti"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(244, 24)
        Me.ToolStripMenuItem2.Text = "Ienākošā pavadzīme"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(244, 24)
        Me.ToolStripMenuItem3.Text = "Izejošā pavadzīme"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(241, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(244, 24)
        Me.ToolStripMenuItem4.Text = "Pieņemšanas akts"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(244, 24)
        Me.ToolStripMenuItem5.Text = "Norakstīšanas akts"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(244, 24)
        Me.ToolStripMenuItem6.Text = "Pārvietošanas pavadzīme"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(241, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(244, 24)
        Me.ToolStripMenuItem7.Text = "Ražošanas dokuments"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(277, 6)
        '
        'NoliktavasDokuemntiToolStripMenuItem
        '
        Me.NoliktavasDokuemntiToolStripMenuItem.Name = "NoliktavasDokuemntiToolStripMenuItem"
        Me.NoliktavasDokuemntiToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.NoliktavasDokuemntiToolStripMenuItem.Text = "Noliktavas dokumenti"
        '
        'NolikatvasAtskaitesToolStripMenuItem
        '
        Me.NolikatvasAtskaitesToolStripMenuItem.Name = "NolikatvasAtskaitesToolStripMenuItem"
        Me.NolikatvasAtskaitesToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.NolikatvasAtskaitesToolStripMenuItem.Text = "Noliktavas atskaites"
        '
        'mnualga
        '
        Me.mnualga.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnudarbin, Me.mnu45, Me.mnudarbalaiks, Me.mnu11, Me.mnualgusar, Me.AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem, Me.mnunodatskalgam, Me.ToolStripSeparator4, Me.CitasIzmaksasToolStripMenuItem})
        Me.mnualga.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnualga.Name = "mnualga"
        Me.mnualga.Size = New System.Drawing.Size(52, 24)
        Me.mnualga.Text = "Alga"
        '
        'mnudarbin
        '
        Me.mnudarbin.Name = "mnudarbin"
        Me.mnudarbin.Size = New System.Drawing.Size(293, 24)
        Me.mnudarbin.Text = "Darbinieku kartītes"
        '
        'mnu45
        '
        Me.mnu45.Name = "mnu45"
        Me.mnu45.Size = New System.Drawing.Size(290, 6)
        '
        'mnudarbalaiks
        '
        Me.mnudarbalaiks.Name = "mnudarbalaiks"
        Me.mnudarbalaiks.Size = New System.Drawing.Size(293, 24)
        Me.mnudarbalaiks.Text = "Darba laika uzskaites saraksti"
        '
        'mnu11
        '
        Me.mnu11.Name = "mnu11"
        Me.mnu11.Size = New System.Drawing.Size(290, 6)
        '
        'mnualgusar
        '
        Me.mnualgusar.Name = "mnualgusar"
        Me.mnualgusar.Size = New System.Drawing.Size(293, 24)
        Me.mnualgusar.Text = "Algu aprēķinu saraksti"
        '
        'AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem
        '
        Me.AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem.Name = "AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem"
        Me.AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem.Size = New System.Drawing.Size(293, 24)
        Me.AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem.Text = "Autoratlīdzības aprēķinu saraksti"
        '
        'mnunodatskalgam
        '
        Me.mnunodatskalgam.Name = "mnunodatskalgam"
        Me.mnunodatskalgam.Size = New System.Drawing.Size(293, 24)
        Me.mnunodatskalgam.Text = "Algu atskaites"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(290, 6)
        '
        'CitasIzmaksasToolStripMenuItem
        '
        Me.CitasIzmaksasToolStripMenuItem.Name = "CitasIzmaksasToolStripMenuItem"
        Me.CitasIzmaksasToolStripMenuItem.Size = New System.Drawing.Size(293, 24)
        Me.CitasIzmaksasToolStripMenuItem.Text = "Citas izmaksas"
        '
        'mnupl
        '
        Me.mnupl.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPLgrupa, Me.mnuPLsaraksti, Me.mnuPLatskaites, Me.mnu10, Me.mnuplnol})
        Me.mnupl.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnupl.Name = "mnupl"
        Me.mnupl.Size = New System.Drawing.Size(109, 24)
        Me.mnupl.Text = "Pamatlīdzekļi"
        '
        'mnuPLgrupa
        '
        Me.mnuPLgrupa.Name = "mnuPLgrupa"
        Me.mnuPLgrupa.Size = New System.Drawing.Size(345, 24)
        Me.mnuPLgrupa.Text = "Pamatlīdzekļu grupa"
        '
        'mnuPLsaraksti
        '
        Me.mnuPLsaraksti.Name = "mnuPLsaraksti"
        Me.mnuPLsaraksti.Size = New System.Drawing.Size(345, 24)
        Me.mnuPLsaraksti.Text = "Pamatlīdzekļu saraksts"
        '
        'mnuPLatskaites
        '
        Me.mnuPLatskaites.Name = "mnuPLatskaites"
        Me.mnuPLatskaites.Size = New System.Drawing.Size(345, 24)
        Me.mnuPLatskaites.Text = "Pamatlīdzekļu atskaites"
        '
        'mnu10
        '
        Me.mnu10.Name = "mnu10"
        Me.mnu10.Size = New System.Drawing.Size(342, 6)
        '
        'mnuplnol
        '
        Me.mnuplnol.Name = "mnuplnol"
        Me.mnuplnol.Size = New System.Drawing.Size(345, 24)
        Me.mnuplnol.Text = "Pamatlīdzekļu nolietojuma aprēķināšana"
        '
        'mnuparametri
        '
        Me.mnuparametri.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuValûta, Me.mnupartneri, Me.mnukontuplans, Me.ProjektuSarakstsToolStripMenuItem, Me.mnu1, Me.mnutekstusagatves, Me.InformācijasPanelisToolStripMenuItem, Me.mnu_2, Me.mnuadmin})
        Me.mnuparametri.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuparametri.Name = "mnuparametri"
        Me.mnuparametri.Size = New System.Drawing.Size(88, 24)
        Me.mnuparametri.Text = "Pamatdati"
        '
        'mnuValûta
        '
        Me.mnuValûta.Name = "mnuValûta"
        Me.mnuValûta.Size = New System.Drawing.Size(210, 24)
        Me.mnuValûta.Text = "Valūtu kursi"
        '
        'mnupartneri
        '
        Me.mnupartneri.Name = "mnupartneri"
        Me.mnupartneri.Size = New System.Drawing.Size(210, 24)
        Me.mnupartneri.Text = "Klientu saraksts"
        '
        'mnukontuplans
        '
        Me.mnukontuplans.Name = "mnukontuplans"
        Me.mnukontuplans.Size = New System.Drawing.Size(210, 24)
        Me.mnukontuplans.Text = "Kontu plāns"
        '
        'ProjektuSarakstsToolStripMenuItem
        '
        Me.ProjektuSarakstsToolStripMenuItem.Name = "ProjektuSarakstsToolStripMenuItem"
        Me.ProjektuSarakstsToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.ProjektuSarakstsToolStripMenuItem.Text = "Projektu saraksts"
        '
        'mnu1
        '
        Me.mnu1.Name = "mnu1"
        Me.mnu1.Size = New System.Drawing.Size(207, 6)
        '
        'mnutekstusagatves
        '
        Me.mnutekstusagatves.Name = "mnutekstusagatves"
        Me.mnutekstusagatves.Size = New System.Drawing.Size(210, 24)
        Me.mnutekstusagatves.Text = "Tekstu sagatves"
        '
        'InformācijasPanelisToolStripMenuItem
        '
        Me.InformācijasPanelisToolStripMenuItem.Name = "InformācijasPanelisToolStripMenuItem"
        Me.InformācijasPanelisToolStripMenuItem.Size = New System.Drawing.Size(210, 24)
        Me.InformācijasPanelisToolStripMenuItem.Text = "Informācijas panelis"
        '
        'mnu_2
        '
        Me.mnu_2.Name = "mnu_2"
        Me.mnu_2.Size = New System.Drawing.Size(207, 6)
        '
        'mnuadmin
        '
        Me.mnuadmin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusistemzurnals, Me.EpastaSūtījumuŽurnālsToolStripMenuItem, Me.mnueksp, Me.DatubazesEksportsUnImportsToolStripMenuItem, Me.mnu20, Me.mnuToolsOptions, Me.mnu21, Me.mnuatlik, Me.mnupzparam, Me.mnuauton, Me.ToolStripSeparator3, Me.DažāduDatuImportsUnEksportsToolStripMenuItem})
        Me.mnuadmin.Name = "mnuadmin"
        Me.mnuadmin.Size = New System.Drawing.Size(210, 24)
        Me.mnuadmin.Text = "Administratora rīki"
        '
        'mnusistemzurnals
        '
        Me.mnusistemzurnals.Name = "mnusistemzurnals"
        Me.mnusistemzurnals.Size = New System.Drawing.Size(408, 24)
        Me.mnusistemzurnals.Text = "Sistēmžurnāls"
        '
        'EpastaSūtījumuŽurnālsToolStripMenuItem
        '
        Me.EpastaSūtījumuŽurnālsToolStripMenuItem.Name = "EpastaSūtījumuŽurnālsToolStripMenuItem"
        Me.EpastaSūtījumuŽurnālsToolStripMenuItem.Size = New System.Drawing.Size(408, 24)
        Me.EpastaSūtījumuŽurnālsToolStripMenuItem.Text = "E-pasta sūtījumu žurnāls"
        '
        'mnueksp
        '
        Me.mnueksp.Name = "mnueksp"
        Me.mnueksp.Size = New System.Drawing.Size(408, 24)
        Me.mnueksp.Text = "Datu ierakstīšana failos revîzijas (audita) veikšanai"
        '
        'DatubazesEksportsUnImportsToolStripMenuItem
        '
        Me.DatubazesEksportsUnImportsToolStripMenuItem.Name = "DatubazesEksportsUnImportsToolStripMenuItem"
        Me.DatubazesEksportsUnImportsToolStripMenuItem.Size = New System.Drawing.Size(408, 24)
        Me.DatubazesEksportsUnImportsToolStripMenuItem.Text = "Datubazes satura eksports un imports"
        Me.DatubazesEksportsUnImportsToolStripMenuItem.Visible = False
        '
        'mnu20
        '
        Me.mnu20.Name = "mnu20"
        Me.mnu20.Size = New System.Drawing.Size(405, 6)
        '
        'mnuToolsOptions
        '
        Me.mnuToolsOptions.Name = "mnuToolsOptions"
        Me.mnuToolsOptions.Size = New System.Drawing.Size(408, 24)
        Me.mnuToolsOptions.Text = "Galvenie pamatdati"
        '
        'mnu21
        '
        Me.mnu21.Name = "mnu21"
        Me.mnu21.Size = New System.Drawing.Size(405, 6)
        '
        'mnuatlik
        '
        Me.mnuatlik.Name = "mnuatlik"
        Me.mnuatlik.Size = New System.Drawing.Size(408, 24)
        Me.mnuatlik.Text = "Kontu atlikumi"
        '
        'mnupzparam
        '
        Me.mnupzparam.Name = "mnupzparam"
        Me.mnupzparam.Size = New System.Drawing.Size(408, 24)
        Me.mnupzparam.Text = "Rēķinu un noliktavas dok. kontējumu shēmas"
        '
        'mnuauton
        '
        Me.mnuauton.Name = "mnuauton"
        Me.mnuauton.Size = New System.Drawing.Size(408, 24)
        Me.mnuauton.Text = "Dokumentu numerācija"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(405, 6)
        '
        'DažāduDatuImportsUnEksportsToolStripMenuItem
        '
        Me.DažāduDatuImportsUnEksportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZalktisDatuImportsUnEksportsToolStripMenuItem, Me.ZalktisDatuImportsToolStripMenuItem, Me.ToolStripSeparator6, Me.DatuImportsNoStoraHouseToolStripMenuItem, Me.DatuImportsNoAlgoregoToolStripMenuItem, Me.DatuImportsNoSales7ToolStripMenuItem, Me.DatuImportsNoNorgateToolStripMenuItem, Me.DatuImportsNoDAIStxtToolStripMenuItem, Me.DatuImportsNoEdiSoftpasūtījumiToolStripMenuItem, Me.DatuImportsNoTaviRēķiniToolStripMenuItem, Me.DatuImportsNoHorizonToolStripMenuItem, Me.DatuImportsNoObratecToolStripMenuItem, Me.DatuImportsNoMozelloToolStripMenuItem, Me.DaturēķinuImportsNoCostPocketToolStripMenuItem, Me.DatuImportsNoPayTraqToolStripMenuItem, Me.DatuImportsNoUniFiedPostToolStripMenuItem, Me.DatuImportsNoWooCommerceToolStripMenuItem, Me.mnuImportsnoEstionia12xmlfile, Me.DatuImportsNoIndividualamSistēmāmToolStripMenuItem})
        Me.DažāduDatuImportsUnEksportsToolStripMenuItem.Name = "DažāduDatuImportsUnEksportsToolStripMenuItem"
        Me.DažāduDatuImportsUnEksportsToolStripMenuItem.Size = New System.Drawing.Size(408, 24)
        Me.DažāduDatuImportsUnEksportsToolStripMenuItem.Text = "Dažādu datu imports un eksports"
        '
        'ZalktisDatuImportsUnEksportsToolStripMenuItem
        '
        Me.ZalktisDatuImportsUnEksportsToolStripMenuItem.Name = "ZalktisDatuImportsUnEksportsToolStripMenuItem"
        Me.ZalktisDatuImportsUnEksportsToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.ZalktisDatuImportsUnEksportsToolStripMenuItem.Text = "Zalktis datu eksports"
        '
        'ZalktisDatuImportsToolStripMenuItem
        '
        Me.ZalktisDatuImportsToolStripMenuItem.Name = "ZalktisDatuImportsToolStripMenuItem"
        Me.ZalktisDatuImportsToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.ZalktisDatuImportsToolStripMenuItem.Text = "Zalktis datu imports"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(418, 6)
        '
        'DatuImportsNoStoraHouseToolStripMenuItem
        '
        Me.DatuImportsNoStoraHouseToolStripMenuItem.Name = "DatuImportsNoStoraHouseToolStripMenuItem"
        Me.DatuImportsNoStoraHouseToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoStoraHouseToolStripMenuItem.Text = "Datu imports no StoraHouse"
        '
        'DatuImportsNoAlgoregoToolStripMenuItem
        '
        Me.DatuImportsNoAlgoregoToolStripMenuItem.Name = "DatuImportsNoAlgoregoToolStripMenuItem"
        Me.DatuImportsNoAlgoregoToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoAlgoregoToolStripMenuItem.Text = "Datu imports no Algorego"
        '
        'DatuImportsNoSales7ToolStripMenuItem
        '
        Me.DatuImportsNoSales7ToolStripMenuItem.Name = "DatuImportsNoSales7ToolStripMenuItem"
        Me.DatuImportsNoSales7ToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoSales7ToolStripMenuItem.Text = "Datu imports no Sales7"
        '
        'DatuImportsNoNorgateToolStripMenuItem
        '
        Me.DatuImportsNoNorgateToolStripMenuItem.Name = "DatuImportsNoNorgateToolStripMenuItem"
        Me.DatuImportsNoNorgateToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoNorgateToolStripMenuItem.Text = "Datu imports no Norgate/Tilde"
        '
        'DatuImportsNoDAIStxtToolStripMenuItem
        '
        Me.DatuImportsNoDAIStxtToolStripMenuItem.Name = "DatuImportsNoDAIStxtToolStripMenuItem"
        Me.DatuImportsNoDAIStxtToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoDAIStxtToolStripMenuItem.Text = "Datu imports no DAIS Win_PNS (txt;)"
        '
        'DatuImportsNoEdiSoftpasūtījumiToolStripMenuItem
        '
        Me.DatuImportsNoEdiSoftpasūtījumiToolStripMenuItem.Name = "DatuImportsNoEdiSoftpasūtījumiToolStripMenuItem"
        Me.DatuImportsNoEdiSoftpasūtījumiToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoEdiSoftpasūtījumiToolStripMenuItem.Text = "Datu imports no EdiSoft (pasūtījumi)"
        '
        'DatuImportsNoTaviRēķiniToolStripMenuItem
        '
        Me.DatuImportsNoTaviRēķiniToolStripMenuItem.Name = "DatuImportsNoTaviRēķiniToolStripMenuItem"
        Me.DatuImportsNoTaviRēķiniToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoTaviRēķiniToolStripMenuItem.Text = "Datu imports no Tavi rēķini"
        '
        'DatuImportsNoHorizonToolStripMenuItem
        '
        Me.DatuImportsNoHorizonToolStripMenuItem.Name = "DatuImportsNoHorizonToolStripMenuItem"
        Me.DatuImportsNoHorizonToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoHorizonToolStripMenuItem.Text = "Datu imports no Horizon/rēķ.saraksta"
        '
        'DatuImportsNoObratecToolStripMenuItem
        '
        Me.DatuImportsNoObratecToolStripMenuItem.Name = "DatuImportsNoObratecToolStripMenuItem"
        Me.DatuImportsNoObratecToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoObratecToolStripMenuItem.Text = "Datu imports no Obratec"
        '
        'DatuImportsNoMozelloToolStripMenuItem
        '
        Me.DatuImportsNoMozelloToolStripMenuItem.Name = "DatuImportsNoMozelloToolStripMenuItem"
        Me.DatuImportsNoMozelloToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoMozelloToolStripMenuItem.Text = "Datu imports no Mozello"
        '
        'DaturēķinuImportsNoCostPocketToolStripMenuItem
        '
        Me.DaturēķinuImportsNoCostPocketToolStripMenuItem.Name = "DaturēķinuImportsNoCostPocketToolStripMenuItem"
        Me.DaturēķinuImportsNoCostPocketToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DaturēķinuImportsNoCostPocketToolStripMenuItem.Text = "Datu/rēķinu imports no CostPocket"
        '
        'DatuImportsNoPayTraqToolStripMenuItem
        '
        Me.DatuImportsNoPayTraqToolStripMenuItem.Name = "DatuImportsNoPayTraqToolStripMenuItem"
        Me.DatuImportsNoPayTraqToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoPayTraqToolStripMenuItem.Text = "Datu imports no PayTraq"
        '
        'DatuImportsNoUniFiedPostToolStripMenuItem
        '
        Me.DatuImportsNoUniFiedPostToolStripMenuItem.Name = "DatuImportsNoUniFiedPostToolStripMenuItem"
        Me.DatuImportsNoUniFiedPostToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoUniFiedPostToolStripMenuItem.Text = "Datu imports no UniFiedPost"
        '
        'DatuImportsNoWooCommerceToolStripMenuItem
        '
        Me.DatuImportsNoWooCommerceToolStripMenuItem.Name = "DatuImportsNoWooCommerceToolStripMenuItem"
        Me.DatuImportsNoWooCommerceToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoWooCommerceToolStripMenuItem.Text = "Datu imports no WooCommerce"
        '
        'mnuImportsnoEstionia12xmlfile
        '
        Me.mnuImportsnoEstionia12xmlfile.Name = "mnuImportsnoEstionia12xmlfile"
        Me.mnuImportsnoEstionia12xmlfile.Size = New System.Drawing.Size(421, 24)
        Me.mnuImportsnoEstionia12xmlfile.Text = "Rēķinu imports no Igaunijas formāta 1.2. rēķinu faila"
        '
        'DatuImportsNoIndividualamSistēmāmToolStripMenuItem
        '
        Me.DatuImportsNoIndividualamSistēmāmToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SistemaNr1ToolStripMenuItem, Me.SistemaNr2ToolStripMenuItem})
        Me.DatuImportsNoIndividualamSistēmāmToolStripMenuItem.Name = "DatuImportsNoIndividualamSistēmāmToolStripMenuItem"
        Me.DatuImportsNoIndividualamSistēmāmToolStripMenuItem.Size = New System.Drawing.Size(421, 24)
        Me.DatuImportsNoIndividualamSistēmāmToolStripMenuItem.Text = "Datu imports no individuālām sistēmām"
        '
        'SistemaNr1ToolStripMenuItem
        '
        Me.SistemaNr1ToolStripMenuItem.Name = "SistemaNr1ToolStripMenuItem"
        Me.SistemaNr1ToolStripMenuItem.Size = New System.Drawing.Size(158, 24)
        Me.SistemaNr1ToolStripMenuItem.Text = "Sistēma nr.1"
        '
        'SistemaNr2ToolStripMenuItem
        '
        Me.SistemaNr2ToolStripMenuItem.Name = "SistemaNr2ToolStripMenuItem"
        Me.SistemaNr2ToolStripMenuItem.ShowShortcutKeys = False
        Me.SistemaNr2ToolStripMenuItem.Size = New System.Drawing.Size(158, 24)
        Me.SistemaNr2ToolStripMenuItem.Text = "Sistēma nr.2"
        '
        'mnuLogi
        '
        Me.mnuLogi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JaunaZiņaToolStripMenuItem, Me.ToolStripSeparator7, Me.ÂToolStripMenuItem, Me.ToolStripSeparator1, Me.mnuWindowArrangeIcons, Me.mnuWindowTileVertical, Me.mnuWindowTileHorizontal, Me.mnuWindowCascade, Me.ToolStripSeparator2, Me.mnuHelpAbout})
        Me.mnuLogi.Image = CType(resources.GetObject("mnuLogi.Image"), System.Drawing.Image)
        Me.mnuLogi.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuLogi.Name = "mnuLogi"
        Me.mnuLogi.Size = New System.Drawing.Size(66, 24)
        Me.mnuLogi.Text = "Logi"
        '
        'JaunaZiņaToolStripMenuItem
        '
        Me.JaunaZiņaToolStripMenuItem.Image = CType(resources.GetObject("JaunaZiņaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.JaunaZiņaToolStripMenuItem.Name = "JaunaZiņaToolStripMenuItem"
        Me.JaunaZiņaToolStripMenuItem.Size = New System.Drawing.Size(252, 24)
        Me.JaunaZiņaToolStripMenuItem.Text = "Jauna ziņa"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(249, 6)
        '
        'ÂToolStripMenuItem
        '
        Me.ÂToolStripMenuItem.Name = "ÂToolStripMenuItem"
        Me.ÂToolStripMenuItem.Size = New System.Drawing.Size(252, 24)
        Me.ÂToolStripMenuItem.Text = "Rokasgrāmata"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(249, 6)
        '
        'mnuWindowArrangeIcons
        '
        Me.mnuWindowArrangeIcons.Name = "mnuWindowArrangeIcons"
        Me.mnuWindowArrangeIcons.Size = New System.Drawing.Size(252, 24)
        Me.mnuWindowArrangeIcons.Text = "Sakārtot logus secīgi"
        '
        'mnuWindowTileVertical
        '
        Me.mnuWindowTileVertical.Name = "mnuWindowTileVertical"
        Me.mnuWindowTileVertical.Size = New System.Drawing.Size(252, 24)
        Me.mnuWindowTileVertical.Text = "Sakārtot logus vertikālē"
        '
        'mnuWindowTileHorizontal
        '
        Me.mnuWindowTileHorizontal.Name = "mnuWindowTileHorizontal"
        Me.mnuWindowTileHorizontal.Size = New System.Drawing.Size(252, 24)
        Me.mnuWindowTileHorizontal.Text = "Sakārtot logus horizontālē"
        '
        'mnuWindowCascade
        '
        Me.mnuWindowCascade.Name = "mnuWindowCascade"
        Me.mnuWindowCascade.Size = New System.Drawing.Size(252, 24)
        Me.mnuWindowCascade.Text = "Sakārtot logus kaskādē"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(249, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(252, 24)
        Me.mnuHelpAbout.Text = "Par programmu"
        '
        'MainMenu1
        '
        Me.MainMenu1.AllowMerge = False
        Me.MainMenu1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSistema, Me.mnuvirsgr, Me.NoliktavaToolStripMenuItem, Me.mnualga, Me.mnupl, Me.mnuparametri, Me.mnuLogi})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.MdiWindowListItem = Me.mnuLogi
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(889, 28)
        Me.MainMenu1.TabIndex = 5
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(889, 614)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(186, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(11, 61)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zalktis"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
