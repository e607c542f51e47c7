' Prepares each row that is added to the dgvSAL grid according to the kind held in its Cnt cell
' (compared case-insensitively through UCase): it locks cells, formats values, and sets texts and
' tooltips. Rows of kind E._TIMESHEET, E._SOTTOTITOLO and E._RIFERIMENTO copy most of their values
' from the row directly above, so they must be added after that row. The E._CALCOLATO branch also
' enables or disables two text boxes on the form, and the E._EXTRA branch calls RecalculateGroup.
' After the kind-specific branch, every added row gets the same styling for its Descrizione,
' colSAL and colIncSAL cells.
Partial Public NotInheritable Class DataEntryForm
    Inherits Form

    ''' <summary>
    ''' Only the row at e.RowIndex is configured. e.RowCount is not read, so when one event reports
    ''' several rows, only the first of them goes through this code.
    ''' </summary>
    Private Sub OnGridRowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvSAL.RowsAdded

        ' A negative index would make every Rows(...) lookup below fail, so the whole body sits
        ' behind this check.
        If e.RowIndex >= 0 Then


            ' -----------------------------------------------------------------------------------------------
            '
            ' TIPO PREVENTIVO
            '
            ' -----------------------------------------------------------------------------------------------

            If UCase(dgvSAL.Rows(e.RowIndex).Cells("Cnt").Value) = "E._CALCOLATO" Then

                ' E._CALCOLATO rows keep all their content cells read-only. PercUnitario is left
                ' editable here, unlike in the E._EXTRA branch.
                dgvSAL.Rows(e.RowIndex).Cells("Codice").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Lista").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Totale").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Quantita").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Prezzou").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").ReadOnly = True

                ' An empty Sconto means PercUnitario shows a currency amount and the price box is
                ' enabled. A non-empty Sconto means PercUnitario shows a percentage and the
                ' discount box is enabled instead, so the two boxes are never enabled together by
                ' this branch.
                If dgvSAL.Rows(e.RowIndex).Cells("Sconto").Value = String.Empty Then

                    txt_cp_prev_sconto.Enabled = False
                    txt_cp_prev_prezzo.Enabled = True

                    ' A non-numeric value such as "abc" is replaced by "0" first, so
                    ' FormatCurrency receives a number and renders 0 with two decimals in the
                    ' current culture's currency format.
                    If Not IsNumeric(dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").Value) Then dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").Value = "0"

                    dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").Value = FormatCurrency(dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").Value, 2)

                Else

                    txt_cp_prev_sconto.Enabled = True
                    txt_cp_prev_prezzo.Enabled = False

                    ' Sconto is treated as a whole-number percentage. For example, 12.5 becomes
                    ' 0.125, and FormatPercent with one decimal shows it as 12.5% in the current
                    ' culture's format.
                    dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").Value = FormatPercent(dgvSAL.Rows(e.RowIndex).Cells("Sconto").Value / 100, 1)

                End If

                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").Style.WrapMode = DataGridViewTriState.True
                ' The colSAL and colIncSAL cells are replaced with fresh checkbox cells before
                ' their values are set, so these two cells are checkboxes on E._CALCOLATO rows
                ' whatever type the column uses elsewhere.
                dgvSAL.Rows(e.RowIndex).Cells("colSAL") = New DataGridViewCheckBoxCell()
                dgvSAL.Rows(e.RowIndex).Cells("colSAL").Value = DBNull.Value
                dgvSAL.Rows(e.RowIndex).Cells("colIncSAL") = New DataGridViewCheckBoxCell
                dgvSAL.Rows(e.RowIndex).Cells("colIncSAL").Value = False


            ElseIf UCase(dgvSAL.Rows(e.RowIndex).Cells("Cnt").Value) = "E._EXTRA" Then

                ' E._EXTRA rows also lock PercUnitario, because this branch fills that cell itself
                ' further down.
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Totale").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Quantita").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Codice").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Lista").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Prezzou").ReadOnly = True

                ' Quantita is rewritten as a Double. CDbl throws InvalidCastException for an empty
                ' or non-numeric value, so rows of this kind must arrive with a numeric quantity.
                dgvSAL.Rows(e.RowIndex).Cells("Quantita").Value = CDbl(dgvSAL.Rows(e.RowIndex).Cells("Quantita").Value)
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").Value = String.Empty
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").Style.WrapMode = DataGridViewTriState.True
                dgvSAL.Rows(e.RowIndex).Cells("colSAL").Value = DBNull.Value
                dgvSAL.Rows(e.RowIndex).Cells("colIncSAL").Value = String.Empty
                ' A non-empty Codice is reformatted as currency when Sconto has a value and as a
                ' plain number otherwise. The argument -1 tells FormatCurrency and FormatNumber to
                ' use the regional default number of decimals.
                If dgvSAL.Rows(e.RowIndex).Cells("Codice").Value <> String.Empty Then
                    If dgvSAL.Rows(e.RowIndex).Cells("Sconto").Value <> String.Empty Then
                        dgvSAL.Rows(e.RowIndex).Cells("Codice").Value = FormatCurrency(dgvSAL.Rows(e.RowIndex).Cells("Codice").Value, -1)
                    Else
                        dgvSAL.Rows(e.RowIndex).Cells("Codice").Value = FormatNumber(dgvSAL.Rows(e.RowIndex).Cells("Codice").Value, -1)
                    End If

                End If
                ' RecalculateGroup runs after Codice has been formatted and before Descrizione and
                ' PercUnitario are cleared, so it still sees those two cells with their incoming
                ' values.
                RecalculateGroup(e.RowIndex)
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione").Value = String.Empty
                dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").Value = String.Empty
                ' Only rows that carry a Sconto get the centred "SCP" marker in PercUnitario. For
                ' the other rows that cell stays empty.
                If Not dgvSAL.Rows(e.RowIndex).Cells("Sconto").Value = String.Empty Then

                    dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").Value = "SCP"

                End If

            ElseIf UCase(dgvSAL.Rows(e.RowIndex).Cells("Cnt").Value) = "E._TIMESHEET" Then

                ' This branch reads Rows(e.RowIndex - 1). An E._TIMESHEET row added at index 0
                ' would ask for index -1, and the lookup throws ArgumentOutOfRangeException.
                dgvSAL.Rows(e.RowIndex).Cells("idRiga").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("idRiga").Value
                dgvSAL.Rows(e.RowIndex).Cells("StoricoFormula").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("StoricoFormula").Value
                dgvSAL.Rows(e.RowIndex).Cells("Sconto").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("Sconto").Value
                dgvSAL.Rows(e.RowIndex).Cells("prezzoApplicato").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("prezzoApplicato").Value
                dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("PercUnitario").Value
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("UnitaMisura").Value
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("Descrizione_Estesa").Value
                dgvSAL.Rows(e.RowIndex).Cells("Quantita").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("Quantita").Value
                dgvSAL.Rows(e.RowIndex).Cells("Prezzou").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("Prezzou").Value
                dgvSAL.Rows(e.RowIndex).Cells("Codice").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("Codice").Value
                dgvSAL.Rows(e.RowIndex).Cells("idVC").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("idVC").Value
                ' Descrizione and Lista are the only content cells cleared instead of copied from
                ' the row above. Because Lista is empty, the Descrizione tooltip set after the
                ' branch is empty too.
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione").Value = String.Empty
                dgvSAL.Rows(e.RowIndex).Cells("Lista").Value = String.Empty
                dgvSAL.Rows(e.RowIndex).Cells("PercAppSpeseGen").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("PercAppSpeseGen").Value
                dgvSAL.Rows(e.RowIndex).Cells("PercAppUtileImpresa").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("PercAppUtileImpresa").Value
                dgvSAL.Rows(e.RowIndex).Cells("colSAL").Value = DBNull.Value
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' And evaluates both operands. The "N" marker and "TS" counter apply only when
                ' this row is the grid's last row and MainForm2.IsFileOpened is False. In every
                ' other case UnitaMisura is cleared.
                If e.RowIndex = dgvSAL.Rows.Count - 1 And Not MainForm2.IsFileOpened Then
                    dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").Value = "N"
                    dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").ToolTipText = "Escludi riapplicazione"
                    dgvSAL.Rows(e.RowIndex).Cells("ContatoreSAL").Value = "TS"
                Else
                    dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").Value = String.Empty
                End If

                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' The extended description is replaced by a fixed pointer text, and the tooltip
                ' tells the user to double-click the cell for the timesheet detail.
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").Value = "Vedi Timesheet..."
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").ToolTipText = "Doppio click per visualizzare il dettaglio del timesheet"
                dgvSAL.Rows(e.RowIndex).Cells("Codice").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Lista").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Prezzou").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Totale").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Quantita").ReadOnly = True

                ' ContatoreSAL is assigned again here, so this value replaces the one set in the
                ' last-row case above.
                If UCase(dgvSAL.Rows(e.RowIndex - 1).Cells("Cnt").Value) = "E._CALCOLATO" Then
                    dgvSAL.Rows(e.RowIndex).Cells("ContatoreSAL").Value = "TS"
                Else
                    ' Val reads the leading number of the row above's counter. For example, "3"
                    ' gives 4, while "TS" or an empty cell gives Val = 0 and so 1.
                    dgvSAL.Rows(e.RowIndex).Cells("ContatoreSAL").Value = (Val(dgvSAL.Rows(e.RowIndex - 1).Cells("ContatoreSAL").Value) + 1)
                End If


            ElseIf UCase(dgvSAL.Rows(e.RowIndex).Cells("Cnt").Value) = "E._TITOLO" Then

                ' E._TITOLO rows always get the "N" marker and its tooltip, whatever their
                ' position or the file state. Nothing is copied from the row above.
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").Value = "N"
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").ToolTipText = "Escludi riapplicazione"

                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").ReadOnly = True

                dgvSAL.Rows(e.RowIndex).Cells("Codice").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Lista").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Totale").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Quantita").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Prezzou").ReadOnly = True

                dgvSAL.Rows(e.RowIndex).Cells("colSAL").Value = DBNull.Value

            ElseIf UCase(dgvSAL.Rows(e.RowIndex).Cells("Cnt").Value) = "E._SOTTOTITOLO" Or UCase(dgvSAL.Rows(e.RowIndex).Cells("Cnt").Value) = "E._RIFERIMENTO" Then

                ' E._SOTTOTITOLO and E._RIFERIMENTO rows inherit the same set of values from the
                ' row above as timesheet rows, so they also need e.RowIndex of at least 1.
                dgvSAL.Rows(e.RowIndex).Cells("idRiga").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("idRiga").Value
                dgvSAL.Rows(e.RowIndex).Cells("StoricoFormula").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("StoricoFormula").Value
                dgvSAL.Rows(e.RowIndex).Cells("Sconto").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("Sconto").Value
                dgvSAL.Rows(e.RowIndex).Cells("prezzoApplicato").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("prezzoApplicato").Value
                dgvSAL.Rows(e.RowIndex).Cells("PercUnitario").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("PercUnitario").Value
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("UnitaMisura").Value
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("Descrizione_Estesa").Value
                dgvSAL.Rows(e.RowIndex).Cells("Quantita").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("Quantita").Value
                dgvSAL.Rows(e.RowIndex).Cells("Prezzou").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("Prezzou").Value
                dgvSAL.Rows(e.RowIndex).Cells("Codice").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("Codice").Value
                dgvSAL.Rows(e.RowIndex).Cells("idVC").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("idVC").Value

                dgvSAL.Rows(e.RowIndex).Cells("Descrizione").Value = String.Empty
                dgvSAL.Rows(e.RowIndex).Cells("Lista").Value = String.Empty

                dgvSAL.Rows(e.RowIndex).Cells("PercAppSpeseGen").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("PercAppSpeseGen").Value
                dgvSAL.Rows(e.RowIndex).Cells("PercAppUtileImpresa").Value = dgvSAL.Rows(e.RowIndex - 1).Cells("PercAppUtileImpresa").Value

                dgvSAL.Rows(e.RowIndex).Cells("colSAL").Value = DBNull.Value

                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                ' This is the negation of the timesheet branch's condition. The UnitaMisura copied
                ' from the row above is kept only for the last row while no file is open, and it
                ' is cleared otherwise.
                If Not (e.RowIndex = dgvSAL.Rows.Count - 1 And Not MainForm2.IsFileOpened) Then
                    dgvSAL.Rows(e.RowIndex).Cells("UnitaMisura").Value = String.Empty
                End If

                ' Reference rows keep Descrizione_Estesa read-only, while subtitle rows leave it
                ' editable, so the user can type a subtitle text there.
                If UCase(dgvSAL.Rows(e.RowIndex).Cells("Cnt").Value) = "E._RIFERIMENTO" Then
                    dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").ReadOnly = True
                Else
                    dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").ReadOnly = False
                End If

                dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                dgvSAL.Rows(e.RowIndex).Cells("Codice").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Descrizione").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Lista").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Prezzou").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Totale").ReadOnly = True
                dgvSAL.Rows(e.RowIndex).Cells("Quantita").ReadOnly = True

            End If

            ' These lines run for every added row, including rows whose Cnt matches none of the
            ' branches. Descrizione takes the back colour of Descrizione_Estesa, shows Lista as
            ' its tooltip and is locked.
            dgvSAL.Rows(e.RowIndex).Cells("Descrizione").Style.BackColor = dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").Style.BackColor
            dgvSAL.Rows(e.RowIndex).Cells("Descrizione").ToolTipText = dgvSAL.Rows(e.RowIndex).Cells("Lista").Value
            dgvSAL.Rows(e.RowIndex).Cells("Descrizione").ReadOnly = True

            ' -----------------------------------------------------------------------------------------------
            '
            ' IMPOSTO CAMPO SELEZIONE SAL E CAMPO INCLUDI NON CONTABILIZZABILE COME NON CONTABILIZZABILI
            '
            ' -----------------------------------------------------------------------------------------------

            dgvSAL.Rows(e.RowIndex).Cells("colSAL").Style.BackColor = dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").Style.BackColor
            ' colSAL and colIncSAL are given the Descrizione_Estesa back colour, so on every row
            ' the two selection cells share its colouring.
            dgvSAL.Rows(e.RowIndex).Cells("colIncSAL").Style.BackColor = dgvSAL.Rows(e.RowIndex).Cells("Descrizione_Estesa").Style.BackColor


        End If

    End Sub

End Class
