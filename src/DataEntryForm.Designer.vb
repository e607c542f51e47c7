Partial Class DataEntryForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nella finestra di modifica del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataEntryForm))
        Me.DgElencoPrezzi = New System.Windows.Forms.DataGridView
        Me.Campo_CODART = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_SUBCODART = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_TIPART = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_ORDDRFRISORSA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_TIPOLOGIA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_CODVOCECAP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_VOCECAP_SUPER = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_CODTARIFFARIO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_DESCRIZIONE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_DESCRIZIONEESTESA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_TICOP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_UNMISDES = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.campo_co = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_QUANTITA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_PREZZOBASE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_PREZZOUNITARIO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_NOTE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_FLAG_PR_CM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_VALORE_QUANTITA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_PREZZO_TOTALE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.campo_importo_manodopera = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_FORMULA_TECNICHE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_MISURE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_IMPORTI_SICUREZZA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_DESCR_RIS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_AUX_1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_AUX_2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Campo_AUX_3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtunmisdes = New System.Windows.Forms.TextBox
        Me.txtcodvocecap = New System.Windows.Forms.TextBox
        Me.txtdescrizione = New System.Windows.Forms.TextBox
        Me.txtpercentdiscount = New System.Windows.Forms.TextBox
        Me.txtDescrizioneEstesa = New System.Windows.Forms.TextBox
        Me.txtcodart = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPrezzoTotale = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnsave = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.DgElencoPrezzi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgElencoPrezzi
        '
        Me.DgElencoPrezzi.AllowDrop = True
        Me.DgElencoPrezzi.AllowUserToAddRows = False
        Me.DgElencoPrezzi.AllowUserToDeleteRows = False
        Me.DgElencoPrezzi.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgElencoPrezzi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgElencoPrezzi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgElencoPrezzi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Campo_CODART, Me.Campo_SUBCODART, Me.Campo_TIPART, Me.Campo_ORDDRFRISORSA, Me.Campo_TIPOLOGIA, Me.Campo_CODVOCECAP, Me.Campo_VOCECAP_SUPER, Me.Campo_CODTARIFFARIO, Me.Campo_DESCRIZIONE, Me.Campo_DESCRIZIONEESTESA, Me.Campo_TICOP, Me.Campo_UNMISDES, Me.campo_co, Me.Campo_QUANTITA, Me.Campo_PREZZOBASE, Me.Campo_PREZZOUNITARIO, Me.Campo_NOTE, Me.Campo_FLAG_PR_CM, Me.Campo_VALORE_QUANTITA, Me.Campo_PREZZO_TOTALE, Me.campo_importo_manodopera, Me.Campo_FORMULA_TECNICHE, Me.Campo_MISURE, Me.Campo_IMPORTI_SICUREZZA, Me.Campo_DESCR_RIS, Me.Campo_AUX_1, Me.Campo_AUX_2, Me.Campo_AUX_3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgElencoPrezzi.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgElencoPrezzi.Location = New System.Drawing.Point(12, 108)
        Me.DgElencoPrezzi.Name = StringDecoder.Decode(-413565915)
        Me.DgElencoPrezzi.RowHeadersVisible = False
        Me.DgElencoPrezzi.Size = New System.Drawing.Size(1069, 388)
        Me.DgElencoPrezzi.TabIndex = 7
        '
        'Campo_CODART
        '
        Me.Campo_CODART.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Campo_CODART.DefaultCellStyle = DataGridViewCellStyle3
        Me.Campo_CODART.HeaderText = StringDecoder.Decode(-413559089)
        Me.Campo_CODART.Name = StringDecoder.Decode(-413594240)
        Me.Campo_CODART.Width = 60
        '
        'Campo_SUBCODART
        '
        Me.Campo_SUBCODART.HeaderText = StringDecoder.Decode(-413594229)
        Me.Campo_SUBCODART.Name = StringDecoder.Decode(-413594229)
        Me.Campo_SUBCODART.Visible = False
        '
        'Campo_TIPART
        '
        Me.Campo_TIPART.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Campo_TIPART.DefaultCellStyle = DataGridViewCellStyle4
        Me.Campo_TIPART.HeaderText = StringDecoder.Decode(-413565861)
        Me.Campo_TIPART.Name = StringDecoder.Decode(-413594184)
        Me.Campo_TIPART.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_TIPART.Width = 34
        '
        'Campo_ORDDRFRISORSA
        '
        Me.Campo_ORDDRFRISORSA.HeaderText = StringDecoder.Decode(-413594200)
        Me.Campo_ORDDRFRISORSA.Name = StringDecoder.Decode(-413594200)
        Me.Campo_ORDDRFRISORSA.Visible = False
        Me.Campo_ORDDRFRISORSA.Width = 91
        '
        'Campo_TIPOLOGIA
        '
        Me.Campo_TIPOLOGIA.HeaderText = StringDecoder.Decode(-413594151)
        Me.Campo_TIPOLOGIA.Name = StringDecoder.Decode(-413594151)
        Me.Campo_TIPOLOGIA.Visible = False
        '
        'Campo_CODVOCECAP
        '
        Me.Campo_CODVOCECAP.HeaderText = StringDecoder.Decode(-413579106)
        Me.Campo_CODVOCECAP.Name = StringDecoder.Decode(-413594161)
        Me.Campo_CODVOCECAP.Visible = False
        '
        'Campo_VOCECAP_SUPER
        '
        Me.Campo_VOCECAP_SUPER.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Campo_VOCECAP_SUPER.HeaderText = StringDecoder.Decode(-413594119)
        Me.Campo_VOCECAP_SUPER.Name = StringDecoder.Decode(-413594119)
        Me.Campo_VOCECAP_SUPER.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_VOCECAP_SUPER.Width = 63
        '
        'Campo_CODTARIFFARIO
        '
        Me.Campo_CODTARIFFARIO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle5.NullValue = Nothing
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Campo_CODTARIFFARIO.DefaultCellStyle = DataGridViewCellStyle5
        Me.Campo_CODTARIFFARIO.HeaderText = StringDecoder.Decode(-413574680)
        Me.Campo_CODTARIFFARIO.Name = StringDecoder.Decode(-413574906)
        Me.Campo_CODTARIFFARIO.Visible = False
        '
        'Campo_DESCRIZIONE
        '
        Me.Campo_DESCRIZIONE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Campo_DESCRIZIONE.DefaultCellStyle = DataGridViewCellStyle9
        Me.Campo_DESCRIZIONE.HeaderText = StringDecoder.Decode(-413574851)
        Me.Campo_DESCRIZIONE.Name = StringDecoder.Decode(-413594132)
        Me.Campo_DESCRIZIONE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_DESCRIZIONE.Visible = False
        '
        'Campo_DESCRIZIONEESTESA
        '
        Me.Campo_DESCRIZIONEESTESA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Campo_DESCRIZIONEESTESA.HeaderText = StringDecoder.Decode(-413593750)
        Me.Campo_DESCRIZIONEESTESA.MinimumWidth = 150
        Me.Campo_DESCRIZIONEESTESA.Name = StringDecoder.Decode(-413593750)
        Me.Campo_DESCRIZIONEESTESA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_DESCRIZIONEESTESA.ToolTipText = StringDecoder.Decode(-413593750)
        '
        'Campo_TICOP
        '
        Me.Campo_TICOP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Campo_TICOP.HeaderText = StringDecoder.Decode(-413574871)
        Me.Campo_TICOP.Name = StringDecoder.Decode(-413594357)
        Me.Campo_TICOP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_TICOP.ToolTipText = StringDecoder.Decode(-413574367)
        Me.Campo_TICOP.Width = 45
        '
        'Campo_UNMISDES
        '
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = StringDecoder.Decode(-413574806)
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Campo_UNMISDES.DefaultCellStyle = DataGridViewCellStyle6
        Me.Campo_UNMISDES.HeaderText = StringDecoder.Decode(-413565380)
        Me.Campo_UNMISDES.Name = StringDecoder.Decode(-413594266)
        Me.Campo_UNMISDES.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_UNMISDES.ToolTipText = StringDecoder.Decode(-413566488)
        '
        'campo_co
        '
        Me.campo_co.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle7.NullValue = StringDecoder.Decode(-413571326)
        Me.campo_co.DefaultCellStyle = DataGridViewCellStyle7
        Me.campo_co.HeaderText = StringDecoder.Decode(-413575930)
        Me.campo_co.Name = StringDecoder.Decode(-413594318)
        Me.campo_co.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.campo_co.Width = 42
        '
        'Campo_QUANTITA
        '
        Me.Campo_QUANTITA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Campo_QUANTITA.DefaultCellStyle = DataGridViewCellStyle8
        Me.Campo_QUANTITA.HeaderText = StringDecoder.Decode(-413594333)
        Me.Campo_QUANTITA.Name = StringDecoder.Decode(-413594333)
        Me.Campo_QUANTITA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_QUANTITA.Width = 87
        '
        'Campo_PREZZOBASE
        '
        Me.Campo_PREZZOBASE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle10.NullValue = Nothing
        Me.Campo_PREZZOBASE.DefaultCellStyle = DataGridViewCellStyle10
        Me.Campo_PREZZOBASE.HeaderText = StringDecoder.Decode(-413594285)
        Me.Campo_PREZZOBASE.Name = StringDecoder.Decode(-413594285)
        Me.Campo_PREZZOBASE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_PREZZOBASE.Width = 85
        '
        'Campo_PREZZOUNITARIO
        '
        Me.Campo_PREZZOUNITARIO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle11.NullValue = Nothing
        Me.Campo_PREZZOUNITARIO.DefaultCellStyle = DataGridViewCellStyle11
        Me.Campo_PREZZOUNITARIO.HeaderText = StringDecoder.Decode(-413594301)
        Me.Campo_PREZZOUNITARIO.Name = StringDecoder.Decode(-413594301)
        Me.Campo_PREZZOUNITARIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_PREZZOUNITARIO.Width = 64
        '
        'Campo_NOTE
        '
        Me.Campo_NOTE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = StringDecoder.Decode(-413565875)
        DataGridViewCellStyle12.NullValue = StringDecoder.Decode(-413565367)
        Me.Campo_NOTE.DefaultCellStyle = DataGridViewCellStyle12
        Me.Campo_NOTE.HeaderText = StringDecoder.Decode(-413594255)
        Me.Campo_NOTE.Name = StringDecoder.Decode(-413594255)
        Me.Campo_NOTE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_NOTE.Width = 68
        '
        'Campo_FLAG_PR_CM
        '
        Me.Campo_FLAG_PR_CM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = StringDecoder.Decode(-413574806)
        DataGridViewCellStyle13.NullValue = Nothing
        Me.Campo_FLAG_PR_CM.DefaultCellStyle = DataGridViewCellStyle13
        Me.Campo_FLAG_PR_CM.HeaderText = StringDecoder.Decode(-413594475)
        Me.Campo_FLAG_PR_CM.Name = StringDecoder.Decode(-413594475)
        Me.Campo_FLAG_PR_CM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Campo_FLAG_PR_CM.Width = 61
        '
        'Campo_VALORE_QUANTITA
        '
        Me.Campo_VALORE_QUANTITA.HeaderText = StringDecoder.Decode(-413594469)
        Me.Campo_VALORE_QUANTITA.Name = StringDecoder.Decode(-413594469)
        Me.Campo_VALORE_QUANTITA.Visible = False
        '
        'Campo_PREZZO_TOTALE
        '
        Me.Campo_PREZZO_TOTALE.HeaderText = StringDecoder.Decode(-413594443)
        Me.Campo_PREZZO_TOTALE.Name = StringDecoder.Decode(-413594443)
        Me.Campo_PREZZO_TOTALE.Visible = False
        '
        'campo_importo_manodopera
        '
        Me.campo_importo_manodopera.HeaderText = StringDecoder.Decode(-413594464)
        Me.campo_importo_manodopera.Name = StringDecoder.Decode(-413594464)
        Me.campo_importo_manodopera.Visible = False
        '
        'Campo_FORMULA_TECNICHE
        '
        Me.Campo_FORMULA_TECNICHE.HeaderText = StringDecoder.Decode(-413594413)
        Me.Campo_FORMULA_TECNICHE.Name = StringDecoder.Decode(-413594413)
        Me.Campo_FORMULA_TECNICHE.Visible = False
        '
        'Campo_MISURE
        '
        Me.Campo_MISURE.HeaderText = StringDecoder.Decode(-413594418)
        Me.Campo_MISURE.Name = StringDecoder.Decode(-413594418)
        Me.Campo_MISURE.Visible = False
        '
        'Campo_IMPORTI_SICUREZZA
        '
        Me.Campo_IMPORTI_SICUREZZA.HeaderText = StringDecoder.Decode(-413594396)
        Me.Campo_IMPORTI_SICUREZZA.Name = StringDecoder.Decode(-413594396)
        Me.Campo_IMPORTI_SICUREZZA.Visible = False
        '
        'Campo_DESCR_RIS
        '
        Me.Campo_DESCR_RIS.HeaderText = StringDecoder.Decode(-413594601)
        Me.Campo_DESCR_RIS.Name = StringDecoder.Decode(-413594601)
        Me.Campo_DESCR_RIS.Visible = False
        '
        'Campo_AUX_1
        '
        Me.Campo_AUX_1.HeaderText = StringDecoder.Decode(-413565344)
        Me.Campo_AUX_1.Name = StringDecoder.Decode(-413594615)
        Me.Campo_AUX_1.Visible = False
        '
        'Campo_AUX_2
        '
        Me.Campo_AUX_2.HeaderText = StringDecoder.Decode(-413594588)
        Me.Campo_AUX_2.Name = StringDecoder.Decode(-413594588)
        Me.Campo_AUX_2.Visible = False
        '
        'Campo_AUX_3
        '
        Me.Campo_AUX_3.HeaderText = StringDecoder.Decode(-413594553)
        Me.Campo_AUX_3.Name = StringDecoder.Decode(-413594553)
        Me.Campo_AUX_3.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label29.Location = New System.Drawing.Point(1008, 62)
        Me.Label29.Name = StringDecoder.Decode(-413566538)
        Me.Label29.Size = New System.Drawing.Size(66, 13)
        Me.Label29.TabIndex = 15
        Me.Label29.Text = StringDecoder.Decode(-413566546)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(884, 39)
        Me.Label2.Name = StringDecoder.Decode(-413566503)
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = StringDecoder.Decode(-413574367)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(764, 39)
        Me.Label12.Name = StringDecoder.Decode(-413566515)
        Me.Label12.Size = New System.Drawing.Size(64, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = StringDecoder.Decode(-413594161)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(631, 39)
        Me.Label13.Name = StringDecoder.Decode(-413566472)
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = StringDecoder.Decode(-413566488)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(495, 39)
        Me.Label14.Name = StringDecoder.Decode(-413566714)
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = StringDecoder.Decode(-413594119)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(246, 39)
        Me.Label15.Name = StringDecoder.Decode(-413566666)
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = StringDecoder.Decode(-413594151)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 39)
        Me.Label1.Name = StringDecoder.Decode(-413566687)
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = StringDecoder.Decode(-413594200)
        '
        'txtunmisdes
        '
        Me.txtunmisdes.Location = New System.Drawing.Point(498, 59)
        Me.txtunmisdes.Name = StringDecoder.Decode(-413574208)
        Me.txtunmisdes.ReadOnly = True
        Me.txtunmisdes.Size = New System.Drawing.Size(100, 20)
        Me.txtunmisdes.TabIndex = 3
        '
        'txtcodvocecap
        '
        Me.txtcodvocecap.Location = New System.Drawing.Point(887, 59)
        Me.txtcodvocecap.Name = StringDecoder.Decode(-413574349)
        Me.txtcodvocecap.ReadOnly = True
        Me.txtcodvocecap.Size = New System.Drawing.Size(100, 20)
        Me.txtcodvocecap.TabIndex = 6
        '
        'txtdescrizione
        '
        Me.txtdescrizione.Location = New System.Drawing.Point(767, 59)
        Me.txtdescrizione.Name = StringDecoder.Decode(-413574374)
        Me.txtdescrizione.ReadOnly = True
        Me.txtdescrizione.Size = New System.Drawing.Size(100, 20)
        Me.txtdescrizione.TabIndex = 5
        '
        'txtpercentdiscount
        '
        Me.txtpercentdiscount.Location = New System.Drawing.Point(634, 59)
        Me.txtpercentdiscount.Name = StringDecoder.Decode(-413574168)
        Me.txtpercentdiscount.ReadOnly = True
        Me.txtpercentdiscount.Size = New System.Drawing.Size(100, 20)
        Me.txtpercentdiscount.TabIndex = 4
        '
        'txtDescrizioneEstesa
        '
        Me.txtDescrizioneEstesa.Location = New System.Drawing.Point(246, 59)
        Me.txtDescrizioneEstesa.Name = StringDecoder.Decode(-413574185)
        Me.txtDescrizioneEstesa.ReadOnly = True
        Me.txtDescrizioneEstesa.Size = New System.Drawing.Size(218, 20)
        Me.txtDescrizioneEstesa.TabIndex = 2
        '
        'txtcodart
        '
        Me.txtcodart.Location = New System.Drawing.Point(12, 58)
        Me.txtcodart.Name = StringDecoder.Decode(-413574213)
        Me.txtcodart.ReadOnly = True
        Me.txtcodart.Size = New System.Drawing.Size(198, 20)
        Me.txtcodart.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 12)
        Me.Label4.Name = StringDecoder.Decode(-413566637)
        Me.Label4.Size = New System.Drawing.Size(166, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = StringDecoder.Decode(-413566643)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label3.Location = New System.Drawing.Point(672, 11)
        Me.Label3.Name = StringDecoder.Decode(-413566621)
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = StringDecoder.Decode(-413566831)
        '
        'txtPrezzoTotale
        '
        Me.txtPrezzoTotale.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrezzoTotale.Location = New System.Drawing.Point(887, 518)
        Me.txtPrezzoTotale.Name = StringDecoder.Decode(-413567419)
        Me.txtPrezzoTotale.ReadOnly = True
        Me.txtPrezzoTotale.Size = New System.Drawing.Size(100, 22)
        Me.txtPrezzoTotale.TabIndex = 24
        Me.txtPrezzoTotale.TabStop = False
        Me.txtPrezzoTotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(755, 518)
        Me.Label11.Name = StringDecoder.Decode(-413567375)
        Me.Label11.Size = New System.Drawing.Size(109, 16)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = StringDecoder.Decode(-413559056)
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnsave.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.ForeColor = System.Drawing.Color.Black
        Me.btnsave.Location = New System.Drawing.Point(12, 80)
        Me.btnsave.Name = StringDecoder.Decode(-413559057)
        Me.btnsave.Size = New System.Drawing.Size(198, 29)
        Me.btnsave.TabIndex = 26
        Me.btnsave.Text = StringDecoder.Decode(-413559271)
        Me.btnsave.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label5.Location = New System.Drawing.Point(744, 11)
        Me.Label5.MinimumSize = New System.Drawing.Size(300, 0)
        Me.Label5.Name = StringDecoder.Decode(-413568760)
        Me.Label5.Size = New System.Drawing.Size(300, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = StringDecoder.Decode(-413584846)
        '
        'DataEntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1119, 564)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPrezzoTotale)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DgElencoPrezzi)
        Me.Controls.Add(Me.txtcodvocecap)
        Me.Controls.Add(Me.txtdescrizione)
        Me.Controls.Add(Me.txtpercentdiscount)
        Me.Controls.Add(Me.txtunmisdes)
        Me.Controls.Add(Me.txtDescrizioneEstesa)
        Me.Controls.Add(Me.txtcodart)
        Me.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(StringDecoder.Decode(-413578270)), System.Drawing.Icon)
        Me.Name = StringDecoder.Decode(-413559240)
        Me.Text = StringDecoder.Decode(-413559212)
        CType(Me.DgElencoPrezzi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
