' Drives a price-list editor grid: it pastes rows buffered in _pendingRows, lays out the controls
' on resize, commits or discards grid edits, and previews a list increase. Each buffered row is a
' string array: element 1 holds its kind, and the grid treats rows whose TbId starts with "A" as
' group headers that get renumbered after a header paste. Commit copies the grid into ChangeTable
' and then reloads it from DetailTable and the XML file. Cancel reloads from DetailTable only.
' Both end by setting MainForm2.StatusText to "Si" and passing it to
' ActivationState.ApplyActivationState. The increase panel feeds four identical handlers that
' multiply a list percentage by three factor boxes through NCalc.
Imports System.Data.SqlClient

Partial Public NotInheritable Class GridEditorForm
    Inherits Form

    ''' <summary>
    ''' Rows whose TbId cell starts with "A" act as group headers: pastes are placed relative to
    ''' them and their TbIdProgressivo values are renumbered.
    ''' </summary>
    Friend WithEvents Agente_DataGridView1 As DataGridView
    ''' <summary>
    ''' Enabled while a paste is pending; every branch that clears _pendingRows also disables it.
    ''' </summary>
    Friend WithEvents Incolla As ToolStripMenuItem
    Friend WithEvents txtBuscar As TextBox
    Friend WithEvents TxtVoce As TextBox
    Friend WithEvents TxtQuantita As TextBox
    Friend WithEvents PbLoading As PictureBox
    Friend WithEvents Apri As Button
    Friend WithEvents Salva As Button
    Friend WithEvents Tipo_Listino_Go As Button
    Friend WithEvents OpzioniListino_combo As ComboBox
    Friend WithEvents Us_Round As Button
    Friend WithEvents Us_Round_txt As TextBox
    Friend WithEvents txtFiltro As TextBox
    Friend WithEvents btn_Prev As Button
    Friend WithEvents btn_Next As Button
    Friend WithEvents btnCommit As Button
    Friend WithEvents ComboBoxTipo_Listino As ComboBox
    ''' <summary>
    ''' Its value is copied into PendingFilter when changes are committed.
    ''' </summary>
    Friend WithEvents Numer_txt As NumericUpDown
    Friend WithEvents lblStato As Label
    Friend WithEvents PanelAumento As Panel
    Friend WithEvents LblAumento As Label
    ''' <summary>
    ''' Shows the increase preview rounded to two decimals, or "ERRORE" when the calculation fails.
    ''' </summary>
    Friend WithEvents TxtRisultato As TextBox
    Friend WithEvents GroupNuovo As Panel
    Friend WithEvents GroupAumento As Panel
    Friend WithEvents GroupModifica As Panel
    Friend WithEvents BtnConferma As Button
    Friend WithEvents BtnAnnullaAumento As Button
    ''' <summary>
    ''' Its text is converted with CInt and used as the index into RowLabels, so it must hold an
    ''' integer within RowLabels' range.
    ''' </summary>
    Friend WithEvents ComboListini As ComboBox
    ''' <summary>
    ''' The three factor boxes are joined into the NCalc expression text as they are, so each must
    ''' contain a numeric literal.
    ''' </summary>
    Friend WithEvents TxtFattore1 As TextBox
    Friend WithEvents TxtFattore2 As TextBox
    Friend WithEvents TxtFattore3 As TextBox

    ''' <summary>
    ''' Responsabile evento click button4
    ''' 
    ''' Bottone sopra
    ''' </summary>
    Private Sub OnAddRowClick(sender As Object, e As EventArgs) Handles Incolla.Click
        Try
            ' When auto-save is on, ActivationState.PrendiID runs before any row is touched.
            If AppContext.Forms.MainForm2.AutoSaveEnabled Then
                ActivationState.PrendiID()
            End If

            ' The main form is flagged as changed on every click, even when nothing ends up being
            ' pasted.
            AppContext.Forms.MainForm2.HasUnsavedChanges = True

            ' With no selected row nothing is pasted, and the search box and sort state below are
            ' left unchanged.
            If Agente_DataGridView1.SelectedRows.Count < 1 Then
            Else
                ' Only the kind of the first pending row (element 1) chooses the branch. Element 2
                ' holds a progressive id and element 6 a parent category.
                If _pendingRows.Count > 0 Then

                    Dim Cella_Agente As DataGridViewCell

                    ' Pasting a header row: it must land above a header, never inside another
                    ' group's body.
                    If _pendingRows(0)(1) = "A" Then

                        Cella_Agente = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbId)

                        ' If the selection is not a header, walk upward to the nearest header and
                        ' move the selection there. If no header lies above, the selection stays
                        ' where it was.
                        If Strings.Left(Cella_Agente.Value, 1) <> "A" Then
                            For I = Agente_DataGridView1.SelectedRows(0).Index - 1 To 0 Step -1
                                Cella_Agente = Agente_DataGridView1.Rows(I).Cells(MainForm2.TbId)
                                If Strings.Left(Cella_Agente.Value, 1) = "A" Then
                                    Agente_DataGridView1.SelectedRows(0).Selected = False
                                    Agente_DataGridView1.Rows(I).Selected = True
                                    Exit For
                                End If
                            Next
                        End If

                        ' Risposta holds MsgBox result codes: 6 is Yes, 7 is No and 2 is Cancel.
                        Dim Risposta As Integer
                        If _pendingRows.Count > 1 Then
                            ' When a column sort is active the question is skipped and Yes is
                            ' assumed.
                            If SortColumnIndex > 0 Then
                                Risposta = 6
                            Else
                                Risposta = MsgBox("Vuoi ritornare all'ID di partenza?", MsgBoxStyle.YesNoCancel, "Cambio ID")
                            End If

                            ' Yes: the first pending row takes the selected row's progressive id,
                            ' then every pending row is inserted at the selected row's current
                            ' index, so the whole block ends up above it.
                            If Risposta = 6 Then
                                For I = 0 To _pendingRows.Count - 1
                                    If I = 0 Then
                                        _pendingRows(I)(2) = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbIdProgressivo).Value
                                    End If
                                    Agente_DataGridView1.Rows.Insert(Agente_DataGridView1.SelectedRows(0).Index, _pendingRows(I))
                                Next
                                _pendingRows.Clear()
                                Incolla.Enabled = False
                            ElseIf Risposta = 7 Then
                                Agente_DataGridView1.Rows.Insert(Agente_DataGridView1.SelectedRows(0).Index, _pendingRows(0))
                                _pendingRows.Clear()
                                Incolla.Enabled = False
                            End If

                        Else
                            Agente_DataGridView1.Rows.Insert(Agente_DataGridView1.SelectedRows(0).Index, _pendingRows(0))
                            _pendingRows.Clear()
                            Incolla.Enabled = False
                        End If

                        ' After any header paste, including Cancel, all header rows are renumbered
                        ' in grid order. For example, headers at positions 0, 4 and 9 get 1, 2 and
                        ' 3. This overwrites the id copied at the Yes step.
                        Dim ID As Integer = 1
                        For R As Integer = 0 To Agente_DataGridView1.Rows.Count - 1
                            Cella_Agente = Agente_DataGridView1.Rows(R).Cells(MainForm2.TbId)
                            If Strings.Left(Cella_Agente.Value, 1) = "A" Then
                                Agente_DataGridView1.Rows(R).Cells(MainForm2.TbIdProgressivo).Value = ID
                                ID += 1
                            End If
                        Next

                    ElseIf _pendingRows(0)(1) = StringDecoder.Decode(-413575833) Then
                        ' For the other row kind, the parent category found for the selected row
                        ' is compared with element 6 of the pending row. A match means the row is
                        ' staying under the same parent.
                        If ActivationState.FindParentCategory(Agente_DataGridView1.SelectedRows(0).Index, Agente_DataGridView1) = _pendingRows(0)(6) Then

                            Cella_Agente = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbId)
                            ' On a header the row goes just below it, as the first row of that
                            ' group. Otherwise it goes above the selected row.
                            If Strings.Left(Cella_Agente.Value, 1) = "A" Then
                                Agente_DataGridView1.Rows.Insert(Agente_DataGridView1.SelectedRows(0).Index + 1, _pendingRows(0))
                            Else
                                Agente_DataGridView1.Rows.Insert(Agente_DataGridView1.SelectedRows(0).Index, _pendingRows(0))
                            End If

                            _pendingRows.Clear()
                            Incolla.Enabled = False

                            ' The selection is read again after the insert. A header stays
                            ' selected; otherwise the row just above the selected one, where the
                            ' pasted row went, is selected too.
                            Cella_Agente = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbId)
                            If Strings.Left(Cella_Agente.Value, 1) = "A" Then
                                Agente_DataGridView1.Rows(Agente_DataGridView1.SelectedRows(0).Index).Selected = True
                            Else
                                Agente_DataGridView1.Rows(Agente_DataGridView1.SelectedRows(0).Index - 1).Selected = True
                            End If

                        Else 'Devo inserire l'articolo nel conto di un altro capitolo
                            ' Different parent: a new 28-field row is built from the selected
                            ' row's cells, the pending row's measures and prices, and the Voce and
                            ' Quantita boxes, and that row is pasted instead.
                            Dim Dentro_altro_capitolo_ID As String = Agente_DataGridView1.SelectedRows(0).Cells(StringDecoder.Decode(-413574667)).Value
                            Dim Dentro_altro_capitolo_Articolo As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbArticolo).Value
                            Dim PL As String
                            ' The list percentage comes from the row at CurrentRowIndex, not from
                            ' the selection. A non-numeric value falls back to 100, which makes
                            ' the price factor 1.
                            If IsNumeric(Agente_DataGridView1.Rows(CurrentRowIndex).Cells(MainForm2.TbListino).Value) Then
                                PL = Agente_DataGridView1.Rows(CurrentRowIndex).Cells(MainForm2.TbListino).Value
                            Else
                                PL = 100
                            End If
                            Dim Dentro_altro_capitolo_Tariffa As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbTariffa).Value.ToString
                            Dim Dentro_altro_capitolo_Prezzo As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbDescrizione).Value.ToString
                            Dim Dentro_altro_capitolo_Misura As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbUnMis).Value
                            Dim Dentro_altro_capitolo_Cat_Misura As String = _pendingRows(0)(9)
                            Dim Dentro_altro_capitolo_Voce As String = TxtVoce.Text
                            Dim Dentro_altro_capitolo_Quantità As String
                            ' A non-numeric quantity defaults to 1.
                            If IsNumeric(TxtQuantita.Text) Then
                                Dentro_altro_capitolo_Quantità = TxtQuantita.Text
                            Else
                                Dentro_altro_capitolo_Quantità = 1
                            End If
                            Dim Dentro_altro_capitolo_Lung As String = _pendingRows(0)(12)
                            Dim Dentro_altro_capitolo_Larg As String = _pendingRows(0)(13)
                            Dim Dentro_altro_capitolo_H As String = _pendingRows(0)(14)
                            Dim Dentro_altro_capitolo_Form As String = _pendingRows(0)(15)
                            Dim Dentro_altro_capitolo_PrezzoUnitario As String = _pendingRows(0)(16)
                            Dim Dentro_altro_capitolo_PrezzoTot_Capitolo As String
                            Try
                                ' Total = quantity × unit price (pending element 16) × PL/100,
                                ' computed through late-bound string conversion. For example 3 ×
                                ' 12.5 × 110/100 = 41.25. Any conversion failure stores "ERRORE"
                                ' in the total instead of aborting the paste.
                                Dentro_altro_capitolo_PrezzoTot_Capitolo = Dentro_altro_capitolo_Quantità * Dentro_altro_capitolo_PrezzoUnitario * (PL / 100)
                            Catch
                                Dentro_altro_capitolo_PrezzoTot_Capitolo = "ERRORE"
                            End Try

                            ' After the total is computed, PL is reset to the raw TbListino cell,
                            ' so the stored list field holds the cell value, not the 100 fallback.
                            PL = Agente_DataGridView1.Rows(CurrentRowIndex).Cells(MainForm2.TbListino).Value

                            Dim Dentro_altro_capitolo_PrezzoMateriale As String = _pendingRows(0)(18)
                            Dim Dentro_altro_capitolo_PrezzoManodopera As String = _pendingRows(0)(19)

                            Dim Dentro_altro_capitolo_Direzione As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbLetter).Value
                            Dim Dentro_altro_capitolo_Max1 As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbMax1).Value
                            Dim Dentro_altro_capitolo_Late1 As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbLate1).Value
                            Dim Dentro_altro_capitolo_Max2 As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbMax2).Value
                            Dim Dentro_altro_capitolo_Late2 As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbLate2).Value
                            Dim Dentro_altro_capitolo_Huno As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbHuno).Value
                            Dim Dentro_altro_capitolo_Max3 As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbMax3).Value
                            Dim Dentro_altro_capitolo_Late3 As String = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbLate3).Value

                            ' A non-numeric progressive id on the selected row is written back to
                            ' the grid as 0, so the new row gets id 1.
                            If Not IsNumeric(Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbIdProgressivo).Value) Then
                                Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbIdProgressivo).Value = 0
                            End If

                            ' The new row's id is the selected row's progressive id plus one (4
                            ' becomes 5). It fills both element 0 and element 2.
                            Dim ID_Progr As Integer = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbIdProgressivo).Value + 1
                            Dim Sottofase_Vero As Integer = ID_Progr
                            ' Rows.Insert takes the array as positional cell values, so this order
                            ' must match the grid's column order. It also matches the pending-row
                            ' layout read above (9, 12–16, 18, 19).
                            _pendingRows.Add(New String() {Sottofase_Vero,
                                                           StringDecoder.Decode(-413575833),
                                                           ID_Progr,
                                                           Dentro_altro_capitolo_ID,
                                                           Dentro_altro_capitolo_Articolo,
                                                           PL,
                                                           Dentro_altro_capitolo_Tariffa,
                                                           Dentro_altro_capitolo_Prezzo,
                                                           Dentro_altro_capitolo_Misura,
                                                           Dentro_altro_capitolo_Cat_Misura,
                                                           Dentro_altro_capitolo_Voce,
                                                           Dentro_altro_capitolo_Quantità,
                                                           Dentro_altro_capitolo_Lung,
                                                           Dentro_altro_capitolo_Larg,
                                                           Dentro_altro_capitolo_H,
                                                           Dentro_altro_capitolo_Form,
                                                           Dentro_altro_capitolo_PrezzoUnitario,
                                                           Dentro_altro_capitolo_PrezzoTot_Capitolo,
                                                           Dentro_altro_capitolo_PrezzoMateriale,
                                                           Dentro_altro_capitolo_PrezzoManodopera,
                                                           Dentro_altro_capitolo_Direzione,
                                                           Dentro_altro_capitolo_Max1,
                                                           Dentro_altro_capitolo_Late1,
                                                           Dentro_altro_capitolo_Max2,
                                                           Dentro_altro_capitolo_Late2,
                                                           Dentro_altro_capitolo_Huno,
                                                           Dentro_altro_capitolo_Max3,
                                                           Dentro_altro_capitolo_Late3
                                                           })

                            ' Same placement rule as the same-parent case: below a header,
                            ' otherwise above the selected row.
                            Cella_Agente = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbId)
                            If Strings.Left(Cella_Agente.Value, 1) = "A" Then
                                ' The last entry of _pendingRows is the row just added, however
                                ' many rows were pending before the Add.
                                Agente_DataGridView1.Rows.Insert(Agente_DataGridView1.SelectedRows(0).Index + 1, _pendingRows(_pendingRows.Count - 1))
                            Else
                                Agente_DataGridView1.Rows.Insert(Agente_DataGridView1.SelectedRows(0).Index, _pendingRows(_pendingRows.Count - 1))
                            End If

                            ' Clearing also drops the original pending row, so one click uses up
                            ' the whole buffer.
                            _pendingRows.Clear()
                            Incolla.Enabled = False

                            ' Re-selection follows the same rule as in the same-parent case.
                            Cella_Agente = Agente_DataGridView1.SelectedRows(0).Cells(MainForm2.TbId)
                            If Strings.Left(Cella_Agente.Value, 1) = "A" Then
                                Agente_DataGridView1.Rows(Agente_DataGridView1.SelectedRows(0).Index).Selected = True
                            Else
                                Agente_DataGridView1.Rows(Agente_DataGridView1.SelectedRows(0).Index - 1).Selected = True
                            End If
                        End If
                    End If

                End If

                ' Whenever a row is selected, the search box gets its prompt text back and the
                ' sort column and record count are zeroed, even if nothing was pending.
                Me.txtBuscar.Text = "Cerca..."
                SortColumnIndex = 0 : TotalRecords = 0
            End If
        Catch
            ' Any exception in the paste shows this fixed message whatever its cause. It is
            ' written to both logs, and the "STACK" part carries only the form name.
            MessageBox.Show("Errore! Questo avviene quando si tenta di incollare all'interno del proprio stesso capitolo")
            Dim Errore As String = "Errore! Questo avviene quando si tenta di incollare all'interno del proprio stesso capitolo" & vbCrLf & "STACK:  " & Me.Name : ActivationState.WriteLogEntry(Errore) : ErrorLogger.ScriviLog(Errore, True)
        End Try
    End Sub

    ''' <summary>
    ''' Responsabile evento sizechanged Form1
    ''' </summary>
    Private Sub OnResizeLayout(sender As Object, e As EventArgs)

        ' The loading image is hidden on every resize.
        PbLoading.Visible = False
        ' The grid fills the form width less a 70-pixel margin.
        Agente_DataGridView1.Width = Me.Width - 70
        ' Apri and Salva both use Apri.Width, so they share one left edge. For example, width
        ' 1000, grid left 20 and button width 80 give 1000 − 20 − 80 − 20 = 880.
        Apri.Left = Me.Width - Agente_DataGridView1.Left - Apri.Width - 20
        Salva.Left = Me.Width - Agente_DataGridView1.Left - Apri.Width - 20
        ' The grid height leaves 40 pixels, the list button's height and another 40 pixels below
        ' it.
        Agente_DataGridView1.Height = (Me.Height - Agente_DataGridView1.Top - 40 - Tipo_Listino_Go.Height - 40)

        ' The list button sits directly under the grid, right-aligned with the grid's right edge.
        Tipo_Listino_Go.Top = Agente_DataGridView1.Top + Agente_DataGridView1.Height
        Tipo_Listino_Go.Left = Agente_DataGridView1.Left + Agente_DataGridView1.Width - Tipo_Listino_Go.Width

        ' The bottom controls are chained leftward from the list button with 2-pixel gaps. Each
        ' Left uses the previous control's Left, so these lines must keep this order.
        OpzioniListino_combo.Top = Tipo_Listino_Go.Top + 3
        OpzioniListino_combo.Left = Tipo_Listino_Go.Left - OpzioniListino_combo.Width
        Us_Round.Top = Tipo_Listino_Go.Top
        Us_Round_txt.Top = Us_Round.Top
        Us_Round_txt.Left = OpzioniListino_combo.Left - Us_Round_txt.Width - 2
        Us_Round.Left = Us_Round_txt.Left - Us_Round.Width - 2

        ' The filter box sits just right of btn_Prev, near the grid's top.
        txtFiltro.Top = Agente_DataGridView1.Top + 2
        txtFiltro.Left = btn_Prev.Left + btn_Prev.Width + 4

        ' btn_Next is placed below btnCommit, using btnCommit's height plus a fixed offset from
        ' the grid's top.
        btn_Next.Top = Agente_DataGridView1.Top + 40 + btnCommit.Height + 4
        btn_Next.Left = btnCommit.Left + 4

    End Sub

    ''' <summary>
    ''' Responsabile evento click button5
    ''' 
    ''' Conferma le modifiche al listino
    ''' </summary>
    Private Sub OnCommitClick(sender As Object, e As EventArgs)
        ' An empty grid skips the save and reload, but the status update and IsPrinting below
        ' still run.
        If Agente_DataGridView1.Rows.Count > 0 Then
            ' ChangeTable rows belonging to the current list type are removed before the grid is
            ' copied in. The loop runs backwards so removed rows do not shift the indices still to
            ' be visited.
            For var As Integer = ChangeTable.Rows.Count - 1 To 0 Step -1
                If ChangeTable.Rows(var)(StringDecoder.Decode(-413568228)) = ComboBoxTipo_Listino.Text Then
                    ChangeTable.Rows(var).Delete()
                End If
            Next

            PendingFilter = Numer_txt.Value
            ' After the grid's contents are written into ChangeTable, the grid is cleared and the
            ' pending-changes flag reset.
            ActivationState.FillTableFromGrid(Agente_DataGridView1, ChangeTable, True)
            Agente_DataGridView1.Rows.Clear()
            HasPendingChanges = False

            ' The grid is hidden while it is refilled from DetailTable.
            Agente_DataGridView1.Visible = False
            Us_Round_txt.Visible = False
            Us_Round.Visible = False
            ActivationState.FillGridFromTable(DetailTable, Agente_DataGridView1)
            Agente_DataGridView1.Visible = True
            lblStato.Text = "FINITO"

            ComboBoxTipo_Listino.Visible = False
            ' The XML file at MainForm2.CurrentFilePath is loaded into the grid after the table
            ' fill, and only then is the unsaved-changes flag cleared.
            ActivationState.LoadGridFromXml(Agente_DataGridView1, MainForm2.CurrentFilePath)
            AppContext.Forms.MainForm2.HasUnsavedChanges = False
        End If
        ' These run on every commit, even with an empty grid.
        MainForm2.StatusText = "Si"
        ActivationState.ApplyActivationState(MainForm2.StatusText)
        IsPrinting = True
    End Sub

    Private Sub OnPlaceholderClick(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Allinea la visibilità dei controlli di arrotondamento a quella della combobox
    ''' </summary>
    Private Sub OnSyncVisibility(sender As Object, e As EventArgs)
        ' Keeps the rounding button, its text box and the numeric box shown or hidden with the
        ' list-type combo.
        Us_Round.Visible = ComboBoxTipo_Listino.Visible
        Us_Round_txt.Visible = ComboBoxTipo_Listino.Visible
        Numer_txt.Visible = ComboBoxTipo_Listino.Visible
    End Sub

    ''' <summary>
    ''' Responsabile evento click button6
    ''' 
    ''' Elimina modifiche al listino
    ''' </summary>
    Private Sub OnCancelClick(sender As Object, e As EventArgs)
        ' Discards the grid rows without writing anything to ChangeTable.
        Agente_DataGridView1.Rows.Clear()
        HasPendingChanges = False
        ' In add-record mode, DefaultHeader is decremented by one.
        If MainForm2.IsAddingRecord Then
            DefaultHeader -= 1
        End If
        Agente_DataGridView1.Visible = False
        Us_Round_txt.Visible = False
        Us_Round.Visible = False
        ' Reloads from DetailTable only: unlike commit, there is no XML reload and the
        ' unsaved-changes flag is left alone.
        ActivationState.FillGridFromTable(DetailTable, Agente_DataGridView1)
        Agente_DataGridView1.Visible = True
        lblStato.Text = "FINITO"
        ComboBoxTipo_Listino.Visible = False
        MainForm2.StatusText = "Si"
        ActivationState.ApplyActivationState(MainForm2.StatusText)
    End Sub

    ''' <summary>
    ''' Apri finestra per aumentare Listino
    ''' </summary>
    Private Sub OnNewRecordClick(sender As Object, e As EventArgs)
        ' RowLabels is refreshed each time the panel opens, and the recalculation handlers index
        ' it with ComboListini's number.
        RowLabels = ActivationState.Elenco_Listini()
        PanelAumento.Visible = True
        LblAumento.Text = "Aumenta listino corrente:"
        ' The preview starts at 0 and CalcMode is set to "Aumenta".
        TxtRisultato.Text = 0
        CalcMode = "Aumenta"
        GroupNuovo.Visible = False
        GroupAumento.Visible = True
        ' The increase group takes the edit group's place, and the two buttons sit 10 pixels below
        ' it.
        GroupAumento.Top = GroupModifica.Top
        GroupModifica.Visible = False
        BtnConferma.Top = GroupAumento.Top + GroupAumento.Height + 10
        BtnAnnullaAumento.Top = BtnConferma.Top
        ' Confirm starts disabled when the panel opens.
        BtnConferma.Enabled = False
        ComboListini.Focus()
    End Sub

    ''' <summary>
    ''' Alla pressione di un tasto calcola in automatico l'anteprima dell'aumento nell'apposita textbox
    ''' </summary>
    Private Sub RecalculateOnKeyPress(sender As Object, e As KeyPressEventArgs)
        If IsNumeric(sender) = False Then
            sender = 0
        End If
        Try
            ' A non-integer combo text or an index outside RowLabels throws and ends in the Catch.
            Dim percentauy As Double = RowLabels(CInt(ComboListini.Text))

            ' The text "percent*f1*f2*f3" is built, and commas are turned into dots so
            ' decimal-comma input parses. For example 10, "1,5", "2", "1" give "10*1.5*2*1" = 30.
            ' The percentage's own ToString comma is converted too.
            Dim Formolina As New NCalc.Expression(Replace(percentauy.ToString & "*" & TxtFattore1.Text & "*" & TxtFattore2.Text & "*" & TxtFattore3.Text, ",", ".",,, CompareMethod.Binary))
            ' The result is rounded to two decimals. Any exception from the index, the parse or
            ' the evaluation shows "ERRORE" instead.
            TxtRisultato.Text = Math.Round(Formolina.Evaluate, 2)
        Catch
            TxtRisultato.Text = "ERRORE"
        End Try

    End Sub

    ''' <summary>
    ''' Responsabile evento changed txt2
    ''' 
    ''' Alla modifica del % da aumentare nell'apposita finestra aumento calcola in automatico l'anteprima nell'apposita textbox
    ''' </summary>
    Private Sub RecalculateAmountOnTextChange(sender As Object, e As EventArgs)
        If IsNumeric(sender) = False Then
            sender = 0
        End If
        Try
            ' Same calculation as RecalculateOnKeyPress; all four handlers must be changed
            ' together.
            Dim percentauy As Double = RowLabels(CInt(ComboListini.Text))

            Dim Formolina As New NCalc.Expression(Replace(percentauy.ToString & "*" & TxtFattore1.Text & "*" & TxtFattore2.Text & "*" & TxtFattore3.Text, ",", ".",,, CompareMethod.Binary))
            TxtRisultato.Text = Math.Round(Formolina.Evaluate, 2)
        Catch
            TxtRisultato.Text = "ERRORE"
        End Try
    End Sub

    ''' <summary>
    ''' Responsabile evento changed txt3
    ''' 
    ''' Alla modifica del % da aumentare nell'apposita finestra aumento calcola in automatico l'anteprima nell'apposita textbox
    ''' </summary>
    Private Sub RecalculateAmountOnValidate(sender As Object, e As EventArgs)
        If IsNumeric(sender) = False Then
            sender = 0
        End If
        Try
            ' Same calculation as RecalculateOnKeyPress; all four handlers must be changed
            ' together.
            Dim percentauy As Double = RowLabels(CInt(ComboListini.Text))

            Dim Formolina As New NCalc.Expression(Replace(percentauy.ToString & "*" & TxtFattore1.Text & "*" & TxtFattore2.Text & "*" & TxtFattore3.Text, ",", ".",,, CompareMethod.Binary))
            TxtRisultato.Text = Math.Round(Formolina.Evaluate, 2)
        Catch
            TxtRisultato.Text = "ERRORE"
        End Try
    End Sub

    ''' <summary>
    ''' Responsabile evento draw item
    ''' 
    ''' Per disegnare la combobox
    ''' </summary>
    Private Sub DrawRowNumber(sender As Object, e As DrawItemEventArgs) Handles DegreeLavoro.DrawItem
        ' DrawItem passes index −1 when there is no item to draw, so those calls draw nothing.
        If e.Index >= 0 Then
            Dim sf As New StringFormat()
            sf.Alignment = StringAlignment.Center
            ' Each item's text is drawn in black, centred in its bounds. The sender is read
            ' late-bound, so it must expose Items. Using disposes the StringFormat after each
            ' draw.
            Using sf
                e.Graphics.DrawString(sender.Items(e.Index).ToString(), e.Font, Brushes.Black, e.Bounds, sf)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Alla modifica del % da aumentare nell'apposita finestra aumento calcola in automatico l'anteprima nell'apposita textbox
    ''' </summary>
    Private Sub RecalculateAmountOnCommit(sender As Object, e As EventArgs)
        If IsNumeric(sender) = False Then
            sender = 0
        End If
        Try
            ' Same calculation as RecalculateOnKeyPress; all four handlers must be changed
            ' together.
            Dim percentauy As Double = RowLabels(CInt(ComboListini.Text))

            Dim Formolina As New NCalc.Expression(Replace(percentauy.ToString & "*" & TxtFattore1.Text & "*" & TxtFattore2.Text & "*" & TxtFattore3.Text, ",", ".",,, CompareMethod.Binary))
            TxtRisultato.Text = Math.Round(Formolina.Evaluate, 2)
        Catch
            TxtRisultato.Text = "ERRORE"
        End Try
    End Sub

End Class
