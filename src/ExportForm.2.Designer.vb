Partial Class ExportForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportForm))
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.GridColumn01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.SubtitleTextBox = New System.Windows.Forms.TextBox()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.CodeLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.SubmitButton = New System.Windows.Forms.Button()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.ResultsGrid.ColumnHeadersVisible = False
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GridColumn01, Me.GridColumn02, Me.GridColumn03, Me.GridColumn04, Me.GridColumn05, Me.GridColumn06, Me.GridColumn07, Me.GridColumn08, Me.GridColumn09, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.GridColumn38, Me.GridColumn39})
        Me.ResultsGrid.Location = New System.Drawing.Point(12, 108)
        Me.ResultsGrid.Name = "dg_Risultati"
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.Size = New System.Drawing.Size(1069, 414)
        Me.ResultsGrid.TabIndex = 1
        '
        'GridColumn01
        '
        Me.GridColumn01.FillWeight = 20.0!
        Me.GridColumn01.HeaderText = "colCod"
        Me.GridColumn01.Name = "colCod"
        Me.GridColumn01.Visible = False
        '
        'GridColumn02
        '
        Me.GridColumn02.HeaderText = "colSuperCapitolo"
        Me.GridColumn02.Name = "colSuperCapitolo"
        Me.GridColumn02.Visible = False
        '
        'GridColumn03
        '
        Me.GridColumn03.FillWeight = 20.0!
        Me.GridColumn03.HeaderText = "colCapitolo"
        Me.GridColumn03.Name = "colCapitolo"
        Me.GridColumn03.Visible = False
        '
        'GridColumn04
        '
        Me.GridColumn04.HeaderText = "colSottoCapitolo"
        Me.GridColumn04.Name = "colSottoCapitolo"
        Me.GridColumn04.Visible = False
        '
        'GridColumn05
        '
        Me.GridColumn05.HeaderText = "Codice:"
        Me.GridColumn05.Name = "colSuperCategoria"
        Me.GridColumn05.Visible = False
        '
        'GridColumn06
        '
        Me.GridColumn06.HeaderText = "Articolo:"
        Me.GridColumn06.Name = "colCategoria"
        Me.GridColumn06.Visible = False
        '
        'GridColumn07
        '
        Me.GridColumn07.HeaderText = "colSottoCategoria"
        Me.GridColumn07.Name = "colSottoCategoria"
        Me.GridColumn07.Visible = False
        '
        'GridColumn08
        '
        Me.GridColumn08.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.GridColumn08.FillWeight = 50.0!
        Me.GridColumn08.HeaderText = "Codice"
        Me.GridColumn08.Name = "colCodArticolo"
        Me.GridColumn08.Width = 21
        '
        'GridColumn09
        '
        Me.GridColumn09.HeaderText = "colDescrBreve"
        Me.GridColumn09.Name = "colDescrBreve"
        Me.GridColumn09.Visible = False
        '
        'GridColumn10
        '
        Me.GridColumn10.HeaderText = "colArticolo"
        Me.GridColumn10.Name = "colArticolo"
        Me.GridColumn10.Visible = False
        '
        'GridColumn11
        '
        Me.GridColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.GridColumn11.HeaderText = "colD2"
        Me.GridColumn11.Name = "colD2"
        '
        'GridColumn12
        '
        Me.GridColumn12.HeaderText = "colD3"
        Me.GridColumn12.Name = "colD3"
        Me.GridColumn12.Visible = False
        '
        'GridColumn13
        '
        Me.GridColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.GridColumn13.HeaderText = "colPrezzo"
        Me.GridColumn13.Name = "colPrezzo"
        Me.GridColumn13.Visible = False
        '
        'GridColumn14
        '
        Me.GridColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.GridColumn14.HeaderText = "colDescrizioneArticolo"
        Me.GridColumn14.Name = "colDescrizioneArticolo"
        Me.GridColumn14.Visible = False
        '
        'GridColumn15
        '
        Me.GridColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.GridColumn15.HeaderText = "colDescrSuperCapitolo"
        Me.GridColumn15.Name = "colDescrSuperCapitolo"
        Me.GridColumn15.Visible = False
        '
        'GridColumn16
        '
        Me.GridColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.GridColumn16.HeaderText = "colDescrCapitolo"
        Me.GridColumn16.Name = "colDescrCapitolo"
        Me.GridColumn16.Visible = False
        '
        'GridColumn17
        '
        Me.GridColumn17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.NullValue = Nothing
        Me.GridColumn17.DefaultCellStyle = DataGridViewCellStyle7
        Me.GridColumn17.HeaderText = "colDescrEstesa"
        Me.GridColumn17.Name = "colDescrEstesa"
        Me.GridColumn17.Width = 21
        '
        'GridColumn18
        '
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.GridColumn18.DefaultCellStyle = DataGridViewCellStyle2
        Me.GridColumn18.HeaderText = "colUM"
        Me.GridColumn18.Name = "colUM"
        Me.GridColumn18.Visible = False
        Me.GridColumn18.Width = 40
        '
        'GridColumn19
        '
        Me.GridColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.GridColumn19.DefaultCellStyle = DataGridViewCellStyle11
        Me.GridColumn19.HeaderText = "colDataInserimento"
        Me.GridColumn19.Name = "colDataInserimento"
        Me.GridColumn19.Width = 21
        '
        'GridColumn20
        '
        Me.GridColumn20.HeaderText = "colTipoArticolo"
        Me.GridColumn20.Name = "colTipoArticolo"
        Me.GridColumn20.Visible = False
        '
        'GridColumn21
        '
        Me.GridColumn21.HeaderText = "colD1"
        Me.GridColumn21.Name = "colD1"
        Me.GridColumn21.Visible = False
        '
        'GridColumn22
        '
        Me.GridColumn22.HeaderText = "colSuperSCapitolo"
        Me.GridColumn22.Name = "colSCP"
        Me.GridColumn22.Visible = False
        '
        'GridColumn23
        '
        Me.GridColumn23.HeaderText = "colSuperSCapitolo"
        Me.GridColumn23.Name = "colSC"
        Me.GridColumn23.Visible = False
        '
        'GridColumn24
        '
        Me.GridColumn24.HeaderText = "colSuperSCapitolo"
        Me.GridColumn24.Name = "colDescrSottocapitolo"
        Me.GridColumn24.Visible = False
        '
        'GridColumn25
        '
        Me.GridColumn25.HeaderText = "colSuperSCapitolo"
        Me.GridColumn25.Name = "colSuperCategoria1"
        Me.GridColumn25.Visible = False
        '
        'GridColumn26
        '
        Me.GridColumn26.HeaderText = "colSuperSCapitolo"
        Me.GridColumn26.Name = "colCategoria1"
        Me.GridColumn26.Visible = False
        '
        'GridColumn27
        '
        Me.GridColumn27.HeaderText = "colSuperSCapitolo"
        Me.GridColumn27.Name = "colSottoCategoria1"
        Me.GridColumn27.Visible = False
        '
        'GridColumn28
        '
        Me.GridColumn28.HeaderText = "colSuperSCapitolo"
        Me.GridColumn28.Name = "colTipoModifica"
        Me.GridColumn28.Visible = False
        '
        'GridColumn29
        '
        Me.GridColumn29.HeaderText = "colSuperSCapitolo"
        Me.GridColumn29.Name = "colUtenteModifica"
        Me.GridColumn29.Visible = False
        '
        'GridColumn30
        '
        Me.GridColumn30.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GridColumn30.DefaultCellStyle = DataGridViewCellStyle3
        Me.GridColumn30.HeaderText = "colD4"
        Me.GridColumn30.Name = "colD4"
        Me.GridColumn30.Width = 21
        '
        'GridColumn31
        '
        Me.GridColumn31.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.GridColumn31.DefaultCellStyle = DataGridViewCellStyle8
        Me.GridColumn31.HeaderText = "colUtenteCreazione"
        Me.GridColumn31.Name = "colUtenteCreazione"
        Me.GridColumn31.Width = 21
        '
        'GridColumn32
        '
        Me.GridColumn32.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N0"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.GridColumn32.DefaultCellStyle = DataGridViewCellStyle10
        Me.GridColumn32.HeaderText = "colIsObsoleto"
        Me.GridColumn32.Name = "colIsObsoleto"
        Me.GridColumn32.Width = 21
        '
        'GridColumn33
        '
        Me.GridColumn33.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GridColumn33.DefaultCellStyle = DataGridViewCellStyle1
        Me.GridColumn33.HeaderText = "colIsRilevante"
        Me.GridColumn33.Name = "colIsRilevante"
        Me.GridColumn33.Width = 21
        '
        'GridColumn34
        '
        Me.GridColumn34.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.GridColumn34.DefaultCellStyle = DataGridViewCellStyle6
        Me.GridColumn34.HeaderText = "colArt_IsImportatoVersionePrecedente"
        Me.GridColumn34.Name = "colArt_IsImportatoVersionePrecedente"
        Me.GridColumn34.Width = 21
        '
        'GridColumn35
        '
        Me.GridColumn35.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GridColumn35.DefaultCellStyle = DataGridViewCellStyle4
        Me.GridColumn35.HeaderText = "colArt_IdUtenteAggiornamento"
        Me.GridColumn35.Name = "colArt_IdUtenteAggiornamento"
        Me.GridColumn35.Width = 21
        '
        'GridColumn36
        '
        Me.GridColumn36.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GridColumn36.DefaultCellStyle = DataGridViewCellStyle5
        Me.GridColumn36.HeaderText = "colArt_Art_IdArticoloConColleg"
        Me.GridColumn36.Name = "colArt_Art_IdArticoloConColleg"
        Me.GridColumn36.Width = 21
        '
        'GridColumn37
        '
        Me.GridColumn37.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.GridColumn37.DefaultCellStyle = DataGridViewCellStyle9
        Me.GridColumn37.HeaderText = "colArt_Art_IdRegione"
        Me.GridColumn37.Name = "colArt_Art_IdRegione"
        Me.GridColumn37.Width = 21
        '
        'GridColumn38
        '
        Me.GridColumn38.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GridColumn38.DefaultCellStyle = DataGridViewCellStyle12
        Me.GridColumn38.HeaderText = "colArt_Art_CodiceEP"
        Me.GridColumn38.Name = "colArt_Art_CodiceEP"
        Me.GridColumn38.Width = 21
        '
        'GridColumn39
        '
        Me.GridColumn39.HeaderText = "colArt_DataSIMOGin"
        Me.GridColumn39.Name = "colArt_DataSIMOGin"
        Me.GridColumn39.Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(12, 52)
        Me.TitleLabel.Name = "Label2"
        Me.TitleLabel.Size = New System.Drawing.Size(45, 13)
        Me.TitleLabel.TabIndex = 1
        Me.TitleLabel.Text = "Codice:"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(12, 68)
        Me.TitleTextBox.Name = "txt_CodArticolo"
        Me.TitleTextBox.Size = New System.Drawing.Size(218, 20)
        Me.TitleTextBox.TabIndex = 2
        '
        'SubtitleTextBox
        '
        Me.SubtitleTextBox.Location = New System.Drawing.Point(264, 67)
        Me.SubtitleTextBox.Name = "txt_DescrizioneArticolo"
        Me.SubtitleTextBox.Size = New System.Drawing.Size(218, 20)
        Me.SubtitleTextBox.TabIndex = 4
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.Location = New System.Drawing.Point(261, 52)
        Me.SubtitleLabel.Name = "lbl_IDCategoriaSite"
        Me.SubtitleLabel.Size = New System.Drawing.Size(45, 13)
        Me.SubtitleLabel.TabIndex = 3
        Me.SubtitleLabel.Text = "Articolo:"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(517, 68)
        Me.NameTextBox.Name = "txt_DescrizioneSuperCapitolo"
        Me.NameTextBox.Size = New System.Drawing.Size(100, 20)
        Me.NameTextBox.TabIndex = 6
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(650, 52)
        Me.NameLabel.Name = "Label4"
        Me.NameLabel.Size = New System.Drawing.Size(78, 13)
        Me.NameLabel.TabIndex = 5
        Me.NameLabel.Text = "Super Capitolo:"
        '
        'CodeTextBox
        '
        Me.CodeTextBox.Location = New System.Drawing.Point(653, 67)
        Me.CodeTextBox.Name = "txt_DescrizioneCapitolo"
        Me.CodeTextBox.Size = New System.Drawing.Size(100, 20)
        Me.CodeTextBox.TabIndex = 8
        '
        'CodeLabel
        '
        Me.CodeLabel.AutoSize = True
        Me.CodeLabel.Location = New System.Drawing.Point(517, 52)
        Me.CodeLabel.Name = "Label5"
        Me.CodeLabel.Size = New System.Drawing.Size(40, 13)
        Me.CodeLabel.TabIndex = 7
        Me.CodeLabel.Text = "Codice"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(921, 67)
        Me.AmountTextBox.Name = "txt_DescrizioneSottocapitolo"
        Me.AmountTextBox.Size = New System.Drawing.Size(100, 20)
        Me.AmountTextBox.TabIndex = 10
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(918, 51)
        Me.AmountLabel.Name = "Label6"
        Me.AmountLabel.Size = New System.Drawing.Size(64, 13)
        Me.AmountLabel.TabIndex = 9
        Me.AmountLabel.Text = "Sottocapitolo:"
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Location = New System.Drawing.Point(788, 67)
        Me.NotesTextBox.Name = "NotesTextBox"
        Me.NotesTextBox.Size = New System.Drawing.Size(100, 20)
        Me.NotesTextBox.TabIndex = 12
        '
        'NotesLabel
        '
        Me.NotesLabel.AutoSize = True
        Me.NotesLabel.Location = New System.Drawing.Point(785, 52)
        Me.NotesLabel.Name = "NotesLabel"
        Me.NotesLabel.Size = New System.Drawing.Size(76, 13)
        Me.NotesLabel.TabIndex = 11
        Me.NotesLabel.Text = "Note:"
        '
        'SubmitButton
        '
        Me.SubmitButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubmitButton.Location = New System.Drawing.Point(419, 18)
        Me.SubmitButton.Name = "bt_UltimoArticoloInserito"
        Me.SubmitButton.Size = New System.Drawing.Size(198, 23)
        Me.SubmitButton.TabIndex = 13
        Me.SubmitButton.Text = "Ultimo articolo inserito"
        Me.SubmitButton.UseVisualStyleBackColor = True
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(15, 20)
        Me.RemarksTextBox.Name = "txt_DataInserimento"
        Me.RemarksTextBox.ReadOnly = True
        Me.RemarksTextBox.Size = New System.Drawing.Size(100, 20)
        Me.RemarksTextBox.TabIndex = 15
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(12, 4)
        Me.RemarksLabel.Name = "Label3"
        Me.RemarksLabel.Size = New System.Drawing.Size(41, 13)
        Me.RemarksLabel.TabIndex = 14
        Me.RemarksLabel.Text = "Intero:"
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(166, 4)
        Me.DateLabel.Name = "Label1"
        Me.DateLabel.Size = New System.Drawing.Size(53, 13)
        Me.DateLabel.TabIndex = 16
        Me.DateLabel.Text = "Data Dal:"
        '
        'DatePicker
        '
        Me.DatePicker.Location = New System.Drawing.Point(169, 20)
        Me.DatePicker.Name = "dt_Data"
        Me.DatePicker.Size = New System.Drawing.Size(200, 20)
        Me.DatePicker.TabIndex = 17
        '
        'ExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1122, 564)
        Me.Controls.Add(Me.DatePicker)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.RemarksTextBox)
        Me.Controls.Add(Me.RemarksLabel)
        Me.Controls.Add(Me.SubmitButton)
        Me.Controls.Add(Me.NotesTextBox)
        Me.Controls.Add(Me.NotesLabel)
        Me.Controls.Add(Me.AmountTextBox)
        Me.Controls.Add(Me.AmountLabel)
        Me.Controls.Add(Me.CodeTextBox)
        Me.Controls.Add(Me.CodeLabel)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.NameLabel)
        Me.Controls.Add(Me.SubtitleTextBox)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ResultsGrid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ExportForm"
        Me.Text = "Listino Emilia Romagna"
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
