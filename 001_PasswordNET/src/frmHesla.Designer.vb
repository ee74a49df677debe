Partial Class frmHesla
    Inherits System.Windows.Forms.Form

    'Poznámka: Následující procedura je vyžadována Návrhářem Windows Forms
    'Může se upravovat pomocí Návrháře Windows Forms.  
    'Neupravovat nijak v editoru kódu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHesla))
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.trvKategorie = New System.Windows.Forms.TreeView()
        Me.cmsKategorie = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmKategoriePrejmenovatK = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmKategorieOdstranitK = New System.Windows.Forms.ToolStripMenuItem()
        Me.lvwZaznamy = New System.Windows.Forms.ListView()
        Me.imlLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.imlSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.grbHodnoty = New System.Windows.Forms.GroupBox()
        Me.lblPlatnostDO = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUdaj2 = New System.Windows.Forms.Label()
        Me.lblUdaj1 = New System.Windows.Forms.Label()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.lblStranka = New System.Windows.Forms.Label()
        Me.mnsMenu = New System.Windows.Forms.MenuStrip()
        Me.SouborToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNovy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOtevrit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUlozit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUlozitJako = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUlozitZalohu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmZamknout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmZmenitHeslo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVlastnosti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmNahled = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVzhledStranky = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTisk = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmKonec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUpravy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNajit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSeraditZaznamyAZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSeraditZaznamyZA = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmKategorie = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrejmenovatK = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOdstranitK = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmZaznam = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrejitNaPrihlaseni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEditovatZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNovyZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVymazatZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmDuplikovatZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZobrazeníToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNastrojovaLista = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmStavovyRadek = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmZobrazitPlujiciOkno = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmZobrazitHesla = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmZobrazitDetaily = New System.Windows.Forms.ToolStripMenuItem()
        Me.NástrojeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNajitHeslo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmNastaveni = New System.Windows.Forms.ToolStripMenuItem()
        Me.NápovědaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAktualizovatProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAktualizovatProgramManualne = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmNapoveda = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDarovani = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPokynyKVytvareniHesel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmZobrazitTipDne = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmStrankyProgramu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmOProgramu = New System.Windows.Forms.ToolStripMenuItem()
        Me.stsNabidka = New System.Windows.Forms.StatusStrip()
        Me.lblStav = New System.Windows.Forms.ToolStripStatusLabel()
        Me.prbPrubeh = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblBezpecnostniLimit = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblUlozenoZaloha = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmsZaznamy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmZaznamyPrejitNaPrihlaseni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmZaznamyEditovatZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmZaznamyNovyZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmZaznamyVymazatZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmZaznamyDuplikovatZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmZaznamyZobrazitHesla = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmZaznamyZobrazitDetaily = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmsNotifyIcon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmNotifyIconZobrazitOknoProgramu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNotifyIconZobrazitPlujiciOkno = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNotifyIconZamknout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNotifyIconKonec = New System.Windows.Forms.ToolStripMenuItem()
        Me.prnDocument = New System.Drawing.Printing.PrintDocument()
        Me.dlgPrintPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.dlgPageSetup = New System.Windows.Forms.PageSetupDialog()
        Me.tmrBezpecnostniLimit = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSend = New System.Windows.Forms.Timer(Me.components)
        Me.tmrGetClipboard = New System.Windows.Forms.Timer(Me.components)
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.tlsNabidka = New System.Windows.Forms.ToolStrip()
        Me.tsbNovy = New System.Windows.Forms.ToolStripButton()
        Me.tsbOtevrit = New System.Windows.Forms.ToolStripButton()
        Me.tsbUlozit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbTisk = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbZamknout = New System.Windows.Forms.ToolStripButton()
        Me.tsbBezpecnostniLimit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNovyZ = New System.Windows.Forms.ToolStripButton()
        Me.tsbVymazatZ = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbZobrazitHesla = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.cmsKategorie.SuspendLayout()
        Me.grbHodnoty.SuspendLayout()
        Me.mnsMenu.SuspendLayout()
        Me.stsNabidka.SuspendLayout()
        Me.cmsZaznamy.SuspendLayout()
        Me.cmsNotifyIcon.SuspendLayout()
        Me.tlsNabidka.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer
        '
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.Location = New System.Drawing.Point(0, 49)
        Me.SplitContainer.Name = "SplitContainer"
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.trvKategorie)
        Me.SplitContainer.Panel1MinSize = 100
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.lvwZaznamy)
        Me.SplitContainer.Panel2.Controls.Add(Me.grbHodnoty)
        Me.SplitContainer.Panel2MinSize = 100
        Me.SplitContainer.Size = New System.Drawing.Size(727, 336)
        Me.SplitContainer.SplitterDistance = 100
        Me.SplitContainer.TabIndex = 2
        '
        'trvKategorie
        '
        Me.trvKategorie.AllowDrop = True
        Me.trvKategorie.ContextMenuStrip = Me.cmsKategorie
        Me.trvKategorie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvKategorie.FullRowSelect = True
        Me.trvKategorie.HideSelection = False
        Me.trvKategorie.Location = New System.Drawing.Point(0, 0)
        Me.trvKategorie.Name = "trvKategorie"
        Me.trvKategorie.PathSeparator = "/"
        Me.trvKategorie.Size = New System.Drawing.Size(100, 336)
        Me.trvKategorie.TabIndex = 0
        '
        'cmsKategorie
        '
        Me.cmsKategorie.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmKategoriePrejmenovatK, Me.tsmKategorieOdstranitK})
        Me.cmsKategorie.Name = "cmsKategorie"
        Me.cmsKategorie.Size = New System.Drawing.Size(244, 48)
        '
        'tsmKategoriePrejmenovatK
        '
        Me.tsmKategoriePrejmenovatK.Name = "tsmKategoriePrejmenovatK"
        Me.tsmKategoriePrejmenovatK.Size = New System.Drawing.Size(243, 22)
        Me.tsmKategoriePrejmenovatK.Text = "&Přejmenovat/přesunout kategorii"
        '
        'tsmKategorieOdstranitK
        '
        Me.tsmKategorieOdstranitK.Image = My.Resources.Resources.imgDelete
        Me.tsmKategorieOdstranitK.Name = "tsmKategorieOdstranitK"
        Me.tsmKategorieOdstranitK.Size = New System.Drawing.Size(243, 22)
        Me.tsmKategorieOdstranitK.Text = "O&dstranit kategorii"
        '
        'lvwZaznamy
        '
        Me.lvwZaznamy.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvwZaznamy.AllowDrop = True
        Me.lvwZaznamy.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lvwZaznamy.FullRowSelect = True
        Me.lvwZaznamy.LargeImageList = Me.imlLarge
        Me.lvwZaznamy.Location = New System.Drawing.Point(0, 108)
        Me.lvwZaznamy.MultiSelect = False
        Me.lvwZaznamy.Name = "lvwZaznamy"
        Me.lvwZaznamy.Size = New System.Drawing.Size(623, 228)
        Me.lvwZaznamy.SmallImageList = Me.imlSmall
        Me.lvwZaznamy.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwZaznamy.TabIndex = 1
        Me.lvwZaznamy.TileSize = New System.Drawing.Size(16, 16)
        Me.lvwZaznamy.UseCompatibleStateImageBehavior = False
        '
        'imlLarge
        '
        Me.imlLarge.ImageStream = CType(resources.GetObject("imlLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlLarge.TransparentColor = System.Drawing.Color.Transparent
        Me.imlLarge.Images.SetKeyName(0, "UnlockL.ico")
        '
        'imlSmall
        '
        Me.imlSmall.ImageStream = CType(resources.GetObject("imlSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlSmall.TransparentColor = System.Drawing.Color.Transparent
        Me.imlSmall.Images.SetKeyName(0, "")
        '
        'grbHodnoty
        '
        Me.grbHodnoty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbHodnoty.Controls.Add(Me.lblPlatnostDO)
        Me.grbHodnoty.Controls.Add(Me.lblPassword)
        Me.grbHodnoty.Controls.Add(Me.lblUdaj2)
        Me.grbHodnoty.Controls.Add(Me.lblUdaj1)
        Me.grbHodnoty.Controls.Add(Me.lblLogin)
        Me.grbHodnoty.Controls.Add(Me.lblStranka)
        Me.grbHodnoty.Location = New System.Drawing.Point(2, 0)
        Me.grbHodnoty.Name = "grbHodnoty"
        Me.grbHodnoty.Size = New System.Drawing.Size(618, 102)
        Me.grbHodnoty.TabIndex = 0
        Me.grbHodnoty.TabStop = False
        Me.grbHodnoty.Text = "Popis"
        '
        'lblPlatnostDO
        '
        Me.lblPlatnostDO.AllowDrop = True
        Me.lblPlatnostDO.AutoSize = True
        Me.lblPlatnostDO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPlatnostDO.Location = New System.Drawing.Point(6, 81)
        Me.lblPlatnostDO.Name = "lblPlatnostDO"
        Me.lblPlatnostDO.Size = New System.Drawing.Size(88, 13)
        Me.lblPlatnostDO.TabIndex = 5
        Me.lblPlatnostDO.Text = "Platnost hesla do"
        '
        'lblPassword
        '
        Me.lblPassword.AllowDrop = True
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPassword.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPassword.Location = New System.Drawing.Point(6, 42)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(95, 13)
        Me.lblPassword.TabIndex = 2
        Me.lblPassword.Text = "Přihlašovací heslo"
        '
        'lblUdaj2
        '
        Me.lblUdaj2.AllowDrop = True
        Me.lblUdaj2.AutoSize = True
        Me.lblUdaj2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUdaj2.Location = New System.Drawing.Point(6, 68)
        Me.lblUdaj2.Name = "lblUdaj2"
        Me.lblUdaj2.Size = New System.Drawing.Size(66, 13)
        Me.lblUdaj2.TabIndex = 4
        Me.lblUdaj2.Text = "Poznámka 2"
        '
        'lblUdaj1
        '
        Me.lblUdaj1.AutoSize = True
        Me.lblUdaj1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUdaj1.Location = New System.Drawing.Point(6, 55)
        Me.lblUdaj1.Name = "lblUdaj1"
        Me.lblUdaj1.Size = New System.Drawing.Size(66, 13)
        Me.lblUdaj1.TabIndex = 3
        Me.lblUdaj1.Text = "Poznámka 1"
        '
        'lblLogin
        '
        Me.lblLogin.AllowDrop = True
        Me.lblLogin.AutoSize = True
        Me.lblLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLogin.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLogin.Location = New System.Drawing.Point(6, 29)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(98, 13)
        Me.lblLogin.TabIndex = 1
        Me.lblLogin.Text = "Přihlašovací jméno"
        '
        'lblStranka
        '
        Me.lblStranka.AutoSize = True
        Me.lblStranka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblStranka.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblStranka.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblStranka.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStranka.Location = New System.Drawing.Point(6, 16)
        Me.lblStranka.Name = "lblStranka"
        Me.lblStranka.Size = New System.Drawing.Size(152, 13)
        Me.lblStranka.TabIndex = 0
        Me.lblStranka.Text = "Server/Aplikace pro přihlášení"
        '
        'mnsMenu
        '
        Me.mnsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SouborToolStripMenuItem, Me.tsmUpravy, Me.tsmKategorie, Me.tsmZaznam, Me.ZobrazeníToolStripMenuItem, Me.NástrojeToolStripMenuItem, Me.NápovědaToolStripMenuItem})
        Me.mnsMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnsMenu.Name = "mnsMenu"
        Me.mnsMenu.Size = New System.Drawing.Size(727, 24)
        Me.mnsMenu.TabIndex = 0
        Me.mnsMenu.Text = "MenuStrip1"
        '
        'SouborToolStripMenuItem
        '
        Me.SouborToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNovy, Me.tsmOtevrit, Me.tsmUlozit, Me.tsmUlozitJako, Me.tsmUlozitZalohu, Me.ToolStripSeparator3, Me.tsmZamknout, Me.tsmZmenitHeslo, Me.tsmVlastnosti, Me.ToolStripSeparator5, Me.tsmNahled, Me.tsmVzhledStranky, Me.tsmTisk, Me.ToolStripSeparator4, Me.tsmKonec})
        Me.SouborToolStripMenuItem.Name = "SouborToolStripMenuItem"
        Me.SouborToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.SouborToolStripMenuItem.Text = "&Soubor"
        '
        'tsmNovy
        '
        Me.tsmNovy.Image = My.Resources.Resources.imgNewDocument
        Me.tsmNovy.Name = "tsmNovy"
        Me.tsmNovy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmNovy.Size = New System.Drawing.Size(214, 22)
        Me.tsmNovy.Text = "&Nový"
        '
        'tsmOtevrit
        '
        Me.tsmOtevrit.Image = My.Resources.Resources.imgOpenFolder
        Me.tsmOtevrit.Name = "tsmOtevrit"
        Me.tsmOtevrit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmOtevrit.Size = New System.Drawing.Size(214, 22)
        Me.tsmOtevrit.Text = "&Otevřít..."
        '
        'tsmUlozit
        '
        Me.tsmUlozit.Image = CType(resources.GetObject("tsmUlozit.Image"), System.Drawing.Image)
        Me.tsmUlozit.Name = "tsmUlozit"
        Me.tsmUlozit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmUlozit.Size = New System.Drawing.Size(214, 22)
        Me.tsmUlozit.Text = "&Uložit"
        '
        'tsmUlozitJako
        '
        Me.tsmUlozitJako.Name = "tsmUlozitJako"
        Me.tsmUlozitJako.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmUlozitJako.Size = New System.Drawing.Size(214, 22)
        Me.tsmUlozitJako.Text = "Uložit j&ako..."
        '
        'tsmUlozitZalohu
        '
        Me.tsmUlozitZalohu.Name = "tsmUlozitZalohu"
        Me.tsmUlozitZalohu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.tsmUlozitZalohu.Size = New System.Drawing.Size(214, 22)
        Me.tsmUlozitZalohu.Text = "Uložit zá&lohu"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(211, 6)
        '
        'tsmZamknout
        '
        Me.tsmZamknout.Image = My.Resources.Resources.imgProtectForm
        Me.tsmZamknout.Name = "tsmZamknout"
        Me.tsmZamknout.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.tsmZamknout.Size = New System.Drawing.Size(214, 22)
        Me.tsmZamknout.Text = "Za&mknout"
        '
        'tsmZmenitHeslo
        '
        Me.tsmZmenitHeslo.Name = "tsmZmenitHeslo"
        Me.tsmZmenitHeslo.Size = New System.Drawing.Size(214, 22)
        Me.tsmZmenitHeslo.Text = "Z&měnit heslo..."
        '
        'tsmVlastnosti
        '
        Me.tsmVlastnosti.Name = "tsmVlastnosti"
        Me.tsmVlastnosti.Size = New System.Drawing.Size(214, 22)
        Me.tsmVlastnosti.Text = "&Vlastnosti"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(211, 6)
        '
        'tsmNahled
        '
        Me.tsmNahled.Image = CType(resources.GetObject("tsmNahled.Image"), System.Drawing.Image)
        Me.tsmNahled.Name = "tsmNahled"
        Me.tsmNahled.Size = New System.Drawing.Size(214, 22)
        Me.tsmNahled.Text = "Ná&hled"
        '
        'tsmVzhledStranky
        '
        Me.tsmVzhledStranky.Image = CType(resources.GetObject("tsmVzhledStranky.Image"), System.Drawing.Image)
        Me.tsmVzhledStranky.Name = "tsmVzhledStranky"
        Me.tsmVzhledStranky.Size = New System.Drawing.Size(214, 22)
        Me.tsmVzhledStranky.Text = "Vzhled stránk&y..."
        '
        'tsmTisk
        '
        Me.tsmTisk.Image = CType(resources.GetObject("tsmTisk.Image"), System.Drawing.Image)
        Me.tsmTisk.Name = "tsmTisk"
        Me.tsmTisk.Size = New System.Drawing.Size(214, 22)
        Me.tsmTisk.Text = "&Tisk..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(211, 6)
        '
        'tsmKonec
        '
        Me.tsmKonec.Name = "tsmKonec"
        Me.tsmKonec.Size = New System.Drawing.Size(214, 22)
        Me.tsmKonec.Text = "&Konec"
        '
        'tsmUpravy
        '
        Me.tsmUpravy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNajit, Me.tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla, Me.tsmSeraditZaznamyAZ, Me.tsmSeraditZaznamyZA})
        Me.tsmUpravy.Name = "tsmUpravy"
        Me.tsmUpravy.Size = New System.Drawing.Size(54, 20)
        Me.tsmUpravy.Text = "Úpr&avy"
        '
        'tsmNajit
        '
        Me.tsmNajit.Image = My.Resources.Resources.imgFind
        Me.tsmNajit.Name = "tsmNajit"
        Me.tsmNajit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmNajit.Size = New System.Drawing.Size(356, 22)
        Me.tsmNajit.Text = "&Najít..."
        '
        'tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla
        '
        Me.tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla.Name = "tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla"
        Me.tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla.Size = New System.Drawing.Size(356, 22)
        Me.tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla.Text = "Zobrazit záznamy před vypršením platnosti hesla"
        '
        'tsmSeraditZaznamyAZ
        '
        Me.tsmSeraditZaznamyAZ.Image = My.Resources.Resources.imgSort
        Me.tsmSeraditZaznamyAZ.Name = "tsmSeraditZaznamyAZ"
        Me.tsmSeraditZaznamyAZ.ShortcutKeyDisplayString = ""
        Me.tsmSeraditZaznamyAZ.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmSeraditZaznamyAZ.Size = New System.Drawing.Size(356, 22)
        Me.tsmSeraditZaznamyAZ.Text = "S&eřadit záznamy A-Z"
        '
        'tsmSeraditZaznamyZA
        '
        Me.tsmSeraditZaznamyZA.Image = My.Resources.Resources.imgSortZA
        Me.tsmSeraditZaznamyZA.Name = "tsmSeraditZaznamyZA"
        Me.tsmSeraditZaznamyZA.Size = New System.Drawing.Size(356, 22)
        Me.tsmSeraditZaznamyZA.Text = "Seřadit záznamy Z-A"
        '
        'tsmKategorie
        '
        Me.tsmKategorie.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPrejmenovatK, Me.tsmOdstranitK})
        Me.tsmKategorie.Name = "tsmKategorie"
        Me.tsmKategorie.Size = New System.Drawing.Size(65, 20)
        Me.tsmKategorie.Text = "&Kategorie"
        '
        'tsmPrejmenovatK
        '
        Me.tsmPrejmenovatK.Name = "tsmPrejmenovatK"
        Me.tsmPrejmenovatK.Size = New System.Drawing.Size(199, 22)
        Me.tsmPrejmenovatK.Text = "&Přejmenovat/přesunout"
        '
        'tsmOdstranitK
        '
        Me.tsmOdstranitK.Image = My.Resources.Resources.imgDelete
        Me.tsmOdstranitK.Name = "tsmOdstranitK"
        Me.tsmOdstranitK.Size = New System.Drawing.Size(199, 22)
        Me.tsmOdstranitK.Text = "O&dstranit"
        '
        'tsmZaznam
        '
        Me.tsmZaznam.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPrejitNaPrihlaseni, Me.ToolStripMenuItem2, Me.tsmEditovatZ, Me.tsmNovyZ, Me.tsmVymazatZ, Me.ToolStripMenuItem3, Me.tsmDuplikovatZ})
        Me.tsmZaznam.Name = "tsmZaznam"
        Me.tsmZaznam.Size = New System.Drawing.Size(56, 20)
        Me.tsmZaznam.Text = "Zázna&m"
        '
        'tsmPrejitNaPrihlaseni
        '
        Me.tsmPrejitNaPrihlaseni.Image = My.Resources.Resources.imgPrejit
        Me.tsmPrejitNaPrihlaseni.Name = "tsmPrejitNaPrihlaseni"
        Me.tsmPrejitNaPrihlaseni.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.tsmPrejitNaPrihlaseni.Size = New System.Drawing.Size(211, 22)
        Me.tsmPrejitNaPrihlaseni.Text = "&Přejít na přihlášení"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(208, 6)
        '
        'tsmEditovatZ
        '
        Me.tsmEditovatZ.Name = "tsmEditovatZ"
        Me.tsmEditovatZ.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmEditovatZ.Size = New System.Drawing.Size(211, 22)
        Me.tsmEditovatZ.Text = "&Editovat..."
        '
        'tsmNovyZ
        '
        Me.tsmNovyZ.Image = My.Resources.Resources.imgAdd
        Me.tsmNovyZ.Name = "tsmNovyZ"
        Me.tsmNovyZ.ShortcutKeys = System.Windows.Forms.Keys.Insert
        Me.tsmNovyZ.Size = New System.Drawing.Size(211, 22)
        Me.tsmNovyZ.Text = "&Nový..."
        '
        'tsmVymazatZ
        '
        Me.tsmVymazatZ.Image = My.Resources.Resources.imgDelete
        Me.tsmVymazatZ.Name = "tsmVymazatZ"
        Me.tsmVymazatZ.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.tsmVymazatZ.Size = New System.Drawing.Size(211, 22)
        Me.tsmVymazatZ.Text = "&Vymazat"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(208, 6)
        '
        'tsmDuplikovatZ
        '
        Me.tsmDuplikovatZ.Name = "tsmDuplikovatZ"
        Me.tsmDuplikovatZ.Size = New System.Drawing.Size(211, 22)
        Me.tsmDuplikovatZ.Text = "&Duplikovat"
        '
        'ZobrazeníToolStripMenuItem
        '
        Me.ZobrazeníToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNastrojovaLista, Me.tsmStavovyRadek, Me.tsmZobrazitPlujiciOkno, Me.ToolStripSeparator6, Me.tsmZobrazitHesla, Me.ToolStripSeparator14, Me.tsmZobrazitDetaily})
        Me.ZobrazeníToolStripMenuItem.Name = "ZobrazeníToolStripMenuItem"
        Me.ZobrazeníToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ZobrazeníToolStripMenuItem.Text = "&Zobrazení"
        '
        'tsmNastrojovaLista
        '
        Me.tsmNastrojovaLista.Checked = True
        Me.tsmNastrojovaLista.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmNastrojovaLista.Name = "tsmNastrojovaLista"
        Me.tsmNastrojovaLista.Size = New System.Drawing.Size(230, 22)
        Me.tsmNastrojovaLista.Text = "&Nástrojová lišta"
        '
        'tsmStavovyRadek
        '
        Me.tsmStavovyRadek.Checked = True
        Me.tsmStavovyRadek.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmStavovyRadek.Name = "tsmStavovyRadek"
        Me.tsmStavovyRadek.Size = New System.Drawing.Size(230, 22)
        Me.tsmStavovyRadek.Text = "&Stavový řádek"
        '
        'tsmZobrazitPlujiciOkno
        '
        Me.tsmZobrazitPlujiciOkno.Name = "tsmZobrazitPlujiciOkno"
        Me.tsmZobrazitPlujiciOkno.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.tsmZobrazitPlujiciOkno.Size = New System.Drawing.Size(230, 22)
        Me.tsmZobrazitPlujiciOkno.Text = "Z&obrazit plovoucí okno"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(227, 6)
        '
        'tsmZobrazitHesla
        '
        Me.tsmZobrazitHesla.Name = "tsmZobrazitHesla"
        Me.tsmZobrazitHesla.Size = New System.Drawing.Size(230, 22)
        Me.tsmZobrazitHesla.Text = "Zobrazit &hesla"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(227, 6)
        '
        'tsmZobrazitDetaily
        '
        Me.tsmZobrazitDetaily.Name = "tsmZobrazitDetaily"
        Me.tsmZobrazitDetaily.Size = New System.Drawing.Size(230, 22)
        Me.tsmZobrazitDetaily.Text = "Zobrazit &detaily"
        '
        'NástrojeToolStripMenuItem
        '
        Me.NástrojeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNajitHeslo, Me.ToolStripMenuItem1, Me.tsmNastaveni})
        Me.NástrojeToolStripMenuItem.Name = "NástrojeToolStripMenuItem"
        Me.NástrojeToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.NástrojeToolStripMenuItem.Text = "&Nástroje"
        '
        'tsmNajitHeslo
        '
        Me.tsmNajitHeslo.Name = "tsmNajitHeslo"
        Me.tsmNajitHeslo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.tsmNajitHeslo.Size = New System.Drawing.Size(186, 22)
        Me.tsmNajitHeslo.Text = "Na&jít heslo..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(183, 6)
        '
        'tsmNastaveni
        '
        Me.tsmNastaveni.Name = "tsmNastaveni"
        Me.tsmNastaveni.Size = New System.Drawing.Size(186, 22)
        Me.tsmNastaveni.Text = "&Nastavení..."
        '
        'NápovědaToolStripMenuItem
        '
        Me.NápovědaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAktualizovatProgram, Me.tsmAktualizovatProgramManualne, Me.ToolStripSeparator13, Me.tsmNapoveda, Me.tsmDarovani, Me.tsmPokynyKVytvareniHesel, Me.ToolStripSeparator8, Me.tsmZobrazitTipDne, Me.tsmStrankyProgramu, Me.ToolStripSeparator12, Me.tsmOProgramu})
        Me.NápovědaToolStripMenuItem.Name = "NápovědaToolStripMenuItem"
        Me.NápovědaToolStripMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.NápovědaToolStripMenuItem.Text = "Nápo&věda"
        '
        'tsmAktualizovatProgram
        '
        Me.tsmAktualizovatProgram.Name = "tsmAktualizovatProgram"
        Me.tsmAktualizovatProgram.ShortcutKeyDisplayString = ""
        Me.tsmAktualizovatProgram.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmAktualizovatProgram.Size = New System.Drawing.Size(287, 22)
        Me.tsmAktualizovatProgram.Text = "&Aktualizovat program..."
        '
        'tsmAktualizovatProgramManualne
        '
        Me.tsmAktualizovatProgramManualne.Name = "tsmAktualizovatProgramManualne"
        Me.tsmAktualizovatProgramManualne.Size = New System.Drawing.Size(287, 22)
        Me.tsmAktualizovatProgramManualne.Text = "Akt&ualzovat program manuálně"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(284, 6)
        '
        'tsmNapoveda
        '
        Me.tsmNapoveda.Image = My.Resources.Resources.Help
        Me.tsmNapoveda.Name = "tsmNapoveda"
        Me.tsmNapoveda.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmNapoveda.Size = New System.Drawing.Size(287, 22)
        Me.tsmNapoveda.Text = "&Nápověda pro program Password.NET"
        '
        'tsmDarovani
        '
        Me.tsmDarovani.Name = "tsmDarovani"
        Me.tsmDarovani.Size = New System.Drawing.Size(287, 22)
        Me.tsmDarovani.Text = "&Darování"
        '
        'tsmPokynyKVytvareniHesel
        '
        Me.tsmPokynyKVytvareniHesel.Name = "tsmPokynyKVytvareniHesel"
        Me.tsmPokynyKVytvareniHesel.Size = New System.Drawing.Size(287, 22)
        Me.tsmPokynyKVytvareniHesel.Text = "&Pokyny k vytváření hesel"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(284, 6)
        '
        'tsmZobrazitTipDne
        '
        Me.tsmZobrazitTipDne.Name = "tsmZobrazitTipDne"
        Me.tsmZobrazitTipDne.Size = New System.Drawing.Size(287, 22)
        Me.tsmZobrazitTipDne.Text = "Zobrazit tip dne"
        '
        'tsmStrankyProgramu
        '
        Me.tsmStrankyProgramu.Name = "tsmStrankyProgramu"
        Me.tsmStrankyProgramu.Size = New System.Drawing.Size(287, 22)
        Me.tsmStrankyProgramu.Text = "S&tránky programu Password.NET"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(284, 6)
        '
        'tsmOProgramu
        '
        Me.tsmOProgramu.Name = "tsmOProgramu"
        Me.tsmOProgramu.Size = New System.Drawing.Size(287, 22)
        Me.tsmOProgramu.Text = "&O programu Password.NET..."
        '
        'stsNabidka
        '
        Me.stsNabidka.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStav, Me.prbPrubeh, Me.lblBezpecnostniLimit, Me.lblUlozenoZaloha})
        Me.stsNabidka.Location = New System.Drawing.Point(0, 385)
        Me.stsNabidka.Name = "stsNabidka"
        Me.stsNabidka.Size = New System.Drawing.Size(727, 22)
        Me.stsNabidka.TabIndex = 3
        Me.stsNabidka.Text = "StatusStrip1"
        '
        'lblStav
        '
        Me.lblStav.AutoSize = False
        Me.lblStav.Name = "lblStav"
        Me.lblStav.Size = New System.Drawing.Size(150, 17)
        Me.lblStav.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prbPrubeh
        '
        Me.prbPrubeh.Name = "prbPrubeh"
        Me.prbPrubeh.Size = New System.Drawing.Size(100, 16)
        '
        'lblBezpecnostniLimit
        '
        Me.lblBezpecnostniLimit.AutoToolTip = True
        Me.lblBezpecnostniLimit.Image = My.Resources.Resources.imgExpiration
        Me.lblBezpecnostniLimit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBezpecnostniLimit.Name = "lblBezpecnostniLimit"
        Me.lblBezpecnostniLimit.Size = New System.Drawing.Size(16, 17)
        Me.lblBezpecnostniLimit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBezpecnostniLimit.ToolTipText = "Bezpečnostní limit vyprší za"
        Me.lblBezpecnostniLimit.Visible = False
        '
        'lblUlozenoZaloha
        '
        Me.lblUlozenoZaloha.Image = My.Resources.Resources.imgBackup
        Me.lblUlozenoZaloha.Name = "lblUlozenoZaloha"
        Me.lblUlozenoZaloha.Size = New System.Drawing.Size(16, 17)
        Me.lblUlozenoZaloha.ToolTipText = "Záloha bude uložena za"
        Me.lblUlozenoZaloha.Visible = False
        '
        'cmsZaznamy
        '
        Me.cmsZaznamy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmZaznamyPrejitNaPrihlaseni, Me.ToolStripSeparator10, Me.tsmZaznamyEditovatZ, Me.tsmZaznamyNovyZ, Me.tsmZaznamyVymazatZ, Me.ToolStripSeparator7, Me.tsmZaznamyDuplikovatZ, Me.ToolStripMenuItem4, Me.tsmZaznamyZobrazitHesla, Me.ToolStripSeparator15, Me.tsmZaznamyZobrazitDetaily})
        Me.cmsZaznamy.Name = "cmsHodnoty"
        Me.cmsZaznamy.Size = New System.Drawing.Size(175, 182)
        '
        'tsmZaznamyPrejitNaPrihlaseni
        '
        Me.tsmZaznamyPrejitNaPrihlaseni.Image = My.Resources.Resources.imgPrejit
        Me.tsmZaznamyPrejitNaPrihlaseni.Name = "tsmZaznamyPrejitNaPrihlaseni"
        Me.tsmZaznamyPrejitNaPrihlaseni.Size = New System.Drawing.Size(174, 22)
        Me.tsmZaznamyPrejitNaPrihlaseni.Text = "&Přejít na přihlášení"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(171, 6)
        '
        'tsmZaznamyEditovatZ
        '
        Me.tsmZaznamyEditovatZ.Name = "tsmZaznamyEditovatZ"
        Me.tsmZaznamyEditovatZ.Size = New System.Drawing.Size(174, 22)
        Me.tsmZaznamyEditovatZ.Text = "&Editovat záznam"
        '
        'tsmZaznamyNovyZ
        '
        Me.tsmZaznamyNovyZ.Image = My.Resources.Resources.imgAdd
        Me.tsmZaznamyNovyZ.Name = "tsmZaznamyNovyZ"
        Me.tsmZaznamyNovyZ.Size = New System.Drawing.Size(174, 22)
        Me.tsmZaznamyNovyZ.Text = "&Nový záznam"
        '
        'tsmZaznamyVymazatZ
        '
        Me.tsmZaznamyVymazatZ.Image = My.Resources.Resources.imgDelete
        Me.tsmZaznamyVymazatZ.Name = "tsmZaznamyVymazatZ"
        Me.tsmZaznamyVymazatZ.Size = New System.Drawing.Size(174, 22)
        Me.tsmZaznamyVymazatZ.Text = "&Vymazat záznam"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(171, 6)
        '
        'tsmZaznamyDuplikovatZ
        '
        Me.tsmZaznamyDuplikovatZ.Name = "tsmZaznamyDuplikovatZ"
        Me.tsmZaznamyDuplikovatZ.Size = New System.Drawing.Size(174, 22)
        Me.tsmZaznamyDuplikovatZ.Text = "&Duplikovat záznam"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(171, 6)
        '
        'tsmZaznamyZobrazitHesla
        '
        Me.tsmZaznamyZobrazitHesla.Name = "tsmZaznamyZobrazitHesla"
        Me.tsmZaznamyZobrazitHesla.Size = New System.Drawing.Size(174, 22)
        Me.tsmZaznamyZobrazitHesla.Text = "Zobrazit &hesla"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(171, 6)
        '
        'tsmZaznamyZobrazitDetaily
        '
        Me.tsmZaznamyZobrazitDetaily.Name = "tsmZaznamyZobrazitDetaily"
        Me.tsmZaznamyZobrazitDetaily.Size = New System.Drawing.Size(174, 22)
        Me.tsmZaznamyZobrazitDetaily.Text = "Zobrazit &detaily"
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenuStrip = Me.cmsNotifyIcon
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "Password.NET"
        '
        'cmsNotifyIcon
        '
        Me.cmsNotifyIcon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNotifyIconZobrazitOknoProgramu, Me.tsmNotifyIconZobrazitPlujiciOkno, Me.tsmNotifyIconZamknout, Me.tsmNotifyIconKonec})
        Me.cmsNotifyIcon.Name = "cmsNotifyIcon"
        Me.cmsNotifyIcon.Size = New System.Drawing.Size(200, 92)
        '
        'tsmNotifyIconZobrazitOknoProgramu
        '
        Me.tsmNotifyIconZobrazitOknoProgramu.Name = "tsmNotifyIconZobrazitOknoProgramu"
        Me.tsmNotifyIconZobrazitOknoProgramu.Size = New System.Drawing.Size(199, 22)
        Me.tsmNotifyIconZobrazitOknoProgramu.Text = "Zobrazit okno programu"
        '
        'tsmNotifyIconZobrazitPlujiciOkno
        '
        Me.tsmNotifyIconZobrazitPlujiciOkno.Name = "tsmNotifyIconZobrazitPlujiciOkno"
        Me.tsmNotifyIconZobrazitPlujiciOkno.Size = New System.Drawing.Size(199, 22)
        Me.tsmNotifyIconZobrazitPlujiciOkno.Text = "Zobrazit plovoucí okno"
        '
        'tsmNotifyIconZamknout
        '
        Me.tsmNotifyIconZamknout.Image = My.Resources.Resources.imgProtectForm
        Me.tsmNotifyIconZamknout.Name = "tsmNotifyIconZamknout"
        Me.tsmNotifyIconZamknout.Size = New System.Drawing.Size(199, 22)
        Me.tsmNotifyIconZamknout.Text = "Zamknout"
        '
        'tsmNotifyIconKonec
        '
        Me.tsmNotifyIconKonec.Name = "tsmNotifyIconKonec"
        Me.tsmNotifyIconKonec.Size = New System.Drawing.Size(199, 22)
        Me.tsmNotifyIconKonec.Text = "Konec"
        '
        'dlgPrintPreview
        '
        Me.dlgPrintPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.dlgPrintPreview.Enabled = True
        Me.dlgPrintPreview.Icon = CType(resources.GetObject("dlgPrintPreview.Icon"), System.Drawing.Icon)
        Me.dlgPrintPreview.Name = "dlgPrintPreview"
        Me.dlgPrintPreview.Visible = False
        '
        'tmrBezpecnostniLimit
        '
        Me.tmrBezpecnostniLimit.Enabled = True
        Me.tmrBezpecnostniLimit.Interval = 1000
        '
        'tmrGetClipboard
        '
        Me.tmrGetClipboard.Enabled = True
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(727, 26)
        '
        'tlsNabidka
        '
        Me.tlsNabidka.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNovy, Me.tsbOtevrit, Me.tsbUlozit, Me.ToolStripSeparator1, Me.tsbTisk, Me.ToolStripSeparator2, Me.tsbZamknout, Me.tsbBezpecnostniLimit, Me.ToolStripSeparator9, Me.tsbNovyZ, Me.tsbVymazatZ, Me.ToolStripSeparator11, Me.tsbZobrazitHesla})
        Me.tlsNabidka.Location = New System.Drawing.Point(0, 24)
        Me.tlsNabidka.Name = "tlsNabidka"
        Me.tlsNabidka.Size = New System.Drawing.Size(727, 25)
        Me.tlsNabidka.TabIndex = 1
        Me.tlsNabidka.Text = "ToolStrip1"
        '
        'tsbNovy
        '
        Me.tsbNovy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNovy.Image = My.Resources.Resources.imgNewDocument
        Me.tsbNovy.Name = "tsbNovy"
        Me.tsbNovy.Size = New System.Drawing.Size(23, 22)
        Me.tsbNovy.Text = "Nový soubor"
        Me.tsbNovy.ToolTipText = "Nový soubor"
        '
        'tsbOtevrit
        '
        Me.tsbOtevrit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOtevrit.Image = My.Resources.Resources.imgOpenFolder
        Me.tsbOtevrit.Name = "tsbOtevrit"
        Me.tsbOtevrit.Size = New System.Drawing.Size(23, 22)
        Me.tsbOtevrit.Text = "Otevřít soubor"
        Me.tsbOtevrit.ToolTipText = "Otevřít soubor"
        '
        'tsbUlozit
        '
        Me.tsbUlozit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUlozit.Image = CType(resources.GetObject("tsbUlozit.Image"), System.Drawing.Image)
        Me.tsbUlozit.Name = "tsbUlozit"
        Me.tsbUlozit.Size = New System.Drawing.Size(23, 22)
        Me.tsbUlozit.Text = "Uložit soubor"
        Me.tsbUlozit.ToolTipText = "Uložit soubor"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbTisk
        '
        Me.tsbTisk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTisk.Image = CType(resources.GetObject("tsbTisk.Image"), System.Drawing.Image)
        Me.tsbTisk.Name = "tsbTisk"
        Me.tsbTisk.Size = New System.Drawing.Size(23, 22)
        Me.tsbTisk.Text = "Tisk"
        Me.tsbTisk.ToolTipText = "Tisk"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbZamknout
        '
        Me.tsbZamknout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZamknout.Image = My.Resources.Resources.imgProtectForm
        Me.tsbZamknout.Name = "tsbZamknout"
        Me.tsbZamknout.Size = New System.Drawing.Size(23, 22)
        Me.tsbZamknout.Text = "Zamknout soubor"
        '
        'tsbBezpecnostniLimit
        '
        Me.tsbBezpecnostniLimit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbBezpecnostniLimit.Image = CType(resources.GetObject("tsbBezpecnostniLimit.Image"), System.Drawing.Image)
        Me.tsbBezpecnostniLimit.Name = "tsbBezpecnostniLimit"
        Me.tsbBezpecnostniLimit.Size = New System.Drawing.Size(23, 22)
        Me.tsbBezpecnostniLimit.Text = "Aktualizovat bezpečmostní limit"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'tsbNovyZ
        '
        Me.tsbNovyZ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNovyZ.Image = My.Resources.Resources.imgAdd
        Me.tsbNovyZ.Name = "tsbNovyZ"
        Me.tsbNovyZ.Size = New System.Drawing.Size(23, 22)
        Me.tsbNovyZ.Text = "Přidat záznam"
        Me.tsbNovyZ.ToolTipText = "Přidat záznam"
        '
        'tsbVymazatZ
        '
        Me.tsbVymazatZ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVymazatZ.Image = My.Resources.Resources.imgDelete
        Me.tsbVymazatZ.Name = "tsbVymazatZ"
        Me.tsbVymazatZ.Size = New System.Drawing.Size(23, 22)
        Me.tsbVymazatZ.Text = "Vymazat záznam"
        Me.tsbVymazatZ.ToolTipText = "Vymazat záznam"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'tsbZobrazitHesla
        '
        Me.tsbZobrazitHesla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbZobrazitHesla.Image = My.Resources.Resources.imgPassword
        Me.tsbZobrazitHesla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbZobrazitHesla.Name = "tsbZobrazitHesla"
        Me.tsbZobrazitHesla.Size = New System.Drawing.Size(23, 22)
        Me.tsbZobrazitHesla.Text = "Zobrazit/skrýt hesla"
        '
        'frmHesla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(727, 407)
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.tlsNabidka)
        Me.Controls.Add(Me.stsNabidka)
        Me.Controls.Add(Me.mnsMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnsMenu
        Me.MinimumSize = New System.Drawing.Size(735, 434)
        Me.Name = "frmHesla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Password.NET"
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.ResumeLayout(False)
        Me.cmsKategorie.ResumeLayout(False)
        Me.grbHodnoty.ResumeLayout(False)
        Me.grbHodnoty.PerformLayout()
        Me.mnsMenu.ResumeLayout(False)
        Me.mnsMenu.PerformLayout()
        Me.stsNabidka.ResumeLayout(False)
        Me.stsNabidka.PerformLayout()
        Me.cmsZaznamy.ResumeLayout(False)
        Me.cmsNotifyIcon.ResumeLayout(False)
        Me.tlsNabidka.ResumeLayout(False)
        Me.tlsNabidka.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
