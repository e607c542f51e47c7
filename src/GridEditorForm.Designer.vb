Partial Public NotInheritable Class GridEditorForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ComponentContainer = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GridEditorForm))
        Me.Box2 = New System.Windows.Forms.DataGridView()
        Me.Codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Immagine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Capitolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Paragrafo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitaMisura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Indice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IconeProgramma = New System.Windows.Forms.ContextMenuStrip(Me.ComponentContainer)
        Me.ExportPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportResource = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaA3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CronologiaModifiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaA4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextColumn03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrovaDescrizione = New System.Windows.Forms.Label()
        Me.Etichetta18 = New System.Windows.Forms.Label()
        Me.Etichetta17 = New System.Windows.Forms.Label()
        Me.Etichetta16 = New System.Windows.Forms.Label()
        Me.Etichetta15 = New System.Windows.Forms.Label()
        Me.Etichetta14 = New System.Windows.Forms.Label()
        Me.Etichetta13 = New System.Windows.Forms.Label()
        Me.CampoDescrizione = New System.Windows.Forms.TextBox()
        Me.CampoCodiceBreve = New System.Windows.Forms.TextBox()
        Me.CampoNome = New System.Windows.Forms.TextBox()
        Me.CampoImmagine = New System.Windows.Forms.TextBox()
        Me.CampoProgetto = New System.Windows.Forms.TextBox()
        Me.CampoCapitolo = New System.Windows.Forms.TextBox()
        Me.Etichetta12 = New System.Windows.Forms.Label()
        Me.Etichetta26 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PnlRiferimenti = New System.Windows.Forms.Panel()
        Me.GrpMisto = New System.Windows.Forms.TableLayoutPanel()
        Me.Etichetta30 = New System.Windows.Forms.Label()
        Me.BoxReferencePr = New System.Windows.Forms.TextBox()
        Me.Etichetta29 = New System.Windows.Forms.Label()
        Me.Etichetta28 = New System.Windows.Forms.Label()
        Me.Etichetta27 = New System.Windows.Forms.Label()
        Me.BoxTitoloPr = New System.Windows.Forms.Label()
        Me.BoxDitta = New System.Windows.Forms.TextBox()
        Me.BoxRadice = New System.Windows.Forms.TextBox()
        Me.DegreeLavoro = New System.Windows.Forms.ComboBox()
        Me.GrpDev = New System.Windows.Forms.TableLayoutPanel()
        Me.Etichetta8 = New System.Windows.Forms.Label()
        Me.Etichetta7 = New System.Windows.Forms.Label()
        Me.Etichetta4 = New System.Windows.Forms.Label()
        Me.BoxDamaN = New System.Windows.Forms.TextBox()
        Me.BoxDamaP = New System.Windows.Forms.TextBox()
        Me.BoxDamaR = New System.Windows.Forms.TextBox()
        Me.Etichetta36 = New System.Windows.Forms.Label()
        Me.EtichettaRiferimenti = New System.Windows.Forms.Label()
        Me.BoxDama = New System.Windows.Forms.TextBox()
        Me.CopiaData = New System.Windows.Forms.Button()
        Me.AggiungiSott = New System.Windows.Forms.Button()
        Me.Snap1_1 = New System.Windows.Forms.Button()
        Me.Snap1_2 = New System.Windows.Forms.Button()
        Me.Etichetta9 = New System.Windows.Forms.Label()
        Me.CampoImporto = New System.Windows.Forms.TextBox()
        Me.Etichetta6 = New System.Windows.Forms.Label()
        Me.Etichetta5 = New System.Windows.Forms.Button()
        Me.Etichetta33 = New System.Windows.Forms.Button()
        Me.Etichetta3 = New System.Windows.Forms.Button()
        Me.Etichetta2 = New System.Windows.Forms.Button()
        Me.Etichetta1 = New System.Windows.Forms.Label()
        Me.Etichetta41 = New System.Windows.Forms.Label()
        Me.Etichetta38 = New System.Windows.Forms.Label()
        Me.Etichetta39 = New System.Windows.Forms.Label()
        Me.Etichetta37 = New System.Windows.Forms.Label()
        Me.DtmDataDef = New System.Windows.Forms.TextBox()
        Me.Etichetta32 = New System.Windows.Forms.Label()
        Me.Etichetta31 = New System.Windows.Forms.Label()
        Me.DataSnap = New System.Windows.Forms.TextBox()
        Me.Thingy1 = New System.Windows.Forms.Button()
        Me.Thingy2 = New System.Windows.Forms.Button()
        Me.Thingy3 = New System.Windows.Forms.TextBox()
        Me.Thingy4 = New System.Windows.Forms.TextBox()
        Me.Thingy7 = New System.Windows.Forms.TextBox()
        Me.TipoStampa = New System.Windows.Forms.TextBox()
        Me.GruppoOpzioni = New System.Windows.Forms.Panel()
        Me.Thingy1_1 = New System.Windows.Forms.Button()
        Me.Thingy5 = New System.Windows.Forms.RadioButton()
        Me.Thingy6 = New System.Windows.Forms.Button()
        Me.ThingyMoon = New System.Windows.Forms.TextBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RatioThingy = New System.Windows.Forms.RadioButton()
        Me.ComboTuffo = New System.Windows.Forms.ListBox()
        Me.CasellaAggiorna = New System.Windows.Forms.TextBox()
        Me.Etichetta3_1 = New System.Windows.Forms.Label()
        Me.Etichetta3_2 = New System.Windows.Forms.Label()
        Me.DataGridUpdateID = New System.Windows.Forms.TextBox()
        Me.Tazzanera = New System.Windows.Forms.DateTimePicker()
        Me.Thingy8 = New System.Windows.Forms.Button()
        Me.PassThePoint = New System.Windows.Forms.Button()
        Me.Etichetta5_1 = New System.Windows.Forms.Label()
        Me.SiblingBox1 = New System.Windows.Forms.ComboBox()
        Me.DockSx = New System.Windows.Forms.Panel()
        Me.HideSelectionColumn = New System.Windows.Forms.Button()
        Me.SelectAllFromCurrentRoot = New System.Windows.Forms.Button()
        Me.UnoToolTip = New System.Windows.Forms.ToolTip(Me.ComponentContainer)
        Me.PicturePercentHistoric = New System.Windows.Forms.PictureBox()
        Me.PictureFase = New System.Windows.Forms.PictureBox()
        CType(Me.Box2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IconeProgramma.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PnlRiferimenti.SuspendLayout()
        Me.GrpMisto.SuspendLayout()
        Me.GrpDev.SuspendLayout()
        Me.GruppoOpzioni.SuspendLayout()
        Me.DockSx.SuspendLayout()
        CType(Me.PicturePercentHistoric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureFase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Box2
        '
        Me.Box2.AllowUserToDeleteRows = False
        Me.Box2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Box2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Box2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Box2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Codice, Me.Nome, Me.Immagine, Me.Capitolo, Me.Paragrafo, Me.UnitaMisura, Me.Indice, Me.ID, Me.TextColumn01, Me.TextColumn02, Me.TextColumn03, Me.TextColumn04, Me.TextColumn05, Me.TextColumn06, Me.TextColumn07, Me.TextColumn08, Me.TextColumn09, Me.TextColumn10, Me.TextColumn11, Me.TextColumn12, Me.TextColumn13, Me.TextColumn14, Me.TextColumn15, Me.TextColumn16, Me.TextColumn17, Me.TextColumn18, Me.TextColumn19, Me.TextColumn20, Me.TextColumn21, Me.TextColumn22})
        Me.Box2.ContextMenuStrip = Me.IconeProgramma
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Box2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Box2.Location = New System.Drawing.Point(36, 107)
        Me.Box2.MultiSelect = False
        Me.Box2.Name = "Box2"
        Me.Box2.RowHeadersVisible = False
        Me.Box2.Size = New System.Drawing.Size(1067, 388)
        Me.Box2.TabIndex = 7
        '
        'Codice
        '
        Me.Codice.HeaderText = "Codice"
        Me.Codice.Name = "Codice"
        Me.Codice.Visible = False
        '
        'Nome
        '
        Me.Nome.HeaderText = "Nome"
        Me.Nome.Name = "Nome"
        Me.Nome.Visible = False
        '
        'Immagine
        '
        Me.Immagine.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Immagine.DefaultCellStyle = DataGridViewCellStyle3
        Me.Immagine.HeaderText = "Num."
        Me.Immagine.Name = "Immagine"
        Me.Immagine.ReadOnly = True
        Me.Immagine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Immagine.Width = 27
        '
        'Capitolo
        '
        Me.Capitolo.HeaderText = "Capitolo"
        Me.Capitolo.Name = "Capitolo"
        Me.Capitolo.Visible = False
        Me.Capitolo.Width = 91
        '
        'Paragrafo
        '
        Me.Paragrafo.HeaderText = "Progetto"
        Me.Paragrafo.Name = "Progetto"
        Me.Paragrafo.Visible = False
        '
        'UnitaMisura
        '
        Me.UnitaMisura.HeaderText = ""
        Me.UnitaMisura.Name = "UNITA' DI M"
        Me.UnitaMisura.Visible = False
        '
        'Indice
        '
        Me.Indice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Indice.HeaderText = "CIMUR"
        Me.Indice.Name = "CIMUR"
        Me.Indice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Indice.Width = 46
        '
        'ID
        '
        Me.ID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "N"
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ID.DefaultCellStyle = DataGridViewCellStyle4
        Me.ID.HeaderText = "Id."
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'TextColumn01
        '
        Me.TextColumn01.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TextColumn01.DefaultCellStyle = DataGridViewCellStyle5
        Me.TextColumn01.HeaderText = ""
        Me.TextColumn01.Name = "TextColumn01"
        Me.TextColumn01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TextColumn01.ToolTipText = ""
        Me.TextColumn01.Visible = False
        '
        'TextColumn02
        '
        Me.TextColumn02.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TextColumn02.ContextMenuStrip = Me.IconeProgramma
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TextColumn02.DefaultCellStyle = DataGridViewCellStyle6
        Me.TextColumn02.HeaderText = "DESCRIZIONE"
        Me.TextColumn02.MinimumWidth = 150
        Me.TextColumn02.Name = "DESCRIZIONE"
        Me.TextColumn02.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TextColumn02.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TextColumn02.ToolTipText = "DESCRIZIONE"
        '
        'IconeProgramma
        '
        Me.IconeProgramma.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.IconeProgramma.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportPDF, Me.ReportPDF, Me.ReportExcel, Me.EsportResource, Me.StampaA3, Me.CronologiaModifiche, Me.StampaA4, Me.ToolStripMenuItem1})
        Me.IconeProgramma.Name = "cmcEstratto"
        Me.IconeProgramma.Size = New System.Drawing.Size(163, 180)
        '
        'ExportPDF
        '
        Me.ExportPDF.Name = "ExportPDF"
        Me.ExportPDF.Size = New System.Drawing.Size(162, 22)
        Me.ExportPDF.Text = "Apri PDF..."
        '
        'ReportPDF
        '
        Me.ReportPDF.Name = "ReportPDF"
        Me.ReportPDF.Size = New System.Drawing.Size(162, 22)
        Me.ReportPDF.Text = "Sintesi estratto"
        '
        'ReportExcel
        '
        Me.ReportExcel.Name = "ReportExcel"
        Me.ReportExcel.Size = New System.Drawing.Size(162, 22)
        Me.ReportExcel.Text = "Apri CSV (Excel)..."
        '
        'EsportResource
        '
        Me.EsportResource.Name = "EsportResource"
        Me.EsportResource.Size = New System.Drawing.Size(162, 22)
        Me.EsportResource.Text = "Apri Indagine..."
        '
        'StampaA3
        '
        Me.StampaA3.Name = "StampaA3"
        Me.StampaA3.Size = New System.Drawing.Size(162, 22)
        Me.StampaA3.Text = "Stampa A3"
        '
        'CronologiaModifiche
        '
        Me.CronologiaModifiche.Enabled = False
        Me.CronologiaModifiche.Name = "CronologiaModifiche"
        Me.CronologiaModifiche.Size = New System.Drawing.Size(162, 22)
        Me.CronologiaModifiche.Text = "Mostra Revisioni"
        '
        'StampaA4
        '
        Me.StampaA4.Name = "StampaA4"
        Me.StampaA4.Size = New System.Drawing.Size(162, 22)
        Me.StampaA4.Text = "Stampa A4"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.ToolStripMenuItem1.Text = ""
        '
        'TextColumn03
        '
        Me.TextColumn03.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TextColumn03.DefaultCellStyle = DataGridViewCellStyle7
        Me.TextColumn03.HeaderText = "SCHD."
        Me.TextColumn03.Name = "X"
        Me.TextColumn03.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TextColumn03.ToolTipText = "DESCRIZIONE"
        Me.TextColumn03.Width = 36
        '
        'TextColumn04
        '
        Me.TextColumn04.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.NullValue = ""
        Me.TextColumn04.DefaultCellStyle = DataGridViewCellStyle8
        Me.TextColumn04.HeaderText = "£"
        Me.TextColumn04.Name = "Fasi"
        Me.TextColumn04.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TextColumn04.ToolTipText = "Fasi"
        Me.TextColumn04.Width = 38
        '
        'TextColumn05
        '
        Me.TextColumn05.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "N"
        DataGridViewCellStyle9.NullValue = ""
        Me.TextColumn05.DefaultCellStyle = DataGridViewCellStyle9
        Me.TextColumn05.HeaderText = "SC."
        Me.TextColumn05.Name = "Scheda"
        Me.TextColumn05.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TextColumn05.Width = 33
        '
        'TextColumn06
        '
        Me.TextColumn06.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = "N"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.TextColumn06.DefaultCellStyle = DataGridViewCellStyle10
        Me.TextColumn06.HeaderText = "Descrizione"
        Me.TextColumn06.Name = "Descrizione"
        Me.TextColumn06.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TextColumn06.Width = 65
        '
        'TextColumn07
        '
        Me.TextColumn07.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "N"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.TextColumn07.DefaultCellStyle = DataGridViewCellStyle11
        Me.TextColumn07.HeaderText = "Val. Breve"
        Me.TextColumn07.Name = "Val. Breve"
        Me.TextColumn07.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TextColumn07.Width = 62
        '
        'TextColumn08
        '
        Me.TextColumn08.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = "N"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.TextColumn08.DefaultCellStyle = DataGridViewCellStyle12
        Me.TextColumn08.HeaderText = "Imgine"
        Me.TextColumn08.Name = "Imgine"
        Me.TextColumn08.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TextColumn08.Width = 47
        '
        'TextColumn09
        '
        Me.TextColumn09.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Format = "N"
        DataGridViewCellStyle13.NullValue = "Class"
        Me.TextColumn09.DefaultCellStyle = DataGridViewCellStyle13
        Me.TextColumn09.HeaderText = "Num Ed."
        Me.TextColumn09.Name = "Num Ed."
        Me.TextColumn09.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TextColumn09.Width = 49
        '
        'TextColumn10
        '
        Me.TextColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "€ ##,##0.00"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.TextColumn10.DefaultCellStyle = DataGridViewCellStyle14
        Me.TextColumn10.HeaderText = "Importo"
        Me.TextColumn10.Name = "Importo"
        Me.TextColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TextColumn10.ToolTipText = "PARAMETERS"
        Me.TextColumn10.Width = 44
        '
        'TextColumn11
        '
        Me.TextColumn11.HeaderText = "TextColumn11"
        Me.TextColumn11.Name = "TextColumn11"
        Me.TextColumn11.Visible = False
        '
        'TextColumn12
        '
        Me.TextColumn12.HeaderText = "TextColumn12"
        Me.TextColumn12.Name = "TextColumn12"
        Me.TextColumn12.Visible = False
        '
        'TextColumn13
        '
        Me.TextColumn13.HeaderText = "TextColumn13"
        Me.TextColumn13.Name = "TextColumn13"
        Me.TextColumn13.Visible = False
        '
        'TextColumn14
        '
        Me.TextColumn14.HeaderText = "TextColumn14"
        Me.TextColumn14.Name = "TextColumn14"
        Me.TextColumn14.Visible = False
        '
        'TextColumn15
        '
        Me.TextColumn15.HeaderText = "TextColumn15"
        Me.TextColumn15.Name = "TextColumn15"
        Me.TextColumn15.Visible = False
        '
        'TextColumn16
        '
        Me.TextColumn16.HeaderText = "TextColumn16"
        Me.TextColumn16.Name = "TextColumn16"
        Me.TextColumn16.Visible = False
        '
        'TextColumn17
        '
        Me.TextColumn17.HeaderText = "TextColumn17"
        Me.TextColumn17.Name = "TextColumn17"
        Me.TextColumn17.Visible = False
        '
        'TextColumn18
        '
        Me.TextColumn18.HeaderText = ""
        Me.TextColumn18.Name = "TextColumn18"
        Me.TextColumn18.Visible = False
        '
        'TextColumn19
        '
        Me.TextColumn19.HeaderText = "TextColumn19"
        Me.TextColumn19.Name = "TextColumn19"
        Me.TextColumn19.Visible = False
        '
        'TextColumn20
        '
        Me.TextColumn20.HeaderText = "TextColumn20"
        Me.TextColumn20.Name = "TextColumn20"
        Me.TextColumn20.Visible = False
        '
        'TextColumn21
        '
        Me.TextColumn21.HeaderText = "TextColumn21"
        Me.TextColumn21.Name = "TextColumn21"
        Me.TextColumn21.Visible = False
        '
        'TextColumn22
        '
        Me.TextColumn22.HeaderText = "TextColumn22"
        Me.TextColumn22.Name = "TextColumn22"
        Me.TextColumn22.Visible = False
        '
        'TrovaDescrizione
        '
        Me.TrovaDescrizione.AutoSize = True
        Me.TrovaDescrizione.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrovaDescrizione.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.TrovaDescrizione.Location = New System.Drawing.Point(1008, 85)
        Me.TrovaDescrizione.Name = "TrovaDescrizione"
        Me.TrovaDescrizione.Size = New System.Drawing.Size(66, 13)
        Me.TrovaDescrizione.TabIndex = 15
        Me.TrovaDescrizione.Text = "Dimensioni"
        Me.TrovaDescrizione.Visible = False
        '
        'Etichetta18
        '
        Me.Etichetta18.AutoSize = True
        Me.Etichetta18.Location = New System.Drawing.Point(887, 62)
        Me.Etichetta18.Name = "Etichetta18"
        Me.Etichetta18.Size = New System.Drawing.Size(76, 13)
        Me.Etichetta18.TabIndex = 14
        Me.Etichetta18.Text = "DESCRIZIONE"
        '
        'Etichetta17
        '
        Me.Etichetta17.AutoSize = True
        Me.Etichetta17.Location = New System.Drawing.Point(760, 62)
        Me.Etichetta17.Name = "Etichetta17"
        Me.Etichetta17.Size = New System.Drawing.Size(64, 13)
        Me.Etichetta17.TabIndex = 13
        Me.Etichetta17.Text = "UNITA' DI M"
        '
        'Etichetta16
        '
        Me.Etichetta16.AutoSize = True
        Me.Etichetta16.Location = New System.Drawing.Point(633, 62)
        Me.Etichetta16.Name = "Etichetta16"
        Me.Etichetta16.Size = New System.Drawing.Size(76, 13)
        Me.Etichetta16.TabIndex = 12
        Me.Etichetta16.Text = "Codice Breve"
        '
        'Etichetta15
        '
        Me.Etichetta15.AutoSize = True
        Me.Etichetta15.Location = New System.Drawing.Point(506, 62)
        Me.Etichetta15.Name = "Etichetta15"
        Me.Etichetta15.Size = New System.Drawing.Size(40, 13)
        Me.Etichetta15.TabIndex = 11
        Me.Etichetta15.Text = "CIMUR"
        '
        'Etichetta14
        '
        Me.Etichetta14.AutoSize = True
        Me.Etichetta14.Location = New System.Drawing.Point(261, 62)
        Me.Etichetta14.Name = "Etichetta14"
        Me.Etichetta14.Size = New System.Drawing.Size(45, 13)
        Me.Etichetta14.TabIndex = 10
        Me.Etichetta14.Text = "Progetto"
        '
        'Etichetta13
        '
        Me.Etichetta13.AutoSize = True
        Me.Etichetta13.Location = New System.Drawing.Point(36, 62)
        Me.Etichetta13.Name = "Etichetta13"
        Me.Etichetta13.Size = New System.Drawing.Size(45, 13)
        Me.Etichetta13.TabIndex = 9
        Me.Etichetta13.Text = "Capitolo"
        '
        'CampoDescrizione
        '
        Me.CampoDescrizione.Location = New System.Drawing.Point(506, 81)
        Me.CampoDescrizione.Name = "CampoDescrizione"
        Me.CampoDescrizione.Size = New System.Drawing.Size(100, 20)
        Me.CampoDescrizione.TabIndex = 3
        '
        'CampoCodiceBreve
        '
        Me.CampoCodiceBreve.Location = New System.Drawing.Point(887, 81)
        Me.CampoCodiceBreve.Name = "CampoCodiceBreve"
        Me.CampoCodiceBreve.Size = New System.Drawing.Size(100, 20)
        Me.CampoCodiceBreve.TabIndex = 6
        '
        'CampoNome
        '
        Me.CampoNome.Location = New System.Drawing.Point(760, 81)
        Me.CampoNome.Name = "CampoNome"
        Me.CampoNome.Size = New System.Drawing.Size(100, 20)
        Me.CampoNome.TabIndex = 5
        '
        'CampoImmagine
        '
        Me.CampoImmagine.Location = New System.Drawing.Point(633, 81)
        Me.CampoImmagine.Name = "CampoImmagine"
        Me.CampoImmagine.Size = New System.Drawing.Size(100, 20)
        Me.CampoImmagine.TabIndex = 4
        '
        'CampoProgetto
        '
        Me.CampoProgetto.Location = New System.Drawing.Point(261, 81)
        Me.CampoProgetto.Name = "CampoProgetto"
        Me.CampoProgetto.Size = New System.Drawing.Size(218, 20)
        Me.CampoProgetto.TabIndex = 2
        '
        'CampoCapitolo
        '
        Me.CampoCapitolo.Location = New System.Drawing.Point(36, 81)
        Me.CampoCapitolo.Name = "CampoCapitolo"
        Me.CampoCapitolo.Size = New System.Drawing.Size(198, 20)
        Me.CampoCapitolo.TabIndex = 1
        '
        'Etichetta12
        '
        Me.Etichetta12.AutoSize = True
        Me.Etichetta12.Location = New System.Drawing.Point(36, 35)
        Me.Etichetta12.Name = "Etichetta12"
        Me.Etichetta12.Size = New System.Drawing.Size(166, 13)
        Me.Etichetta12.TabIndex = 16
        Me.Etichetta12.Text = "Metodo Di Ricerca Subordinato"
        '
        'Etichetta26
        '
        Me.Etichetta26.AutoSize = True
        Me.Etichetta26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Etichetta26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Etichetta26.Location = New System.Drawing.Point(674, 12)
        Me.Etichetta26.Name = "Etichetta26"
        Me.Etichetta26.Size = New System.Drawing.Size(60, 13)
        Me.Etichetta26.TabIndex = 18
        Me.Etichetta26.Text = "INSERT DATA..."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PnlRiferimenti)
        Me.Panel1.Controls.Add(Me.Snap1_1)
        Me.Panel1.Controls.Add(Me.Snap1_2)
        Me.Panel1.Controls.Add(Me.Etichetta9)
        Me.Panel1.Controls.Add(Me.CampoImporto)
        Me.Panel1.Controls.Add(Me.Etichetta6)
        Me.Panel1.Controls.Add(Me.Etichetta5)
        Me.Panel1.Controls.Add(Me.Etichetta33)
        Me.Panel1.Controls.Add(Me.Etichetta3)
        Me.Panel1.Controls.Add(Me.Etichetta2)
        Me.Panel1.Controls.Add(Me.Etichetta1)
        Me.Panel1.Controls.Add(Me.Etichetta41)
        Me.Panel1.Controls.Add(Me.Etichetta38)
        Me.Panel1.Controls.Add(Me.Etichetta39)
        Me.Panel1.Controls.Add(Me.Etichetta37)
        Me.Panel1.Controls.Add(Me.DtmDataDef)
        Me.Panel1.Controls.Add(Me.Etichetta32)
        Me.Panel1.Controls.Add(Me.Etichetta31)
        Me.Panel1.Controls.Add(Me.DataSnap)
        Me.Panel1.Controls.Add(Me.Thingy1)
        Me.Panel1.Controls.Add(Me.Thingy2)
        Me.Panel1.Controls.Add(Me.Thingy3)
        Me.Panel1.Controls.Add(Me.Thingy4)
        Me.Panel1.Controls.Add(Me.Thingy7)
        Me.Panel1.Controls.Add(Me.TipoStampa)
        Me.Panel1.Location = New System.Drawing.Point(246, 107)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 314)
        Me.Panel1.TabIndex = 20
        '
        'PnlRiferimenti
        '
        Me.PnlRiferimenti.AutoSize = True
        Me.PnlRiferimenti.Controls.Add(Me.GrpMisto)
        Me.PnlRiferimenti.Controls.Add(Me.GrpDev)
        Me.PnlRiferimenti.Controls.Add(Me.EtichettaRiferimenti)
        Me.PnlRiferimenti.Controls.Add(Me.BoxDama)
        Me.PnlRiferimenti.Controls.Add(Me.CopiaData)
        Me.PnlRiferimenti.Controls.Add(Me.AggiungiSott)
        Me.PnlRiferimenti.Location = New System.Drawing.Point(10, 9)
        Me.PnlRiferimenti.Name = "PnlRiferimenti"
        Me.PnlRiferimenti.Size = New System.Drawing.Size(604, 281)
        Me.PnlRiferimenti.TabIndex = 27
        '
        'GrpMisto
        '
        Me.GrpMisto.ColumnCount = 4
        Me.GrpMisto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.GrpMisto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.GrpMisto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.GrpMisto.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.GrpMisto.Controls.Add(Me.Etichetta30, 3, 2)
        Me.GrpMisto.Controls.Add(Me.BoxReferencePr, 3, 1)
        Me.GrpMisto.Controls.Add(Me.Etichetta29, 3, 0)
        Me.GrpMisto.Controls.Add(Me.Etichetta28, 2, 0)
        Me.GrpMisto.Controls.Add(Me.Etichetta27, 1, 0)
        Me.GrpMisto.Controls.Add(Me.BoxTitoloPr, 0, 0)
        Me.GrpMisto.Controls.Add(Me.BoxDitta, 1, 1)
        Me.GrpMisto.Controls.Add(Me.BoxRadice, 2, 1)
        Me.GrpMisto.Controls.Add(Me.DegreeLavoro, 0, 1)
        Me.GrpMisto.Location = New System.Drawing.Point(67, 201)
        Me.GrpMisto.Name = "GrpMisto"
        Me.GrpMisto.RowCount = 3
        Me.GrpMisto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.GrpMisto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.GrpMisto.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.GrpMisto.Size = New System.Drawing.Size(490, 74)
        Me.GrpMisto.TabIndex = 5
        '
        'Etichetta30
        '
        Me.Etichetta30.AutoSize = True
        Me.Etichetta30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Etichetta30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Etichetta30.Location = New System.Drawing.Point(369, 48)
        Me.Etichetta30.Name = "Etichetta30"
        Me.Etichetta30.Size = New System.Drawing.Size(118, 26)
        Me.Etichetta30.TabIndex = 13
        Me.Etichetta30.Text = "Label &Referenziato"
        Me.Etichetta30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BoxReferencePr
        '
        Me.BoxReferencePr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BoxReferencePr.Location = New System.Drawing.Point(369, 27)
        Me.BoxReferencePr.Name = "BoxReferencePr"
        Me.BoxReferencePr.Size = New System.Drawing.Size(118, 20)
        Me.BoxReferencePr.TabIndex = 8
        Me.BoxReferencePr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Etichetta29
        '
        Me.Etichetta29.AutoSize = True
        Me.Etichetta29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Etichetta29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Etichetta29.Location = New System.Drawing.Point(369, 0)
        Me.Etichetta29.Name = "Etichetta29"
        Me.Etichetta29.Size = New System.Drawing.Size(118, 24)
        Me.Etichetta29.TabIndex = 7
        Me.Etichetta29.Text = "Data REVISIONE"
        Me.Etichetta29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Etichetta28
        '
        Me.Etichetta28.AutoSize = True
        Me.Etichetta28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Etichetta28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Etichetta28.Location = New System.Drawing.Point(247, 0)
        Me.Etichetta28.Name = "Etichetta28"
        Me.Etichetta28.Size = New System.Drawing.Size(116, 24)
        Me.Etichetta28.TabIndex = 2
        Me.Etichetta28.Text = "TITOLARE"
        Me.Etichetta28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Etichetta27
        '
        Me.Etichetta27.AutoSize = True
        Me.Etichetta27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Etichetta27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Etichetta27.Location = New System.Drawing.Point(125, 0)
        Me.Etichetta27.Name = "Etichetta27"
        Me.Etichetta27.Size = New System.Drawing.Size(116, 24)
        Me.Etichetta27.TabIndex = 1
        Me.Etichetta27.Text = "ESTRATTO"
        Me.Etichetta27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BoxTitoloPr
        '
        Me.BoxTitoloPr.AutoSize = True
        Me.BoxTitoloPr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxTitoloPr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BoxTitoloPr.Location = New System.Drawing.Point(3, 0)
        Me.BoxTitoloPr.Name = "BoxTitoloPr"
        Me.BoxTitoloPr.Size = New System.Drawing.Size(116, 24)
        Me.BoxTitoloPr.TabIndex = 0
        Me.BoxTitoloPr.Text = "ESTRATTO TITOLO"
        Me.BoxTitoloPr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BoxDitta
        '
        Me.BoxDitta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BoxDitta.Location = New System.Drawing.Point(125, 27)
        Me.BoxDitta.Name = "BoxDitta"
        Me.BoxDitta.Size = New System.Drawing.Size(116, 20)
        Me.BoxDitta.TabIndex = 4
        Me.BoxDitta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRadice
        '
        Me.BoxRadice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BoxRadice.Location = New System.Drawing.Point(247, 27)
        Me.BoxRadice.Name = "BoxRadice"
        Me.BoxRadice.Size = New System.Drawing.Size(116, 20)
        Me.BoxRadice.TabIndex = 5
        Me.BoxRadice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DegreeLavoro
        '
        Me.DegreeLavoro.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.DegreeLavoro.BackColor = System.Drawing.SystemColors.Window
        Me.DegreeLavoro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DegreeLavoro.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.DegreeLavoro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DegreeLavoro.FormattingEnabled = True
        Me.DegreeLavoro.Items.AddRange(New Object() {"Scegliere Grado Lavoro", "ACCIAIO", "ACQUE", "ADSL", "AEROPORTUALE", "ALLUMINIO", "ALTA VELOCITA’", "ALTA TENSIONE ALTA FREQUENZA", "AMBIENTALE", "AREE A VERDE", "ARREDI", "AUTOSTRADALE", "BANCHINE PORTUALI ", "BONIFICHE", "BUNKERING", "CAVE", "CELE DI RIFIUTI", "CEMENTO ARMATO", "COMMERCIALE"})
        Me.DegreeLavoro.Location = New System.Drawing.Point(3, 27)
        Me.DegreeLavoro.Name = "DegreeLavoro"
        Me.DegreeLavoro.Size = New System.Drawing.Size(116, 21)
        Me.DegreeLavoro.TabIndex = 14
        '
        'GrpDev
        '
        Me.GrpDev.ColumnCount = 3
        Me.GrpDev.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.GrpDev.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.GrpDev.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.GrpDev.Controls.Add(Me.Etichetta8, 2, 0)
        Me.GrpDev.Controls.Add(Me.Etichetta7, 1, 0)
        Me.GrpDev.Controls.Add(Me.Etichetta4, 0, 0)
        Me.GrpDev.Controls.Add(Me.BoxDamaN, 0, 1)
        Me.GrpDev.Controls.Add(Me.BoxDamaP, 1, 1)
        Me.GrpDev.Controls.Add(Me.BoxDamaR, 2, 1)
        Me.GrpDev.Controls.Add(Me.Etichetta36, 2, 2)
        Me.GrpDev.Location = New System.Drawing.Point(67, 124)
        Me.GrpDev.Name = "GrpDev"
        Me.GrpDev.RowCount = 3
        Me.GrpDev.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.GrpDev.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.GrpDev.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.GrpDev.Size = New System.Drawing.Size(490, 74)
        Me.GrpDev.TabIndex = 4
        '
        'Etichetta8
        '
        Me.Etichetta8.AutoSize = True
        Me.Etichetta8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Etichetta8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Etichetta8.Location = New System.Drawing.Point(329, 0)
        Me.Etichetta8.Name = "Etichetta8"
        Me.Etichetta8.Size = New System.Drawing.Size(158, 24)
        Me.Etichetta8.TabIndex = 2
        Me.Etichetta8.Text = "DATA AGGIORNAMENTO"
        Me.Etichetta8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Etichetta7
        '
        Me.Etichetta7.AutoSize = True
        Me.Etichetta7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Etichetta7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Etichetta7.Location = New System.Drawing.Point(166, 0)
        Me.Etichetta7.Name = "Etichetta7"
        Me.Etichetta7.Size = New System.Drawing.Size(157, 24)
        Me.Etichetta7.TabIndex = 1
        Me.Etichetta7.Text = "Rif. APPROVAZIONE"
        Me.Etichetta7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Etichetta4
        '
        Me.Etichetta4.AutoSize = True
        Me.Etichetta4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Etichetta4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Etichetta4.Location = New System.Drawing.Point(3, 0)
        Me.Etichetta4.Name = "Etichetta4"
        Me.Etichetta4.Size = New System.Drawing.Size(157, 24)
        Me.Etichetta4.TabIndex = 0
        Me.Etichetta4.Text = "CIMUR APPROVAZIONE"
        Me.Etichetta4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BoxDamaN
        '
        Me.BoxDamaN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BoxDamaN.Location = New System.Drawing.Point(3, 27)
        Me.BoxDamaN.Name = "BoxDamaN"
        Me.BoxDamaN.Size = New System.Drawing.Size(157, 20)
        Me.BoxDamaN.TabIndex = 3
        Me.BoxDamaN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxDamaP
        '
        Me.BoxDamaP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BoxDamaP.Location = New System.Drawing.Point(166, 27)
        Me.BoxDamaP.Name = "BoxDamaP"
        Me.BoxDamaP.Size = New System.Drawing.Size(157, 20)
        Me.BoxDamaP.TabIndex = 4
        Me.BoxDamaP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxDamaR
        '
        Me.BoxDamaR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BoxDamaR.Location = New System.Drawing.Point(329, 27)
        Me.BoxDamaR.Name = "BoxDamaR"
        Me.BoxDamaR.Size = New System.Drawing.Size(158, 20)
        Me.BoxDamaR.TabIndex = 5
        Me.BoxDamaR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Etichetta36
        '
        Me.Etichetta36.AutoSize = True
        Me.Etichetta36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Etichetta36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Etichetta36.Location = New System.Drawing.Point(329, 48)
        Me.Etichetta36.Name = "Etichetta36"
        Me.Etichetta36.Size = New System.Drawing.Size(158, 26)
        Me.Etichetta36.TabIndex = 6
        Me.Etichetta36.Text = "DATA " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PUB" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "LICAZIONE"
        Me.Etichetta36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EtichettaRiferimenti
        '
        Me.EtichettaRiferimenti.AutoSize = True
        Me.EtichettaRiferimenti.Location = New System.Drawing.Point(178, 33)
        Me.EtichettaRiferimenti.MinimumSize = New System.Drawing.Size(262, 0)
        Me.EtichettaRiferimenti.Name = "EtichettaRiferimenti"
        Me.EtichettaRiferimenti.Size = New System.Drawing.Size(262, 13)
        Me.EtichettaRiferimenti.TabIndex = 3
        Me.EtichettaRiferimenti.Text = ""
        Me.EtichettaRiferimenti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BoxDama
        '
        Me.BoxDama.Location = New System.Drawing.Point(65, 62)
        Me.BoxDama.Name = "BoxDama"
        Me.BoxDama.Size = New System.Drawing.Size(489, 20)
        Me.BoxDama.TabIndex = 2
        Me.BoxDama.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CopiaData
        '
        Me.CopiaData.Location = New System.Drawing.Point(356, 95)
        Me.CopiaData.Name = "CopiaData"
        Me.CopiaData.Size = New System.Drawing.Size(75, 23)
        Me.CopiaData.TabIndex = 1
        Me.CopiaData.Text = "Conferma"
        Me.CopiaData.UseVisualStyleBackColor = True
        '
        'AggiungiSott
        '
        Me.AggiungiSott.Location = New System.Drawing.Point(196, 95)
        Me.AggiungiSott.Name = "AggiungiSott"
        Me.AggiungiSott.Size = New System.Drawing.Size(75, 23)
        Me.AggiungiSott.TabIndex = 0
        Me.AggiungiSott.Text = "Annulla"
        Me.AggiungiSott.UseVisualStyleBackColor = True
        '
        'Snap1_1
        '
        Me.Snap1_1.Location = New System.Drawing.Point(421, 267)
        Me.Snap1_1.Name = "Snap1_1"
        Me.Snap1_1.Size = New System.Drawing.Size(168, 23)
        Me.Snap1_1.TabIndex = 32
        Me.Snap1_1.Text = "Modifica Snapshot Indietro"
        Me.Snap1_1.UseVisualStyleBackColor = True
        '
        'Snap1_2
        '
        Me.Snap1_2.Location = New System.Drawing.Point(421, 237)
        Me.Snap1_2.Name = "Snap1_2"
        Me.Snap1_2.Size = New System.Drawing.Size(168, 23)
        Me.Snap1_2.TabIndex = 31
        Me.Snap1_2.Text = "     Modifica Dettaglio"
        Me.Snap1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Snap1_2.UseVisualStyleBackColor = True
        '
        'Etichetta9
        '
        Me.Etichetta9.AutoSize = True
        Me.Etichetta9.Location = New System.Drawing.Point(380, 181)
        Me.Etichetta9.Name = "Etichetta9"
        Me.Etichetta9.Size = New System.Drawing.Size(38, 13)
        Me.Etichetta9.TabIndex = 30
        Me.Etichetta9.Text = "Importo"
        '
        'CampoImporto
        '
        Me.CampoImporto.Location = New System.Drawing.Point(360, 197)
        Me.CampoImporto.Name = "CampoImporto"
        Me.CampoImporto.ReadOnly = True
        Me.CampoImporto.Size = New System.Drawing.Size(78, 20)
        Me.CampoImporto.TabIndex = 29
        Me.CampoImporto.TabStop = False
        Me.CampoImporto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Etichetta6
        '
        Me.Etichetta6.AutoSize = True
        Me.Etichetta6.Location = New System.Drawing.Point(18, 136)
        Me.Etichetta6.Name = "Etichetta6"
        Me.Etichetta6.Size = New System.Drawing.Size(35, 13)
        Me.Etichetta6.TabIndex = 28
        Me.Etichetta6.Text = "Label1"
        '
        'Etichetta5
        '
        Me.Etichetta5.Location = New System.Drawing.Point(234, 267)
        Me.Etichetta5.Name = "Etichetta5"
        Me.Etichetta5.Size = New System.Drawing.Size(168, 23)
        Me.Etichetta5.TabIndex = 11
        Me.Etichetta5.Text = "     Copia Metodo"
        Me.Etichetta5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Etichetta5.UseVisualStyleBackColor = True
        '
        'Etichetta33
        '
        Me.Etichetta33.Location = New System.Drawing.Point(234, 237)
        Me.Etichetta33.Name = "Etichetta33"
        Me.Etichetta33.Size = New System.Drawing.Size(168, 23)
        Me.Etichetta33.TabIndex = 10
        Me.Etichetta33.Text = "    Immagine"
        Me.Etichetta33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Etichetta33.UseVisualStyleBackColor = True
        '
        'Etichetta3
        '
        Me.Etichetta3.Location = New System.Drawing.Point(47, 267)
        Me.Etichetta3.Name = "Etichetta3"
        Me.Etichetta3.Size = New System.Drawing.Size(168, 23)
        Me.Etichetta3.TabIndex = 9
        Me.Etichetta3.Text = "     Scheda Struttura"
        Me.Etichetta3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Etichetta3.UseVisualStyleBackColor = True
        '
        'Etichetta2
        '
        Me.Etichetta2.Location = New System.Drawing.Point(47, 237)
        Me.Etichetta2.Name = "Etichetta2"
        Me.Etichetta2.Size = New System.Drawing.Size(168, 23)
        Me.Etichetta2.TabIndex = 8
        Me.Etichetta2.Text = "     Copia Computo"
        Me.Etichetta2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Etichetta2.UseVisualStyleBackColor = True
        '
        'Etichetta1
        '
        Me.Etichetta1.AutoSize = True
        Me.Etichetta1.Location = New System.Drawing.Point(85, 182)
        Me.Etichetta1.Name = "Etichetta1"
        Me.Etichetta1.Size = New System.Drawing.Size(59, 13)
        Me.Etichetta1.TabIndex = 14
        Me.Etichetta1.Text = "Descrizione"
        '
        'Etichetta41
        '
        Me.Etichetta41.AutoSize = True
        Me.Etichetta41.Location = New System.Drawing.Point(156, 182)
        Me.Etichetta41.Name = "Etichetta41"
        Me.Etichetta41.Size = New System.Drawing.Size(56, 13)
        Me.Etichetta41.TabIndex = 13
        Me.Etichetta41.Text = "Val. Breve"
        '
        'Etichetta38
        '
        Me.Etichetta38.AutoSize = True
        Me.Etichetta38.Location = New System.Drawing.Point(231, 182)
        Me.Etichetta38.Name = "Etichetta38"
        Me.Etichetta38.Size = New System.Drawing.Size(41, 13)
        Me.Etichetta38.TabIndex = 12
        Me.Etichetta38.Text = "Imgine"
        '
        'Etichetta39
        '
        Me.Etichetta39.AutoSize = True
        Me.Etichetta39.Location = New System.Drawing.Point(298, 182)
        Me.Etichetta39.Name = "Etichetta39"
        Me.Etichetta39.Size = New System.Drawing.Size(43, 13)
        Me.Etichetta39.TabIndex = 11
        Me.Etichetta39.Text = "Num Ed."
        '
        'Etichetta37
        '
        Me.Etichetta37.AutoSize = True
        Me.Etichetta37.Location = New System.Drawing.Point(19, 182)
        Me.Etichetta37.Name = "Etichetta37"
        Me.Etichetta37.Size = New System.Drawing.Size(47, 13)
        Me.Etichetta37.TabIndex = 10
        Me.Etichetta37.Text = "Num Def"
        '
        'DtmDataDef
        '
        Me.DtmDataDef.Location = New System.Drawing.Point(296, 198)
        Me.DtmDataDef.Name = "DtmDataDef"
        Me.DtmDataDef.ReadOnly = True
        Me.DtmDataDef.Size = New System.Drawing.Size(47, 20)
        Me.DtmDataDef.TabIndex = 8
        Me.DtmDataDef.TabStop = False
        Me.DtmDataDef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Etichetta32
        '
        Me.Etichetta32.AutoSize = True
        Me.Etichetta32.Location = New System.Drawing.Point(19, 157)
        Me.Etichetta32.Name = "Etichetta32"
        Me.Etichetta32.Size = New System.Drawing.Size(100, 13)
        Me.Etichetta32.TabIndex = 2
        Me.Etichetta32.Text = "Selezione Subordinato"
        '
        'Etichetta31
        '
        Me.Etichetta31.AutoSize = True
        Me.Etichetta31.Location = New System.Drawing.Point(15, 9)
        Me.Etichetta31.Name = "Etichetta31"
        Me.Etichetta31.Size = New System.Drawing.Size(120, 13)
        Me.Etichetta31.TabIndex = 1
        Me.Etichetta31.Text = "Creazione Subordinato"
        '
        'DataSnap
        '
        Me.DataSnap.Location = New System.Drawing.Point(159, 197)
        Me.DataSnap.Name = "DataSnap"
        Me.DataSnap.Size = New System.Drawing.Size(47, 20)
        Me.DataSnap.TabIndex = 4
        '
        'Thingy1
        '
        Me.Thingy1.Location = New System.Drawing.Point(547, 195)
        Me.Thingy1.Name = "Thingy1"
        Me.Thingy1.Size = New System.Drawing.Size(75, 23)
        Me.Thingy1.TabIndex = 7
        Me.Thingy1.Text = "Conferma"
        Me.Thingy1.UseVisualStyleBackColor = True
        '
        'Thingy2
        '
        Me.Thingy2.Location = New System.Drawing.Point(455, 195)
        Me.Thingy2.Name = "Thingy2"
        Me.Thingy2.Size = New System.Drawing.Size(75, 23)
        Me.Thingy2.TabIndex = 6
        Me.Thingy2.Text = "Annulla"
        Me.Thingy2.UseVisualStyleBackColor = True
        '
        'Thingy3
        '
        Me.Thingy3.Location = New System.Drawing.Point(228, 198)
        Me.Thingy3.Name = "Thingy3"
        Me.Thingy3.Size = New System.Drawing.Size(47, 20)
        Me.Thingy3.TabIndex = 5
        '
        'Thingy4
        '
        Me.Thingy4.Location = New System.Drawing.Point(88, 198)
        Me.Thingy4.Name = "Thingy4"
        Me.Thingy4.Size = New System.Drawing.Size(47, 20)
        Me.Thingy4.TabIndex = 3
        '
        'Thingy7
        '
        Me.Thingy7.Location = New System.Drawing.Point(19, 198)
        Me.Thingy7.Name = "Thingy7"
        Me.Thingy7.Size = New System.Drawing.Size(47, 20)
        Me.Thingy7.TabIndex = 2
        '
        'TipoStampa
        '
        Me.TipoStampa.Location = New System.Drawing.Point(18, 25)
        Me.TipoStampa.Multiline = True
        Me.TipoStampa.Name = "TipoStampa"
        Me.TipoStampa.Size = New System.Drawing.Size(604, 95)
        Me.TipoStampa.TabIndex = 1
        '
        'GruppoOpzioni
        '
        Me.GruppoOpzioni.AutoSize = True
        Me.GruppoOpzioni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GruppoOpzioni.Controls.Add(Me.Thingy1_1)
        Me.GruppoOpzioni.Controls.Add(Me.Thingy5)
        Me.GruppoOpzioni.Controls.Add(Me.Thingy6)
        Me.GruppoOpzioni.Controls.Add(Me.ThingyMoon)
        Me.GruppoOpzioni.Controls.Add(Me.RadioButton1)
        Me.GruppoOpzioni.Controls.Add(Me.RatioThingy)
        Me.GruppoOpzioni.Location = New System.Drawing.Point(740, 138)
        Me.GruppoOpzioni.Name = "GruppoOpzioni"
        Me.GruppoOpzioni.Size = New System.Drawing.Size(202, 179)
        Me.GruppoOpzioni.TabIndex = 21
        '
        'Thingy1_1
        '
        Me.Thingy1_1.Location = New System.Drawing.Point(25, 147)
        Me.Thingy1_1.Name = "Thingy1_1"
        Me.Thingy1_1.Size = New System.Drawing.Size(75, 23)
        Me.Thingy1_1.TabIndex = 6
        Me.Thingy1_1.Text = "Conferma"
        Me.Thingy1_1.UseVisualStyleBackColor = True
        '
        'Thingy5
        '
        Me.Thingy5.AutoSize = True
        Me.Thingy5.Location = New System.Drawing.Point(25, 99)
        Me.Thingy5.Name = "Thingy5"
        Me.Thingy5.Size = New System.Drawing.Size(90, 17)
        Me.Thingy5.TabIndex = 5
        Me.Thingy5.Text = "Omonimi Senza"
        Me.Thingy5.UseVisualStyleBackColor = True
        '
        'Thingy6
        '
        Me.Thingy6.Location = New System.Drawing.Point(115, 147)
        Me.Thingy6.Name = "Thingy6"
        Me.Thingy6.Size = New System.Drawing.Size(75, 23)
        Me.Thingy6.TabIndex = 4
        Me.Thingy6.Text = "Annulla"
        Me.Thingy6.UseVisualStyleBackColor = True
        '
        'ThingyMoon
        '
        Me.ThingyMoon.Dock = System.Windows.Forms.DockStyle.Top
        Me.ThingyMoon.Location = New System.Drawing.Point(0, 0)
        Me.ThingyMoon.Name = "ThingyMoon"
        Me.ThingyMoon.ReadOnly = True
        Me.ThingyMoon.Size = New System.Drawing.Size(200, 20)
        Me.ThingyMoon.TabIndex = 3
        Me.ThingyMoon.Text = "Opzione"
        Me.ThingyMoon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(25, 66)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.Text = "Omonimi Con"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RatioThingy
        '
        Me.RatioThingy.AutoSize = True
        Me.RatioThingy.Checked = True
        Me.RatioThingy.Location = New System.Drawing.Point(25, 36)
        Me.RatioThingy.Name = "RatioThingy"
        Me.RatioThingy.Size = New System.Drawing.Size(90, 17)
        Me.RatioThingy.TabIndex = 0
        Me.RatioThingy.TabStop = True
        Me.RatioThingy.Text = "Omonimi Tutti"
        Me.RatioThingy.UseVisualStyleBackColor = True
        '
        'ComboTuffo
        '
        Me.ComboTuffo.FormattingEnabled = True
        Me.ComboTuffo.Location = New System.Drawing.Point(785, 82)
        Me.ComboTuffo.Name = "ComboTuffo"
        Me.ComboTuffo.Size = New System.Drawing.Size(120, 82)
        Me.ComboTuffo.TabIndex = 23
        Me.ComboTuffo.Visible = False
        '
        'CasellaAggiorna
        '
        Me.CasellaAggiorna.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CasellaAggiorna.Location = New System.Drawing.Point(887, 518)
        Me.CasellaAggiorna.Name = "DataGridUpdate"
        Me.CasellaAggiorna.ReadOnly = True
        Me.CasellaAggiorna.Size = New System.Drawing.Size(100, 22)
        Me.CasellaAggiorna.TabIndex = 24
        Me.CasellaAggiorna.TabStop = False
        Me.CasellaAggiorna.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Etichetta3_1
        '
        Me.Etichetta3_1.AutoSize = True
        Me.Etichetta3_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Etichetta3_1.Location = New System.Drawing.Point(755, 518)
        Me.Etichetta3_1.Name = "Etichetta3_1"
        Me.Etichetta3_1.Size = New System.Drawing.Size(109, 16)
        Me.Etichetta3_1.TabIndex = 25
        Me.Etichetta3_1.Text = "COMPUTO TEMP"
        '
        'Etichetta3_2
        '
        Me.Etichetta3_2.AutoSize = True
        Me.Etichetta3_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Etichetta3_2.Location = New System.Drawing.Point(36, 10)
        Me.Etichetta3_2.Name = "Etichetta3_2"
        Me.Etichetta3_2.Size = New System.Drawing.Size(174, 16)
        Me.Etichetta3_2.TabIndex = 26
        Me.Etichetta3_2.Text = "PROGETTI - GESTIONE STAMPA"
        '
        'DataGridUpdateID
        '
        Me.DataGridUpdateID.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridUpdateID.Location = New System.Drawing.Point(476, 8)
        Me.DataGridUpdateID.Name = "DataGridUpdateID"
        Me.DataGridUpdateID.ReadOnly = True
        Me.DataGridUpdateID.Size = New System.Drawing.Size(45, 22)
        Me.DataGridUpdateID.TabIndex = 27
        Me.DataGridUpdateID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DataGridUpdateID.Visible = False
        '
        'Tazzanera
        '
        Me.Tazzanera.Location = New System.Drawing.Point(536, 8)
        Me.Tazzanera.Name = "RichText"
        Me.Tazzanera.Size = New System.Drawing.Size(130, 20)
        Me.Tazzanera.TabIndex = 28
        Me.Tazzanera.Visible = False
        '
        'Thingy8
        '
        Me.Thingy8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thingy8.Location = New System.Drawing.Point(604, 515)
        Me.Thingy8.Name = "Thingy8"
        Me.Thingy8.Size = New System.Drawing.Size(123, 23)
        Me.Thingy8.TabIndex = 30
        Me.Thingy8.Text = "Canc. Subordinato"
        Me.Thingy8.UseVisualStyleBackColor = True
        Me.Thingy8.Visible = False
        '
        'PassThePoint
        '
        Me.PassThePoint.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PassThePoint.Location = New System.Drawing.Point(407, 515)
        Me.PassThePoint.Name = "PassThePoint"
        Me.PassThePoint.Size = New System.Drawing.Size(164, 23)
        Me.PassThePoint.TabIndex = 29
        Me.PassThePoint.Text = "Copia Punto Nell'Estratto"
        Me.PassThePoint.UseVisualStyleBackColor = True
        Me.PassThePoint.Visible = False
        '
        'Etichetta5_1
        '
        Me.Etichetta5_1.AutoSize = True
        Me.Etichetta5_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Etichetta5_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Etichetta5_1.Location = New System.Drawing.Point(674, 35)
        Me.Etichetta5_1.MinimumSize = New System.Drawing.Size(300, 0)
        Me.Etichetta5_1.Name = "Etichetta5_1"
        Me.Etichetta5_1.Size = New System.Drawing.Size(300, 13)
        Me.Etichetta5_1.TabIndex = 31
        Me.Etichetta5_1.Text = "Layer Sincronizzati (Modalita Temporale)"
        '
        'SiblingBox1
        '
        Me.SiblingBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SiblingBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiblingBox1.FormattingEnabled = True
        Me.SiblingBox1.Location = New System.Drawing.Point(936, 85)
        Me.SiblingBox1.Name = "SiblingBox1"
        Me.SiblingBox1.Size = New System.Drawing.Size(121, 24)
        Me.SiblingBox1.TabIndex = 32
        Me.SiblingBox1.Visible = False
        '
        'DockSx
        '
        Me.DockSx.Controls.Add(Me.HideSelectionColumn)
        Me.DockSx.Controls.Add(Me.SelectAllFromCurrentRoot)
        Me.DockSx.Location = New System.Drawing.Point(0, 106)
        Me.DockSx.Name = "DockSx"
        Me.DockSx.Size = New System.Drawing.Size(36, 158)
        Me.DockSx.TabIndex = 33
        '
        'HideSelectionColumn
        '
        Me.HideSelectionColumn.BackColor = System.Drawing.Color.Silver
        Me.HideSelectionColumn.BackgroundImage = CType(resources.GetObject("HideSelectionColumn.BackgroundImage"), System.Drawing.Image)
        Me.HideSelectionColumn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.HideSelectionColumn.FlatAppearance.BorderSize = 0
        Me.HideSelectionColumn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HideSelectionColumn.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideSelectionColumn.ForeColor = System.Drawing.Color.White
        Me.HideSelectionColumn.Location = New System.Drawing.Point(3, 43)
        Me.HideSelectionColumn.Name = "HideSelectionColumn"
        Me.HideSelectionColumn.Size = New System.Drawing.Size(30, 30)
        Me.HideSelectionColumn.TabIndex = 1
        Me.UnoToolTip.SetToolTip(Me.HideSelectionColumn, "Mostra / Nasconde Colonne")
        Me.HideSelectionColumn.UseVisualStyleBackColor = False
        '
        'SelectAllFromCurrentRoot
        '
        Me.SelectAllFromCurrentRoot.BackColor = System.Drawing.Color.Silver
        Me.SelectAllFromCurrentRoot.BackgroundImage = CType(resources.GetObject("SelectAllFromCurrentRoot.BackgroundImage"), System.Drawing.Image)
        Me.SelectAllFromCurrentRoot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SelectAllFromCurrentRoot.FlatAppearance.BorderSize = 0
        Me.SelectAllFromCurrentRoot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectAllFromCurrentRoot.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectAllFromCurrentRoot.ForeColor = System.Drawing.Color.White
        Me.SelectAllFromCurrentRoot.Location = New System.Drawing.Point(3, 2)
        Me.SelectAllFromCurrentRoot.Name = "SelectAllFromCurrentRoot"
        Me.SelectAllFromCurrentRoot.Size = New System.Drawing.Size(30, 30)
        Me.SelectAllFromCurrentRoot.TabIndex = 0
        Me.UnoToolTip.SetToolTip(Me.SelectAllFromCurrentRoot, "Opzione")
        Me.SelectAllFromCurrentRoot.UseVisualStyleBackColor = False
        '
        'PicturePercentHistoric
        '
        Me.PicturePercentHistoric.Image = CType(resources.GetObject("PicturePercentHistoric.Image"), System.Drawing.Image)
        Me.PicturePercentHistoric.Location = New System.Drawing.Point(36, 109)
        Me.PicturePercentHistoric.Name = "PicturePercentHistoric"
        Me.PicturePercentHistoric.Size = New System.Drawing.Size(74, 18)
        Me.PicturePercentHistoric.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicturePercentHistoric.TabIndex = 34
        Me.PicturePercentHistoric.TabStop = False
        Me.UnoToolTip.SetToolTip(Me.PicturePercentHistoric, "Visualizza lista prezzi percentualizzati")
        Me.PicturePercentHistoric.Visible = False
        '
        'PictureFase
        '
        Me.PictureFase.Image = CType(resources.GetObject("PictureFase.Image"), System.Drawing.Image)
        Me.PictureFase.Location = New System.Drawing.Point(36, 149)
        Me.PictureFase.Name = "PictureFase"
        Me.PictureFase.Size = New System.Drawing.Size(23, 49)
        Me.PictureFase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureFase.TabIndex = 34
        Me.PictureFase.TabStop = False
        Me.UnoToolTip.SetToolTip(Me.PictureFase, "Informazioni Fase")
        Me.PictureFase.Visible = False
        '
        'GridEditorForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1193, 564)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureFase)
        Me.Controls.Add(Me.PicturePercentHistoric)
        Me.Controls.Add(Me.DockSx)
        Me.Controls.Add(Me.SiblingBox1)
        Me.Controls.Add(Me.Etichetta5_1)
        Me.Controls.Add(Me.Thingy8)
        Me.Controls.Add(Me.PassThePoint)
        Me.Controls.Add(Me.Tazzanera)
        Me.Controls.Add(Me.DataGridUpdateID)
        Me.Controls.Add(Me.Etichetta3_2)
        Me.Controls.Add(Me.ComboTuffo)
        Me.Controls.Add(Me.Etichetta26)
        Me.Controls.Add(Me.Etichetta12)
        Me.Controls.Add(Me.TrovaDescrizione)
        Me.Controls.Add(Me.GruppoOpzioni)
        Me.Controls.Add(Me.Etichetta18)
        Me.Controls.Add(Me.Etichetta17)
        Me.Controls.Add(Me.Etichetta16)
        Me.Controls.Add(Me.Etichetta15)
        Me.Controls.Add(Me.Etichetta14)
        Me.Controls.Add(Me.Etichetta13)
        Me.Controls.Add(Me.Box2)
        Me.Controls.Add(Me.CampoCodiceBreve)
        Me.Controls.Add(Me.CampoNome)
        Me.Controls.Add(Me.CampoImmagine)
        Me.Controls.Add(Me.CampoDescrizione)
        Me.Controls.Add(Me.CampoProgetto)
        Me.Controls.Add(Me.CampoCapitolo)
        Me.Controls.Add(Me.Etichetta3_1)
        Me.Controls.Add(Me.CasellaAggiorna)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Prezziario"
        Me.Text = "PROGETTI - GESTIONE STAMPA"
        CType(Me.Box2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IconeProgramma.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PnlRiferimenti.ResumeLayout(False)
        Me.PnlRiferimenti.PerformLayout()
        Me.GrpMisto.ResumeLayout(False)
        Me.GrpMisto.PerformLayout()
        Me.GrpDev.ResumeLayout(False)
        Me.GrpDev.PerformLayout()
        Me.GruppoOpzioni.ResumeLayout(False)
        Me.GruppoOpzioni.PerformLayout()
        Me.DockSx.ResumeLayout(False)
        CType(Me.PicturePercentHistoric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureFase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
