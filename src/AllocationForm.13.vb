' The other names under which the pieces of AllocationForm (and MainForm2 and EntryForm) reach the
' designer's controls, and the members of the form that the pieces call. Roles
' follow the designer's layout, tab order and shared captions.
Partial Public NotInheritable Class AllocationForm
    Inherits System.Windows.Forms.Form

#Region "The SAL grid"

    Friend ReadOnly Property DgvTariffa As DataGridView
        Get
            Return DataEstrattiConto
        End Get
    End Property

    Friend ReadOnly Property dgvAnalisi As DataGridView
        Get
            Return DataEstrattiConto
        End Get
    End Property

    Friend ReadOnly Property DataGridView1 As DataGridView
        Get
            Return DataEstrattiConto
        End Get
    End Property

    Friend ReadOnly Property datPrimaNotaVoci As DataGridView
        Get
            Return DataEstrattiConto
        End Get
    End Property

    Friend ReadOnly Property dgv As DataGridView
        Get
            Return DataEstrattiConto
        End Get
    End Property

    Friend ReadOnly Property DtgPrgwDettFascia As DataGridView
        Get
            Return DataEstrattiConto
        End Get
    End Property

    Friend ReadOnly Property DgvRighe As DataGridView
        Get
            Return DataEstrattiConto
        End Get
    End Property

    ''' <summary>The grid as MainForm2.6 (PhraseEntryForm) reads it.</summary>
    Friend ReadOnly Property PhrasesGrid As DataGridView
        Get
            Return DataEstrattiConto
        End Get
    End Property

    ''' <summary>The grid as MainForm2.5 (Instance.DataView) sizes it.</summary>
    Friend ReadOnly Property MainGrid As DataGridView
        Get
            Return DataEstrattiConto
        End Get
    End Property

    ''' <summary>
    ''' .2 hides a price-list grid that this form does not hold; a control of that type that is
    ''' on no form stands in for it.
    ''' </summary>
    Private ReadOnly _dgvElencoprezzi As New DataGridView()

    Friend ReadOnly Property dgvElencoprezzi As DataGridView
        Get
            Return _dgvElencoprezzi
        End Get
    End Property

#End Region

#Region "SAL number and date"

    Friend ReadOnly Property txtTariffa As TextBox
        Get
            Return Button7
        End Get
    End Property

    Friend ReadOnly Property TxtCategoria As TextBox
        Get
            Return Button7
        End Get
    End Property

    Friend ReadOnly Property ClasseCombo As TextBox
        Get
            Return Button7
        End Get
    End Property

    Friend ReadOnly Property txtQuantity As TextBox
        Get
            Return Button7
        End Get
    End Property

    Friend ReadOnly Property TextBox_C1 As TextBox
        Get
            Return Button7
        End Get
    End Property

    Friend ReadOnly Property SerialTextBox As TextBox
        Get
            Return Button7
        End Get
    End Property

    Friend ReadOnly Property In_Data As DateTimePicker
        Get
            Return InserimentoDal
        End Get
    End Property

    Friend ReadOnly Property TxtData As DateTimePicker
        Get
            Return InserimentoDal
        End Get
    End Property

    Friend ReadOnly Property dtpDataTipoFatture As DateTimePicker
        Get
            Return InserimentoDal
        End Get
    End Property

    Friend ReadOnly Property tipoFatturaSL As DateTimePicker
        Get
            Return InserimentoDal
        End Get
    End Property

    Friend ReadOnly Property DateTimePicker1 As DateTimePicker
        Get
            Return InserimentoDal
        End Get
    End Property

    Friend ReadOnly Property DatePicker As DateTimePicker
        Get
            Return InserimentoDal
        End Get
    End Property

#End Region

