Partial Class MainForm2
    Inherits System.Windows.Forms.Form


    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm2))
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.MenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnFileApriIndice = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator06 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator04 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator05 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem45 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem46 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator07 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem48 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FineToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriIndiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem49 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem51 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem52 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem53 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem54 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem55 = New System.Windows.Forms.ToolStripMenuItem()
        Me.newMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem56 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem57 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem58 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem59 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem60 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem61 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem62 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem63 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem64 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem65 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCSCategorie = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCSCopiaRis = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCSSpostaVoci = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCSComponi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCSAssociaNoRis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCSAggiornaFun = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem66 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnStrumReportUP = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnStrumSintesiUPJoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnStrumReportDwG = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem67 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem68 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnExtraCrPrezzFromSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnExtraImportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem69 = New System.Windows.Forms.ToolStripMenuItem()
        Me.openMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnStrumRefreshNum = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToSelectedCellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem70 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem71 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem72 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem73 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem74 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem75 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem76 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem77 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem78 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem79 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator01 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem80 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.Button02 = New System.Windows.Forms.ToolStripButton()
        Me.Button03 = New System.Windows.Forms.ToolStripButton()
        Me.Button04 = New System.Windows.Forms.ToolStripButton()
        Me.ToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.Separator03 = New System.Windows.Forms.ToolStripSeparator()
        Me.Button01 = New System.Windows.Forms.ToolStripButton()
        Me.Separator02 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusLabel2 = New System.Windows.Forms.Label()
        Me.MainMenu.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem14, Me.mnView, Me.MenuItem26, Me.MenuItem17, Me.MenuItem33, Me.MenuItem18, Me.MenuItem21, Me.MenuItem36, Me.MenuItem05, Me.MenuItem01})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.MdiWindowListItem = Me.MenuItem05
        Me.MainMenu.Name = "mnMain"
        Me.MainMenu.Size = New System.Drawing.Size(1009, 24)
        Me.MainMenu.TabIndex = 5
        Me.MainMenu.Text = "mnMain"
        '
        'MenuItem14
        '
        Me.MenuItem14.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem13, Me.MenuItem15, Me.mnFileApriIndice, Me.Separator06, Me.MenuItem16, Me.MenuItem12, Me.Separator04, Me.MenuItem10, Me.Separator05, Me.MenuItem43, Me.MenuItem44, Me.MenuItem45, Me.MenuItem46, Me.MenuItem47, Me.Separator07, Me.MenuItem48, Me.FineToolStripMenuItem1})
        Me.MenuItem14.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.MenuItem14.Name = "mnFile"
        Me.MenuItem14.Size = New System.Drawing.Size(37, 20)
        Me.MenuItem14.Text = "&File"
        '
        'MenuItem13
        '
        Me.MenuItem13.Image = CType(resources.GetObject("mnFileNuovoPrezzario.Image"), System.Drawing.Image)
        Me.MenuItem13.ImageTransparentColor = System.Drawing.Color.Black
        Me.MenuItem13.Name = "mnFileNuovoPrezzario"
        Me.MenuItem13.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.MenuItem13.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem13.Text = "&Nuovo Prezzario"
        '
        'MenuItem15
        '
        Me.MenuItem15.Image = CType(resources.GetObject("mnFileApri.Image"), System.Drawing.Image)
        Me.MenuItem15.ImageTransparentColor = System.Drawing.Color.Black
        Me.MenuItem15.Name = "mnFileApri"
        Me.MenuItem15.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MenuItem15.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem15.Text = "&Apri Prezzario"
        '
        'mnFileApriIndice
        '
        Me.mnFileApriIndice.Name = "mnFileApriIndice"
        Me.mnFileApriIndice.Size = New System.Drawing.Size(164, 22)
        Me.mnFileApriIndice.Text = "&Apri Indice"
        Me.mnFileApriIndice.Visible = False
        '
        'Separator06
        '
        Me.Separator06.Name = "ToolStripMenuItem1"
        Me.Separator06.Size = New System.Drawing.Size(161, 6)
        '
        'MenuItem16
        '
        Me.MenuItem16.Enabled = False
        Me.MenuItem16.Image = CType(resources.GetObject("mnFileSalva.Image"), System.Drawing.Image)
        Me.MenuItem16.ImageTransparentColor = System.Drawing.Color.Black
        Me.MenuItem16.Name = "mnFileSalva"
        Me.MenuItem16.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.MenuItem16.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem16.Text = "&Salva Prezzario"
        '
        'MenuItem12
        '
        Me.MenuItem12.Enabled = False
        Me.MenuItem12.Name = "mnFileSalvaCome"
        Me.MenuItem12.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem12.Text = "Salva con nome"
        '
        'Separator04
        '
        Me.Separator04.Name = "ToolStripMenuItem2"
        Me.Separator04.Size = New System.Drawing.Size(161, 6)
        '
        'MenuItem10
        '
        Me.MenuItem10.Enabled = False
        Me.MenuItem10.Image = CType(resources.GetObject("mnFileAnteprimaPrezzario.Image"), System.Drawing.Image)
        Me.MenuItem10.ImageTransparentColor = System.Drawing.Color.Black
        Me.MenuItem10.Name = "mnFileAnteprimaPrezzario"
        Me.MenuItem10.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.MenuItem10.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem10.Text = "Anteprima Prezzario"
        '
        'Separator05
        '
        Me.Separator05.Name = "ToolStripMenuItem_1"
        Me.Separator05.Size = New System.Drawing.Size(161, 6)
        '
        'MenuItem43
        '
        Me.MenuItem43.Name = StringDecoder.Decode(-413554153)
        Me.MenuItem43.Size = New System.Drawing.Size(164, 22)
        '
        'MenuItem44
        '
        Me.MenuItem44.Name = StringDecoder.Decode(-413554121)
        Me.MenuItem44.Size = New System.Drawing.Size(164, 22)
        '
        'MenuItem45
        '
        Me.MenuItem45.Name = StringDecoder.Decode(-413554089)
        Me.MenuItem45.Size = New System.Drawing.Size(164, 22)
        '
        'MenuItem46
        '
        Me.MenuItem46.Name = StringDecoder.Decode(-413554057)
        Me.MenuItem46.Size = New System.Drawing.Size(164, 22)
        '
        'MenuItem47
        '
        Me.MenuItem47.Name = StringDecoder.Decode(-413555305)
        Me.MenuItem47.Size = New System.Drawing.Size(164, 22)
        '
        'Separator07
        '
        Me.Separator07.Name = StringDecoder.Decode(-413555273)
        Me.Separator07.Size = New System.Drawing.Size(161, 6)
        '
        'MenuItem48
        '
        Me.MenuItem48.Name = StringDecoder.Decode(-413555282)
        Me.MenuItem48.Size = New System.Drawing.Size(164, 22)
        Me.MenuItem48.Text = StringDecoder.Decode(-413580886)
        '
        'FineToolStripMenuItem1
        '
        Me.FineToolStripMenuItem1.Name = "FineToolStripMenuItem1"
        Me.FineToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.FineToolStripMenuItem1.Text = "&Fine"
        '
        'mnView
        '
        Me.mnView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriIndiceToolStripMenuItem, Me.MenuItem23, Me.MenuItem24, Me.MenuItem49, Me.MenuItem50, Me.MenuItem51, Me.MenuItem52, Me.newMenuItem})
        Me.mnView.Name = "mnView"
        Me.mnView.Size = New System.Drawing.Size(70, 20)
        Me.mnView.Text = StringDecoder.Decode(-413555446)
        '
        'ApriIndiceToolStripMenuItem
        '
        Me.ApriIndiceToolStripMenuItem.Name = "ApriIndiceToolStripMenuItem"
        Me.ApriIndiceToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.ApriIndiceToolStripMenuItem.Text = StringDecoder.Decode(-413555392)
        '
        'MenuItem23
        '
        Me.MenuItem23.Enabled = False
        Me.MenuItem23.Name = "ElencoRisorseToolStripMenuItem"
        Me.MenuItem23.Size = New System.Drawing.Size(236, 22)
        Me.MenuItem23.Text = "Apri &Elenco Risorse"
        '
        'MenuItem24
        '
        Me.MenuItem24.Enabled = False
        Me.MenuItem24.Name = StringDecoder.Decode(-413555536)
        Me.MenuItem24.Size = New System.Drawing.Size(236, 22)
        Me.MenuItem24.Text = StringDecoder.Decode(-413555501)
        '
        'MenuItem49
        '
        Me.MenuItem49.Enabled = False
        Me.MenuItem49.Name = StringDecoder.Decode(-413555457)
        Me.MenuItem49.Size = New System.Drawing.Size(236, 22)
        Me.MenuItem49.Text = StringDecoder.Decode(-413555706)
        '
        'MenuItem50
        '
        Me.MenuItem50.Enabled = False
        Me.MenuItem50.Name = StringDecoder.Decode(-413555679)
        Me.MenuItem50.Size = New System.Drawing.Size(236, 22)
        Me.MenuItem50.Text = StringDecoder.Decode(-413555593)
        '
        'MenuItem51
        '
        Me.MenuItem51.Enabled = False
        Me.MenuItem51.Name = StringDecoder.Decode(-413555604)
        Me.MenuItem51.Size = New System.Drawing.Size(236, 22)
        Me.MenuItem51.Text = StringDecoder.Decode(-413554766)
        '
        'MenuItem52
        '
        Me.MenuItem52.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem53, Me.MenuItem54, Me.MenuItem55})
        Me.MenuItem52.Name = StringDecoder.Decode(-413554733)
        Me.MenuItem52.Size = New System.Drawing.Size(236, 22)
        Me.MenuItem52.Text = StringDecoder.Decode(-413554693)
        Me.MenuItem52.Visible = False
        '
        'MenuItem53
        '
        Me.MenuItem53.Name = StringDecoder.Decode(-413554925)
        Me.MenuItem53.Size = New System.Drawing.Size(254, 22)
        Me.MenuItem53.Text = StringDecoder.Decode(-413554905)
        '
        'MenuItem54
        '
        Me.MenuItem54.Name = StringDecoder.Decode(-413554875)
        Me.MenuItem54.Size = New System.Drawing.Size(254, 22)
        Me.MenuItem54.Text = StringDecoder.Decode(-413554839)
        '
        'MenuItem55
        '
        Me.MenuItem55.Name = StringDecoder.Decode(-413555057)
        Me.MenuItem55.Size = New System.Drawing.Size(254, 22)
        Me.MenuItem55.Text = StringDecoder.Decode(-413555004)
        '
        'newMenuItem
        '
        Me.newMenuItem.Name = StringDecoder.Decode(-413554967)
        Me.newMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.newMenuItem.Text = StringDecoder.Decode(-413555144)
        '
        'MenuItem26
        '
        Me.MenuItem26.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem27, Me.MenuItem28, Me.MenuItem56, Me.MenuItem29, Me.MenuItem30, Me.MenuItem57, Me.MenuItem62})
        Me.MenuItem26.Name = StringDecoder.Decode(-413555132)
        Me.MenuItem26.Size = New System.Drawing.Size(77, 20)
        Me.MenuItem26.Text = StringDecoder.Decode(-413555103)
        '
        'MenuItem27
        '
        Me.MenuItem27.Enabled = False
        Me.MenuItem27.Name = StringDecoder.Decode(-413556333)
        Me.MenuItem27.Size = New System.Drawing.Size(266, 22)
        Me.MenuItem27.Text = StringDecoder.Decode(-413556313)
        '
        'MenuItem28
        '
        Me.MenuItem28.Enabled = False
        Me.MenuItem28.Name = StringDecoder.Decode(-413556261)
        Me.MenuItem28.Size = New System.Drawing.Size(266, 22)
        Me.MenuItem28.Text = StringDecoder.Decode(-413556229)
        '
        'MenuItem56
        '
        Me.MenuItem56.Name = StringDecoder.Decode(-413556245)
        Me.MenuItem56.Size = New System.Drawing.Size(266, 22)
        Me.MenuItem56.Text = StringDecoder.Decode(-413556417)
        '
        'MenuItem29
        '
        Me.MenuItem29.Enabled = False
        Me.MenuItem29.Name = StringDecoder.Decode(-413556415)
        Me.MenuItem29.Size = New System.Drawing.Size(266, 22)
        Me.MenuItem29.Text = StringDecoder.Decode(-413556382)
        '
        'MenuItem30
        '
        Me.MenuItem30.Enabled = False
        Me.MenuItem30.Name = StringDecoder.Decode(-413556577)
        Me.MenuItem30.Size = New System.Drawing.Size(266, 22)
        Me.MenuItem30.Text = StringDecoder.Decode(-413556570)
        '
        'MenuItem57
        '
        Me.MenuItem57.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem58, Me.MenuItem59, Me.MenuItem60, Me.MenuItem61})
        Me.MenuItem57.Name = StringDecoder.Decode(-413556517)
        Me.MenuItem57.Size = New System.Drawing.Size(266, 22)
        Me.MenuItem57.Text = StringDecoder.Decode(-413556511)
        '
        'MenuItem58
        '
        Me.MenuItem58.Enabled = False
        Me.MenuItem58.Name = StringDecoder.Decode(-413556730)
        Me.MenuItem58.Size = New System.Drawing.Size(209, 22)
        Me.MenuItem58.Text = StringDecoder.Decode(-413556690)
        '
        'MenuItem59
        '
        Me.MenuItem59.Enabled = False
        Me.MenuItem59.Name = StringDecoder.Decode(-413556666)
        Me.MenuItem59.Size = New System.Drawing.Size(209, 22)
        Me.MenuItem59.Text = StringDecoder.Decode(-413555818)
        '
        'MenuItem60
        '
        Me.MenuItem60.Enabled = False
        Me.MenuItem60.Name = StringDecoder.Decode(-413555791)
        Me.MenuItem60.Size = New System.Drawing.Size(209, 22)
        Me.MenuItem60.Text = StringDecoder.Decode(-413555775)
        '
        'MenuItem61
        '
        Me.MenuItem61.Enabled = False
        Me.MenuItem61.Name = StringDecoder.Decode(-413555741)
        Me.MenuItem61.Size = New System.Drawing.Size(209, 22)
        Me.MenuItem61.Text = StringDecoder.Decode(-413555958)
        '
        'MenuItem62
        '
        Me.MenuItem62.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem63, Me.MenuItem64, Me.MenuItem65})
        Me.MenuItem62.Name = StringDecoder.Decode(-413555923)
        Me.MenuItem62.Size = New System.Drawing.Size(266, 22)
        Me.MenuItem62.Text = StringDecoder.Decode(-413555855)
        '
        'MenuItem63
        '
        Me.MenuItem63.Enabled = False
        Me.MenuItem63.Name = StringDecoder.Decode(-413556076)
        Me.MenuItem63.Size = New System.Drawing.Size(215, 22)
        Me.MenuItem63.Text = StringDecoder.Decode(-413556046)
        '
        'MenuItem64
        '
        Me.MenuItem64.Enabled = False
        Me.MenuItem64.Name = StringDecoder.Decode(-413556056)
        Me.MenuItem64.Size = New System.Drawing.Size(215, 22)
        Me.MenuItem64.Text = StringDecoder.Decode(-413555975)
        '
        'MenuItem65
        '
        Me.MenuItem65.Enabled = False
        Me.MenuItem65.Name = StringDecoder.Decode(-413556199)
        Me.MenuItem65.Size = New System.Drawing.Size(215, 22)
        Me.MenuItem65.Text = StringDecoder.Decode(-413556177)
        '
        'MenuItem17
        '
        Me.MenuItem17.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem31, Me.mnCSCategorie, Me.MenuItem32, Me.mnCSCopiaRis, Me.MenuItem42, Me.mnCSSpostaVoci, Me.mnCSComponi, Me.mnCSAssociaNoRis, Me.mnCSAggiornaFun, Me.MenuItem66})
        Me.MenuItem17.Name = "mnCSrisorse"
        Me.MenuItem17.Size = New System.Drawing.Size(66, 20)
        Me.MenuItem17.Text = "&Elementi"
        '
        'MenuItem31
        '
        Me.MenuItem31.Enabled = False
        Me.MenuItem31.Name = "mnCSpreziScorp"
        Me.MenuItem31.Size = New System.Drawing.Size(234, 22)
        Me.MenuItem31.Text = "Aggiorna prezzi da scorporo"
        '
        'mnCSCategorie
        '
        Me.mnCSCategorie.Enabled = False
        Me.mnCSCategorie.Name = "mnCSCategorie"
        Me.mnCSCategorie.Size = New System.Drawing.Size(234, 22)
        Me.mnCSCategorie.Text = "Assegna Prezzi per Categorie"
        '
        'MenuItem32
        '
        Me.MenuItem32.Enabled = False
        Me.MenuItem32.Name = "mnCSModifCat"
        Me.MenuItem32.Size = New System.Drawing.Size(234, 22)
        Me.MenuItem32.Text = "Modifica Categoria"
        '
        'mnCSCopiaRis
        '
        Me.mnCSCopiaRis.Name = "mnCSCopiaRis"
        Me.mnCSCopiaRis.Size = New System.Drawing.Size(234, 22)
        Me.mnCSCopiaRis.Text = "Duplica elemento"
        '
        'MenuItem42
        '
        Me.MenuItem42.Enabled = False
        Me.MenuItem42.Name = "mnCSEliminaRis"
        Me.MenuItem42.Size = New System.Drawing.Size(234, 22)
        Me.MenuItem42.Text = "Elimina elemento"
        '
        'mnCSSpostaVoci
        '
        Me.mnCSSpostaVoci.Name = "mnCSSpostaVoci"
        Me.mnCSSpostaVoci.Size = New System.Drawing.Size(234, 22)
        Me.mnCSSpostaVoci.Text = "Sposta Categoria"
        '
        'mnCSComponi
        '
        Me.mnCSComponi.Name = "mnCSComponi"
        Me.mnCSComponi.Size = New System.Drawing.Size(234, 22)
        Me.mnCSComponi.Text = "Componi elemento"
        '
        'mnCSAssociaNoRis
        '
        Me.mnCSAssociaNoRis.Name = "mnCSAssociaNoRis"
        Me.mnCSAssociaNoRis.Size = New System.Drawing.Size(234, 22)
        Me.mnCSAssociaNoRis.Text = "Associa analisi a documentazione"
        '
        'mnCSAggiornaFun
        '
        Me.mnCSAggiornaFun.Name = "mnCSAggiornaFun"
        Me.mnCSAggiornaFun.Size = New System.Drawing.Size(234, 22)
        Me.mnCSAggiornaFun.Text = "Aggiorna Codici da Scorporo"
        '
        'MenuItem66
        '
        Me.MenuItem66.Name = StringDecoder.Decode(-413549518)
        Me.MenuItem66.Size = New System.Drawing.Size(234, 22)
        Me.MenuItem66.Text = StringDecoder.Decode(-413577573)
        '
        'MenuItem33
        '
        Me.MenuItem33.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnStrumReportUP, Me.MenuItem34, Me.mnStrumSintesiUPJoint, Me.mnStrumReportDwG, Me.MenuItem67, Me.MenuItem68})
        Me.MenuItem33.Name = "mnTools"
        Me.MenuItem33.Size = New System.Drawing.Size(69, 20)
        Me.MenuItem33.Text = StringDecoder.Decode(-413549443)
        '
        'mnStrumReportUP
        '
        Me.mnStrumReportUP.Name = "mnStrumReportUP"
        Me.mnStrumReportUP.Size = New System.Drawing.Size(324, 22)
        Me.mnStrumReportUP.Text = "Report Unità di Prezzo"
        '
        'MenuItem34
        '
        Me.MenuItem34.Enabled = False
        Me.MenuItem34.Name = "mnStrumDataSintesiUP"
        Me.MenuItem34.Size = New System.Drawing.Size(324, 22)
        Me.MenuItem34.Text = "Generazione da prezzario dati sintesi e PSC"
        '
        'mnStrumSintesiUPJoint
        '
        Me.mnStrumSintesiUPJoint.Name = "mnStrumSintesiUPJoint"
        Me.mnStrumSintesiUPJoint.Size = New System.Drawing.Size(324, 22)
        Me.mnStrumSintesiUPJoint.Text = "Generazione dati di sintesi da report di stima"
        '
        'mnStrumReportDwG
        '
        Me.mnStrumReportDwG.Enabled = False
        Me.mnStrumReportDwG.Name = "mnStrumReportDwG"
        Me.mnStrumReportDwG.Size = New System.Drawing.Size(324, 22)
        Me.mnStrumReportDwG.Text = "Report AutoCAD DwG"
        '
        'MenuItem67
        '
        Me.MenuItem67.Name = StringDecoder.Decode(-413548851)
        Me.MenuItem67.Size = New System.Drawing.Size(324, 22)
        Me.MenuItem67.Text = StringDecoder.Decode(-413549055)
        '
        'MenuItem68
        '
        Me.MenuItem68.Name = StringDecoder.Decode(-413548973)
        Me.MenuItem68.Size = New System.Drawing.Size(324, 22)
        Me.MenuItem68.Text = StringDecoder.Decode(-413548956)
        '
        'MenuItem18
        '
        Me.MenuItem18.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem19, Me.MenuItem20})
        Me.MenuItem18.Name = "mnStrumenti"
        Me.MenuItem18.Size = New System.Drawing.Size(69, 20)
        Me.MenuItem18.Text = "Strumenti"
        '
        'MenuItem19
        '
        Me.MenuItem19.Checked = True
        Me.MenuItem19.CheckOnClick = True
        Me.MenuItem19.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuItem19.Name = "mnStrumConta"
        Me.MenuItem19.Size = New System.Drawing.Size(126, 22)
        Me.MenuItem19.Text = "Contapagine"
        '
        'MenuItem20
        '
        Me.MenuItem20.Checked = True
        Me.MenuItem20.CheckOnClick = True
        Me.MenuItem20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuItem20.Name = "mnInserisciPagMenu"
        Me.MenuItem20.Size = New System.Drawing.Size(126, 22)
        Me.MenuItem20.Text = "Inserisci Pagina"
        '
        'MenuItem21
        '
        Me.MenuItem21.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem09, Me.mnExtraCrPrezzFromSelect, Me.mnExtraImportExcel, Me.MenuItem69, Me.openMenuItem})
        Me.MenuItem21.Name = "mnExtra"
        Me.MenuItem21.Size = New System.Drawing.Size(50, 20)
        Me.MenuItem21.Text = "Extra"
        '
        'MenuItem09
        '
        Me.MenuItem09.Name = "mnExtraCrPrezzFromPres"
        Me.MenuItem09.Size = New System.Drawing.Size(292, 22)
        Me.MenuItem09.Text = "Genera Prezzario dalle Voci Preset Attive"
        '
        'mnExtraCrPrezzFromSelect
        '
        Me.mnExtraCrPrezzFromSelect.Name = "mnExtraCrPrezzFromSelect"
        Me.mnExtraCrPrezzFromSelect.Size = New System.Drawing.Size(292, 22)
        Me.mnExtraCrPrezzFromSelect.Text = "Genera Prezzario dalle Voci selezionate"
        '
        'mnExtraImportExcel
        '
        Me.mnExtraImportExcel.Name = "mnExtraImportExcel"
        Me.mnExtraImportExcel.Size = New System.Drawing.Size(292, 22)
        Me.mnExtraImportExcel.Text = "Import File Excel Prezzari"
        '
        'MenuItem69
        '
        Me.MenuItem69.Name = StringDecoder.Decode(-413550588)
        Me.MenuItem69.Size = New System.Drawing.Size(292, 22)
        Me.MenuItem69.Text = "&Apri Indice"
        '
        'openMenuItem
        '
        Me.openMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.saveMenuItem, Me.mnStrumRefreshNum})
        Me.openMenuItem.Name = "mnStrumTCO"
        Me.openMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.openMenuItem.Text = "Strumenti TCO"
        '
        'saveMenuItem
        '
        Me.saveMenuItem.Name = "mnStrumPtrsNum"
        Me.saveMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.saveMenuItem.Text = "Scala il Listino Prezzi Percentualmente"
        '
        'mnStrumRefreshNum
        '
        Me.mnStrumRefreshNum.Name = "mnStrumRefreshNum"
        Me.mnStrumRefreshNum.Size = New System.Drawing.Size(240, 22)
        Me.mnStrumRefreshNum.Text = "Aggiorna numerazione prezzario"
        '
        'MenuItem36
        '
        Me.MenuItem36.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem37, Me.MenuItem38, Me.PasteToolStripMenuItem1, Me.PasteToSelectedCellToolStripMenuItem, Me.MenuItem70})
        Me.MenuItem36.Name = "mnCSSpostaCatMenu"
        Me.MenuItem36.Size = New System.Drawing.Size(62, 20)
        Me.MenuItem36.Text = "Sposta"
        '
        'MenuItem37
        '
        Me.MenuItem37.Name = "CutToolStripMenuItem"
        Me.MenuItem37.Size = New System.Drawing.Size(258, 22)
        Me.MenuItem37.Text = "Taglia"
        '
        'MenuItem38
        '
        Me.MenuItem38.Name = "CopyToolStripMenuItem"
        Me.MenuItem38.Size = New System.Drawing.Size(258, 22)
        Me.MenuItem38.Text = "Copia"
        '
        'PasteToolStripMenuItem1
        '
        Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
        Me.PasteToolStripMenuItem1.Size = New System.Drawing.Size(258, 22)
        Me.PasteToolStripMenuItem1.Text = "Incolla"
        '
        'PasteToSelectedCellToolStripMenuItem
        '
        Me.PasteToSelectedCellToolStripMenuItem.Name = "PasteToSelectedCellToolStripMenuItem"
        Me.PasteToSelectedCellToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.PasteToSelectedCellToolStripMenuItem.Text = "Taglia e incolla altrove"
        '
        'MenuItem70
        '
        Me.MenuItem70.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem71, Me.MenuItem75, Me.MenuItem76, Me.MenuItem77, Me.MenuItem78})
        Me.MenuItem70.Name = StringDecoder.Decode(-413551139)
        Me.MenuItem70.Size = New System.Drawing.Size(258, 22)
        Me.MenuItem70.Text = StringDecoder.Decode(-413551109)
        '
        'MenuItem71
        '
        Me.MenuItem71.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem72, Me.MenuItem73, Me.MenuItem74})
        Me.MenuItem71.Name = StringDecoder.Decode(-413551343)
        Me.MenuItem71.Size = New System.Drawing.Size(211, 22)
        Me.MenuItem71.Text = StringDecoder.Decode(-413551305)
        '
        'MenuItem72
        '
        Me.MenuItem72.Name = StringDecoder.Decode(-413551301)
        Me.MenuItem72.Size = New System.Drawing.Size(235, 22)
        Me.MenuItem72.Text = StringDecoder.Decode(-413551272)
        '
        'MenuItem73
        '
        Me.MenuItem73.Name = StringDecoder.Decode(-413551282)
        Me.MenuItem73.Size = New System.Drawing.Size(235, 22)
        Me.MenuItem73.Text = StringDecoder.Decode(-413551461)
        '
        'MenuItem74
        '
        Me.MenuItem74.Name = StringDecoder.Decode(-413551453)
        Me.MenuItem74.Size = New System.Drawing.Size(235, 22)
        Me.MenuItem74.Text = StringDecoder.Decode(-413551414)
        '
        'MenuItem75
        '
        Me.MenuItem75.Name = StringDecoder.Decode(-413551380)
        Me.MenuItem75.Size = New System.Drawing.Size(211, 22)
        Me.MenuItem75.Text = StringDecoder.Decode(-413551604)
        '
        'MenuItem76
        '
        Me.MenuItem76.Name = StringDecoder.Decode(-413551555)
        Me.MenuItem76.Size = New System.Drawing.Size(211, 22)
        Me.MenuItem76.Text = StringDecoder.Decode(-413551550)
        '
        'MenuItem77
        '
        Me.MenuItem77.Name = StringDecoder.Decode(-413551508)
        Me.MenuItem77.Size = New System.Drawing.Size(211, 22)
        Me.MenuItem77.Text = StringDecoder.Decode(-413550705)
        '
        'MenuItem78
        '
        Me.MenuItem78.Name = StringDecoder.Decode(-413550657)
        Me.MenuItem78.Size = New System.Drawing.Size(211, 22)
        Me.MenuItem78.Text = StringDecoder.Decode(-413550627)
        '
        'MenuItem05
        '
        Me.MenuItem05.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem06, Me.MenuItem79, Me.MenuItem08})
        Me.MenuItem05.Name = "FinestraToolStripMenuItem"
        Me.MenuItem05.Size = New System.Drawing.Size(60, 20)
        Me.MenuItem05.Text = "Finestra"
        '
        'MenuItem06
        '
        Me.MenuItem06.Name = StringDecoder.Decode(-413550621)
        Me.MenuItem06.Size = New System.Drawing.Size(202, 22)
        Me.MenuItem06.Text = StringDecoder.Decode(-413550848)
        '
        'MenuItem79
        '
        Me.MenuItem79.Name = StringDecoder.Decode(-413550797)
        Me.MenuItem79.Size = New System.Drawing.Size(202, 22)
        Me.MenuItem79.Text = StringDecoder.Decode(-413550753)
        '
        'MenuItem08
        '
        Me.MenuItem08.Name = StringDecoder.Decode(-413550733)
        Me.MenuItem08.Size = New System.Drawing.Size(202, 22)
        Me.MenuItem08.Text = StringDecoder.Decode(-413550951)
        '
        'MenuItem01
        '
        Me.MenuItem01.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem02, Me.MenuItem03, Me.Separator01, Me.MenuItem04, Me.MenuItem39, Me.MenuItem40, Me.MenuItem80})
        Me.MenuItem01.Name = StringDecoder.Decode(-413550913)
        Me.MenuItem01.Size = New System.Drawing.Size(102, 20)
        Me.MenuItem01.Text = StringDecoder.Decode(-413550932)
        '
        'MenuItem02
        '
        Me.MenuItem02.Image = CType(resources.GetObject(StringDecoder.Decode(-413550908)), System.Drawing.Image)
        Me.MenuItem02.ImageTransparentColor = System.Drawing.Color.Black
        Me.MenuItem02.Name = StringDecoder.Decode(-413550879)
        Me.MenuItem02.Size = New System.Drawing.Size(204, 22)
        Me.MenuItem02.Text = StringDecoder.Decode(-413549443)
        '
        'MenuItem03
        '
        Me.MenuItem03.Image = CType(resources.GetObject(StringDecoder.Decode(-413551100)), System.Drawing.Image)
        Me.MenuItem03.ImageTransparentColor = System.Drawing.Color.Black
        Me.MenuItem03.Name = StringDecoder.Decode(-413551072)
        Me.MenuItem03.Size = New System.Drawing.Size(204, 22)
        Me.MenuItem03.Text = StringDecoder.Decode(-413551034)
        '
        'Separator01
        '
        Me.Separator01.Name = StringDecoder.Decode(-413550991)
        Me.Separator01.Size = New System.Drawing.Size(201, 6)
        '
        'MenuItem04
        '
        Me.MenuItem04.Name = StringDecoder.Decode(-413550997)
        Me.MenuItem04.Size = New System.Drawing.Size(204, 22)
        Me.MenuItem04.Text = StringDecoder.Decode(-413580811)
        '
        'MenuItem39
        '
        Me.MenuItem39.Name = StringDecoder.Decode(-413552242)
        Me.MenuItem39.Size = New System.Drawing.Size(204, 22)
        Me.MenuItem39.Text = StringDecoder.Decode(-413552645)
        '
        'MenuItem40
        '
        Me.MenuItem40.Name = StringDecoder.Decode(-413552209)
        Me.MenuItem40.Size = New System.Drawing.Size(204, 22)
        Me.MenuItem40.Text = StringDecoder.Decode(-413552179)
        '
        'MenuItem80
        '
        Me.MenuItem80.Name = StringDecoder.Decode(-413552144)
        Me.MenuItem80.Size = New System.Drawing.Size(204, 22)
        Me.MenuItem80.Text = StringDecoder.Decode(-413552378)
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Button02, Me.Button03, Me.Button04, Me.ToolbarButton, Me.Separator03, Me.Button01, Me.Separator02})
        Me.ToolBar.Location = New System.Drawing.Point(0, 24)
        Me.ToolBar.Name = "tlbMain"
        Me.ToolBar.Size = New System.Drawing.Size(1009, 25)
        Me.ToolBar.TabIndex = 6
        Me.ToolBar.Text = "tlbMain"
        '
        'Button02
        '
        Me.Button02.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Button02.Image = CType(resources.GetObject(StringDecoder.Decode(-413552300)), System.Drawing.Image)
        Me.Button02.ImageTransparentColor = System.Drawing.Color.Black
        Me.Button02.Name = StringDecoder.Decode(-413552267)
        Me.Button02.Size = New System.Drawing.Size(23, 22)
        Me.Button02.Text = StringDecoder.Decode(-413552276)
        Me.Button02.ToolTipText = StringDecoder.Decode(-413552490)
        '
        'Button03
        '
        Me.Button03.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Button03.Image = CType(resources.GetObject(StringDecoder.Decode(-413552486)), System.Drawing.Image)
        Me.Button03.ImageTransparentColor = System.Drawing.Color.Black
        Me.Button03.Name = StringDecoder.Decode(-413552454)
        Me.Button03.Size = New System.Drawing.Size(23, 22)
        Me.Button03.Text = StringDecoder.Decode(-413552420)
        Me.Button03.ToolTipText = StringDecoder.Decode(-413552447)
        '
        'Button04
        '
        Me.Button04.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Button04.Image = CType(resources.GetObject(StringDecoder.Decode(-413552438)), System.Drawing.Image)
        Me.Button04.ImageTransparentColor = System.Drawing.Color.Black
        Me.Button04.Name = StringDecoder.Decode(-413552406)
        Me.Button04.Size = New System.Drawing.Size(23, 22)
        Me.Button04.Text = StringDecoder.Decode(-413552628)
        Me.Button04.ToolTipText = StringDecoder.Decode(-413579199)
        '
        'ToolbarButton
        '
        Me.ToolbarButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolbarButton.Image = CType(resources.GetObject(StringDecoder.Decode(-413552591)), System.Drawing.Image)
        Me.ToolbarButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolbarButton.Name = StringDecoder.Decode(-413552557)
        Me.ToolbarButton.Size = New System.Drawing.Size(23, 22)
        Me.ToolbarButton.Text = StringDecoder.Decode(-413580886)
        '
        'Separator03
        '
        Me.Separator03.Name = StringDecoder.Decode(-413552521)
        Me.Separator03.Size = New System.Drawing.Size(6, 25)
        '
        'Button01
        '
        Me.Button01.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Button01.Image = CType(resources.GetObject(StringDecoder.Decode(-413552535)), System.Drawing.Image)
        Me.Button01.ImageTransparentColor = System.Drawing.Color.Black
        Me.Button01.Name = StringDecoder.Decode(-413551736)
        Me.Button01.Size = New System.Drawing.Size(23, 22)
        Me.Button01.Text = StringDecoder.Decode(-413551699)
        Me.Button01.ToolTipText = "Anteprima Prezzario"
        '
        'Separator02
        '
        Me.Separator02.Name = StringDecoder.Decode(-413551663)
        Me.Separator02.Size = New System.Drawing.Size(6, 25)
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 484)
        Me.StatusBar.Name = "sbMain"
        Me.StatusBar.Size = New System.Drawing.Size(1009, 22)
        Me.StatusBar.TabIndex = 7
        Me.StatusBar.Text = "sbMain"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "tlStatus"
        Me.StatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.StatusLabel.Text = "Pronto"
        '
        'StatusLabel2
        '
        Me.StatusLabel2.AutoSize = True
        Me.StatusLabel2.Location = New System.Drawing.Point(2, 52)
        Me.StatusLabel2.Name = "lblMdiWarning"
        Me.StatusLabel2.Size = New System.Drawing.Size(140, 13)
        Me.StatusLabel2.TabIndex = 9
        Me.StatusLabel2.Text = "Pulisci Cache Risorse OK!"
        '
        'MainForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1009, 506)
        Me.Controls.Add(Me.StatusLabel2)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.MainMenu)
        Me.Controls.Add(Me.StatusBar)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "frmPrincipale"
        Me.Text = "BasePrice Editor 3.25"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
