' Copies the selected grid row into _pendingRows as 28-element string arrays with newly assigned
' key and child numbers. When that row is an upper-case "U" row, the lower-case "u" rows that
' follow it are copied as well. New numbers start above the maxima that ActivationState reports
' for "U" in DataGridView1, after an optional renumbering controlled by AppContext settings. A
' single selected "u" row is copied with its key from ActivationState.GetRowParentLabel and its
' Column8 slot from FindParentCategory, and any exception empties the buffer and is shown and
' logged.
Partial Public NotInheritable Class GridEditorForm
    Inherits Form

    ''' <summary>
    ''' Only SelectedRows(0) is examined, so when several rows are selected the rest are ignored
    ''' unless they are "u" rows that the walk below reaches by index.
    ''' </summary>
    Private Sub ExportSelectedRows(sender As Object, e As EventArgs)
        Try
            ' Renumbering runs first so that the maxima read on the next lines come from the
            ' already renumbered grid; reading them before this step would base the new numbers on
            ' older values.
            If AppContext.GetInstance().GetSettings().AutoRenumber Then
                ActivationState.RenumberRows()
            End If
            Dim rowIndex As Integer
            ' Both counters start at the current maxima and are incremented before each use, so
            ' the first copied row gets max + 1; a value CInt cannot convert throws and lands in
            ' the Catch block.
            Dim childNumber As Integer = CInt(ActivationState.GetMaxChildNumber("U", DataGridView1))
            Dim keyNumber As Integer = CInt(ActivationState.GetMaxValueForKey("U", DataGridView1))

            ' Each run replaces the previous copy: the buffer is emptied and the two counters
            ' below are reset to zero before anything is read.
            _pendingRows.Clear()
            SortColumnIndex = 0
            TotalRecords = 0

            If DataGridView1.SelectedRows.Count > 0 Then
                ' The first character picks the branch: "U" copies the row and the children after
                ' it, and the Else branch copies a single "u" row. Any other first character, or
                ' an empty cell, adds nothing but still reaches the "Copiato" label.
                If Strings.Left(DataGridView1.SelectedRows(0).Cells("Column1").Value, 1) = "U" Then
                    ' Copying the "U" row itself, and enabling ToolStripMenuItem9, depend on
                    ' Column3 being True; the child walk below runs either way.
                    If DataGridView1.SelectedRows(0).Cells("Column3").Value = True Then
                        ToolStripMenuItem9.Enabled = True
                        childNumber = childNumber + 1
                        keyNumber = keyNumber + 1
                        Dim value4 = CStr(DataGridView1.SelectedRows(0).Cells("Column4").Value)
                        Dim value10 = CStr(DataGridView1.SelectedRows(0).Cells("Column10").Value)
                        Dim value2 = CStr(DataGridView1.SelectedRows(0).Cells("Column2").Value)
                        Dim value8 = CStr(DataGridView1.SelectedRows(0).Cells("Column8").Value)
                        Dim value15 = CStr(DataGridView1.SelectedRows(0).Cells("Column15").Value)
                        Dim value11 = CStr(DataGridView1.SelectedRows(0).Cells("Column11").Value)
                        Dim value18 = CStr(DataGridView1.SelectedRows(0).Cells("Column18").Value)
                        Dim value19 = CStr(DataGridView1.SelectedRows(0).Cells("Column19").Value)
                        Dim value31 = CStr(DataGridView1.SelectedRows(0).Cells("Column31").Value)
                        Dim value5 = CStr(DataGridView1.SelectedRows(0).Cells("Column5").Value)
                        Dim value16 = CStr(DataGridView1.SelectedRows(0).Cells("Column16").Value)
                        Dim value17 = CStr(DataGridView1.SelectedRows(0).Cells("Column17").Value)
                        Dim value29 = CStr(DataGridView1.SelectedRows(0).Cells("Column29").Value)
                        Dim value30 = CStr(DataGridView1.SelectedRows(0).Cells("Column30").Value)
                        Dim value20 = CStr(DataGridView1.SelectedRows(0).Cells("Column20").Value)
                        Dim value21 = CStr(DataGridView1.SelectedRows(0).Cells("Column21").Value)
                        Dim value22 = CStr(DataGridView1.SelectedRows(0).Cells("Column22").Value)
                        Dim value23 = CStr(DataGridView1.SelectedRows(0).Cells("Column23").Value)
                        Dim value24 = CStr(DataGridView1.SelectedRows(0).Cells("Column24").Value)
                        ' Slot order is key, type letter, child number, then cells 4, 10, 2, 8,
                        ' 15, 11, 18, 19, 31, then six empty strings where a child carries cells
                        ' 27, 28, 25, 26, 12, 13, then cells 5, 16, 17, 29, 30, 20, 21, 22, 23,
                        ' 24. For example, with maxima 12 for the key and 7 for the child number,
                        ' this row gets "13" and "8".
                        Dim rowData = {CStr(keyNumber), "U", CStr(childNumber), value4, value10, value2, value8, value15, value11, value18, value19, value31, "", "", "", "", "", "", value5, value16, value17, value29, value30, value20, value21, value22, value23, value24}
                        _pendingRows.Add(rowData)
                    End If

                    ' Walks from the row just below the selection to the last grid row; if the
                    ' selection is the last row, the body never runs.
                    For rowIndex = DataGridView1.SelectedRows(0).Index + 1 To DataGridView1.Rows.Count - 1
                        ' The double negation means the walk stops at the first later row whose
                        ' Column1 equals "U", which is the next parent. Rows with other values are
                        ' passed over, and only those starting with "u" are copied.
                        If Not (DataGridView1.Rows(rowIndex).Cells("Column1").Value <> "U") Then
                            Exit For
                        End If
                        ' Children continue the same counters, so in the example above two
                        ' children become 14/9 and 15/10, keeping numbers distinct within this
                        ' copy.
                        If Strings.Left(DataGridView1.Rows(rowIndex).Cells("Column1").Value, 1) = "u" Then
                            childNumber = childNumber + 1
                            keyNumber = keyNumber + 1
                            Dim value4 = CStr(DataGridView1.Rows(rowIndex).Cells("Column4").Value)
                            Dim value10 = CStr(DataGridView1.Rows(rowIndex).Cells("Column10").Value)
                            Dim value2 = CStr(DataGridView1.Rows(rowIndex).Cells("Column2").Value)
                            Dim value8 = CStr(DataGridView1.Rows(rowIndex).Cells("Column8").Value)
                            ' CStr turns an empty cell value into an empty string.
                            Dim value15 = CStr(DataGridView1.Rows(rowIndex).Cells("Column15").Value)
                            Dim value11 = CStr(DataGridView1.Rows(rowIndex).Cells("Column11").Value)
                            Dim value18 = CStr(DataGridView1.Rows(rowIndex).Cells("Column18").Value)
                            Dim value19 = CStr(DataGridView1.Rows(rowIndex).Cells("Column19").Value)
                            Dim value31 = CStr(DataGridView1.Rows(rowIndex).Cells("Column31").Value)
                            Dim value27 = CStr(DataGridView1.Rows(rowIndex).Cells("Column27").Value)
                            Dim value28 = CStr(DataGridView1.Rows(rowIndex).Cells("Column28").Value)
                            Dim value25 = CStr(DataGridView1.Rows(rowIndex).Cells("Column25").Value)
                            Dim value26 = CStr(DataGridView1.Rows(rowIndex).Cells("Column26").Value)
                            Dim value12 = CStr(DataGridView1.Rows(rowIndex).Cells("Column12").Value)
                            Dim value13 = CStr(DataGridView1.Rows(rowIndex).Cells("Column13").Value)
                            Dim value5 = CStr(DataGridView1.Rows(rowIndex).Cells("Column5").Value)
                            Dim value16 = CStr(DataGridView1.Rows(rowIndex).Cells("Column16").Value)
                            Dim value17 = CStr(DataGridView1.Rows(rowIndex).Cells("Column17").Value)
                            Dim value29 = CStr(DataGridView1.Rows(rowIndex).Cells("Column29").Value)
                            Dim value30 = CStr(DataGridView1.Rows(rowIndex).Cells("Column30").Value)
                            Dim value20 = CStr(DataGridView1.Rows(rowIndex).Cells("Column20").Value)
                            Dim value21 = CStr(DataGridView1.Rows(rowIndex).Cells("Column21").Value)
                            Dim value22 = CStr(DataGridView1.Rows(rowIndex).Cells("Column22").Value)
                            Dim value23 = CStr(DataGridView1.Rows(rowIndex).Cells("Column23").Value)
                            Dim value24 = CStr(DataGridView1.Rows(rowIndex).Cells("Column24").Value)

                            ' Uses the same 28-slot order as the parent array, but the six slots
                            ' left empty for the parent are filled from this row's cells 27, 28,
                            ' 25, 26, 12 and 13.
                            _pendingRows.Add({CStr(keyNumber), "u", CStr(childNumber), value4, value10, value2, value8, value15, value11, value18, value19, value31, value27, value28, value25, value26, value12, value13, value5, value16, value17, value29, value30, value20, value21, value22, value23, value24})
                        End If
                    Next rowIndex
                Else
                    ' Copying a single child does not walk the grid; only the selected row is
                    ' added.
                    If Strings.Left(DataGridView1.SelectedRows(0).Cells("Column1").Value, 1) = "u" Then
                        ToolStripMenuItem9.Enabled = True
                        childNumber = childNumber + 1
                        ' Here the key is not max + 1 but whatever GetRowParentLabel returns for
                        ' the selected index, converted with CInt, while childNumber still
                        ' advances from its maximum.
                        keyNumber = CInt(ActivationState.GetRowParentLabel(DataGridView1.SelectedRows(0).Index, DataGridView1))
                        Dim value4 = CStr(DataGridView1.SelectedRows(0).Cells("Column4").Value)
                        Dim value10 = CStr(DataGridView1.SelectedRows(0).Cells("Column10").Value)
                        Dim value2 = CStr(DataGridView1.SelectedRows(0).Cells("Column2").Value)
                        ' This value takes the slot that the other branches fill from Column8.
                        Dim parentCategory = CStr(ActivationState.FindParentCategory(DataGridView1.SelectedRows(0).Index, DataGridView1))
                        Dim value15 = CStr(DataGridView1.SelectedRows(0).Cells("Column15").Value)
                        Dim value11 = CStr(DataGridView1.SelectedRows(0).Cells("Column11").Value)
                        Dim value18 = CStr(DataGridView1.SelectedRows(0).Cells("Column18").Value)
                        Dim value19 = CStr(DataGridView1.SelectedRows(0).Cells("Column19").Value)
                        Dim value31 = CStr(DataGridView1.SelectedRows(0).Cells("Column31").Value)
                        Dim value27 = CStr(DataGridView1.SelectedRows(0).Cells("Column27").Value)
                        Dim value28 = CStr(DataGridView1.SelectedRows(0).Cells("Column28").Value)
                        Dim value25 = CStr(DataGridView1.SelectedRows(0).Cells("Column25").Value)
                        Dim value26 = CStr(DataGridView1.SelectedRows(0).Cells("Column26").Value)
                        Dim value12 = CStr(DataGridView1.SelectedRows(0).Cells("Column12").Value)
                        Dim value13 = CStr(DataGridView1.SelectedRows(0).Cells("Column13").Value)
                        Dim value5 = CStr(DataGridView1.SelectedRows(0).Cells("Column5").Value)
                        Dim value16 = CStr(DataGridView1.SelectedRows(0).Cells("Column16").Value)
                        Dim value17 = CStr(DataGridView1.SelectedRows(0).Cells("Column17").Value)
                        Dim value29 = CStr(DataGridView1.SelectedRows(0).Cells("Column29").Value)
                        Dim value30 = CStr(DataGridView1.SelectedRows(0).Cells("Column30").Value)
                        Dim value20 = CStr(DataGridView1.SelectedRows(0).Cells("Column20").Value)
                        Dim value21 = CStr(DataGridView1.SelectedRows(0).Cells("Column21").Value)
                        Dim value22 = CStr(DataGridView1.SelectedRows(0).Cells("Column22").Value)
                        Dim value23 = CStr(DataGridView1.SelectedRows(0).Cells("Column23").Value)
                        Dim value24 = CStr(DataGridView1.SelectedRows(0).Cells("Column24").Value)
                        _pendingRows.Add({CStr(keyNumber), "u", CStr(childNumber), value4, value10, value2, parentCategory, value15, value11, value18, value19, value31, value27, value28, value25, value26, value12, value13, value5, value16, value17, value29, value30, value20, value21, value22, value23, value24})
                    End If
                End If
            End If


            ' Reached whenever no exception occurred, including when nothing was selected or
            ' added, so the label alone does not show that _pendingRows holds rows.
            ToolStripLabel1.Text = "Copiato"
        Catch ex As Exception
            ' Any failure shows a generic message and writes the form name and exception details
            ' to both logs. The status label is not updated, and _pendingRows is emptied so no
            ' partial copy remains.
            _pendingRows.Clear()
            MessageBox.Show("Errore")
            ' The text joins "Errore", the form's Name and ex.ToString() with CRLF breaks, and the
            ' same string goes to ActivationState's log and to ErrorLogger.
            Dim errorString = "Errore" & vbCrLf & " " & Me.Name & vbCrLf & ex.ToString()
            ActivationState.WriteLogEntry(errorString)
            ErrorLogger.LogError(errorString, True)
        End Try
    End Sub
End Class