#Region "Top strip (selected row)"

    Friend ReadOnly Property txtUnitaMisura As TextBox
        Get
            Return DescrizioneConto
        End Get
    End Property

    Friend ReadOnly Property txtPrezzoAZM As TextBox
        Get
            Return DescrizioneSottoConto
        End Get
    End Property

    ''' <summary>The row code (.4); .11's SAL number of the same name is Button7 there.</summary>
    Friend ReadOnly Property txtCodice As TextBox
        Get
            Return Label6
        End Get
    End Property

    Friend ReadOnly Property txtQuantita As TextBox
        Get
            Return DescrizioneCespite
        End Get
    End Property

    Friend ReadOnly Property TxtValore As TextBox
        Get
            Return DescrizioneCespite
        End Get
    End Property

    Friend ReadOnly Property txtNote As TextBox
        Get
            Return TextBox2
        End Get
    End Property

    Friend ReadOnly Property TxtPercentuale As TextBox
        Get
            Return TextBox2
        End Get
    End Property

#End Region

#Region "Bottom buttons and context menu"

    Friend ReadOnly Property txtsrc As Button
        Get
            Return Button2
        End Get
    End Property

    Friend ReadOnly Property ric As Button
        Get
            Return Button3
        End Get
    End Property

    Friend ReadOnly Property simbl As Button
        Get
            Return Button1
        End Get
    End Property

    Friend ReadOnly Property BtnConferma As Button
        Get
            Return Button2
        End Get
    End Property

    Friend ReadOnly Property btnSave As Button
        Get
            Return Button3
        End Get
    End Property

    Friend ReadOnly Property btnRien_Prec As Button
        Get
            Return Button3
        End Get
    End Property

    Friend ReadOnly Property FormatoFile As ContextMenuStrip
        Get
            Return ContextMenuStrip1
        End Get
    End Property

    Friend ReadOnly Property BtAggiungi As ToolStripMenuItem
        Get
            Return ToolStripMenuItem2
        End Get
    End Property

    Friend ReadOnly Property BtModificaART As ToolStripMenuItem
        Get
            Return ToolStripMenuItem1
        End Get
    End Property

    Friend ReadOnly Property BtElimina As ToolStripMenuItem
        Get
            Return ToolStripMenuItem
        End Get
    End Property

    Friend ReadOnly Property BtStampaEsc As Button
        Get
            Return Button3
        End Get
    End Property

    Friend ReadOnly Property BtStampaEsc2 As Button
        Get
            Return Button2
        End Get
    End Property

    Friend ReadOnly Property BtChiudi As Button
        Get
            Return Button1
        End Get
    End Property

#End Region

#Region "Edit panel (PanelSearch)"

    Friend ReadOnly Property ESC5 As Panel
        Get
            Return PanelSearch
        End Get
    End Property

    Friend ReadOnly Property Pannello1 As Panel
        Get
            Return PanelSearch
        End Get
    End Property

    Friend ReadOnly Property panRichiestaConferma As Panel
        Get
            Return PanelSearch
        End Get
    End Property

    ''' <summary>Description of the measurement (multiline).</summary>
    Friend ReadOnly Property txtDescrizione As TextBox
        Get
            Return TextBox7
        End Get
    End Property

    Friend ReadOnly Property rtbComputo As TextBox
        Get
            Return TextBox7
        End Get
    End Property

    ' The four factor fields, left to right (and in tab order): TextBox6, TextBox5, TextBox3,
    ' TextBox4; the read-only quantity Label37 and amount DataLabel follow them.

    Friend ReadOnly Property txtCampo1 As TextBox
        Get
            Return TextBox4
        End Get
    End Property

    Friend ReadOnly Property txtCampo2 As TextBox
        Get
            Return TextBox5
        End Get
    End Property

    Friend ReadOnly Property txtCampo3 As TextBox
        Get
            Return TextBox3
        End Get
    End Property

    Friend ReadOnly Property txtCampo4 As TextBox
        Get
            Return TextBox6
        End Get
    End Property

    Friend ReadOnly Property txtCampo5 As TextBox
        Get
            Return Label37
        End Get
    End Property

    ''' <summary>The length factor, where the formula panel writes its result.</summary>
    Friend ReadOnly Property TextBoxLungh As TextBox
        Get
            Return TextBox5
        End Get
    End Property

    Friend ReadOnly Property txc_ccg_conto_dare_ricavo As TextBox
        Get
            Return TextBox7
        End Get
    End Property

    Friend ReadOnly Property txc_ccg_conto_avere_dare_ricavo As TextBox
        Get
            Return TextBox6
        End Get
    End Property

    Friend ReadOnly Property txc_ccg_conto_dare_iva As TextBox
        Get
            Return TextBox5
        End Get
    End Property

    Friend ReadOnly Property txc_ccg_conto_dare_cliente As TextBox
        Get
            Return TextBox3
        End Get
    End Property

    Friend ReadOnly Property txc_ccg_conto_avere_cliente As TextBox
        Get
            Return TextBox4
        End Get
    End Property

    Friend ReadOnly Property txc_ccg_imponibile As TextBox
        Get
            Return Label37
        End Get
    End Property

    Friend ReadOnly Property txc_ccg_percentuale_valore As TextBox
        Get
            Return DataLabel
        End Get
    End Property

    ''' <summary>The percent of the selected row (top strip).</summary>
    Friend ReadOnly Property txc_ccg_percentuale As TextBox
        Get
            Return TextBox2
        End Get
    End Property

    ''' <summary>The price of the selected row (top strip).</summary>
    Friend ReadOnly Property txt_percentuale_da_assegnare As TextBox
        Get
            Return DescrizioneCespite
        End Get
    End Property

    Friend ReadOnly Property btn_conferma_nuova_riga_sopra As Button
        Get
            Return Button8
        End Get
    End Property

#End Region

#Region "Measurement-formula panel (ButtonFilter)"

    Friend ReadOnly Property GpBoxFormula As Panel
        Get
            Return ButtonFilter
        End Get
    End Property

    Friend ReadOnly Property LabelComputo As Label
        Get
            Return ButtonNuovoEstrattoConto
        End Get
    End Property

    Friend ReadOnly Property TxtFormula As TextBox
        Get
            Return Label3
        End Get
    End Property

    Friend ReadOnly Property BtnOk As Button
        Get
            Return idEstrattoContoTextBox
        End Get
    End Property

    Friend ReadOnly Property BtConferma As Button
        Get
            Return idEstrattoContoTextBox
        End Get
    End Property

    Friend ReadOnly Property LblBtnSottrai As Button
        Get
            Return Label2
        End Get
    End Property

    Friend ReadOnly Property PnlBarre As TableLayoutPanel
        Get
            Return TableLayoutPanel1
        End Get
    End Property

    Friend ReadOnly Property TxtBoxNumero As ComboBox
        Get
            Return OrdineTextBox
        End Get
    End Property

    Friend ReadOnly Property LblArea As TextBox
        Get
            Return SottoContoTextBox
        End Get
    End Property

    Friend ReadOnly Property TextBoxLung As TextBox
        Get
            Return ContoBilancio
        End Get
    End Property

    Friend ReadOnly Property TxtHeight As TextBox
        Get
            Return TextBoxSottoConto
        End Get
    End Property

    Friend ReadOnly Property ExpressionField As Label
        Get
            Return DescrizioneBilancio
        End Get
    End Property

    Friend ReadOnly Property TextBoxBer As TextBox
        Get
            Return DescrizioneLocalita
        End Get
    End Property

    Friend ReadOnly Property TextBoxCat As TextBox
        Get
            Return TextBoxCap
        End Get
    End Property

    Friend ReadOnly Property TextBoxAltezza As TextBox
        Get
            Return TextBoxIndirizzo
        End Get
    End Property

    Friend ReadOnly Property TxtRisultato As Label
        Get
            Return TextBoxLocalita
        End Get
    End Property

    Friend ReadOnly Property LblRisultato As Label
        Get
            Return TextBoxLocalita
        End Get
    End Property

    ''' <summary>
    ''' .11 hides a list that the designer does not hold; a combo box that is on no form stands
    ''' in for it.
    ''' </summary>
    Private ReadOnly _comboboxToAdd As New ComboBox()

    Friend ReadOnly Property comboboxToAdd As ComboBox
        Get
            Return _comboboxToAdd
        End Get
    End Property

#End Region

#Region "Other forms and state the pieces name bare"

    ' ItemsForm (.6) is AppContext.ItemsForm (AppContext.Entry.vb): the items picker.

    ''' <summary>The price-list grid's form (.10 cliente.GET_ART_STRU).</summary>
    Private ReadOnly Property cliente As GridEditorForm
        Get
            Return My.Forms.GridEditorForm
        End Get
    End Property

    ''' <summary>The main window's flags (.10 AutoComplete.RowsRebuilt/HasPendingChanges).</summary>
    Private ReadOnly Property AutoComplete As MainForm2
        Get
            Return My.Forms.MainForm2
        End Get
    End Property

    ''' <summary>The main window: its costs table and file-path box (.12 ExportRows).</summary>
    Private ReadOnly Property Form1 As MainForm2
        Get
            Return My.Forms.MainForm2
        End Get
    End Property

