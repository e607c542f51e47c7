' The other names under which the pieces of GridEditorForm reach the designer's controls, and the
' few controls no designer creates.
Partial Public NotInheritable Class GridEditorForm

    ' The grid Box2, under the names the pieces give it.
    Friend ReadOnly Property DataGridView_Vis As DataGridView
        Get
            ' As in GridEditorForm.16, each name reads Box2 when called, so these six and the five
            ' there are eleven ways to one grid: a sort, selection or DataSource set through DGV
            ' is what dgvVOCI or Tb1 then see. SetUpPieceControls also copies Box2 into
            ' Agente_DataGridView1.
            Return Box2
        End Get
    End Property
    Friend ReadOnly Property DGV As DataGridView
        Get
            Return Box2
        End Get
    End Property
    Friend ReadOnly Property DAPAAna As DataGridView
        Get
            Return Box2
        End Get
    End Property
    Friend ReadOnly Property Tb1 As DataGridView
        Get
            Return Box2
        End Get
    End Property
    Friend ReadOnly Property dgvVOCI As DataGridView
        Get
            Return Box2
        End Get
    End Property
    Friend ReadOnly Property dgvComputoDett As DataGridView
        Get
            Return Box2
        End Get
    End Property

    ' The detail panel Panel1 (the pieces also drag it).
    Friend ReadOnly Property Panel_Dettagli As Panel
        Get
            ' Showing, hiding or moving Panel1 through lb_dragdrop also moves what Panel_Dettagli,
            ' DetailPanel and EditPanel return, so drag code and edit code share one panel's
            ' Visible and Location.
            Return Panel1
        End Get
    End Property
    Friend ReadOnly Property DetailPanel As Panel
        Get
            Return Panel1
        End Get
    End Property
    Friend ReadOnly Property EditPanel As Panel
        Get
            Return Panel1
        End Get
    End Property
    Friend ReadOnly Property lb_dragdrop As Panel
        Get
            Return Panel1
        End Get
    End Property

    ' Header editor 1, Capitolo (column 3).
    Friend ReadOnly Property TextBox_Codice As TextBox
        Get
            ' CampoCapitolo is also EditorField01 in GridEditorForm.16, so ActivationState's
            ' switch and these four names act on one box; ToolStripButton18 is typed TextBox and
            ' returns this box, not a tool-strip item.
            Return CampoCapitolo
        End Get
    End Property
    Friend ReadOnly Property DAPA_MOD_01 As TextBox
        Get
            Return CampoCapitolo
        End Get
    End Property
    Friend ReadOnly Property TxtCodiceCorrente As TextBox
        Get
            Return CampoCapitolo
        End Get
    End Property
    Friend ReadOnly Property ToolStripButton18 As TextBox
        Get
            Return CampoCapitolo
        End Get
    End Property

    ' Header editor 2, Progetto (column 4).
    Friend ReadOnly Property TextBox_Legenda As TextBox
        Get
            ' Together with EditorField02 in GridEditorForm.16, five names reach CampoProgetto, so
            ' text set through TxtEtichettaGruppo is what TextBox_Legenda reads back.
            Return CampoProgetto
        End Get
    End Property
    Friend ReadOnly Property DART_MOD_01 As TextBox
        Get
            Return CampoProgetto
        End Get
    End Property
    Friend ReadOnly Property TxtEtichettaGruppo As TextBox
        Get
            Return CampoProgetto
        End Get
    End Property
    Friend ReadOnly Property ToolStripButton19 As TextBox
        Get
            Return CampoProgetto
        End Get
    End Property

    ' Header editor 3, CIMUR, the group code (column 6).
    Friend ReadOnly Property TextBox_Estesa As TextBox
        Get
            ' Seven names here, plus EditorField03, reach CampoDescrizione, the most of any header
            ' box, so a write through tbGRUPPO replaces what GroupNameTextBox or txt_codice
            ' return.
            Return CampoDescrizione
        End Get
    End Property
    Friend ReadOnly Property GroupNameTextBox As TextBox
        Get
            Return CampoDescrizione
        End Get
    End Property
    Friend ReadOnly Property txt_codice As TextBox
        Get
            Return CampoDescrizione
        End Get
    End Property
    Friend ReadOnly Property TxtArticoloAnalisi As TextBox
        Get
            Return CampoDescrizione
        End Get
    End Property
    Friend ReadOnly Property SuperCategoryTextBox As TextBox
        Get
            Return CampoDescrizione
        End Get
    End Property
    Friend ReadOnly Property ToolStripTextBox4 As TextBox
        Get
            Return CampoDescrizione
        End Get
    End Property
    Friend ReadOnly Property tbGRUPPO As TextBox
        Get
            Return CampoDescrizione
        End Get
    End Property

    ' Header editor 4, the amount box.
    Friend ReadOnly Property TextBox_U_m As TextBox
        Get
            ' CampoImmagine, EditorField04 in GridEditorForm.16, carries the amount under four
            ' more names here; ToolStripLabel14 is typed TextBox and is that same box.
            Return CampoImmagine
        End Get
    End Property
    Friend ReadOnly Property txt_importo As TextBox
        Get
            Return CampoImmagine
        End Get
    End Property
    Friend ReadOnly Property PercentTextBox As TextBox
        Get
            Return CampoImmagine
        End Get
    End Property
    Friend ReadOnly Property ToolStripLabel14 As TextBox
        Get
            Return CampoImmagine
        End Get
    End Property

    ' Header editor 5, UNITA' DI M, the percentage (column 5).
    Friend ReadOnly Property TextBox_Data As TextBox
        Get
            ' Five names here and EditorField05 reach CampoNome, so txt_percentuale and
            ' ImportPercentTextBox always hold the same text.
            Return CampoNome
        End Get
    End Property
    Friend ReadOnly Property WEB_MOD_01 As TextBox
        Get
            Return CampoNome
        End Get
    End Property
    Friend ReadOnly Property txt_percentuale As TextBox
        Get
            Return CampoNome
        End Get
    End Property
    Friend ReadOnly Property ImportPercentTextBox As TextBox
        Get
            Return CampoNome
        End Get
    End Property
    Friend ReadOnly Property ToolStripLabel15 As TextBox
        Get
            Return CampoNome
        End Get
    End Property

    ' Header editor 6, the reference price.
    Friend ReadOnly Property TextBox_Prezzo As TextBox
        Get
            ' CampoCodiceBreve is EditorField06 too, giving the reference price four names in all.
            Return CampoCodiceBreve
        End Get
    End Property
    Friend ReadOnly Property ToolStripButton62 As TextBox
        Get
            Return CampoCodiceBreve
        End Get
    End Property
    Friend ReadOnly Property ReferencePriceTextBox As TextBox
        Get
            Return CampoCodiceBreve
        End Get
    End Property

    ' Detail panel: the description (column 9).
    Friend ReadOnly Property txt_conto As TextBox
        Get
            ' Unlike the header boxes, TipoStampa has just this one alias.
            Return TipoStampa
        End Get
    End Property

    ' Detail panel: columns 12 to 16, under the labels Descrizione, Val. Breve, Imgine, Num Ed., Num Def.
    Friend ReadOnly Property txt_beneficiario As TextBox
        Get
            ' Each of these five returns a different control, so, unlike the header aliases,
            ' writing one never changes another; DataSnap and DtmDataDef are reached as TextBox,
            ' so callers get their Text as a string and must parse any value themselves.
            Return Thingy7
        End Get
    End Property

    Friend ReadOnly Property txtprotocollo As TextBox
        Get
            Return Thingy4
        End Get
    End Property

    Friend ReadOnly Property txt_data_registrazione As TextBox
        Get
            Return DataSnap
        End Get
    End Property

    Friend ReadOnly Property txt_progressivo As TextBox
        Get
            Return Thingy3
        End Get
    End Property

    Friend ReadOnly Property txt_Numero_Doc As TextBox
        Get
            Return DtmDataDef
        End Get
    End Property

    ' Detail panel: the amount (column 17).
    Friend ReadOnly Property lb_importo As TextBox
        Get
            ' CampoImporto is reached under the single name lb_importo, so code that reads the
            ' amount uses this name.
            Return CampoImporto
        End Get
    End Property

    ' Detail panel: the seven reference boxes that a new entry clears (order not known).
    Friend ReadOnly Property txt_DATA_DOCUMENTO As TextBox
        Get
            ' Each of the seven reference boxes has just one alias, so clearing them for a new
            ' entry takes seven separate writes, one through each name below.
            Return BoxDama
        End Get
    End Property

    Friend ReadOnly Property txt_cassa As TextBox
        Get
            Return BoxDamaN
        End Get
    End Property

    Friend ReadOnly Property txt_banca As TextBox
        Get
            Return BoxDamaP
        End Get
    End Property

    Friend ReadOnly Property txt_note As TextBox
        Get
            Return BoxDamaR
        End Get
    End Property

    Friend ReadOnly Property txt_Iva As TextBox
        Get
            Return BoxDitta
        End Get
    End Property

    Friend ReadOnly Property txt_riferimento As TextBox
        Get
            Return BoxRadice
        End Get
    End Property

    Friend ReadOnly Property txt_descrizione As TextBox
        Get
            Return BoxReferencePr
        End Get
    End Property

    ' Detail panel: the six action buttons that the pieces switch on and off.
    Friend ReadOnly Property txt_quantita As Button
        Get
            ' Each of the six buttons below answers to three names; setting Enabled through
            ' txt_quantita, EditControl1 or ActionButton1 changes the one Etichetta2, so the last
            ' write through any of them wins.
            Return Etichetta2
        End Get
    End Property
    Friend ReadOnly Property EditControl1 As Button
        Get
            Return Etichetta2
        End Get
    End Property
    Friend ReadOnly Property ActionButton1 As Button
        Get
            Return Etichetta2
        End Get
    End Property

    ''' <summary>
    ''' Etichetta3 is the second button; its three names share its Enabled and Visible.
    ''' </summary>
    Friend ReadOnly Property txt_unita As Button
        Get
            Return Etichetta3
        End Get
    End Property
    Friend ReadOnly Property EditControl2 As Button
        Get
            Return Etichetta3
        End Get
    End Property
    Friend ReadOnly Property ActionButton2 As Button
        Get
            Return Etichetta3
        End Get
    End Property

    ''' <summary>
    ''' Etichetta33, the third, follows the same rule: any of its names switches it for all.
    ''' </summary>
    Friend ReadOnly Property txt_prezzo As Button
        Get
            Return Etichetta33
        End Get
    End Property
    Friend ReadOnly Property EditControl3 As Button
        Get
            Return Etichetta33
        End Get
    End Property
    Friend ReadOnly Property ActionButton3 As Button
        Get
            Return Etichetta33
        End Get
    End Property

    Friend ReadOnly Property txt_sconto As Button
        Get
            Return Etichetta5
        End Get
    End Property
    Friend ReadOnly Property EditControl4 As Button
        Get
            Return Etichetta5
        End Get
    End Property
    Friend ReadOnly Property ActionButton4 As Button
        Get
            Return Etichetta5
        End Get
    End Property

    ''' <summary>
    ''' Snap1_2 is also FourthButton below, so a click relayed as the fourth lands on the button
    ''' switched here as the fifth.
    ''' </summary>
    Friend ReadOnly Property txt_aliquota As Button
        Get
            Return Snap1_2
        End Get
    End Property
    Friend ReadOnly Property EditControl5 As Button
        Get
            Return Snap1_2
        End Get
    End Property
    Friend ReadOnly Property ActionButton5 As Button
        Get
            Return Snap1_2
        End Get
    End Property

    ''' <summary>
    ''' Snap1_1 is also ThirdButton, so the third relayed click reaches the sixth button here.
    ''' </summary>
    Friend ReadOnly Property txt_totale As Button
        Get
            Return Snap1_1
        End Get
    End Property
    Friend ReadOnly Property EditControl6 As Button
        Get
            Return Snap1_1
        End Get
    End Property
    Friend ReadOnly Property ActionButton6 As Button
        Get
            Return Snap1_1
        End Get
    End Property

    ' Detail panel: the two caption labels.
    Friend ReadOnly Property SetTextColumn15 As Label
        Get
            ' Each of the two caption labels has a single alias here.
            Return Etichetta31
        End Get
    End Property

    Friend ReadOnly Property SetTextColumn08 As Label
        Get
            Return Etichetta32
        End Get
    End Property

    ' The hidden lookup list and combo.
    Friend ReadOnly Property LookupList As ListBox
        Get
            ' LookupList, ItemsListBox and lstWidget all return the ListBox ComboTuffo, so Items
            ' added under one name show under the others.
            Return ComboTuffo
        End Get
    End Property
    Friend ReadOnly Property ItemsListBox As ListBox
        Get
            Return ComboTuffo
        End Get
    End Property
    Friend ReadOnly Property lstWidget As ListBox
        Get
            Return ComboTuffo
        End Get
    End Property

    ''' <summary>
    ''' SiblingBox1 is the ComboBox behind both names; its SelectedIndex is -1 while nothing is
    ''' chosen.
    ''' </summary>
    Friend ReadOnly Property ComboBox_imm_vis As ComboBox
        Get
            Return SiblingBox1
        End Get
    End Property
    Friend ReadOnly Property LookupCombo As ComboBox
        Get
            Return SiblingBox1
        End Get
    End Property

    ' The hidden row id box and the side dock before the grid.
    Friend ReadOnly Property TextBox_ID As TextBox
        Get
            ' The id is held as Text, a string, so a caller must convert it before comparing it
            ' with a numeric cell value.
            Return DataGridUpdateID
        End Get
    End Property

    ''' <summary>
    ''' Button_FrecciaVis is typed Panel and returns the dock DockSx, not a button.
    ''' </summary>
    Friend ReadOnly Property Button_FrecciaVis As Panel
        Get
            Return DockSx
        End Get
    End Property

    ' The title labels.
    Friend ReadOnly Property Label_Titolo As Label
        Get
            Return Etichetta26
        End Get
    End Property

    Friend ReadOnly Property Label_Modello As Label
        Get
            Return Etichetta5_1
        End Get
    End Property

    ''' <summary>
    ''' With FileNameLabel, lblOpZioneCorrente and FilePathLabel, five names reach Etichetta3_2;
    ''' TextBox_Percorso is typed Label, so its Text can be set by code but not edited by the user.
    ''' </summary>
    Friend ReadOnly Property TextBox_Percorso As Label
        Get
            Return Etichetta3_2
        End Get
    End Property
    Friend ReadOnly Property NomeFileContabilita As Label
        Get
            Return Etichetta3_2
        End Get
    End Property

    ' The read-only total box.
    Friend ReadOnly Property TextBoxCapitolo As TextBox
        Get
            ' CasellaAggiorna answers to TextBoxCapitolo as well as txbTotaleParziale; both give
            ' the same box, so a total written through one is read back through the other.
            Return CasellaAggiorna
        End Get
    End Property
    Friend ReadOnly Property txbTotaleParziale As TextBox
        Get
            Return CasellaAggiorna
        End Get
    End Property

    ' The option panel, which the pieces use as the calculator panel: title, confirm and close.
    Friend ReadOnly Property Panel17 As Panel
        Get
            ' GruppoOpzioni is also stored as PanelAumento by SetUpPieceControls, which puts
            ' FirstEditorBox, SecondEditorBox and ThirdEditorBox into it; hiding it through
            ' Panel17 hides those boxes with it.
            Return GruppoOpzioni
        End Get
    End Property

    ''' <summary>
    ''' ThingyMoon is a TextBox under two names, Label34 and EditTitleLabel, so the calculator title
    ''' is a text box, not a Label.
    ''' </summary>
    Friend ReadOnly Property Label34 As TextBox
        Get
            Return ThingyMoon
        End Get
    End Property
    Friend ReadOnly Property EditTitleLabel As TextBox
        Get
            Return ThingyMoon
        End Get
    End Property

    ''' <summary>
    ''' Thingy1_1 is also assigned to BtnConferma in SetUpPieceControls, giving the confirm button
    ''' three names.
    ''' </summary>
    Friend ReadOnly Property VerificaNome As Button
        Get
            Return Thingy1_1
        End Get
    End Property
    Friend ReadOnly Property ConfirmEditButton As Button
        Get
            Return Thingy1_1
        End Get
    End Property

    ''' <summary>
    ''' Thingy6 is likewise BtnAnnullaAumento there, so closing and cancelling use one button under
    ''' three names.
    ''' </summary>
    Friend ReadOnly Property Button3 As Button
        Get
            Return Thingy6
        End Get
    End Property
    Friend ReadOnly Property CloseEditButton As Button
        Get
            Return Thingy6
        End Get
    End Property

    ' The hidden remove-sub-item button.
    Friend ReadOnly Property ToolStripButton37 As Button
        Get
            ' Thingy8 is also EditorItem03 in GridEditorForm.16, so ActivationState switching that
            ' item also switches this button.
            Return Thingy8
        End Get
    End Property
    Friend ReadOnly Property btnRemoveVoce As Button
        Get
            Return Thingy8
        End Get
    End Property

    ' The context menu's last (blank) item, which the pieces enable as Paste.
    Friend ReadOnly Property ToolStripMenuItem23 As ToolStripMenuItem
        Get
            ' ToolStripMenuItem1 is also stored as Incolla by SetUpPieceControls, so enabling
            ' Paste through ToolStripMenuItem23 or ToolStripMenuItem9 affects Incolla too.
            Return ToolStripMenuItem1
        End Get
    End Property
    Friend ReadOnly Property ToolStripMenuItem9 As ToolStripMenuItem
        Get
            Return ToolStripMenuItem1
        End Get
    End Property

    ' The buttons that MainForm2's Edit relays click, by their place in the editor's button row.
    Friend ReadOnly Property FirstButton As Button
        Get
            ' In this file, FirstButton and SecondButton are the sole names for CopiaData and
            ' AggiungiSott; the third and fourth reuse Snap1_1 and Snap1_2 from the six action
            ' buttons above.
            Return CopiaData
        End Get
    End Property

    Friend ReadOnly Property SecondButton As Button
        Get
            Return AggiungiSott
        End Get
    End Property

    Friend ReadOnly Property ThirdButton As Button
        Get
            Return Snap1_1
        End Get
    End Property

    Friend ReadOnly Property FourthButton As Button
        Get
            Return Snap1_2
        End Get
    End Property

    ' The calculator input boxes (new controls below).
    Friend ReadOnly Property TextBox1 As TextBox
        Get
            ' SetUpPieceControls puts all three boxes at (25, 120) in GruppoOpzioni, 150 pixels
            ' wide and hidden, so they overlap at one spot; which one a user sees depends on which
            ' is shown and on their z-order.
            Return FirstEditorBox
        End Get
    End Property

    Friend ReadOnly Property ToolStripTextBox2 As TextBox
        Get
            Return SecondEditorBox
        End Get
    End Property

    Friend ReadOnly Property TextBox6 As TextBox
        Get
            Return ThirdEditorBox
        End Get
    End Property

    ' Controls created below (GridEditorForm.18), under their other names.
    Friend ReadOnly Property Label_SOLOaggiornamenti As Label
        Get
            ' RimanenzeExcel and the three controls below it are new controls from
            ' GridEditorForm.18, reached here under the names the pieces use.
            Return RimanenzeExcel
        End Get
    End Property

    Friend ReadOnly Property IDGruppo As NumericUpDown
        Get
            ' FilterSelector is a NumericUpDown that SetUpPieceControls also stores as Numer_txt;
            ' its Value is a Decimal, so callers wanting an integer id must convert it.
            Return FilterSelector
        End Get
    End Property

    Friend ReadOnly Property lblNOElement As Label
        Get
            Return Label11
        End Get
    End Property

    Friend ReadOnly Property tsbCancellaVoce As ToolStripButton
        Get
            Return ToolStripButton64
        End Get
    End Property

    ' The grid's columns by role, for the '+'/'=' summing of GridEditorForm.7.
    Friend ReadOnly Property clmSegno As DataGridViewColumn
        Get
            ' Each of these returns the column object, not its position; cells are reached through
            ' its Index or Name, which stay the same when a user drags the column to a new
            ' DisplayIndex.
            Return Nome
        End Get
    End Property

    Friend ReadOnly Property clmArticolo As DataGridViewColumn
        Get
            Return Indice
        End Get
    End Property

    Friend ReadOnly Property clmPercentuale As DataGridViewColumn
        Get
            Return UnitaMisura
        End Get
    End Property

    Friend ReadOnly Property clmPrezzo As DataGridViewColumn
        Get
            Return TextColumn04
        End Get
    End Property

    Friend ReadOnly Property clmQuantita As DataGridViewColumn
        Get
            Return TextColumn09
        End Get
    End Property

    Friend ReadOnly Property clmParziale As DataGridViewColumn
        Get
            Return TextColumn10
        End Get
    End Property

    ' The file-name label under the name DataEntryForm2.6 and PriceCalculatorForm2 give it.
    Friend ReadOnly Property FilePathLabel As Label
        Get
            ' FilePathLabel is the fifth name for Etichetta3_2.
            Return Etichetta3_2
        End Get
    End Property

    ' The list of entries that DataEntryForm2.6 saves: ArchiveTable, where SaveEntryRow writes.
    Public Shared ReadOnly Property ListTable As DataTable
        Get
            ' ArchiveTable is read without an instance, so every caller, whichever GridEditorForm
            ' it came from, gets the one table; ReadOnly blocks only replacing that reference, so
            ' rows changed through ListTable change ArchiveTable itself.
            Return ArchiveTable
        End Get
    End Property

End Class
