' Event handlers for the allocation grid DtgPrgwDettFascia: a context-menu action recomputes group
' totals, and the confirm, refresh, cancel and closing handlers export or discard the result.
' AllocatePercentages sets AppContext.Forms.MainForm2.RefreshRequested to mark an export as
' pending. Confirm and closing read that flag to decide whether to call ExportRows, then clear it.
' Closing re-enables PriceListForm and resets OpenedState to 0. After each export
' GridEditorForm.IsFilterActive is set from whether MainTable still has rows.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms
Imports Microsoft.VisualBasic.CompilerServices

Partial Public NotInheritable Class AllocationForm
    Inherits Form

#Region "Metodi "

    ''' <summary>
    ''' Salva i dati se ci sono modifiche in sospeso, riabilita la form chiamante e chiude le form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ConfirmButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ' Any exception shows a message, writes a log entry and passes the same text to
        ' ErrorLogger.MandaEmail. A failure before Me.Close leaves this form open.
        Try
            ' The export runs only when a change was flagged. The flag is cleared before Me.Close
            ' so the FormClosing handler, raised by that call, does not ask to save again.
            If AppContext.Forms.MainForm2.RefreshRequested Then
                ExportRows()
                AppContext.Forms.MainForm2.RefreshRequested = False
            End If
            AppContext.Forms.PriceListForm.Enabled = True
            AppContext.Forms.MainForm2.OpenedState = 0
            ' ErrorCount is reset so the closing handler's check (ErrorCount = 1) lets the status
            ' update run.
            GridEditorForm.ErrorCount = 0
            ' IsFilterActive follows MainTable after the export: any rows give True, zero rows
            ' give False.
            If GridEditorForm.MainTable.Rows.Count > 0 Then
                GridEditorForm.IsFilterActive = True
            Else
                GridEditorForm.IsFilterActive = False
            End If

            ' Close raises HandleFormClosing before ImportForm is closed on the next line.
            Me.Close()
            AppContext.Forms.ImportForm.Close()

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413539450))
            Dim strMsgErr As String = StringDecoder.Decode(-413539450) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(strMsgErr)
            ErrorLogger.MandaEmail(strMsgErr, True)
        End Try
    End Sub

    ''' <summary>
    ''' Salva i dati e aggiorna lo stato della tabella principale
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HandleRefreshClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' Exports without checking or clearing RefreshRequested, so a later close can still prompt
        ' to save.
        Try
            ExportRows()
            If GridEditorForm.MainTable.Rows.Count > 0 Then
                GridEditorForm.IsFilterActive = True
            Else
                GridEditorForm.IsFilterActive = False
            End If

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413539450))
            Dim strMsgErr As String = StringDecoder.Decode(-413539450) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(strMsgErr)
            ErrorLogger.MandaEmail(strMsgErr, True)
        End Try
    End Sub

    ''' <summary>
    ''' Funzione che restituisce il numero di righe della griglia
    ''' Conta le righe con lo stesso valore cercato
    ''' </summary>
    ''' <param name="e">valore cercato</param>
    ''' <param name="as">conteggio iniziale</param>
    ''' <remarks></remarks>
    Public Function CountRowsMatching(ByVal e As Integer, ByVal [as] As Integer)

        ' Late-bound rows (Object) let the cell access below compile. With no declared return type
        ' the count comes back as Object.
        Dim value_quantita As Object
        Dim riga_importati As Integer = [as]

        ' Starts from [as] and adds one per row whose group cell is non-empty and numerically
        ' equals e. Example: [as]=2 and three rows holding 5, with e=5, gives 5. Empty or Nothing
        ' cells are skipped. Non-numeric text makes CDbl throw to the caller, since there is no
        ' handler here.
        For Each value_quantita In DtgPrgwDettFascia.Rows
            If value_quantita.Cells(StringDecoder.Decode(-413583929)).Value IsNot Nothing AndAlso value_quantita.Cells(StringDecoder.Decode(-413583929)).Value.ToString() <> String.Empty AndAlso CDbl(value_quantita.Cells(StringDecoder.Decode(-413583929)).Value.ToString()) = e Then
                riga_importati = riga_importati + 1
            End If
        Next
        Return riga_importati

    End Function

    ''' <summary>
    ''' Ripartisce le quantità del gruppo della riga corrente e ricalcola gli importi
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AllocatePercentages(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem.Click
        ' Rows are held as Object so their Cells are reached through late binding.
        Dim riga As Object
        Dim currentRow As Integer
        Dim somma As Double
        Dim rigaInterna As Object
        Dim percentuale As Double
        Dim indice As Integer
        ' A missing CurrentCell or any late-bound failure below ends up in the Catch, which only
        ' reports and logs.
        Try

            'Definire la Riga su cui ci si trovi al momento del click
            currentRow = DtgPrgwDettFascia.CurrentCell.RowIndex

            ' The row-type cell of the current row is passed to a Strings function named by a
            ' decoded string. An empty result, or one equal to a decoded value, only shows a
            ' message and leaves the grid untouched.
            If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {DtgPrgwDettFascia.Rows(currentRow).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing) = String.Empty Or NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {DtgPrgwDettFascia.Rows(currentRow).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413575853) Then
                MsgBox(StringDecoder.Decode(-413539354), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
            Else
                ' ChangesPending is set before the user answers. With AutoSaveEnabled, the grid
                ' rows are saved and the items persisted even if the answer is No.
                AppContext.Forms.MainForm2.ChangesPending = True
                If AppContext.Forms.MainForm2.AutoSaveEnabled Then
                    SaveGridRows()
                    ActivationState.PersistItems()
                End If
                If MsgBox(StringDecoder.Decode(-413539570), MsgBoxStyle.YesNo, StringDecoder.Decode(-413574431)) = MsgBoxResult.Yes Then
                    ' And does not short-circuit, so both late-bound checks run even when
                    ' currentRow <= 1. After the removal, index currentRow refers to the row that
                    ' moved up into it.
                    If currentRow > 1 And NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {DtgPrgwDettFascia.Rows(currentRow).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing) <> StringDecoder.Decode(-413575853) And NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {DtgPrgwDettFascia.Rows(currentRow).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing) <> StringDecoder.Decode(-413579115) Then
                        DtgPrgwDettFascia.Rows.Remove(DtgPrgwDettFascia.CurrentRow)
                    End If
                    Dim trovato As Boolean
                    ' Scans forward from currentRow, skipping rows of one decoded type. The first
                    ' other row ends the scan: if it has a second decoded type, trovato stays
                    ' False; otherwise trovato becomes True.
                    If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {DtgPrgwDettFascia.Rows(currentRow).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413579115) Then
                        trovato = False
                        indice = currentRow
                        While Not trovato AndAlso indice + 1 < DtgPrgwDettFascia.Rows.Count
                            indice = indice + 1
                            If Not NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {DtgPrgwDettFascia.Rows(indice).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413575869) Then
                                If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {DtgPrgwDettFascia.Rows(indice).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413575833) Then
                                    Exit While
                                End If
                                trovato = True
                            End If
                        End While
                        If trovato Then
                            ' The row at currentRow is removed, and when currentRow > 1 the next
                            ' row, now shifted into the same index, is removed too. The last row
                            ' then gets a decoded value and tooltip.
                            DtgPrgwDettFascia.Rows.Remove(DtgPrgwDettFascia.Rows(currentRow))
                            If currentRow > 1 Then
                                DtgPrgwDettFascia.Rows.Remove(DtgPrgwDettFascia.Rows(currentRow))
                            End If
                            DtgPrgwDettFascia.Rows(DtgPrgwDettFascia.Rows.Count - 1).Cells(StringDecoder.Decode(-413583877)).Value = StringDecoder.Decode(-413567241)
                            DtgPrgwDettFascia.Rows(DtgPrgwDettFascia.Rows.Count - 1).Cells(StringDecoder.Decode(-413583877)).ToolTipText = StringDecoder.Decode(-413539864)
                        Else
                            ' No qualifying row was found, so only a message is shown and nothing
                            ' is removed.
                            MsgBox(StringDecoder.Decode(-413545577), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                        End If
                    End If
                    somma = 0
                    ' Removals can leave currentRow one past the end. Example: 5 rows remain and
                    ' currentRow is 5, so it becomes 4.
                    If currentRow >= DtgPrgwDettFascia.Rows.Count Then
                        currentRow = currentRow - 1
                    End If
                    Dim valore As Double
                    ' The group comes from the row now at currentRow; CInt rounds a fractional
                    ' value.
                    Dim gruppo As Integer = CInt(DtgPrgwDettFascia.Rows(currentRow).Cells(StringDecoder.Decode(-413583929)).Value)
                    For Each riga In DtgPrgwDettFascia.Rows
                        If riga.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                            ' The text boxes are read again for each summary row. Invalid input
                            ' becomes valore 0 or percentuale 100, and the box is cleared.
                            If IsNumeric(TxtValore.Text) Then
                                valore = CDbl(TxtValore.Text)
                            Else
                                valore = 0
                                TxtValore.Text = String.Empty
                            End If
                            If IsNumeric(Trim(Replace(TxtPercentuale.Text, StringDecoder.Decode(-413579079), String.Empty))) Then
                                percentuale = CDbl(Trim(Replace(TxtPercentuale.Text, StringDecoder.Decode(-413579079), String.Empty)))
                            Else
                                percentuale = 100
                                TxtPercentuale.Text = String.Empty
                            End If
                            If riga.Cells(StringDecoder.Decode(-413583929)).Value = gruppo Then
                                ' The inner pass sums the quantity column over rows of the other
                                ' decoded type in the same group, writing 0 into empty quantity
                                ' cells. BtnConferma is enabled as soon as any row of that type
                                ' exists, in any group.
                                For Each rigaInterna In DtgPrgwDettFascia.Rows
                                    If rigaInterna.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833) Then
                                        BtnConferma.Enabled = True
                                        If rigaInterna.Cells(StringDecoder.Decode(-413583929)).Value = gruppo Then
                                            If rigaInterna.Cells(StringDecoder.Decode(-413584056)).Value Is Nothing OrElse rigaInterna.Cells(StringDecoder.Decode(-413584056)).Value.ToString() = String.Empty Then
                                                rigaInterna.Cells(StringDecoder.Decode(-413584056)).Value = 0
                                            End If
                                            somma = rigaInterna.Cells(StringDecoder.Decode(-413584056)).Value + somma
                                        End If
                                    End If
                                Next
                                ' Example: detail quantities 3 and 7 in the group give somma 10 on
                                ' the summary row.
                                riga.Cells(StringDecoder.Decode(-413584056)).Value = somma
                                ' When percentuale equals a decoded constant, the amount is somma
                                ' * valore. Otherwise it is somma * percentuale / 100, so 10 * 20
                                ' / 100 = 2. The next column divides that amount by another cell
                                ' of the same row.
                                If percentuale = CDbl(StringDecoder.Decode(-413539851)) Then
                                    riga.Cells(StringDecoder.Decode(-413575130)).Value = somma * valore
                                    riga.Cells(StringDecoder.Decode(-413575079)).Value = riga.Cells(StringDecoder.Decode(-413575130)).Value / riga.Cells(StringDecoder.Decode(-413575011)).Value
                                Else
                                    riga.Cells(StringDecoder.Decode(-413575130)).Value = somma * percentuale / 100
                                    riga.Cells(StringDecoder.Decode(-413575079)).Value = riga.Cells(StringDecoder.Decode(-413575130)).Value / riga.Cells(StringDecoder.Decode(-413575011)).Value
                                End If
                                ' A second total adds somma to an existing column, then applies
                                ' the same valore or percentage rule and the same division.
                                riga.Cells(StringDecoder.Decode(-413575044)).Value = riga.Cells(StringDecoder.Decode(-413574943)).Value + somma
                                If percentuale = CDbl(StringDecoder.Decode(-413539851)) Then
                                    riga.Cells(StringDecoder.Decode(-413575063)).Value = riga.Cells(StringDecoder.Decode(-413575044)).Value * valore
                                    riga.Cells(StringDecoder.Decode(-413574266)).Value = riga.Cells(StringDecoder.Decode(-413575063)).Value / riga.Cells(StringDecoder.Decode(-413575011)).Value
                                Else
                                    riga.Cells(StringDecoder.Decode(-413575063)).Value = riga.Cells(StringDecoder.Decode(-413575044)).Value * percentuale / 100
                                    riga.Cells(StringDecoder.Decode(-413574266)).Value = riga.Cells(StringDecoder.Decode(-413575063)).Value / riga.Cells(StringDecoder.Decode(-413575011)).Value
                                End If
                            End If
                        End If
                        ' somma is reset after every row, so each summary row sums only its own
                        ' group's details.
                        somma = 0
                    Next
                End If
                ' Set even when the user answered No, so the confirm and closing handlers treat an
                ' export as pending.
                AppContext.Forms.MainForm2.RefreshRequested = True
            End If

        Catch ex As Exception
            ' Same reporting path as the other handlers, with a different decoded message.
            MessageBox.Show(StringDecoder.Decode(-413539504))
            Dim strMsgErr As String = StringDecoder.Decode(-413539504) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(strMsgErr)
            ErrorLogger.MandaEmail(strMsgErr, True)
        End Try

    End Sub


    Private Sub CancelButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Close runs first and raises HandleFormClosing. RefreshRequested is not cleared here, so
        ' that handler may still ask to save.
        Me.Close()
        AppContext.Forms.PriceListForm.Enabled = True
        AppContext.Forms.MainForm2.OpenedState = 0
    End Sub


    '3895
    ''' <summary>
    ''' Evento in uscita dalla form che visualizza il messaggio di uscita
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When LoadedFlag converts to True, the whole closing logic is skipped.
        If Not CBool(AppContext.Forms.MainForm2.LoadedFlag) Then
            If AppContext.Forms.MainForm2.RefreshRequested = True Then
                ' Yes exports; on No the flag is still cleared below, so the pending changes are
                ' no longer marked.
                If MsgBox(StringDecoder.Decode(-413539373), MsgBoxStyle.YesNo, StringDecoder.Decode(-413574431)) = MsgBoxResult.Yes Then
                    ExportRows()
                End If
            End If
            AppContext.Forms.MainForm2.RefreshRequested = False
            AppContext.Forms.PriceListForm.Enabled = True
            AppContext.Forms.MainForm2.OpenedState = 0

            ' The status text is set and applied unless ErrorCount is exactly 1.
            ' ConfirmButtonClick resets it to 0 before closing, so this runs on confirm.
            If Not GridEditorForm.ErrorCount = 1 Then
                MainForm2.StatusText = StringDecoder.Decode(-413568259)
                ActivationState.ApplyActivationState(MainForm2.StatusText)
            End If
        End If
    End Sub

#End Region

End Class