#End Region

#Region "Missing members"

    ''' <summary>
    ''' Puts the controls the designer leaves out into place: the grid columns the pieces address
    ''' by name and the designer lacks (gaps §3c), and the edit and formula panels hidden until a
    ''' click opens them. Called by New() right after InitializeComponent.
    ''' </summary>
    Private Sub CompleteLayout()
        ' -413574613 and -413574565 carry header texts in .2's header row and are coloured like
        ' the input columns; the others only carry data.
        Dim visibleIds As Integer() = {-413574613, -413574565}
        Dim ids As Integer() = {-413574530, -413574565, -413574583, -413574604, -413574613, -413575916,
                                -413575830, -413576037, -413576055, -413594161, -413594357,
                                -413593750, -413594119}
        For Each id As Integer In ids
            Dim column As New DataGridViewTextBoxColumn()
            column.Name = StringDecoder.Decode(id)
            column.HeaderText = StringDecoder.Decode(id)
            column.ReadOnly = True
            column.Visible = Array.IndexOf(visibleIds, id) >= 0
            DataEstrattiConto.Columns.Add(column)
        Next
        PanelSearch.Visible = False
        ButtonFilter.Visible = False
    End Sub

    ''' <summary>The price of the chapter row at CurrentRowIndex (parsed as in .7).</summary>
    Private Function cquantity() As Double
        Dim value As Object = DataEstrattiConto.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value
        If IsNumeric(value) Then
            Return Math.Round(CDbl(value), 2)
        ElseIf value IsNot Nothing AndAlso CStr(value) <> StringDecoder.Decode(-413557197) AndAlso CStr(value) <> String.Empty AndAlso CStr(value) <> StringDecoder.Decode(-413579079) Then
            Return CDbl(Split(CStr(value), StringDecoder.Decode(-413579079))(0))
        End If
        Return 0
    End Function

    ''' <summary>The percent of the chapter row at CurrentRowIndex; 100 when not numeric.</summary>
    Private Function cpercent() As Double
        Dim value As Object = DataEstrattiConto.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value
        If IsNumeric(value) Then
            Return CDbl(value)
        End If
        Return 100
    End Function

    ''' <summary>
    ''' The quantity of the edit panel: the product of the four factor fields, an empty (or
    ''' non-numeric) field counting as 1, as the saved rows store it.
    ''' </summary>
    Private Function CalculateTaxableAmount() As Double
        Dim result As Double = 1
        For Each field As TextBox In New TextBox() {TextBox6, TextBox5, TextBox3, TextBox4}
            If IsNumeric(field.Text) Then
                result *= CDbl(field.Text)
            End If
        Next
        Return Math.Round(result, 2)
    End Function

    ''' <summary>Centres the edit panel over the grid and brings it to the front.</summary>
    Private Sub ESC5Ridimensiona()
        PanelSearch.Left = DataEstrattiConto.Left + Math.Max(0, (DataEstrattiConto.Width - PanelSearch.Width) \ 2)
        PanelSearch.Top = DataEstrattiConto.Top + Math.Max(0, (DataEstrattiConto.Height - PanelSearch.Height) \ 2)
        PanelSearch.BringToFront()
    End Sub

    ''' <summary>Redraws the current cell.</summary>
    Private Sub mDrawCellControls()
        If DataEstrattiConto.CurrentCell IsNot Nothing Then
            DataEstrattiConto.InvalidateCell(DataEstrattiConto.CurrentCell)
        End If
    End Sub

    ''' <summary>
    ''' MainForm2's refresh command (RefreshCache): the same job as this form's refresh item,
    ''' whose caption it shares.
    ''' </summary>
    Public Sub RefreshData()
        SaveAndRefresh(Me, EventArgs.Empty)
    End Sub

    ''' <summary>The free-expression mode of the formula panel (CommitEntry key -413562869).</summary>
    Private Sub ShowExpressionPanel(ByVal sender As Object, ByVal e As EventArgs) Handles DescrizioneLabel.Click
        ShowFormulaMode(StringDecoder.Decode(-413562869), True)
    End Sub

    ''' <summary>The first three-field mode of the formula panel (key -413562809).</summary>
    Private Sub ShowFirstShapePanel(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSearch.Click
        ShowFormulaMode(StringDecoder.Decode(-413562809), False)
    End Sub

    ''' <summary>The second three-field mode of the formula panel (key -413561925).</summary>
    Private Sub ShowSecondShapePanel(ByVal sender As Object, ByVal e As EventArgs) Handles Label25.Click
        ShowFormulaMode(StringDecoder.Decode(-413561925), False)
    End Sub

    ''' <summary>
    ''' Opens the formula panel for a mode, as ShowNewEntryPanel does for the circle: the
    ''' expression box for the expression mode, the three fields of TableLayoutPanel2 otherwise.
    ''' </summary>
    Private Sub ShowFormulaMode(ByVal mode As String, ByVal useExpression As Boolean)
        GpBoxFormula.Visible = True
        PendingOperation = mode
        PnlBarre.Visible = False
        TxtFormula.Visible = useExpression
        If useExpression Then
            BtnOk.Top = TxtFormula.Top + TxtFormula.Height + 10
        Else
            BtnOk.Top = TableLayoutPanel2.Top + TableLayoutPanel2.Height + 10
        End If
        LblBtnSottrai.Top = BtnOk.Top
        BtnOk.Enabled = False
        If useExpression Then
            TxtFormula.Focus()
        Else
            TextBoxBer.Focus()
        End If
    End Sub

#End Region

End Class
