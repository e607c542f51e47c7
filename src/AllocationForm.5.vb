' Adds an allocation row to the datPrimaNotaVoci grid and keeps the derived amounts in the entry
' text boxes current. The save button dispatches on _isAddMode. In add mode, SaveRow2 inserts a
' "Conti" row above the current row, filled from that row and from the txc_ccg_ boxes. It then
' adds the new row's imponibile into percA and Utilizzato of rows with an empty Tabella and the
' same Num_riga, and recomputes their amounts. TextBox3 to TextBox6 turn yellow on entry; on
' leaving, they recompute txc_ccg_imponibile and txc_ccg_percentuale_valore.
' HideEditorAndEnableGrid closes the confirmation panel without inserting anything.
Partial Public NotInheritable Class AllocationForm
    Inherits Form

    Public Sub SaveRow2()

        Try

            ' When auto-save is on, the grid is persisted before the insert, so the saved rows do
            ' not include the row being added.
            If AppContext.GetInstance().GetState().AutoSaveEnabled Then
                SaveGridRows()
                ActivationState.Refresh()
            End If


            ' The confirmation panel closes and the grid is re-enabled before any value is read,
            ' so these steps also take effect when a later step fails.
            btn_conferma_nuova_riga_sopra.Enabled = True
            panRichiestaConferma.Visible = False
            datPrimaNotaVoci.Enabled = True

            ' valoreDare keeps a numeric cell rounded to two decimals, for example 1234.567
            ' becomes 1234.57. Otherwise it takes the text before the first "%", so "25%" gives
            ' 25, and it falls back to 0 when the cell is empty or only "%".
            Dim valoreDare As String
            Dim tabella As String = datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("Tabella").Value
            If IsNumeric(datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("ValoreDare").Value) Then
                valoreDare = Math.Round(CDbl(datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("ValoreDare").Value), 2)
            ElseIf (datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("ValoreDare").Value IsNot Nothing) And (datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("ValoreDare").Value <> "") And (datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("ValoreDare").Value <> String.Empty) And (datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("ValoreDare").Value <> "%") Then
                valoreDare = CDbl(Split(datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("ValoreDare").Value, "%")(0))
            Else
                valoreDare = 0
            End If

            ' percentuale is a string that defaults to 100 when percA is not numeric; the loop
            ' below compares it with "100" as text.
            Dim percentuale As String
            If IsNumeric(datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("percA").Value) Then
                percentuale = datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("percA").Value
            Else
                percentuale = 100
            End If

            Dim numeroFattura As String
            Dim dataFattura As String
            numeroFattura = datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("N_fat").Value
            dataFattura = datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("Data_fat").Value
            Dim imponibile As String = txc_ccg_imponibile.Text
            Dim contoDareRicavo As String = txc_ccg_conto_dare_ricavo.Text
            Dim contoAvereDareRicavo As String = txc_ccg_conto_avere_dare_ricavo.Text
            Dim contoDareIva As String = txc_ccg_conto_dare_iva.Text
            Dim contoDareCliente As String = txc_ccg_conto_dare_cliente.Text
            Dim contoAvereCliente As String = txc_ccg_conto_avere_cliente.Text

            Dim idRiga As Integer = 1
            ' Num_riga is read before the insert so that the new row shares the line number of the
            ' row it is placed above.
            Dim numRiga As Integer = datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("Num_riga").Value

            ' The starting value of 1 is replaced here by one more than what GetMaxValueForKey
            ' returns for "Conti" on this grid.
            idRiga = CInt(ActivationState.GetMaxValueForKey("Conti", datPrimaNotaVoci) + 1)
            Dim rowIndex As Integer = CurrentRowIndex
            ' Inserting at rowIndex puts the new empty row at that index and pushes the previously
            ' current row down to rowIndex + 1.
            datPrimaNotaVoci.Rows.Insert(rowIndex)
            datPrimaNotaVoci.Rows(rowIndex).Cells("Num_riga").Value = numRiga
            datPrimaNotaVoci.Rows(rowIndex).Cells("IdRigheDocumenti").Value = idRiga
            datPrimaNotaVoci.Rows(rowIndex).Cells("IsEditing").Value = String.Empty
            datPrimaNotaVoci.Rows(rowIndex).Cells("CodiceConto").Value = contoDareRicavo
            ' Tagging the row "Conti" excludes it from the loop below, which only updates rows
            ' whose Tabella is empty.
            datPrimaNotaVoci.Rows(rowIndex).Cells("Tabella").Value = "Conti"
            datPrimaNotaVoci.Rows(rowIndex).Cells("N_fat").Value = numeroFattura
            datPrimaNotaVoci.Rows(rowIndex).Cells("Data_fat").Value = dataFattura
            datPrimaNotaVoci.Rows(rowIndex).Cells("ValoreDare").Value = datPrimaNotaVoci.Rows(rowIndex - 1).Cells("percA").Value
            datPrimaNotaVoci.Rows(rowIndex).Cells("ValoreAvere").Value = valoreDare

            datPrimaNotaVoci.Rows(rowIndex).Cells("Aliquota_Iva").Value = contoAvereDareRicavo
            datPrimaNotaVoci.Rows(rowIndex).Cells("Sconto").Value = contoDareIva
            datPrimaNotaVoci.Rows(rowIndex).Cells("Descrizione").Value = contoDareCliente
            datPrimaNotaVoci.Rows(rowIndex).Cells("TotaleRiga").Value = contoAvereCliente

            ' The imponibile text is stored in the new row's percA; the loop reads it back through
            ' CurrentRowIndex as the amount to add.
            datPrimaNotaVoci.Rows(rowIndex).Cells("percA").Value = imponibile


            ' For each matching row, blank percA and Utilizzato become 0 and both grow by the
            ' imponibile. For example, with percA 0, imponibile 200, percentuale 50 and totaleRiga
            ' 400, percA becomes 200, ValoreDare becomes 200 × 50 / 100 = 100 and ValoreAvere
            ' becomes 0.25.
            For Each cell As Object In datPrimaNotaVoci.Rows
                If cell.Cells("Tabella").Value = "" Then
                    If cell.Cells("Num_riga").Value = datPrimaNotaVoci.Rows(rowIndex).Cells("Num_riga").Value Then
                        ' Blank values are set to 0 first so that the += below adds numbers
                        ' instead of joining text.
                        If cell.Cells("percA").Value.ToString = String.Empty Then : cell.Cells("percA").Value = 0 : End If
                        If cell.Cells("Utilizzato").Value.ToString = String.Empty Then : cell.Cells("Utilizzato").Value = 0 : End If
                        Dim percAggiunta As Double
                        ' CurrentRowIndex is now the new row, so percAggiunta is the imponibile
                        ' written into its percA, as a number so that the additions below add it.
                        If datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("percA").Value Is Nothing Then
                            percAggiunta = 0
                        Else
                            percAggiunta = CStr(datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("percA").Value)
                        End If
                        If datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("percA").Value.ToString = String.Empty Then
                            percAggiunta = 0
                        Else
                            percAggiunta = CStr(datPrimaNotaVoci.Rows(CurrentRowIndex).Cells("percA").Value)
                        End If
                        cell.Cells("percA").Value += percAggiunta
                        ' When percentuale is exactly "100", valoreDare is used as the multiplier
                        ' instead of a percentage.
                        If percentuale = "100" Then
                            cell.Cells("ValoreDare").Value = cell.Cells("percA").Value * valoreDare
                            cell.Cells("ValoreAvere").Value = cell.Cells("ValoreDare").Value / cell.Cells("totaleRiga").Value
                        Else
                            cell.Cells("ValoreDare").Value = cell.Cells("percA").Value * percentuale / 100
                            cell.Cells("ValoreAvere").Value = cell.Cells("ValoreDare").Value / cell.Cells("totaleRiga").Value
                        End If
                        ' Utilizzato gets the same increment as percA, so DareTemp and AvereTemp
                        ' follow the same formulas applied to the running used amount.
                        cell.Cells("Utilizzato").Value += percAggiunta
                        If percentuale = "100" Then
                            cell.Cells("DareTemp").Value = cell.Cells("Utilizzato").Value * valoreDare
                            cell.Cells("AvereTemp").Value = cell.Cells("DareTemp").Value / cell.Cells("totaleRiga").Value
                        Else
                            cell.Cells("DareTemp").Value = cell.Cells("Utilizzato").Value * percentuale / 100
                            cell.Cells("AvereTemp").Value = cell.Cells("DareTemp").Value / cell.Cells("totaleRiga").Value
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure lands here and is shown and logged; if the insert already happened, the
            ' new row stays in the grid.
            MessageBox.Show("Ricaricare Prima Nota - conferma riga nuova sopra")
            Dim sb As String
            sb = "Ricaricare Prima Nota - conferma riga nuova sopra" + vbCrLf + "Form: " + Me.Name
            ActivationState.WriteLogEntry(sb)
            ErrorLogger.LogError(sb, True)
        End Try
    End Sub
    ''' <summary>
    ''' HasUnsavedChanges is set after either save path returns, including when SaveRow2 has caught
    ''' an error.
    ''' </summary>
    Private Sub HandleSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If _isAddMode Then
            SaveRow2()
        Else
            SaveRow()
        End If
        AppContext.GetInstance().GetState().HasUnsavedChanges = True
    End Sub


    Private Sub HighlightField(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.Enter, TextBox4.Enter
        sender.BackColor = Color.Yellow
    End Sub


    Private Sub FocusNextOnEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.Enter Then
            txc_ccg_conto_dare_cliente.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric input is cleared before imponibile is recomputed. txc_ccg_percentuale_valore is
    ''' then derived from txc_ccg_percentuale, with "%" stripped and 100 as the default.
    ''' </summary>
    Private Sub OnFieldLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.Leave, TextBox3.Leave, TextBox4.Leave
        sender.BackColor = Color.White
        If Not IsNumeric(sender.Text) Then
            sender.Text = String.Empty
        End If
        txc_ccg_imponibile.Text = CalculateTaxableAmount().ToString

        ' For example, imponibile 1000 with "20%" gives 200.00. If txt_percentuale_da_assegnare is
        ' 0.5, the second formula overwrites it with 1000 × 0.5 × 20 / 100 = 100.00. CInt rounds a
        ' decimal percentage to a whole number first.
        Dim rif As Integer = 100
        If IsNumeric(Trim(Replace(txc_ccg_percentuale.Text, "%", String.Empty))) Then
            rif = CInt(Trim(Replace(txc_ccg_percentuale.Text, "%", String.Empty)))
            txc_ccg_percentuale_valore.Text = (CDbl(txc_ccg_imponibile.Text) * rif / 100).ToString("N2")
        End If
        If IsNumeric(txt_percentuale_da_assegnare.Text) Then
            txc_ccg_percentuale_valore.Text = (CDbl(txc_ccg_imponibile.Text) * CDbl(txt_percentuale_da_assegnare.Text) * rif / 100).ToString("N2")
        End If
    End Sub

    ''' <summary>
    ''' Cancels the new-row confirmation: the panel hides and the grid is re-enabled with no row
    ''' inserted.
    ''' </summary>
    Private Sub HideEditorAndEnableGrid(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        panRichiestaConferma.Visible = False
        datPrimaNotaVoci.Enabled = True
    End Sub


    Private Sub HighlightInput(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.Enter
        sender.BackColor = Color.Yellow
    End Sub


    Private Sub FocusNextFieldOnEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyCode = Keys.Enter Then
            txc_ccg_conto_dare_iva.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Works like OnFieldLeave but also strips "%" from the field itself.
    ''' txc_ccg_percentuale_valore is only rewritten when txt_percentuale_da_assegnare is numeric;
    ''' otherwise its previous value stays.
    ''' </summary>
    Private Sub RecalculateTotal(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.Leave
        If Not IsNumeric(sender.Text) Then
            sender.Text = String.Empty
        End If
        sender.Text = Replace(sender.Text, "%", String.Empty)
        txc_ccg_imponibile.Text = CalculateTaxableAmount().ToString
        Dim rif As Integer = 100
        If IsNumeric(Trim(Replace(txc_ccg_percentuale.Text, "%", String.Empty))) Then
            rif = CInt(Trim(Replace(txc_ccg_percentuale.Text, "%", String.Empty)))
        End If
        If IsNumeric(txt_percentuale_da_assegnare.Text) Then
            txc_ccg_percentuale_valore.Text = (CDbl(txc_ccg_imponibile.Text) * CDbl(txt_percentuale_da_assegnare.Text) * rif / 100).ToString("N2")
        End If
        sender.BackColor = Color.White
    End Sub
    Private Sub HighlightValue(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Enter
        sender.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Pressing Enter in TextBox3 moves focus to the credit customer account box.
    ''' </summary>
    Private Sub FocusSubmitOnEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.Enter Then
            txc_ccg_conto_avere_cliente.Focus()
        End If

    End Sub
End Class
