' Rebuilds the component rows of DataGridView1, where a head row has CODFASE "20" and its
' components are CODFASE "15" rows with the same ID, and then recomputes the head's totals. For
' each head row it takes the run of component rows that follows the matching head in
' cliente.GET_ART_STRU, then in GridEditorForm.ChangeTable, and inserts each as a new grid row at
' an index given by CountRowsMatching. It then sums one column over all the head's components and
' derives amount and per-unit columns from that sum, the head's RIDUZIONE percentage and its
' COEFF. Pending edits are saved through SaveGridRows and ActivationState.ricercaart before any
' row is read. Any exception ends the rebuild and is shown and logged.
Partial NotInheritable Class AllocationForm
    Inherits Form

    ''' <summary>
    ''' Declared without a return type and never assigns a result, so callers get Nothing; all of
    ''' its work is on DataGridView1's rows and cells.
    ''' </summary>
    Public Function RebuildRows()

        Dim riga_inserimento As Integer
        ' Percentage from the head's RIDUZIONE cell, or 100 when that cell is not numeric; 100
        ' leaves amounts unscaled and selects var_base for the summed column.
        Dim variazione_riduzione As Double
        Dim posizione As Integer
        Dim num_voci As Integer
        Dim totale As Double
        Dim id_capo As Integer
        Dim nuovo_id As Integer
        Dim art_comp As String
        Dim descr_comp As String
        Dim dato_capo As String
        Dim art_capo As String
        Dim var_1 As String
        Dim var_2 As String
        Dim var_3 As String
        Dim var_4 As String
        Dim var_base As String
        Dim id_struttura As Integer
        Dim indice_riga_analisi_analitiche As Integer
        Dim coeff_1 As Integer
        ' Object so it can hold either the rounded numeric COEFF or the number before a ":" in a
        ' text COEFF.
        Dim coeff_capo As Object
        Dim valore_capo_1 As String
        Dim valore_capo_2 As String
        Dim valore_capo_3 As String
        Dim valore_capo_4 As String
        Dim valore_capo_5 As String
        Dim valore_capo_6 As String
        Dim valore_capo_7 As String
        Dim valore_capo_8 As String
        Dim valore_capo_9 As String
        Dim valore_capo_10 As String

        Try

            ' Set before anything else, so it stays True even when the Catch below is reached.
            AutoComplete.RowsRebuilt = True

            ' Saving and ricercaart run before the loop, so nothing is read from the grid until
            ' both have finished.
            If AutoComplete.HasPendingChanges = True Then
                SaveGridRows()
                ActivationState.ricercaart()
            End If

            ' CurrentRowIndex is a field shared with CountRowsMatching's caller here; it starts at
            ' 0 and is then moved only onto head rows.
            CurrentRowIndex = 0
            indice_riga_analisi_analitiche = 0

            ' The counter indice_riga_analisi_analitiche tracks the enumeration position, since
            ' For Each gives no index.
            For Each rotrollaCQ As Object In DataGridView1.Rows

                ' ricerco le analisi analitiche

                If rotrollaCQ.Cells("CODFASE").Value = "20" Then

                    ' Only head rows move CurrentRowIndex; for other rows it keeps the last head
                    ' index, or 0 before the first head, and the summation after this If runs
                    ' against that row.
                    CurrentRowIndex = indice_riga_analisi_analitiche

                    ' Resets the per-head values; the String locals receive the text "0" by
                    ' implicit conversion and are replaced before they are written anywhere.
                    id_capo = 0
                    nuovo_id = 0
                    art_comp = 0
                    descr_comp = 0
                    dato_capo = 0
                    variazione_riduzione = 0
                    art_capo = 0
                    var_2 = 0
                    var_1 = 0
                    var_4 = 0
                    var_3 = 0
                    var_base = 0

                    ' recupero dati ----------------------------------------------

                    art_capo = DataGridView1.Rows(CurrentRowIndex).Cells("ART").Value

                    ' Starts as the raw cell value, so a COEFF that is Nothing, empty or ":" stays
                    ' as it is.
                    coeff_capo = DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value
                    ' vedo se è numerico
                    If IsNumeric(DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value) Then
                        ' A numeric COEFF is rounded to two decimals, e.g. 1.237 becomes 1.24.
                        coeff_capo = Math.Round(CDbl(DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value), 2)
                    ElseIf DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value IsNot Nothing And DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value <> "" And DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value <> "" And DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value <> ":" Then

                        ' A text COEFF such as "3:4" splits into "3" and "4" and only the part
                        ' before the first ":" is used, giving 3.
                        Dim parts As String() = Split(DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value, ":")
                        ' A first part that is not a number raises an exception here, which ends
                        ' the rebuild in the Catch.
                        Dim lastPart As Double = parts(0)
                        coeff_capo = lastPart

                    End If


                    ' The head's reduction percentage, e.g. 80, later scales the totals by 80/100.
                    If (IsNumeric(DataGridView1.Rows(CurrentRowIndex).Cells("RIDUZIONE").Value)) Then

                        variazione_riduzione = DataGridView1.Rows(CurrentRowIndex).Cells("RIDUZIONE").Value

                    Else

                        ' Text or an empty cell falls back to 100, the value that leaves amounts
                        ' unchanged.
                        variazione_riduzione = 100

                    End If

                    ' This description is overwritten for each component before any row is
                    ' written, so inserted rows carry the structure's description, not this one.
                    descr_comp = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574667)).Value
                    valore_capo_1 = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594132)).Value
                    valore_capo_2 = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594615)).Value
                    valore_capo_3 = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594588)).Value
                    valore_capo_4 = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594553)).Value
                    valore_capo_5 = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574906)).Value
                    ' dato_capo is copied unchanged onto every component row inserted for this
                    ' head.
                    dato_capo = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574662)).Value
                    valore_capo_6 = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594464)).Value
                    valore_capo_7 = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594413)).Value
                    valore_capo_8 = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594418)).Value
                    valore_capo_9 = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594396)).Value
                    valore_capo_10 = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594601)).Value

                    ' -----------------------------------------------------------------------------------------------

                    num_voci = 0
                    posizione = 0

                    ' Counts the run of "15" rows that follows a matching head in the structure
                    ' grid; for rows 20(ID 7), 15, 15, 20(ID 8) and head ID 7 the count is 2. If
                    ' several structure heads match, their runs add up.
                    For yd As Integer = 0 To cliente.GET_ART_STRU.Rows.Count - 1 Step 1

                        If cliente.GET_ART_STRU.Rows(yd).Cells("CODFASE").Value = "20" AndAlso cliente.GET_ART_STRU.Rows(yd).Cells("ID_ART").Value = DataGridView1.Rows(CurrentRowIndex).Cells("ID").Value Then

                            ' The run stops at the first row whose CODFASE is not "15", so
                            ' components must sit directly under their head.
                            For sd As Integer = yd + 1 To cliente.GET_ART_STRU.Rows.Count - 1 Step 1

                                ' elemento ripetuto
                                If cliente.GET_ART_STRU.Rows(sd).Cells("CODFASE").Value = "15" Then

                                    num_voci = num_voci + 1

                                Else

                                    Exit For

                                End If

                            Next

                        End If

                    Next

                    ' Finds where the component run starts: posizione is incremented before the
                    ' test, so it ends one past the matching head, i.e. the index of its first
                    ' component.
                    For Each riga_struttura As Object In cliente.GET_ART_STRU.Rows

                        posizione = posizione + 1

                        ' Both IDs must be non-empty; without a match posizione ends at the row
                        ' count, and with num_voci 0 no row is inserted either way.
                        If riga_struttura.Cells("CODFASE").Value = "20" AndAlso DataGridView1.Rows(CurrentRowIndex).Cells("ID").Value.ToString <> "" AndAlso riga_struttura.Cells("ID_ART").Value.ToString <> "" AndAlso riga_struttura.Cells("ID_ART").Value = DataGridView1.Rows(CurrentRowIndex).Cells("ID").Value Then
                            Exit For
                        End If

                    Next

                    ' inserisco le voci della struttura
                    For k As Integer = posizione To posizione + num_voci - 1

                        ' Text that is not an Integer leaves 0 here and does not stop the
                        ' rebuild.
                        Integer.TryParse(TextBox_C1.Text, coeff_1)

                        ' The k loop covers rows posizione to posizione + num_voci - 1; posizione
                        ' 4 and num_voci 2 give k = 4 and 5. The head ID is reread from the grid
                        ' on every pass.
                        id_capo = DataGridView1.Rows(CurrentRowIndex).Cells("ID").Value
                        ' Called once per component, after the previous insertion, so each call is
                        ' made against the grid as it stands with the rows added so far.
                        nuovo_id = ActivationState.GetMaxValueForKey("15", DataGridView1)
                        art_comp = cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413575916)).Value
                        descr_comp = cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413575830)).Value

                        ' An empty cell becomes 1, which the writes below turn back into an empty
                        ' cell; a real value of 1 is therefore also written out as empty.
                        If cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413584124)).Value.ToString = "" Then
                            var_1 = 1
                        Else
                            var_1 = cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413584124)).Value
                        End If

                        If cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413584043)).Value.ToString = "" Then
                            var_2 = 1
                        Else
                            var_2 = cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413584043)).Value
                        End If

                        If cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413584075)).Value.ToString = "" Then
                            var_3 = 1
                        Else
                            var_3 = cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413584075)).Value
                        End If

                        If cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413584091)).Value.ToString = "" Then
                            var_4 = 1
                        Else
                            var_4 = cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413584091)).Value
                        End If

                        ' No empty check here; var_base is written only when the head's reduction
                        ' is 100.
                        var_base = cliente.GET_ART_STRU.Rows(k).Cells(StringDecoder.Decode(-413584037)).Value

                        ' inserisco riga
                        riga_inserimento = CountRowsMatching(id_capo, CurrentRowIndex) - 1

                        ' The index is one less than CountRowsMatching's result for this head,
                        ' recomputed per component. Rows.Insert with only an index adds a blank
                        ' row there and moves later rows down one, so the reads of
                        ' Rows(CurrentRowIndex) below assume the head stays above the insertion
                        ' point.
                        DataGridView1.Rows.Insert(riga_inserimento)

                        ' The component keeps the head's ID, which is how the summation below
                        ' links components to their head.
                        DataGridView1.Rows(riga_inserimento).Cells("ID").Value = id_capo
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413583926)).Value = nuovo_id
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413583877)).Value = ""
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413594343)).Value = art_comp
                        DataGridView1.Rows(riga_inserimento).Cells("CODFASE").Value = "15"
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413575830)).Value = descr_comp
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413576037)).Value = dato_capo
                        ' RIDUZIONE and COEFF (at the COEFF copy below) are copied as raw cell
                        ' values, so a text COEFF like "3:4" reaches the component unparsed.
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413594161)).Value = DataGridView1.Rows(CurrentRowIndex).Cells("RIDUZIONE").Value
                        DataGridView1.Rows(riga_inserimento).Cells("ART").Value = art_capo
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413576055)).Value = DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value

                        ' The value 1 set above for an empty source cell is written back as an
                        ' empty cell.
                        If var_2 = 1 Then
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584043)).Value = ""
                        Else
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584043)).Value = var_2
                        End If

                        If var_1 = 1 Then
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584124)).Value = ""
                        Else
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584124)).Value = var_1
                        End If

                        If var_4 = 1 Then
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584091)).Value = ""
                        Else
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584091)).Value = var_4
                        End If

                        If var_3 = 1 Then
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584075)).Value = ""
                        Else
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584075)).Value = var_3
                        End If

                        ' This column is the one summed into the head total below: with a
                        ' reduction other than 100 each component contributes var_1 (1 when its
                        ' source was empty), with 100 it contributes var_base.
                        If variazione_riduzione <> 100 Then
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584056)).Value = var_1
                        Else
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584056)).Value = var_base
                        End If

                    Next

                    ' -----------------------------------------------------------------------------------------------

                    posizione = 0
                    ' Second pass, same rules, over GridEditorForm.ChangeTable; its rows are read
                    ' through DataRow field names instead of grid cells, and its components are
                    ' inserted after the structure ones.
                    num_voci = 0

                    For yd As Integer = 0 To GridEditorForm.ChangeTable.Rows.Count - 1 Step 1

                        ' Counts the "15" run after each matching ChangeTable head, summed if more
                        ' than one head matches, as in the structure pass.
                        If GridEditorForm.ChangeTable.Rows(yd)("CODFASE") = "20" AndAlso GridEditorForm.ChangeTable.Rows(yd)("ID_ART") = DataGridView1.Rows(CurrentRowIndex).Cells("ID").Value Then

                            For sd As Integer = yd + 1 To GridEditorForm.ChangeTable.Rows.Count - 1 Step 1

                                ' elemento ripetuto
                                If GridEditorForm.ChangeTable.Rows(sd)("CODFASE") = "15" Then

                                    num_voci = num_voci + 1

                                Else

                                    Exit For

                                End If

                            Next

                        End If

                    Next

                    ' posizione ends one past the matching ChangeTable head, or at the table's row
                    ' count when none matches.
                    For Each riga_modifica As Object In GridEditorForm.ChangeTable.Rows

                        posizione = posizione + 1

                        ' Non-empty checks on both IDs mirror the structure pass; an empty ID
                        ' finds no match.
                        If riga_modifica.Item("CODFASE") = "20" AndAlso DataGridView1.Rows(CurrentRowIndex).Cells("ID").Value.ToString <> "" AndAlso riga_modifica.Item("ID_ART").ToString <> "" AndAlso riga_modifica.Item("ID_ART") = DataGridView1.Rows(CurrentRowIndex).Cells("ID").Value Then
                            Exit For
                        End If

                    Next

                    ' inserisco le voci modificate della struttura
                    For k As Integer = posizione To posizione + num_voci - 1

                        Integer.TryParse(TextBox_C1.Text, coeff_1)

                        ' The head ID and nuovo_id are taken again per inserted row, after the
                        ' previous insertion.
                        id_capo = DataGridView1.Rows(CurrentRowIndex).Cells("ID").Value
                        nuovo_id = ActivationState.GetMaxValueForKey("15", DataGridView1)
                        ' Fields are looked up by the same decoded names as the structure grid's
                        ' columns.
                        art_comp = GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413575916))
                        descr_comp = GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413575830))

                        ' Same empty-to-1 rule as in the structure pass; the DataRow value is
                        ' tested through ToString.
                        If GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413584124)).ToString = "" Then
                            var_1 = 1
                        Else
                            var_1 = GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413584124))
                        End If

                        If GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413584043)).ToString = "" Then
                            var_2 = 1
                        Else
                            var_2 = GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413584043))
                        End If

                        If GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413584075)).ToString = "" Then
                            var_3 = 1
                        Else
                            var_3 = GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413584075))
                        End If

                        If GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413584091)).ToString = "" Then
                            var_4 = 1
                        Else
                            var_4 = GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413584091))
                        End If

                        ' Used only when the head's reduction is 100, as in the structure pass.
                        var_base = GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413584037))

                        ' inserisco riga
                        riga_inserimento = CountRowsMatching(id_capo, CurrentRowIndex) - 1

                        ' Placed the same way as structure components, from CountRowsMatching's
                        ' result minus one.
                        DataGridView1.Rows.Insert(riga_inserimento)

                        DataGridView1.Rows(riga_inserimento).Cells("ID").Value = id_capo
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413583926)).Value = nuovo_id
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413583877)).Value = ""
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413594343)).Value = art_comp
                        DataGridView1.Rows(riga_inserimento).Cells("CODFASE").Value = "15"
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413575830)).Value = descr_comp
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413576037)).Value = dato_capo
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413594161)).Value = DataGridView1.Rows(CurrentRowIndex).Cells("RIDUZIONE").Value
                        DataGridView1.Rows(riga_inserimento).Cells("ART").Value = art_capo
                        DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413576055)).Value = DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value

                        ' A stored 1 is written back as an empty cell, as in the structure pass.
                        If var_2 = 1 Then
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584043)).Value = ""
                        Else
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584043)).Value = var_2
                        End If

                        If var_1 = 1 Then
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584124)).Value = ""
                        Else
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584124)).Value = var_1
                        End If

                        If var_4 = 1 Then
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584091)).Value = ""
                        Else
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584091)).Value = var_4
                        End If

                        If var_3 = 1 Then
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584075)).Value = ""
                        Else
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584075)).Value = var_3
                        End If

                        ' Chooses what the summed column holds for this component, with the same
                        ' rule as the structure pass.
                        If variazione_riduzione <> 100 Then
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584056)).Value = var_1
                        Else
                            DataGridView1.Rows(riga_inserimento).Cells(StringDecoder.Decode(-413584056)).Value = var_base
                        End If

                    Next

                End If

                ' -------------------------------------------------------------
                ' sommatoria delle voci sul capo struttura
                ' -------------------------------------------------------------

                totale = 0

                ' A head with an empty ID skips the totals entirely.
                If DataGridView1.Rows(CurrentRowIndex).Cells("ID").Value.ToString <> "" Then

                    id_struttura = DataGridView1.Rows(CurrentRowIndex).Cells("ID").Value

                    ' Every grid row is checked as a possible head; each CODFASE "20" row with
                    ' this ID receives the same totals.
                    For Each riga_capo As Object In DataGridView1.Rows

                        ' COEFF and RIDUZIONE are derived again with the same rules as above;
                        ' coeff_capo is used only when the reduction equals the decoded comparison
                        ' value.
                        coeff_capo = DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value
                        ' vedo se è numerico
                        If IsNumeric(DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value) Then
                            coeff_capo = Math.Round(CDbl(DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value), 2)
                        ElseIf DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value IsNot Nothing And DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value <> "" And DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value <> "" And DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value <> ":" Then

                            Dim parts As String() = Split(DataGridView1.Rows(CurrentRowIndex).Cells("COEFF").Value, ":")
                            Dim lastPart As Double = parts(0)
                            coeff_capo = lastPart

                        End If

                        If (IsNumeric(DataGridView1.Rows(CurrentRowIndex).Cells("RIDUZIONE").Value)) Then

                            variazione_riduzione = DataGridView1.Rows(CurrentRowIndex).Cells("RIDUZIONE").Value

                        Else

                            variazione_riduzione = 100

                        End If

                        If riga_capo.Cells("CODFASE").Value = "20" AndAlso riga_capo.Cells("ID").Value = id_struttura Then

                            ' The sum spans every "15" row with this ID anywhere in the grid, both
                            ' those just inserted and any already there.
                            For Each riga_voce As Object In DataGridView1.Rows

                                If riga_voce.Cells("CODFASE").Value = "15" AndAlso riga_voce.Cells("ID").Value = id_struttura Then

                                    ' Nothing and empty cells are written back as 0, so the
                                    ' addition below works and the grid shows 0.
                                    If riga_voce.Cells(StringDecoder.Decode(-413584056)).Value Is Nothing Then
                                        riga_voce.Cells(StringDecoder.Decode(-413584056)).Value = 0
                                    End If

                                    If riga_voce.Cells(StringDecoder.Decode(-413584056)).Value.ToString = "" Then
                                        riga_voce.Cells(StringDecoder.Decode(-413584056)).Value = 0
                                    End If

                                    ' Late-bound addition; numeric text is added as a number,
                                    ' other text raises an exception handled by the Catch.
                                    totale = riga_voce.Cells(StringDecoder.Decode(-413584056)).Value + totale

                                End If

                            Next

                            ' The head's base column is also normalized to 0 before it is used in
                            ' the amounts below.
                            If DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value Is Nothing Then
                                DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value = 0
                            End If

                            If DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value.ToString = "" Then
                                DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value = 0
                            End If

                            ' Stores the component sum on the head.
                            riga_capo.Cells(StringDecoder.Decode(-413584056)).Value = totale

                            ' When the reduction equals the decoded value, the amount is copied
                            ' from the divisor column; otherwise it is the sum scaled by the
                            ' percentage.
                            If variazione_riduzione = StringDecoder.Decode(-413539851) Then
                                DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                                riga_capo.Cells(StringDecoder.Decode(-413575079)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value / DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                            Else
                                ' With totale 200 and reduction 80 the amount is 160; with 4 in
                                ' the divisor column the per-unit value is 40.
                                DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value = totale * variazione_riduzione / 100
                                riga_capo.Cells(StringDecoder.Decode(-413575079)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value / DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                            End If

                            ' Copies the head's base value onto the matching head row; when that
                            ' row is the current row this changes nothing.
                            riga_capo.Cells(StringDecoder.Decode(-413574943)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value

                            ' The base amount is multiplied by coeff_capo in this branch only; the
                            ' other branch scales it by the reduction.
                            If variazione_riduzione = StringDecoder.Decode(-413539851) Then
                                DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575152)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value * coeff_capo
                                riga_capo.Cells(StringDecoder.Decode(-413575153)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575152)).Value / DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                            Else
                                ' With a base of 50 and reduction 80 the amount is 40; divided by
                                ' 4 it gives 10.
                                DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575152)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value * variazione_riduzione / 100
                                riga_capo.Cells(StringDecoder.Decode(-413575153)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575152)).Value / DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                            End If

                            ' Unscaled grand value: base plus component sum, e.g. 50 + 200 = 250.
                            riga_capo.Cells(StringDecoder.Decode(-413575044)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value + totale

                            ' The combined amount is the two amounts above added together in this
                            ' branch.
                            If variazione_riduzione = StringDecoder.Decode(-413539851) Then
                                DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575063)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value + DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575152)).Value
                                riga_capo.Cells(StringDecoder.Decode(-413574266)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575063)).Value / DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                            Else
                                ' Continuing the example, (50 + 200) × 80 / 100 = 200, and (160 +
                                ' 40) / 4 = 50 per unit.
                                DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575063)).Value = (DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value + totale) * variazione_riduzione / 100
                                riga_capo.Cells(StringDecoder.Decode(-413574266)).Value = (DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value + DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575152)).Value) / DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value
                            End If

                        End If

                        ' Cleared after each candidate head so a second matching head sums from
                        ' zero instead of doubling.
                        totale = 0

                    Next

                End If

                ' Incremented for every row, not just heads, so it stays equal to the enumeration
                ' position used to set CurrentRowIndex.
                indice_riga_analisi_analitiche = indice_riga_analisi_analitiche + 1

            Next

        Catch ex As Exception

            ' The user sees only this short message; details go to the logs below.
            MessageBox.Show("Errore setup formule.")

            Dim errore As String
            ' Chr(13) separates the message, the form name and the full exception text.
            errore = "Errore setup formule." & Chr(13) & "Form: " & Me.Name & Chr(13) & ex.ToString()

            ' The same text goes to both ActivationState.WriteLogEntry and
            ' ErrorLogger.confermascrittura.
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.confermascrittura(errore, True)

        End Try

    End Function

End Class
