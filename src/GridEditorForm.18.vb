' Controls of GridEditorForm that no designer creates, simply placed; the plain keys and texts that GridEditorForm.4 reads; and the set-up that gives
' the fields of GridEditorForm.13 their controls.
Partial Public NotInheritable Class GridEditorForm

    ' Written new: the pieces switch these on and off or read their text.
    Friend WithEvents RimanenzeExcel As New Label
    Friend WithEvents NomeFileExcel As New ComboBox
    Friend WithEvents FilterSelector As New NumericUpDown
    Friend WithEvents TextBox_File_caricato As New TextBox
    Friend WithEvents InsertPanel As New Label
    Friend WithEvents SettingsHint As New Label
    Friend WithEvents SettingsPrompt As New Label
    Friend WithEvents EditPrompt As New Label
    Friend WithEvents Label11 As New Label
    Friend WithEvents cmd_stamp_ok As New Button
    Friend WithEvents check_solo_voci As New CheckBox
    Friend WithEvents txt_voce As New TextBox
    Friend WithEvents BorderPanel As New Panel
    Friend WithEvents SearchButton As New Button
    Friend WithEvents SearchTextBox As New TextBox
    Friend WithEvents MoveButton As New Button
    Friend WithEvents PasteButton As New Button
    Friend WithEvents ToolStripButton64 As New ToolStripButton
    Friend WithEvents tsbAPro As New ToolStripButton
    Friend WithEvents btnAPro As New Button
    Friend WithEvents dgvListCAT As New DataGridView
    Friend WithEvents ToolStripLabel1 As New ToolStripLabel
    Friend WithEvents ToolStripComboBox2 As New ToolStripComboBox

    ' The calculator's input boxes, placed in the option panel below its radio buttons.
    Friend WithEvents FirstEditorBox As New TextBox
    Friend WithEvents SecondEditorBox As New TextBox
    Friend WithEvents ThirdEditorBox As New TextBox

    ' GridEditorForm.4 logs the group box text under this name.
    Private ReadOnly Property F1 As GridEditorForm
        Get
            Return Me
        End Get
    End Property

    ' The title and tooltip that GridEditorForm.4 writes on new rows (values not known).
    Friend NotInheritable Class IMPORT_EXPORT
        Public Shared Titolo As String = String.Empty
    End Class
    Private ToolTip1 As String = String.Empty

    ''' <summary>
    ''' The column keys of GridEditorForm.4 (there named instr, which would hide InStr()). Their
    ''' values are not known; each key is its own name.
    ''' </summary>
    Friend NotInheritable Class VociCol
        Public Const Change As String = "Change"
        Public Const Cod_art_Fillia As String = "Cod_art_Fillia"
        Public Const CodiceArticoloFiglia As String = "CodiceArticoloFiglia"
        Public Const CodiceArticoloVoceRipetuta As String = "CodiceArticoloVoceRipetuta"
        Public Const DescrizioneCategoria As String = "DescrizioneCategoria"
        Public Const DescrizioneartFiglia As String = "DescrizioneartFiglia"
        Public Const ID_ANALISI As String = "ID_ANALISI"
        Public Const ID_PERCORSO_GRUPPO As String = "ID_PERCORSO_GRUPPO"
        Public Const Id_Riga As String = "Id_Riga"
        Public Const ImportoDistinta As String = "ImportoDistinta"
        Public Const ImportoVoce As String = "ImportoVoce"
        Public Const IncidManodOpere As String = "IncidManodOpere"
        Public Const Indice As String = "Indice"
        Public Const LavorPerc As String = "LavorPerc"
        Public Const Livello1 As String = "Livello1"
        Public Const Livello2 As String = "Livello2"
        Public Const NewCodice As String = "NewCodice"
        Public Const NuovoPrezzo As String = "NuovoPrezzo"
        Public Const OldId_Riga As String = "OldId_Riga"
        Public Const Permission As String = "Permission"
        Public Const PrezzoSic As String = "PrezzoSic"
        Public Const QuantDistinta As String = "QuantDistinta"
        Public Const QuantVoce As String = "QuantVoce"
        Public Const Quantita As String = "Quantita"
        Public Const StatoVoce As String = "StatoVoce"
        Public Const TipoRiga As String = "TipoRiga"
        Public Const ToolTipquant As String = "ToolTipquant"
        Public Const UnMisura As String = "UnMisura"
    End Class

    ' The controls of the other screen of GridEditorForm.5 (no designer hosts it and its
    ' handlers are not joined): declared only so that the piece compiles.
    Friend WithEvents Griglia As DataGridView
    Friend WithEvents CodiceNew As TextBox
    Friend WithEvents CodiceArticolo As TextBox
    Friend WithEvents Quantita02 As TextBox
    Friend WithEvents UnitadiMisura As TextBox
    Friend WithEvents Prezzo As TextBox
    Friend WithEvents DescrizioneArticoloBox As TextBox
    Friend WithEvents ImportoArticolo As TextBox
    Friend WithEvents PrezzoArticolo As TextBox
    Friend WithEvents TotaleGlobale As TextBox
    Friend WithEvents TotaleGlobaleGrande As TextBox
    Friend WithEvents NumeroLabel As Label
    Friend WithEvents SerieLabel As Label
    Friend WithEvents SicurezzaLabel As Label
    Friend WithEvents NuovaDescrizione As Label
    Friend WithEvents DescrizioneAnalisi As Label
    Friend WithEvents Menu004 As ToolStripMenuItem
    ' The labour form that GridEditorForm.5 switches; no such form exists (late-bound).
    Private Manodopera As Object

    ''' <summary>
    ''' Runs right after InitializeComponent: gives the fields of GridEditorForm.13 their controls
    ''' (the designer's where one matches, else new ones), places the calculator boxes, and then
    ''' joins the resize handler of GridEditorForm.13, which needs those controls.
    ''' </summary>
    Private Sub SetUpPieceControls()
        Agente_DataGridView1 = Box2
        Incolla = ToolStripMenuItem1
        PanelAumento = GruppoOpzioni
        BtnConferma = Thingy1_1
        BtnAnnullaAumento = Thingy6
        Numer_txt = FilterSelector
        ComboBoxTipo_Listino = NomeFileExcel
        LblAumento = New Label
        txtBuscar = New TextBox
        TxtVoce = New TextBox
        TxtQuantita = New TextBox
        PbLoading = New PictureBox
        Apri = New Button
        Salva = New Button
        Tipo_Listino_Go = New Button
        OpzioniListino_combo = New ComboBox
        Us_Round = New Button
        Us_Round_txt = New TextBox
        txtFiltro = New TextBox
        btn_Prev = New Button
        btn_Next = New Button
        btnCommit = New Button
        lblStato = New Label
        TxtRisultato = New TextBox
        GroupNuovo = New Panel
        GroupAumento = New Panel
        GroupModifica = New Panel
        ComboListini = New ComboBox
        TxtFattore1 = New TextBox
        TxtFattore2 = New TextBox
        TxtFattore3 = New TextBox

        For Each box As TextBox In New TextBox() {FirstEditorBox, SecondEditorBox, ThirdEditorBox}
            box.Location = New Point(25, 120)
            box.Width = 150
            box.Visible = False
            GruppoOpzioni.Controls.Add(box)
        Next

        AddHandler Me.SizeChanged, AddressOf OnResizeLayout
    End Sub

End Class
