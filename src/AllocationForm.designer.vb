Partial Public NotInheritable Class AllocationForm
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AllocationForm))
        Me.DataEstrattiConto = New System.Windows.Forms.DataGridView
        Me.idEstrattoConto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dataFine = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dataOrdine = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idTipoProprieta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sottoConto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataInserimento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idScorta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idCausale = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.importoIniziale = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.importoFinale = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idRifCassa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idRifBanca = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idRifFornitori = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idRifClienti = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idRifAmministratori = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idRifInquilini = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Storico = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Origine = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataModifica = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Completa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idFornitore = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idCliente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idAmministratore = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idInquilino = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idCassa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idBanca = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idFattura = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idRata = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Note = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RifFornitore = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RifFornitoreFinale = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NoteFornitore = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RifCliente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RifClienteFinale = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NoteCliente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idCollegato = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TXTOrdine = New System.Windows.Forms.Label
        Me.DescrizioneConto = New System.Windows.Forms.TextBox
        Me.DescrizioneSottoConto = New System.Windows.Forms.TextBox
        Me.SottoContoCampo = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.DescrizioneCespite = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.TextBox
        Me.Button6 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Label
        Me.InserimentoDal = New System.Windows.Forms.DateTimePicker
        Me.Button2 = New System.Windows.Forms.Button
        Me.cespiteCommonToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.Label9 = New System.Windows.Forms.Label
        Me.PanelSearch = New System.Windows.Forms.Panel
        Me.ButtonFilter = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.DescrizioneBilancio = New System.Windows.Forms.Label
        Me.TextBoxSottoConto = New System.Windows.Forms.TextBox
        Me.Ordine = New System.Windows.Forms.Label
        Me.Conto = New System.Windows.Forms.Label
        Me.Codice = New System.Windows.Forms.Label
        Me.DescrizioneCauseScarico = New System.Windows.Forms.Label
        Me.SottoContoTextBox = New System.Windows.Forms.TextBox
        Me.ContoBilancio = New System.Windows.Forms.TextBox
        Me.OrdineTextBox = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.CAP = New System.Windows.Forms.Label
        Me.Indirizzo = New System.Windows.Forms.Label
        Me.LocalitaLabel = New System.Windows.Forms.Label
        Me.DescrizioneLocalita = New System.Windows.Forms.TextBox
        Me.TextBoxCap = New System.Windows.Forms.TextBox
        Me.TextBoxIndirizzo = New System.Windows.Forms.TextBox
        Me.TextBoxLocalita = New System.Windows.Forms.Label
        Me.ButtonNuovoEstrattoConto = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.TextBox
        Me.idEstrattoContoTextBox = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Button
        Me.InserimentoAlLabel = New System.Windows.Forms.Button
        Me.dataFineTextBox = New System.Windows.Forms.Button
        Me.InserimentoFinoTextBox = New System.Windows.Forms.Label
        Me.DataLabel = New System.Windows.Forms.TextBox
        Me.DataTextBox = New System.Windows.Forms.Label
        Me.idTipoProprietaTextBox = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Button
        Me.ButtonSearch = New System.Windows.Forms.Button
        Me.DescrizioneLabel = New System.Windows.Forms.Button
        Me.DescrizioneTextBox = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.DescrizioneCausaleTextBox = New System.Windows.Forms.Label
        Me.ButtonCausaleFind = New System.Windows.Forms.Label
        Me.idCausaleTextBox = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.TextBox
        Me.importoInizialeTextBox = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        CType(Me.DataEstrattiConto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.PanelSearch.SuspendLayout()
        Me.ButtonFilter.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataEstrattiConto
        '
        Me.DataEstrattiConto.AllowUserToDeleteRows = False
        Me.DataEstrattiConto.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataEstrattiConto.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataEstrattiConto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataEstrattiConto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idEstrattoConto, Me.dataFine, Me.dataOrdine, Me.Data, Me.idTipoProprieta, Me.descrizione, Me.sottoConto, Me.DataInserimento, Me.idScorta, Me.idCausale, Me.importoIniziale, Me.Importo, Me.importoFinale, Me.idRifCassa, Me.idRifBanca, Me.idRifFornitori, Me.idRifClienti, Me.idRifAmministratori, Me.idRifInquilini, Me.Storico, Me.Origine, Me.DataModifica, Me.Completa, Me.idFornitore, Me.idCliente, Me.idAmministratore, Me.idInquilino, Me.idCassa, Me.idBanca, Me.idFattura, Me.idRata, Me.Note, Me.RifFornitore, Me.RifFornitoreFinale, Me.NoteFornitore, Me.RifCliente, Me.RifClienteFinale, Me.NoteCliente, Me.idCollegato})
        Me.DataEstrattiConto.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataEstrattiConto.Location = New System.Drawing.Point(12, 108)
        Me.DataEstrattiConto.Name = StringDecoder.Decode(-413574726)
        Me.DataEstrattiConto.ReadOnly = True
        Me.DataEstrattiConto.RowHeadersVisible = False
        Me.DataEstrattiConto.Size = New System.Drawing.Size(1069, 388)
        Me.DataEstrattiConto.TabIndex = 1
        '
        'idEstrattoConto
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        Me.idEstrattoConto.DefaultCellStyle = DataGridViewCellStyle2
        Me.idEstrattoConto.FillWeight = 20.0!
        Me.idEstrattoConto.HeaderText = StringDecoder.Decode(-413583929)
        Me.idEstrattoConto.Name = StringDecoder.Decode(-413583929)
        Me.idEstrattoConto.ReadOnly = True
        Me.idEstrattoConto.Visible = False
        Me.idEstrattoConto.Width = 80
        '
        'dataFine
        '
        Me.dataFine.HeaderText = StringDecoder.Decode(-413583926)
        Me.dataFine.Name = StringDecoder.Decode(-413583926)
        Me.dataFine.ReadOnly = True
        Me.dataFine.Visible = False
        Me.dataFine.Width = 92
        '
        'dataOrdine
        '
        Me.dataOrdine.FillWeight = 20.0!
        Me.dataOrdine.HeaderText = StringDecoder.Decode(-413574699)
        Me.dataOrdine.Name = StringDecoder.Decode(-413594229)
        Me.dataOrdine.ReadOnly = True
        Me.dataOrdine.Visible = False
        Me.dataOrdine.Width = 96
        '
        'Data
        '
        Me.Data.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Data.HeaderText = StringDecoder.Decode(-413565861)
        Me.Data.Name = StringDecoder.Decode(-413574715)
        Me.Data.ReadOnly = True
        Me.Data.Width = 53
        '
        'idTipoProprieta
        '
        Me.idTipoProprieta.HeaderText = StringDecoder.Decode(-413594200)
        Me.idTipoProprieta.Name = StringDecoder.Decode(-413574667)
        Me.idTipoProprieta.ReadOnly = True
        Me.idTipoProprieta.Visible = False
        Me.idTipoProprieta.Width = 91
        '
        'descrizione
        '
        Me.descrizione.HeaderText = StringDecoder.Decode(-413594151)
        Me.descrizione.Name = StringDecoder.Decode(-413574662)
        Me.descrizione.ReadOnly = True
        Me.descrizione.Visible = False
        Me.descrizione.Width = 89
        '
        'sottoConto
        '
        Me.sottoConto.HeaderText = StringDecoder.Decode(-413579106)
        Me.sottoConto.Name = StringDecoder.Decode(-413579106)
        Me.sottoConto.ReadOnly = True
        Me.sottoConto.Visible = False
        Me.sottoConto.Width = 115
        '
        'DataInserimento
        '
        Me.DataInserimento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataInserimento.FillWeight = 50.0!
        Me.DataInserimento.HeaderText = StringDecoder.Decode(-413594119)
        Me.DataInserimento.Name = StringDecoder.Decode(-413583877)
        Me.DataInserimento.ReadOnly = True
        Me.DataInserimento.Width = 82
        '
        'idScorta
        '
        Me.idScorta.HeaderText = StringDecoder.Decode(-413574680)
        Me.idScorta.Name = StringDecoder.Decode(-413574906)
        Me.idScorta.ReadOnly = True
        Me.idScorta.Visible = False
        Me.idScorta.Width = 141
        '
        'idCausale
        '
        Me.idCausale.HeaderText = StringDecoder.Decode(-413574851)
        Me.idCausale.Name = StringDecoder.Decode(-413594132)
        Me.idCausale.ReadOnly = True
        Me.idCausale.Visible = False
        Me.idCausale.Width = 136
        '
        'importoIniziale
        '
        Me.importoIniziale.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.importoIniziale.FillWeight = 500.0!
        Me.importoIniziale.HeaderText = StringDecoder.Decode(-413593750)
        Me.importoIniziale.MinimumWidth = 150
        Me.importoIniziale.Name = StringDecoder.Decode(-413594343)
        Me.importoIniziale.ReadOnly = True
        '
        'Importo
        '
        Me.Importo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle3
        Me.Importo.HeaderText = StringDecoder.Decode(-413594255)
        Me.Importo.Name = StringDecoder.Decode(-413584037)
        Me.Importo.ReadOnly = True
        Me.Importo.Width = 87
        '
        'importoFinale
        '
        Me.importoFinale.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = StringDecoder.Decode(-413574806)
        DataGridViewCellStyle4.NullValue = Nothing
        Me.importoFinale.DefaultCellStyle = DataGridViewCellStyle4
        Me.importoFinale.HeaderText = StringDecoder.Decode(-413594475)
        Me.importoFinale.Name = StringDecoder.Decode(-413575011)
        Me.importoFinale.ReadOnly = True
        Me.importoFinale.Width = 80
        '
        'idRifCassa
        '
        Me.idRifCassa.HeaderText = StringDecoder.Decode(-413574871)
        Me.idRifCassa.Name = StringDecoder.Decode(-413574830)
        Me.idRifCassa.ReadOnly = True
        Me.idRifCassa.Visible = False
        Me.idRifCassa.Width = 64
        '
        'idRifBanca
        '
        Me.idRifBanca.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = StringDecoder.Decode(-413565875)
        Me.idRifBanca.DefaultCellStyle = DataGridViewCellStyle5
        Me.idRifBanca.HeaderText = StringDecoder.Decode(-413574843)
        Me.idRifBanca.Name = StringDecoder.Decode(-413584124)
        Me.idRifBanca.ReadOnly = True
        Me.idRifBanca.Width = 61
        '
        'idRifFornitori
        '
        Me.idRifFornitori.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle6.NullValue = Nothing
        Me.idRifFornitori.DefaultCellStyle = DataGridViewCellStyle6
        Me.idRifFornitori.HeaderText = StringDecoder.Decode(-413574834)
        Me.idRifFornitori.Name = StringDecoder.Decode(-413584091)
        Me.idRifFornitori.ReadOnly = True
        Me.idRifFornitori.Width = 78
        '
        'idRifClienti
        '
        Me.idRifClienti.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle7.NullValue = Nothing
        Me.idRifClienti.DefaultCellStyle = DataGridViewCellStyle7
        Me.idRifClienti.HeaderText = StringDecoder.Decode(-413574787)
        Me.idRifClienti.Name = StringDecoder.Decode(-413584075)
        Me.idRifClienti.ReadOnly = True
        Me.idRifClienti.Width = 68
        '
        'idRifAmministratori
        '
        Me.idRifAmministratori.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle8.NullValue = Nothing
        Me.idRifAmministratori.DefaultCellStyle = DataGridViewCellStyle8
        Me.idRifAmministratori.HeaderText = StringDecoder.Decode(-413574815)
        Me.idRifAmministratori.Name = StringDecoder.Decode(-413584043)
        Me.idRifAmministratori.ReadOnly = True
        Me.idRifAmministratori.Width = 55
        '
        'idRifInquilini
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = StringDecoder.Decode(-413574806)
        DataGridViewCellStyle9.NullValue = Nothing
        Me.idRifInquilini.DefaultCellStyle = DataGridViewCellStyle9
        Me.idRifInquilini.HeaderText = StringDecoder.Decode(-413594266)
        Me.idRifInquilini.Name = StringDecoder.Decode(-413584025)
        Me.idRifInquilini.ReadOnly = True
        Me.idRifInquilini.Visible = False
        Me.idRifInquilini.Width = 80
        '
        'Storico
        '
        Me.Storico.HeaderText = StringDecoder.Decode(-413575037)
        Me.Storico.Name = StringDecoder.Decode(-413561748)
        Me.Storico.ReadOnly = True
        Me.Storico.Visible = False
        Me.Storico.Width = 122
        '
        'Origine
        '
        Me.Origine.HeaderText = StringDecoder.Decode(-413574994)
        Me.Origine.Name = StringDecoder.Decode(-413574972)
        Me.Origine.ReadOnly = True
        Me.Origine.Visible = False
        Me.Origine.Width = 145
        '
        'DataModifica
        '
        Me.DataModifica.HeaderText = StringDecoder.Decode(-413574925)
        Me.DataModifica.Name = StringDecoder.Decode(-413594464)
        Me.DataModifica.ReadOnly = True
        Me.DataModifica.Visible = False
        Me.DataModifica.Width = 92
        '
        'Completa
        '
        Me.Completa.HeaderText = StringDecoder.Decode(-413574925)
        Me.Completa.Name = StringDecoder.Decode(-413594413)
        Me.Completa.ReadOnly = True
        Me.Completa.Visible = False
        Me.Completa.Width = 92
        '
        'idFornitore
        '
        Me.idFornitore.HeaderText = StringDecoder.Decode(-413574925)
        Me.idFornitore.Name = StringDecoder.Decode(-413594418)
        Me.idFornitore.ReadOnly = True
        Me.idFornitore.Visible = False
        Me.idFornitore.Width = 92
        '
        'idCliente
        '
        Me.idCliente.HeaderText = StringDecoder.Decode(-413574925)
        Me.idCliente.Name = StringDecoder.Decode(-413594396)
        Me.idCliente.ReadOnly = True
        Me.idCliente.Visible = False
        Me.idCliente.Width = 92
        '
        'idAmministratore
        '
        Me.idAmministratore.HeaderText = StringDecoder.Decode(-413574925)
        Me.idAmministratore.Name = StringDecoder.Decode(-413594601)
        Me.idAmministratore.ReadOnly = True
        Me.idAmministratore.Visible = False
        Me.idAmministratore.Width = 92
        '
        'idInquilino
        '
        Me.idInquilino.HeaderText = StringDecoder.Decode(-413574925)
        Me.idInquilino.Name = StringDecoder.Decode(-413594615)
        Me.idInquilino.ReadOnly = True
        Me.idInquilino.Visible = False
        Me.idInquilino.Width = 92
        '
        'idCassa
        '
        Me.idCassa.HeaderText = StringDecoder.Decode(-413574925)
        Me.idCassa.Name = StringDecoder.Decode(-413594588)
        Me.idCassa.ReadOnly = True
        Me.idCassa.Visible = False
        Me.idCassa.Width = 92
        '
        'idBanca
        '
        Me.idBanca.HeaderText = StringDecoder.Decode(-413574925)
        Me.idBanca.Name = StringDecoder.Decode(-413594553)
        Me.idBanca.ReadOnly = True
        Me.idBanca.Visible = False
        Me.idBanca.Width = 92
        '
        'idFattura
        '
        Me.idFattura.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = StringDecoder.Decode(-413565875)
        Me.idFattura.DefaultCellStyle = DataGridViewCellStyle10
        Me.idFattura.HeaderText = StringDecoder.Decode(-413594255)
        Me.idFattura.Name = StringDecoder.Decode(-413584056)
        Me.idFattura.ReadOnly = True
        Me.idFattura.Width = 87
        '
        'idRata
        '
        Me.idRata.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = StringDecoder.Decode(-413574806)
        DataGridViewCellStyle11.NullValue = Nothing
        Me.idRata.DefaultCellStyle = DataGridViewCellStyle11
        Me.idRata.HeaderText = StringDecoder.Decode(-413594475)
        Me.idRata.Name = StringDecoder.Decode(-413575130)
        Me.idRata.ReadOnly = True
        Me.idRata.Width = 80
        '
        'Note
        '
        Me.Note.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Note.DefaultCellStyle = DataGridViewCellStyle12
        Me.Note.HeaderText = StringDecoder.Decode(-413579079)
        Me.Note.Name = StringDecoder.Decode(-413575079)
        Me.Note.ReadOnly = True
        Me.Note.Width = 46
        '
        'RifFornitore
        '
        Me.RifFornitore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle13.NullValue = Nothing
        Me.RifFornitore.DefaultCellStyle = DataGridViewCellStyle13
        Me.RifFornitore.HeaderText = StringDecoder.Decode(-413594255)
        Me.RifFornitore.Name = StringDecoder.Decode(-413574943)
        Me.RifFornitore.ReadOnly = True
        Me.RifFornitore.Width = 87
        '
        'RifFornitoreFinale
        '
        Me.RifFornitoreFinale.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = StringDecoder.Decode(-413574806)
        DataGridViewCellStyle14.NullValue = Nothing
        Me.RifFornitoreFinale.DefaultCellStyle = DataGridViewCellStyle14
        Me.RifFornitoreFinale.HeaderText = StringDecoder.Decode(-413594475)
        Me.RifFornitoreFinale.Name = StringDecoder.Decode(-413575152)
        Me.RifFornitoreFinale.ReadOnly = True
        Me.RifFornitoreFinale.Width = 80
        '
        'NoteFornitore
        '
        Me.NoteFornitore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = StringDecoder.Decode(-413561447)
        DataGridViewCellStyle15.NullValue = Nothing
        Me.NoteFornitore.DefaultCellStyle = DataGridViewCellStyle15
        Me.NoteFornitore.HeaderText = StringDecoder.Decode(-413579079)
        Me.NoteFornitore.Name = StringDecoder.Decode(-413575153)
        Me.NoteFornitore.ReadOnly = True
        Me.NoteFornitore.Width = 46
        '
        'RifCliente
        '
        Me.RifCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle16.NullValue = Nothing
        Me.RifCliente.DefaultCellStyle = DataGridViewCellStyle16
        Me.RifCliente.HeaderText = StringDecoder.Decode(-413594255)
        Me.RifCliente.Name = StringDecoder.Decode(-413575044)
        Me.RifCliente.ReadOnly = True
        Me.RifCliente.Width = 87
        '
        'RifClienteFinale
        '
        Me.RifClienteFinale.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.Format = StringDecoder.Decode(-413574806)
        DataGridViewCellStyle17.NullValue = Nothing
        Me.RifClienteFinale.DefaultCellStyle = DataGridViewCellStyle17
        Me.RifClienteFinale.HeaderText = StringDecoder.Decode(-413594475)
        Me.RifClienteFinale.Name = StringDecoder.Decode(-413575063)
        Me.RifClienteFinale.ReadOnly = True
        Me.RifClienteFinale.Width = 80
        '
        'NoteCliente
        '
        Me.NoteCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        Me.NoteCliente.DefaultCellStyle = DataGridViewCellStyle18
        Me.NoteCliente.HeaderText = StringDecoder.Decode(-413579079)
        Me.NoteCliente.Name = StringDecoder.Decode(-413574266)
        Me.NoteCliente.ReadOnly = True
        Me.NoteCliente.Width = 46
        '
        'idCollegato
        '
        Me.idCollegato.HeaderText = StringDecoder.Decode(-413593639)
        Me.idCollegato.Name = StringDecoder.Decode(-413593639)
        Me.idCollegato.ReadOnly = True
        Me.idCollegato.Visible = False
        Me.idCollegato.Width = 67
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem1, Me.ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = StringDecoder.Decode(-413538686)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(267, 70)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = StringDecoder.Decode(-413538630)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(266, 22)
        Me.ToolStripMenuItem2.Text = StringDecoder.Decode(-413538613)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = StringDecoder.Decode(-413538582)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(266, 22)
        Me.ToolStripMenuItem1.Text = StringDecoder.Decode(-413556417)
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.Name = StringDecoder.Decode(-413565167)
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.ToolStripMenuItem.Text = StringDecoder.Decode(-413565134)
        '
        'TXTOrdine
        '
        Me.TXTOrdine.AutoSize = True
        Me.TXTOrdine.Location = New System.Drawing.Point(12, 52)
        Me.TXTOrdine.Name = StringDecoder.Decode(-413584846)
        Me.TXTOrdine.Size = New System.Drawing.Size(45, 13)
        Me.TXTOrdine.TabIndex = 1
        Me.TXTOrdine.Text = StringDecoder.Decode(-413594200)
        '
        'DescrizioneConto
        '
        Me.DescrizioneConto.Location = New System.Drawing.Point(12, 68)
        Me.DescrizioneConto.Name = StringDecoder.Decode(-413574213)
        Me.DescrizioneConto.Size = New System.Drawing.Size(218, 20)
        Me.DescrizioneConto.TabIndex = 2
        '
        'DescrizioneSottoConto
        '
        Me.DescrizioneSottoConto.Location = New System.Drawing.Point(264, 67)
        Me.DescrizioneSottoConto.Name = StringDecoder.Decode(-413574185)
        Me.DescrizioneSottoConto.Size = New System.Drawing.Size(218, 20)
        Me.DescrizioneSottoConto.TabIndex = 4
        '
        'SottoContoCampo
        '
        Me.SottoContoCampo.AutoSize = True
        Me.SottoContoCampo.Location = New System.Drawing.Point(261, 52)
        Me.SottoContoCampo.Name = StringDecoder.Decode(-413577978)
        Me.SottoContoCampo.Size = New System.Drawing.Size(45, 13)
        Me.SottoContoCampo.TabIndex = 3
        Me.SottoContoCampo.Text = StringDecoder.Decode(-413594151)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(517, 68)
        Me.Label6.Name = StringDecoder.Decode(-413574208)
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(650, 52)
        Me.Label1.Name = StringDecoder.Decode(-413577892)
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = StringDecoder.Decode(-413574158)
        '
        'DescrizioneCespite
        '
        Me.DescrizioneCespite.Location = New System.Drawing.Point(653, 67)
        Me.DescrizioneCespite.Name = StringDecoder.Decode(-413574168)
        Me.DescrizioneCespite.Size = New System.Drawing.Size(100, 20)
        Me.DescrizioneCespite.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(517, 52)
        Me.Label8.Name = StringDecoder.Decode(-413577434)
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = StringDecoder.Decode(-413594119)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(921, 67)
        Me.TextBox1.Name = StringDecoder.Decode(-413574374)
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(918, 51)
        Me.Label5.Name = StringDecoder.Decode(-413579707)
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = StringDecoder.Decode(-413594161)
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(788, 67)
        Me.TextBox2.Name = StringDecoder.Decode(-413574349)
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(785, 52)
        Me.Label4.Name = StringDecoder.Decode(-413580912)
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = StringDecoder.Decode(-413574367)
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(883, 517)
        Me.Button1.Name = StringDecoder.Decode(-413538784)
        Me.Button1.Size = New System.Drawing.Size(198, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = StringDecoder.Decode(-413574327)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(15, 21)
        Me.Button7.Name = StringDecoder.Decode(-413574300)
        Me.Button7.ReadOnly = True
        Me.Button7.Size = New System.Drawing.Size(100, 20)
        Me.Button7.TabIndex = 15
        '
        'Button6
        '
        Me.Button6.AutoSize = True
        Me.Button6.Location = New System.Drawing.Point(12, 4)
        Me.Button6.Name = StringDecoder.Decode(-413579655)
        Me.Button6.Size = New System.Drawing.Size(39, 13)
        Me.Button6.TabIndex = 14
        Me.Button6.Text = StringDecoder.Decode(-413538728)
        '
        'Button5
        '
        Me.Button5.AutoSize = True
        Me.Button5.Location = New System.Drawing.Point(166, 4)
        Me.Button5.Name = StringDecoder.Decode(-413578175)
        Me.Button5.Size = New System.Drawing.Size(76, 13)
        Me.Button5.TabIndex = 16
        Me.Button5.Text = StringDecoder.Decode(-413538737)
        '
        'InserimentoDal
        '
        Me.InserimentoDal.Location = New System.Drawing.Point(169, 20)
        Me.InserimentoDal.Name = StringDecoder.Decode(-413574519)
        Me.InserimentoDal.Size = New System.Drawing.Size(200, 20)
        Me.InserimentoDal.TabIndex = 17
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(475, 517)
        Me.Button2.Name = StringDecoder.Decode(-413579147)
        Me.Button2.Size = New System.Drawing.Size(198, 23)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = StringDecoder.Decode(-413577573)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(475, 20)
        Me.Label9.Name = StringDecoder.Decode(-413578034)
        Me.Label9.Size = New System.Drawing.Size(201, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = StringDecoder.Decode(-413538713)
        '
        'PanelSearch
        '
        Me.PanelSearch.Controls.Add(Me.ButtonFilter)
        Me.PanelSearch.Controls.Add(Me.InserimentoAlLabel)
        Me.PanelSearch.Controls.Add(Me.dataFineTextBox)
        Me.PanelSearch.Controls.Add(Me.InserimentoFinoTextBox)
        Me.PanelSearch.Controls.Add(Me.DataLabel)
        Me.PanelSearch.Controls.Add(Me.DataTextBox)
        Me.PanelSearch.Controls.Add(Me.idTipoProprietaTextBox)
        Me.PanelSearch.Controls.Add(Me.Label25)
        Me.PanelSearch.Controls.Add(Me.ButtonSearch)
        Me.PanelSearch.Controls.Add(Me.DescrizioneLabel)
        Me.PanelSearch.Controls.Add(Me.DescrizioneTextBox)
        Me.PanelSearch.Controls.Add(Me.Label35)
        Me.PanelSearch.Controls.Add(Me.DescrizioneCausaleTextBox)
        Me.PanelSearch.Controls.Add(Me.ButtonCausaleFind)
        Me.PanelSearch.Controls.Add(Me.idCausaleTextBox)
        Me.PanelSearch.Controls.Add(Me.Label37)
        Me.PanelSearch.Controls.Add(Me.importoInizialeTextBox)
        Me.PanelSearch.Controls.Add(Me.Label10)
        Me.PanelSearch.Controls.Add(Me.TextBox3)
        Me.PanelSearch.Controls.Add(Me.Button4)
        Me.PanelSearch.Controls.Add(Me.Button8)
        Me.PanelSearch.Controls.Add(Me.TextBox4)
        Me.PanelSearch.Controls.Add(Me.TextBox5)
        Me.PanelSearch.Controls.Add(Me.TextBox6)
        Me.PanelSearch.Controls.Add(Me.TextBox7)
        Me.PanelSearch.Location = New System.Drawing.Point(239, 125)
        Me.PanelSearch.Name = StringDecoder.Decode(-413566841)
        Me.PanelSearch.Size = New System.Drawing.Size(640, 314)
        Me.PanelSearch.TabIndex = 24
        '
        'ButtonFilter
        '
        Me.ButtonFilter.AutoSize = True
        Me.ButtonFilter.Controls.Add(Me.TableLayoutPanel1)
        Me.ButtonFilter.Controls.Add(Me.TableLayoutPanel2)
        Me.ButtonFilter.Controls.Add(Me.ButtonNuovoEstrattoConto)
        Me.ButtonFilter.Controls.Add(Me.Label3)
        Me.ButtonFilter.Controls.Add(Me.idEstrattoContoTextBox)
        Me.ButtonFilter.Controls.Add(Me.Label2)
        Me.ButtonFilter.Location = New System.Drawing.Point(18, 9)
        Me.ButtonFilter.Name = StringDecoder.Decode(-413566793)
        Me.ButtonFilter.Size = New System.Drawing.Size(604, 281)
        Me.ButtonFilter.TabIndex = 27
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DescrizioneBilancio, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxSottoConto, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Ordine, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Conto, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Codice, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DescrizioneCauseScarico, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SottoContoTextBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ContoBilancio, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.OrdineTextBox, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(67, 201)
        Me.TableLayoutPanel1.Name = StringDecoder.Decode(-413566813)
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(490, 74)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'DescrizioneBilancio
        '
        Me.DescrizioneBilancio.AutoSize = True
        Me.DescrizioneBilancio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DescrizioneBilancio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DescrizioneBilancio.Location = New System.Drawing.Point(369, 48)
        Me.DescrizioneBilancio.Name = StringDecoder.Decode(-413566754)
        Me.DescrizioneBilancio.Size = New System.Drawing.Size(118, 26)
        Me.DescrizioneBilancio.TabIndex = 13
        Me.DescrizioneBilancio.Text = StringDecoder.Decode(-413566773)
        Me.DescrizioneBilancio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxSottoConto
        '
        Me.TextBoxSottoConto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxSottoConto.Location = New System.Drawing.Point(369, 27)
        Me.TextBoxSottoConto.Name = StringDecoder.Decode(-413566725)
        Me.TextBoxSottoConto.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxSottoConto.TabIndex = 8
        Me.TextBoxSottoConto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Ordine
        '
        Me.Ordine.AutoSize = True
        Me.Ordine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ordine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ordine.Location = New System.Drawing.Point(369, 0)
        Me.Ordine.Name = StringDecoder.Decode(-413566960)
        Me.Ordine.Size = New System.Drawing.Size(118, 24)
        Me.Ordine.TabIndex = 7
        Me.Ordine.Text = StringDecoder.Decode(-413566961)
        Me.Ordine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Conto
        '
        Me.Conto.AutoSize = True
        Me.Conto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Conto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Conto.Location = New System.Drawing.Point(247, 0)
        Me.Conto.Name = StringDecoder.Decode(-413566920)
        Me.Conto.Size = New System.Drawing.Size(116, 24)
        Me.Conto.TabIndex = 2
        Me.Conto.Text = StringDecoder.Decode(-413566889)
        Me.Conto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Codice
        '
        Me.Codice.AutoSize = True
        Me.Codice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Codice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Codice.Location = New System.Drawing.Point(125, 0)
        Me.Codice.Name = StringDecoder.Decode(-413566912)
        Me.Codice.Size = New System.Drawing.Size(116, 24)
        Me.Codice.TabIndex = 1
        Me.Codice.Text = StringDecoder.Decode(-413566862)
        Me.Codice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DescrizioneCauseScarico
        '
        Me.DescrizioneCauseScarico.AutoSize = True
        Me.DescrizioneCauseScarico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DescrizioneCauseScarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DescrizioneCauseScarico.Location = New System.Drawing.Point(3, 0)
        Me.DescrizioneCauseScarico.Name = StringDecoder.Decode(-413566866)
        Me.DescrizioneCauseScarico.Size = New System.Drawing.Size(116, 24)
        Me.DescrizioneCauseScarico.TabIndex = 0
        Me.DescrizioneCauseScarico.Text = StringDecoder.Decode(-413566056)
        Me.DescrizioneCauseScarico.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SottoContoTextBox
        '
        Me.SottoContoTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SottoContoTextBox.Location = New System.Drawing.Point(125, 27)
        Me.SottoContoTextBox.Name = StringDecoder.Decode(-413566028)
        Me.SottoContoTextBox.Size = New System.Drawing.Size(116, 20)
        Me.SottoContoTextBox.TabIndex = 4
        Me.SottoContoTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ContoBilancio
        '
        Me.ContoBilancio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContoBilancio.Location = New System.Drawing.Point(247, 27)
        Me.ContoBilancio.Name = StringDecoder.Decode(-413566048)
        Me.ContoBilancio.Size = New System.Drawing.Size(116, 20)
        Me.ContoBilancio.TabIndex = 5
        Me.ContoBilancio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OrdineTextBox
        '
        Me.OrdineTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.OrdineTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.OrdineTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OrdineTextBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.OrdineTextBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OrdineTextBox.FormattingEnabled = True
        Me.OrdineTextBox.Items.AddRange(New Object() {StringDecoder.Decode(-413577335), StringDecoder.Decode(-413565991), StringDecoder.Decode(-413566015), StringDecoder.Decode(-413566007), StringDecoder.Decode(-413565967), StringDecoder.Decode(-413565959), StringDecoder.Decode(-413565984), StringDecoder.Decode(-413565973), StringDecoder.Decode(-413566190), StringDecoder.Decode(-413566203), StringDecoder.Decode(-413566196), StringDecoder.Decode(-413566153), StringDecoder.Decode(-413566146), StringDecoder.Decode(-413566175), StringDecoder.Decode(-413566168), StringDecoder.Decode(-413566125), StringDecoder.Decode(-413566118), StringDecoder.Decode(-413566131), StringDecoder.Decode(-413566092)})
        Me.OrdineTextBox.Location = New System.Drawing.Point(3, 27)
        Me.OrdineTextBox.Name = StringDecoder.Decode(-413566081)
        Me.OrdineTextBox.Size = New System.Drawing.Size(116, 21)
        Me.OrdineTextBox.TabIndex = 14
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TableLayoutPanel2.Controls.Add(Me.CAP, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Indirizzo, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LocalitaLabel, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DescrizioneLocalita, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxCap, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxIndirizzo, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxLocalita, 2, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(67, 124)
        Me.TableLayoutPanel2.Name = StringDecoder.Decode(-413566101)
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(490, 74)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'CAP
        '
        Me.CAP.AutoSize = True
        Me.CAP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CAP.Location = New System.Drawing.Point(329, 0)
        Me.CAP.Name = StringDecoder.Decode(-413566329)
        Me.CAP.Size = New System.Drawing.Size(158, 24)
        Me.CAP.TabIndex = 2
        Me.CAP.Text = StringDecoder.Decode(-413566284)
        Me.CAP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Indirizzo
        '
        Me.Indirizzo.AutoSize = True
        Me.Indirizzo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Indirizzo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Indirizzo.Location = New System.Drawing.Point(166, 0)
        Me.Indirizzo.Name = StringDecoder.Decode(-413566277)
        Me.Indirizzo.Size = New System.Drawing.Size(157, 24)
        Me.Indirizzo.TabIndex = 1
        Me.Indirizzo.Text = StringDecoder.Decode(-413566296)
        Me.Indirizzo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LocalitaLabel
        '
        Me.LocalitaLabel.AutoSize = True
        Me.LocalitaLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LocalitaLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LocalitaLabel.Location = New System.Drawing.Point(3, 0)
        Me.LocalitaLabel.Name = StringDecoder.Decode(-413566241)
        Me.LocalitaLabel.Size = New System.Drawing.Size(157, 24)
        Me.LocalitaLabel.TabIndex = 0
        Me.LocalitaLabel.Text = StringDecoder.Decode(-413566260)
        Me.LocalitaLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DescrizioneLocalita
        '
        Me.DescrizioneLocalita.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DescrizioneLocalita.Location = New System.Drawing.Point(3, 27)
        Me.DescrizioneLocalita.Name = StringDecoder.Decode(-413566221)
        Me.DescrizioneLocalita.Size = New System.Drawing.Size(157, 20)
        Me.DescrizioneLocalita.TabIndex = 3
        Me.DescrizioneLocalita.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxCap
        '
        Me.TextBoxCap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxCap.Location = New System.Drawing.Point(166, 27)
        Me.TextBoxCap.Name = StringDecoder.Decode(-413566238)
        Me.TextBoxCap.Size = New System.Drawing.Size(157, 20)
        Me.TextBoxCap.TabIndex = 4
        Me.TextBoxCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxIndirizzo
        '
        Me.TextBoxIndirizzo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxIndirizzo.Location = New System.Drawing.Point(329, 27)
        Me.TextBoxIndirizzo.Name = StringDecoder.Decode(-413566435)
        Me.TextBoxIndirizzo.Size = New System.Drawing.Size(158, 20)
        Me.TextBoxIndirizzo.TabIndex = 5
        Me.TextBoxIndirizzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxLocalita
        '
        Me.TextBoxLocalita.AutoSize = True
        Me.TextBoxLocalita.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLocalita.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxLocalita.Location = New System.Drawing.Point(329, 48)
        Me.TextBoxLocalita.Name = StringDecoder.Decode(-413566452)
        Me.TextBoxLocalita.Size = New System.Drawing.Size(158, 26)
        Me.TextBoxLocalita.TabIndex = 6
        Me.TextBoxLocalita.Text = StringDecoder.Decode(-413584846)
        Me.TextBoxLocalita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonNuovoEstrattoConto
        '
        Me.ButtonNuovoEstrattoConto.AutoSize = True
        Me.ButtonNuovoEstrattoConto.Location = New System.Drawing.Point(178, 33)
        Me.ButtonNuovoEstrattoConto.MinimumSize = New System.Drawing.Size(262, 0)
        Me.ButtonNuovoEstrattoConto.Name = StringDecoder.Decode(-413566402)
        Me.ButtonNuovoEstrattoConto.Size = New System.Drawing.Size(262, 13)
        Me.ButtonNuovoEstrattoConto.TabIndex = 3
        Me.ButtonNuovoEstrattoConto.Text = StringDecoder.Decode(-413566377)
        Me.ButtonNuovoEstrattoConto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(65, 62)
        Me.Label3.Name = StringDecoder.Decode(-413566337)
        Me.Label3.Size = New System.Drawing.Size(489, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'idEstrattoContoTextBox
        '
        Me.idEstrattoContoTextBox.Location = New System.Drawing.Point(356, 95)
        Me.idEstrattoContoTextBox.Name = StringDecoder.Decode(-413566360)
        Me.idEstrattoContoTextBox.Size = New System.Drawing.Size(75, 23)
        Me.idEstrattoContoTextBox.TabIndex = 1
        Me.idEstrattoContoTextBox.Text = StringDecoder.Decode(-413577573)
        Me.idEstrattoContoTextBox.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(196, 95)
        Me.Label2.Name = StringDecoder.Decode(-413567616)
        Me.Label2.Size = New System.Drawing.Size(75, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = StringDecoder.Decode(-413567555)
        Me.Label2.UseVisualStyleBackColor = True
        '
        'InserimentoAlLabel
        '
        Me.InserimentoAlLabel.Location = New System.Drawing.Point(421, 267)
        Me.InserimentoAlLabel.Name = StringDecoder.Decode(-413567580)
        Me.InserimentoAlLabel.Size = New System.Drawing.Size(168, 23)
        Me.InserimentoAlLabel.TabIndex = 32
        Me.InserimentoAlLabel.Text = StringDecoder.Decode(-413567534)
        Me.InserimentoAlLabel.UseVisualStyleBackColor = True
        '
        'dataFineTextBox
        '
        Me.dataFineTextBox.Location = New System.Drawing.Point(421, 237)
        Me.dataFineTextBox.Name = StringDecoder.Decode(-413567537)
        Me.dataFineTextBox.Size = New System.Drawing.Size(168, 23)
        Me.dataFineTextBox.TabIndex = 31
        Me.dataFineTextBox.Text = StringDecoder.Decode(-413567494)
        Me.dataFineTextBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.dataFineTextBox.UseVisualStyleBackColor = True
        '
        'InserimentoFinoTextBox
        '
        Me.InserimentoFinoTextBox.AutoSize = True
        Me.InserimentoFinoTextBox.Location = New System.Drawing.Point(380, 181)
        Me.InserimentoFinoTextBox.Name = StringDecoder.Decode(-413567740)
        Me.InserimentoFinoTextBox.Size = New System.Drawing.Size(38, 13)
        Me.InserimentoFinoTextBox.TabIndex = 30
        Me.InserimentoFinoTextBox.Text = StringDecoder.Decode(-413594475)
        '
        'DataLabel
        '
        Me.DataLabel.Location = New System.Drawing.Point(360, 197)
        Me.DataLabel.Name = StringDecoder.Decode(-413567689)
        Me.DataLabel.ReadOnly = True
        Me.DataLabel.Size = New System.Drawing.Size(78, 20)
        Me.DataLabel.TabIndex = 29
        Me.DataLabel.TabStop = False
        Me.DataLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataTextBox
        '
        Me.DataTextBox.AutoSize = True
        Me.DataTextBox.Location = New System.Drawing.Point(18, 136)
        Me.DataTextBox.Name = StringDecoder.Decode(-413567712)
        Me.DataTextBox.Size = New System.Drawing.Size(35, 13)
        Me.DataTextBox.TabIndex = 28
        Me.DataTextBox.Text = StringDecoder.Decode(-413567653)
        '
        'idTipoProprietaTextBox
        '
        Me.idTipoProprietaTextBox.Location = New System.Drawing.Point(234, 267)
        Me.idTipoProprietaTextBox.Name = StringDecoder.Decode(-413567665)
        Me.idTipoProprietaTextBox.Size = New System.Drawing.Size(168, 23)
        Me.idTipoProprietaTextBox.TabIndex = 11
        Me.idTipoProprietaTextBox.Text = StringDecoder.Decode(-413567623)
        Me.idTipoProprietaTextBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idTipoProprietaTextBox.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(234, 237)
        Me.Label25.Name = StringDecoder.Decode(-413567872)
        Me.Label25.Size = New System.Drawing.Size(168, 23)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = StringDecoder.Decode(-413567823)
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label25.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(47, 267)
        Me.ButtonSearch.Name = StringDecoder.Decode(-413567781)
        Me.ButtonSearch.Size = New System.Drawing.Size(168, 23)
        Me.ButtonSearch.TabIndex = 9
        Me.ButtonSearch.Text = StringDecoder.Decode(-413567800)
        Me.ButtonSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'DescrizioneLabel
        '
        Me.DescrizioneLabel.Location = New System.Drawing.Point(47, 237)
        Me.DescrizioneLabel.Name = StringDecoder.Decode(-413567768)
        Me.DescrizioneLabel.Size = New System.Drawing.Size(168, 23)
        Me.DescrizioneLabel.TabIndex = 8
        Me.DescrizioneLabel.Text = StringDecoder.Decode(-413567973)
        Me.DescrizioneLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DescrizioneLabel.UseVisualStyleBackColor = True
        '
        'DescrizioneTextBox
        '
        Me.DescrizioneTextBox.AutoSize = True
        Me.DescrizioneTextBox.Location = New System.Drawing.Point(85, 182)
        Me.DescrizioneTextBox.Name = StringDecoder.Decode(-413567962)
        Me.DescrizioneTextBox.Size = New System.Drawing.Size(59, 13)
        Me.DescrizioneTextBox.TabIndex = 14
        Me.DescrizioneTextBox.Text = StringDecoder.Decode(-413594333)
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(156, 182)
        Me.Label35.Name = StringDecoder.Decode(-413567913)
        Me.Label35.Size = New System.Drawing.Size(56, 13)
        Me.Label35.TabIndex = 13
        Me.Label35.Text = StringDecoder.Decode(-413594285)
        '
        'DescrizioneCausaleTextBox
        '
        Me.DescrizioneCausaleTextBox.AutoSize = True
        Me.DescrizioneCausaleTextBox.Location = New System.Drawing.Point(231, 182)
        Me.DescrizioneCausaleTextBox.Name = StringDecoder.Decode(-413567932)
        Me.DescrizioneCausaleTextBox.Size = New System.Drawing.Size(41, 13)
        Me.DescrizioneCausaleTextBox.TabIndex = 12
        Me.DescrizioneCausaleTextBox.Text = StringDecoder.Decode(-413594301)
        '
        'ButtonCausaleFind
        '
        Me.ButtonCausaleFind.AutoSize = True
        Me.ButtonCausaleFind.Location = New System.Drawing.Point(298, 182)
        Me.ButtonCausaleFind.Name = StringDecoder.Decode(-413567881)
        Me.ButtonCausaleFind.Size = New System.Drawing.Size(43, 13)
        Me.ButtonCausaleFind.TabIndex = 11
        Me.ButtonCausaleFind.Text = StringDecoder.Decode(-413594255)
        '
        'idCausaleTextBox
        '
        Me.idCausaleTextBox.AutoSize = True
        Me.idCausaleTextBox.Location = New System.Drawing.Point(19, 182)
        Me.idCausaleTextBox.Name = StringDecoder.Decode(-413567903)
        Me.idCausaleTextBox.Size = New System.Drawing.Size(47, 13)
        Me.idCausaleTextBox.TabIndex = 10
        Me.idCausaleTextBox.Text = StringDecoder.Decode(-413567084)
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(296, 198)
        Me.Label37.Name = StringDecoder.Decode(-413567099)
        Me.Label37.ReadOnly = True
        Me.Label37.Size = New System.Drawing.Size(47, 20)
        Me.Label37.TabIndex = 8
        Me.Label37.TabStop = False
        Me.Label37.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'importoInizialeTextBox
        '
        Me.importoInizialeTextBox.AutoSize = True
        Me.importoInizialeTextBox.Location = New System.Drawing.Point(19, 157)
        Me.importoInizialeTextBox.Name = StringDecoder.Decode(-413567055)
        Me.importoInizialeTextBox.Size = New System.Drawing.Size(100, 13)
        Me.importoInizialeTextBox.TabIndex = 2
        Me.importoInizialeTextBox.Text = StringDecoder.Decode(-413567059)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 9)
        Me.Label10.Name = StringDecoder.Decode(-413567034)
        Me.Label10.Size = New System.Drawing.Size(120, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = StringDecoder.Decode(-413566986)
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(159, 197)
        Me.TextBox3.Name = StringDecoder.Decode(-413567209)
        Me.TextBox3.Size = New System.Drawing.Size(47, 20)
        Me.TextBox3.TabIndex = 4
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(547, 195)
        Me.Button4.Name = StringDecoder.Decode(-413567226)
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = StringDecoder.Decode(-413577573)
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(455, 195)
        Me.Button8.Name = StringDecoder.Decode(-413567182)
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 6
        Me.Button8.Text = StringDecoder.Decode(-413567555)
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(228, 198)
        Me.TextBox4.Name = StringDecoder.Decode(-413567197)
        Me.TextBox4.Size = New System.Drawing.Size(47, 20)
        Me.TextBox4.TabIndex = 5
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(88, 198)
        Me.TextBox5.Name = StringDecoder.Decode(-413567140)
        Me.TextBox5.Size = New System.Drawing.Size(47, 20)
        Me.TextBox5.TabIndex = 3
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(19, 198)
        Me.TextBox6.Name = StringDecoder.Decode(-413567153)
        Me.TextBox6.Size = New System.Drawing.Size(47, 20)
        Me.TextBox6.TabIndex = 2
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(18, 25)
        Me.TextBox7.Multiline = True
        Me.TextBox7.Name = StringDecoder.Decode(-413567108)
        Me.TextBox7.Size = New System.Drawing.Size(604, 95)
        Me.TextBox7.TabIndex = 1
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(679, 517)
        Me.Button3.Name = StringDecoder.Decode(-413574305)
        Me.Button3.Size = New System.Drawing.Size(198, 23)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = StringDecoder.Decode(-413579199)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'AllocationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1119, 564)
        Me.Controls.Add(Me.PanelSearch)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.InserimentoDal)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DescrizioneCespite)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DescrizioneSottoConto)
        Me.Controls.Add(Me.SottoContoCampo)
        Me.Controls.Add(Me.DescrizioneConto)
        Me.Controls.Add(Me.TXTOrdine)
        Me.Controls.Add(Me.DataEstrattiConto)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject(StringDecoder.Decode(-413578270)), System.Drawing.Icon)
        Me.Name = StringDecoder.Decode(-413540462)
        Me.Text = StringDecoder.Decode(-413556229)
        CType(Me.DataEstrattiConto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.PanelSearch.ResumeLayout(False)
        Me.PanelSearch.PerformLayout()
        Me.ButtonFilter.ResumeLayout(False)
        Me.ButtonFilter.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
