' Sets up rows of the dgvVOCI grid as they are added, deciding per row type which cells are
' read-only, which values are cleared, copied from the row above or reformatted, and which
' background colours apply. DIVISIONE, CATEGORIA, VOCE, FIGURA, COMMENTO and FREE rows each get
' their own set of cell rules, and then every handled row gets the same QuantVoce styling and,
' when changes are pending, the ID_ANALISI and ID_PERCORSO_GRUPPO stamps. When MainForm2.FlagTempo
' is set, each branch writes a start entry, an end entry and the elapsed milliseconds through
' ActivationState.WriteLogEntry. FIGURA rows read their values from the row above, so that row
' must already be filled in when the handler runs.
Partial Public NotInheritable Class GridEditorForm
    Inherits System.Windows.Forms.Form

#Region "*********************** SETUP FORM ***************************"


    ''' <summary>
    ''' Only the single row at e.RowIndex is formatted, chosen by its TipoRiga value. The list-empty
    ''' controls at the end are refreshed on every call.
    ''' </summary>
    ' Not joined to Box2.RowsAdded: it reads the VociCol columns, which the grid lacks, so it threw on each row added.
    Private Sub HandleRowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
        If Not (IsAdminMode And Not IsAdminMode) Then
            ' Holds the elapsed time in milliseconds for the timing log; it starts at 0 and is
            ' written only inside the FlagTempo blocks.
            Dim milliSecondsElapsed As Long = Nothing
            ' Start time for the timing log. It is set only when FlagTempo is on, and it is read
            ' only under that same flag.
            Dim Inizio As Date
            If MainForm2.FlagTempo Then ActivationState.WriteLogEntry("Inizio DataGridViewRowsAdded")

            ' Skips the grid's new-row placeholder, so only rows that hold data get these rules.
            If e.RowIndex >= 0 And Not (dgvVOCI.Rows(e.RowIndex).IsNewRow) Then
                ' UCase makes the TipoRiga match case-insensitive. A row whose type matches none
                ' of the six names skips every branch but still gets the shared QuantVoce styling
                ' and ID stamping further down.
                If UCase(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.TipoRiga).Value) = "DIVISIONE" Then
                    If MainForm2.FlagTempo Then
                        ' Only the DIVISIONE branch also logs the text of tbGRUPPO next to its
                        ' start marker.
                        Inizio = DateTime.Now : ActivationState.WriteLogEntry("DIVISIONE")
                        ActivationState.WriteLogEntry(F1.tbGRUPPO.Text)
                    End If

                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.IncidManodOpere).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).ReadOnly = True
                    ' Turns a numeric LavorPerc text into a Double, so the formatting below works
                    ' on a number rather than on the raw text.
                    If IsNumeric(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value) Then dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = CDbl(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value)
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.UnMisura).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloFiglia).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantDistinta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Quantita).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloVoceRipetuta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ReadOnly = True
                    ' Replaces the ImportoVoce cell with a checkbox cell on DIVISIONE rows only,
                    ' whatever cell type the column normally uses. The cell then starts unchecked.
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoVoce) = New DataGridViewCheckBoxCell
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoVoce).Value = False
                    ' These two controls are set to opposite states, and each DIVISIONE row added
                    ' sets them again, so the last DIVISIONE row handled decides which one is
                    ' enabled.
                    If dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Indice).Value = String.Empty Then
                        btnAPro.Enabled = False : tsbAPro.Enabled = True
                        ' A non-numeric LavorPerc falls back to "0,00" before formatting, so
                        ' FormatCurrency always gets a value it can convert.
                        If Not IsNumeric(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value) Then dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = "0,00"
                        ' Shows LavorPerc as currency text with two decimals in the current
                        ' culture. For example, a value of 3 becomes a culture-formatted "3,00"
                        ' with the currency symbol.
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = FormatCurrency(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value, 2)
                    Else
                        btnAPro.Enabled = True : tsbAPro.Enabled = False
                        ' The part of Indice before the "**********" marker is read as a
                        ' percentage number. That text must convert with CDbl, or the conversion
                        ' throws.
                        Dim Startpro As String = dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Indice).Value
                        If dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Indice).Value.Contains("**********") Then Startpro = Split(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Indice).Value, "**********")(0)
                        ' Divides by 100 because FormatPercent multiplies by 100. For example, an
                        ' Indice of "25" gives 0.25, which shows as 25.0 with a percent sign, with
                        ' one decimal in current-culture form.
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = FormatPercent(CDbl(Startpro) / 100, 1)
                    End If
                    If MainForm2.FlagTempo Then
                        ActivationState.WriteLogEntry("Fine DIVISIONE")
                        Dim Fine As TimeSpan = (DateTime.Now - Inizio) : milliSecondsElapsed = CLng(Fine.TotalMilliseconds) : ActivationState.WriteLogEntry("con la Data e la Figura:" & milliSecondsElapsed.ToString)
                    End If

                    ' Row-level default background: cell-level styles set further down still
                    ' override it for QuantVoce and ImportoVoce.
                    dgvVOCI.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGray
                ElseIf UCase(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.TipoRiga).Value) = "CATEGORIA" Then
                    If MainForm2.FlagTempo Then
                        Inizio = DateTime.Now : ActivationState.WriteLogEntry("CATEGORIA")
                    End If

                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.IncidManodOpere).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).ReadOnly = True
                    ' Like DIVISIONE, a numeric LavorPerc is first converted to Double, but this
                    ' branch clears the value later anyway.
                    If IsNumeric(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value) Then dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = CDbl(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value)
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantDistinta).ReadOnly = True
                    ' A blank QuantDistinta is left untouched. A filled one is cleared when the
                    ' row has an Indice, and otherwise reformatted with FormatNumber using the
                    ' regional default number of decimals.
                    If dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantDistinta).Value <> String.Empty Then
                        If dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Indice).Value <> String.Empty Then
                            dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantDistinta).Value = String.Empty
                        Else
                            dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantDistinta).Value = FormatNumber(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantDistinta).Value)
                        End If
                    End If
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Quantita).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).ReadOnly = True
                    ' ImportoDistinta is formatted as currency when the row has an Indice, and as
                    ' a plain number when it does not. A blank cell is left as it is.
                    If dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).Value <> String.Empty Then
                        If dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Indice).Value <> String.Empty Then
                            dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).Value = FormatCurrency(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).Value)
                        Else
                            dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).Value = FormatNumber(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).Value)
                        End If
                    End If
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.UnMisura).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloFiglia).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloVoceRipetuta).ReadOnly = True
                    ' Quantita has to hold a value that CDbl can convert, because this line
                    ' converts it with no check first.
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Quantita).Value = CDbl(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Quantita).Value)
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneartFiglia).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoVoce).Value = DBNull.Value
                    ' Called with this row's index after ImportoVoce and DescrizioneCategoria have
                    ' been cleared, but before IncidManodOpere and LavorPerc are blanked.
                    SumRowsAndUpdateTotal(e.RowIndex)
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.IncidManodOpere).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = String.Empty
                    ' CATEGORIA rows that have an Indice show the same "**********" marker in
                    ' LavorPerc that DIVISIONE rows strip from their Indice text.
                    If Not (dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Indice).Value = String.Empty) Then dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = "**********"
                    If MainForm2.FlagTempo Then
                        ActivationState.WriteLogEntry("Fine CATEGORIA")
                        Dim Fine As TimeSpan = (DateTime.Now - Inizio) : milliSecondsElapsed = CLng(Fine.TotalMilliseconds) : ActivationState.WriteLogEntry("con la Data e la Figura:" & milliSecondsElapsed.ToString)
                    End If

                ElseIf UCase(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.TipoRiga).Value) = "VOCE" Then
                    If MainForm2.FlagTempo Then
                        Inizio = DateTime.Now : ActivationState.WriteLogEntry("VOCE")
                    End If
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ReadOnly = True
                    ' VOCE rows always show IMPORT_EXPORT.Titolo in DescrizioneCategoria, with
                    ' ToolTip1 as its tooltip. FIGURA, COMMENTO and FREE rows show it only when
                    ' they are the last row.
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).Value = IMPORT_EXPORT.Titolo
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ToolTipText = ToolTip1
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneartFiglia).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.IncidManodOpere).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.IncidManodOpere).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.UnMisura).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloFiglia).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantDistinta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Quantita).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloVoceRipetuta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoVoce).Value = DBNull.Value
                    ' Clears QuantVoce, ToolTipquant and StatoVoce, so the shared block below
                    ' gives this row an empty QuantVoce tooltip.
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantVoce).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ToolTipquant).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.StatoVoce).Value = String.Empty
                    If MainForm2.FlagTempo Then
                        ActivationState.WriteLogEntry("Fine VOCE")
                        Dim Fine As TimeSpan = (DateTime.Now - Inizio) : milliSecondsElapsed = CLng(Fine.TotalMilliseconds) : ActivationState.WriteLogEntry("con la Data e la Figura:" & milliSecondsElapsed.ToString)
                    End If
                ElseIf UCase(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.TipoRiga).Value) = "FIGURA" Then
                    If MainForm2.FlagTempo Then
                        Inizio = DateTime.Now : ActivationState.WriteLogEntry("FIGURA")
                    End If
                    'Copio le cose Ripetute
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Livello1).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.Livello1).Value
                    ' These values come from the row at e.RowIndex - 1, so a FIGURA row cannot be
                    ' the first row. It also takes Id_Riga, OldId_Riga, Permission and the other
                    ' identity fields of the row above, while NuovoPrezzo, LavorPerc and the
                    ' quantity cells are blanked.
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Livello2).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.Livello2).Value
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Indice).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.Indice).Value
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.NuovoPrezzo).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.PrezzoSic).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.PrezzoSic).Value
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.StatoVoce).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.StatoVoce).Value
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Id_Riga).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.Id_Riga).Value
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Change).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.Change).Value
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.NewCodice).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.NewCodice).Value
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Permission).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.Permission).Value
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantVoce).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ToolTipquant).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Cod_art_Fillia).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.Cod_art_Fillia).Value
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.OldId_Riga).Value = dgvVOCI.Rows(e.RowIndex - 1).Cells(VociCol.OldId_Riga).Value
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoVoce).Value = DBNull.Value

                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ReadOnly = True
                    ' The title and tooltip are set only when this is the last row and
                    ' MainForm2.IsFileOpened is False. In every other case DescrizioneCategoria is
                    ' cleared.
                    If e.RowIndex = dgvVOCI.Rows.Count - 1 And Not MainForm2.IsFileOpened Then
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).Value = IMPORT_EXPORT.Titolo
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ToolTipText = ToolTip1
                    Else
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).Value = String.Empty
                    End If
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneartFiglia).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.UnMisura).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloFiglia).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloVoceRipetuta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantDistinta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Quantita).ReadOnly = True
                    If MainForm2.FlagTempo Then
                        ActivationState.WriteLogEntry("Fine FIGURA")
                        Dim Fine As TimeSpan = (DateTime.Now - Inizio) : milliSecondsElapsed = CLng(Fine.TotalMilliseconds) : ActivationState.WriteLogEntry("con la Data e la Figura:" & milliSecondsElapsed.ToString)
                    End If
                ElseIf UCase(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.TipoRiga).Value) = "COMMENTO" Then
                    If MainForm2.FlagTempo Then
                        Inizio = DateTime.Now : ActivationState.WriteLogEntry("COMMENTO")
                    End If
                    ' COMMENTO rows clear every identity and price cell instead of copying them
                    ' from the row above. StatoVoce is set to "0,00" rather than left blank.
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Livello1).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Livello2).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Indice).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.NuovoPrezzo).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.PrezzoSic).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.StatoVoce).Value = "0,00"
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Id_Riga).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Change).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.NewCodice).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Permission).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantVoce).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ToolTipquant).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Cod_art_Fillia).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.OldId_Riga).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoVoce).Value = DBNull.Value

                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ReadOnly = True
                    If e.RowIndex = dgvVOCI.Rows.Count - 1 And Not MainForm2.IsFileOpened Then
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).Value = IMPORT_EXPORT.Titolo
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ToolTipText = ToolTip1
                    Else
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).Value = String.Empty
                    End If

                    ' This is the only branch that leaves DescrizioneartFiglia editable, so
                    ' comment text can be typed there.
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneartFiglia).ReadOnly = False
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.UnMisura).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloFiglia).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloVoceRipetuta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantDistinta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Quantita).ReadOnly = True
                    If MainForm2.FlagTempo Then
                        ActivationState.WriteLogEntry("Fine COMMENTO")
                        Dim Fine As TimeSpan = (DateTime.Now - Inizio) : milliSecondsElapsed = CLng(Fine.TotalMilliseconds) : ActivationState.WriteLogEntry("con la Data e la Figura:" & milliSecondsElapsed.ToString)
                    End If
                ElseIf UCase(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.TipoRiga).Value) = "FREE" Then
                    If MainForm2.FlagTempo Then
                        Inizio = DateTime.Now : ActivationState.WriteLogEntry("FREE")
                    End If
                    ' Same clearing as COMMENTO, except that ToolTipquant is not cleared, so the
                    ' QuantVoce tooltip set below keeps whatever value the row already held.
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Livello1).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Livello2).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Indice).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.NuovoPrezzo).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.LavorPerc).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.PrezzoSic).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.StatoVoce).Value = "0,00"
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Id_Riga).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Change).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.NewCodice).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Permission).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantVoce).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Cod_art_Fillia).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.OldId_Riga).Value = String.Empty
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoVoce).Value = DBNull.Value

                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ReadOnly = True
                    If e.RowIndex = dgvVOCI.Rows.Count - 1 And Not MainForm2.IsFileOpened Then
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).Value = IMPORT_EXPORT.Titolo
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).ToolTipText = ToolTip1
                    Else
                        dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneCategoria).Value = String.Empty
                    End If
                    ' Unlike COMMENTO, DescrizioneartFiglia stays read-only on FREE rows.
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneartFiglia).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoDistinta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.UnMisura).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloFiglia).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.CodiceArticoloVoceRipetuta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantDistinta).ReadOnly = True
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.Quantita).ReadOnly = True
                    If MainForm2.FlagTempo Then
                        ActivationState.WriteLogEntry("Fine FREE")
                        Dim Fine As TimeSpan = (DateTime.Now - Inizio) : milliSecondsElapsed = CLng(Fine.TotalMilliseconds) : ActivationState.WriteLogEntry("con la Data e la Figura:" & milliSecondsElapsed.ToString)
                    End If
                End If
                ' Runs for every handled row, whatever its type: QuantVoce takes its tooltip from
                ' the ToolTipquant cell and is always made read-only.
                dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantVoce).Style.BackColor = dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneartFiglia).Style.BackColor
                dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantVoce).ToolTipText = dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ToolTipquant).Value
                dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantVoce).ReadOnly = True

                ' Cell styles override the row's DefaultCellStyle, so on DIVISIONE rows these two
                ' cells show dgvListCAT's background instead of the light gray set on the row. On
                ' other rows they follow the DescrizioneartFiglia cell's background.
                If UCase(dgvVOCI.Rows(e.RowIndex).Cells(VociCol.TipoRiga).Value) = "DIVISIONE" Then
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoVoce).Style.BackColor = dgvListCAT.BackColor
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantVoce).Style.BackColor = dgvListCAT.BackColor
                Else
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ImportoVoce).Style.BackColor = dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneartFiglia).Style.BackColor
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.QuantVoce).Style.BackColor = dgvVOCI.Rows(e.RowIndex).Cells(VociCol.DescrizioneartFiglia).Style.BackColor
                End If

                ' While HasPendingChanges is True, each added row is stamped with DefaultHeader
                ' and the current IDGruppo value as text. Rows added at other times keep whatever
                ' these two cells already held.
                If HasPendingChanges Then
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ID_ANALISI).Value = DefaultHeader
                    dgvVOCI.Rows(e.RowIndex).Cells(VociCol.ID_PERCORSO_GRUPPO).Value = IDGruppo.Value.ToString
                End If

            End If

        End If

        ' This block sits outside the row checks, so it also runs for the placeholder row and for
        ' unmatched types.
        If dgvVOCI.Rows.Count = 0 Then
            lblNOElement.Visible = True
            tsbCancellaVoce.Enabled = False
            btnRemoveVoce.Visible = False
        Else
            lblNOElement.Visible = False
            tsbCancellaVoce.Enabled = True
            ' The grid's remove button is shown only when ActivationState.IsComputo() returns 0.
            ' The toolbar delete button is enabled whenever any row exists.
            If ActivationState.IsComputo() = 0 Then
                btnRemoveVoce.Visible = True
            Else
                btnRemoveVoce.Visible = False
            End If
        End If
    End Sub


#End Region
End Class
