' Event handlers for a grid editor form. They enable the search button, copy a picked list item
' into the current grid row, drop a named overlay control, and move a block of grid rows with
' MoveButton. Moving takes two clicks, told apart by the button's caption. The collecting click
' fills _pendingRows, stores the block's row index in SortColumnIndex and its number in
' TotalRecords, then removes the rows. The inserting click puts those rows back at SortColumnIndex
' and renumbers. The settings and edit entry points share one gate on IsFilterActive and
' HasPendingChanges, and edits set AppContext.Forms.MainForm2.HasChanges.
Imports Microsoft.VisualBasic.CompilerServices

Partial Public NotInheritable Class GridEditorForm
    Inherits Form

    Private Sub ToggleSearchButton(sender As Object, e As EventArgs) Handles SearchTextBox.TextChanged
        ' The search button is enabled whenever the box text differs from the decoded comparison
        ' value, and disabled only on an exact match, which is case-sensitive.
        If SearchTextBox.Text <> StringDecoder.Decode(-413571326) Then
            SearchButton.Enabled = True
        Else
            SearchButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the list item the user picked into the current grid row and hides the list. It
    ''' touches nothing, not even the change flag, when the picked code already sits in the row.
    ''' </summary>
    Private Sub ApplySelectedItem(sender As Object, e As EventArgs)
        Dim code As String
        ' CallByName reads a property whose name is decoded at run time, so the selected item must
        ' expose that property or the call throws.
        Dim itemValue As String = CStr(CallByName(ItemsListBox.SelectedItem, StringDecoder.Decode(-413563536), CallType.Get))
        ' The first separated part is the code. It is compared with the row and also stripped from
        ' the description below.
        code = Split(itemValue, StringDecoder.Decode(-413563643))(0)
        ' Same code as the row: the list is closed and the method returns before HasChanges is
        ' set, so re-picking the current item marks nothing as changed.
        If code = ItemsGrid.CurrentRow.Cells(StringDecoder.Decode(-413594132)).Value Then
            ItemsListBox.Visible = False
            Return
        End If
        Dim description As String
        ' The value must split into at least three parts, or indexing part 1 or 2 throws. Any
        ' parts after the third are ignored.
        Dim secondPart As String = Split(itemValue, StringDecoder.Decode(-413563643))(1)
        Dim thirdPart As String = Split(itemValue, StringDecoder.Decode(-413563643))(2)
        ' The description comes from a second property with every occurrence of the code removed
        ' and leading spaces trimmed.
        description = LTrim(Replace(CStr(CallByName(ItemsListBox.SelectedItem, StringDecoder.Decode(-413578911), CallType.Get)), code, ""))
        ' The change flag is set before the cells are written, so it stays set even if a later
        ' cell assignment fails.
        AppContext.Forms.MainForm2.HasChanges = True
        ItemsGrid.CurrentRow.Cells(StringDecoder.Decode(-413594132)).Value = code
        ItemsGrid.CurrentRow.Cells(StringDecoder.Decode(-413594615)).Value = description
        ItemsGrid.CurrentRow.Cells(StringDecoder.Decode(-413594588)).Value = secondPart
        ItemsGrid.CurrentRow.Cells(StringDecoder.Decode(-413594553)).Value = thirdPart
        ' The code cell's tooltip shows the description, so the text is visible even when the
        ' description column is narrow.
        ItemsGrid.CurrentRow.Cells(StringDecoder.Decode(-413594132)).ToolTipText = description
        ItemsListBox.Visible = False
    End Sub

    Private Sub RemoveOverlay(sender As Object, e As EventArgs)
        ' Find with True searches nested controls too. Removal is attempted only when a control
        ' with that name turned up.
        If Me.Controls.Find(StringDecoder.Decode(-413568078), True).Length > 0 Then
            Me.Controls.RemoveByKey(StringDecoder.Decode(-413568078))
        End If
    End Sub

    ''' <summary>
    ''' Selecting the current cell's whole row first makes SelectedRows non-empty whenever a cell is
    ''' current, so Delete works even after plain cell navigation.
    ''' </summary>
    Private Sub GridKeyDown(sender As Object, e As KeyEventArgs) Handles Box2.KeyDown
        If ItemsGrid.CurrentCell IsNot Nothing Then
            ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Selected = True
        End If
        If ItemsGrid.SelectedRows.Count > 0 Then
            If e.KeyCode = Keys.Delete Then
                ' Delete is routed to HandleSaveClick with no event arguments, so that handler
                ' must not rely on e.
                HandleSaveClick(sender, Nothing)
            End If
        End If
    End Sub

    Private Sub NoOpHandler(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Runs on the form's Shown event. It closes the splash form, then disposes this form unless
    ''' IsReadOnly is set.
    ''' </summary>
    Private Sub OnFormClosed(sender As Object, e As EventArgs) Handles Me.Shown
        AppContext.Forms.SplashForm.Close()
        If Not IsReadOnly Then
            MyBase.Dispose()
        End If
    End Sub

    Private Sub OnPanelPaint2(sender As Object, e As PaintEventArgs)
    End Sub

    ''' <summary>
    ''' Two-step move of grid rows. When the caption matches the decoded value, the selected row is
    ''' collected, along with its following rows when its kind is the group kind, or alone when it
    ''' has the other kind. Collected rows go into _pendingRows and leave the grid. Otherwise
    ''' _pendingRows is reinserted at SortColumnIndex. Any failure is shown to the user and written
    ''' to both logs.
    ''' </summary>
    Private Sub RefreshRowGroups(sender As Object, e As EventArgs) Handles MoveButton.Click
        Dim childIndex, number, pendingIndex As Integer
        Dim parentNumber As Integer
        Try
            ' Reloading happens before HasChanges is set, on both branches.
            If AppContext.Forms.MainForm2.AutoReload Then
                ActivationState.ReloadItems()
            End If
            AppContext.Forms.MainForm2.HasChanges = True
            Dim restoredIndex, renumberIndex, firstChildIndex, nextNumber, removeIndex As Integer
            Dim groupRemoved As Boolean
            ' LCase makes the caption test case-insensitive. Each branch sets a new caption, which
            ' decides the branch of the next click.
            If LCase(MoveButton.Text) <> StringDecoder.Decode(-413563170) Then
                MoveButton.Text = StringDecoder.Decode(-413565292)
                For pendingIndex = 0 To _pendingRows.Count - 1
                    ' Only pending rows of the group kind get column index 2 overwritten with
                    ' TotalRecords, so a reinserted group row carries the number saved when it was
                    ' cut.
                    If _pendingRows(pendingIndex)(1) = StringDecoder.Decode(-413579115) Then
                        _pendingRows(pendingIndex)(2) = CStr(TotalRecords)
                    End If
                    ' Rows go in at consecutive indexes, which keeps their order. With
                    ' SortColumnIndex 5 and three pending rows, they land at 5, 6 and 7.
                    ItemsGrid.Rows.Insert(SortColumnIndex + pendingIndex, _pendingRows(pendingIndex))
                Next
                _pendingRows.Clear()
                ' Group rows from SortColumnIndex down are renumbered consecutively from
                ' TotalRecords. With TotalRecords 3, the first such row gets 3, the next 4, and so
                ' on. When TotalRecords is 0, no renumbering happens.
                If TotalRecords > 0 Then
                    nextNumber = TotalRecords
                    For restoredIndex = SortColumnIndex To ItemsGrid.Rows.Count - 1
                        Dim rowKind As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {ItemsGrid.Rows(restoredIndex).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing)
                        If rowKind = StringDecoder.Decode(-413579115) Then
                            ItemsGrid.Rows(restoredIndex).Cells(StringDecoder.Decode(-413574715)).Value = nextNumber
                            nextNumber += 1
                        End If
                    Next
                End If
            Else
                ' number starts from the highest existing group number reported for the grid. Each
                ' row collected below increments it before use.
                number = CInt(ActivationState.GetMaxChildNumber(StringDecoder.Decode(-413579115), ItemsGrid))
                _pendingRows.Clear()
                If ItemsGrid.SelectedRows.Count > 0 Then
                    ' A Strings function, named by a decoded string, is invoked late-bound on the
                    ' kind cell. Its result decides between the group case and the single-row
                    ' case.
                    Dim selectedKind As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing)
                    If selectedKind = StringDecoder.Decode(-413579115) Then
                        ' The group row itself is collected only when this cell compares equal to
                        ' True. Its value then also seeds parentNumber, which each following row
                        ' increments.
                        If ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413575812)).Value = True Then
                            PasteButton.Enabled = True
                            parentNumber = CInt(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413575812)).Value)
                            Dim value3 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574667)).Value)
                            Dim value4 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574662)).Value)
                            Dim value5 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413579106)).Value)
                            Dim value6 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413583877)).Value)
                            Dim value7 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574906)).Value)
                            Dim value8 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594132)).Value)
                            Dim value9 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594343)).Value)
                            Dim value10 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574830)).Value)
                            Dim value11 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413584025)).Value)
                            Dim value18 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413561748)).Value)
                            Dim value19 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574972)).Value)
                            Dim value20 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594464)).Value)
                            Dim value21 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594413)).Value)
                            Dim value22 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594418)).Value)
                            Dim value23 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594396)).Value)
                            Dim value24 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594601)).Value)
                            Dim value25 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594615)).Value)
                            Dim value26 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594588)).Value)
                            Dim value27 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594553)).Value)
                            ' Positions 12 to 17 are written as empty strings for the group row,
                            ' while child rows below copy those columns from the grid.
                            Dim rowValues As String() = New String() {CStr(parentNumber), StringDecoder.Decode(-413579115), CStr(number), value3, value4, value5, value6, value7, value8, value9, value10, value11, "", "", "", "", "", "", value18, value19, value20, value21, value22, value23, value24, value25, value26, value27}
                            _pendingRows.Add(rowValues)
                        End If
                        ' SortColumnIndex records where the block starts, so the inserting click
                        ' can put the rows back at the same place.
                        firstChildIndex = ItemsGrid.SelectedRows(0).Index
                        SortColumnIndex = firstChildIndex
                        firstChildIndex += 1
                        ' TotalRecords keeps the group's own number only when the raw kind cell
                        ' equals the group kind. Otherwise it is 0, which later skips renumbering
                        ' on insert.
                        TotalRecords = 0
                        If ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                            TotalRecords = CInt(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574715)).Value)
                        End If
                        ' Collects every row after the selected one until the next group-kind row.
                        ' Example: group at 4, other rows at 5 and 6, group at 7: rows 5 and 6 are
                        ' collected with number and parentNumber each raised by 1 per row.
                        For childIndex = firstChildIndex To ItemsGrid.Rows.Count - 1
                            If Not (ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115)) Then
                                Exit For
                            End If
                            number += 1
                            parentNumber += 1
                            Dim value1 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594229)).Value)
                            Dim value3 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413574667)).Value)
                            Dim value4 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413574662)).Value)
                            Dim value5 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413579106)).Value)
                            Dim value6 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413583877)).Value)
                            Dim value7 As String = ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413574906)).Value.ToString()
                            Dim value8 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594132)).Value)
                            Dim value9 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594343)).Value)
                            Dim value10 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413574830)).Value)
                            Dim value11 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413584025)).Value)
                            Dim value12 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413584124)).Value)
                            Dim value13 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413584091)).Value)
                            Dim value14 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413584075)).Value)
                            Dim value15 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413584043)).Value)
                            Dim value16 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413584037)).Value)
                            Dim value17 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413575011)).Value)
                            Dim value18 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413561748)).Value)
                            Dim value19 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413574972)).Value)
                            Dim value20 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594464)).Value)
                            Dim value21 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594413)).Value)
                            Dim value22 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594418)).Value)
                            Dim value23 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594396)).Value)
                            Dim value24 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594601)).Value)
                            Dim value25 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594615)).Value)
                            Dim value26 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594588)).Value)
                            Dim value27 As String = CStr(ItemsGrid.Rows(childIndex).Cells(StringDecoder.Decode(-413594553)).Value)
                            ' Child rows keep their own kind in position 1, unlike the group row,
                            ' which is written with the fixed group kind.
                            _pendingRows.Add(New String() {CStr(parentNumber), value1, CStr(number), value3, value4, value5, value6, value7, value8, value9, value10, value11, value12, value13, value14, value15, value16, value17, value18, value19, value20, value21, value22, value23, value24, value25, value26, value27})
                        Next
                        groupRemoved = False
                        ' Always removes the row at SortColumnIndex, because later rows shift up.
                        ' Continuing the example: row 4 (the group) goes first, then old rows 5
                        ' and 6, and the loop stops on reaching old row 7, the second group row.
                        For removeIndex = SortColumnIndex To ItemsGrid.Rows.Count - 1
                            If ItemsGrid.Rows(SortColumnIndex).Cells(StringDecoder.Decode(-413594229)).Value <> StringDecoder.Decode(-413579115) Then
                                ItemsGrid.Rows.Remove(ItemsGrid.Rows(SortColumnIndex))
                            Else
                                If groupRemoved Then
                                    Exit For
                                End If
                                ItemsGrid.Rows.Remove(ItemsGrid.Rows(SortColumnIndex))
                                groupRemoved = True
                            End If
                        Next
                        MoveButton.Text = StringDecoder.Decode(-413563187)
                        ' After removal, group rows from the gap down are renumbered starting at
                        ' the removed group's number, leaving no hole. With TotalRecords 3, old
                        ' groups 4 and 5 become 3 and 4.
                        number = TotalRecords
                        For renumberIndex = SortColumnIndex To ItemsGrid.Rows.Count - 1
                            Dim rowKind As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {ItemsGrid.Rows(renumberIndex).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing)
                            If rowKind = StringDecoder.Decode(-413579115) Then
                                ItemsGrid.Rows(renumberIndex).Cells(StringDecoder.Decode(-413574715)).Value = number
                                number += 1
                            End If
                        Next
                    Else
                        ' A row of the other kind is moved alone. Its parent number and category
                        ' come from ActivationState lookups rather than from its own cells.
                        Dim otherKind As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing)
                        If otherKind = StringDecoder.Decode(-413575833) Then
                            PasteButton.Enabled = True
                            number += 1
                            parentNumber = CInt(ActivationState.GetRowParentLabel(ItemsGrid.SelectedRows(0).Index, ItemsGrid))
                            Dim value3 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574667)).Value)
                            Dim value4 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574662)).Value)
                            Dim value5 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413579106)).Value)
                            Dim value6 As String = CStr(ActivationState.FindParentCategory(ItemsGrid.SelectedRows(0).Index, ItemsGrid))
                            Dim value7 As String = ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574906)).Value.ToString()
                            Dim value8 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594132)).Value)
                            Dim value9 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594343)).Value)
                            Dim value10 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574830)).Value)
                            Dim value11 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413584025)).Value)
                            Dim value12 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413584124)).Value)
                            Dim value13 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413584091)).Value)
                            Dim value14 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413584075)).Value)
                            Dim value15 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413584043)).Value)
                            Dim value16 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413584037)).Value)
                            Dim value17 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413575011)).Value)
                            Dim value18 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413561748)).Value)
                            Dim value19 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413574972)).Value)
                            Dim value20 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594464)).Value)
                            Dim value21 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594413)).Value)
                            Dim value22 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594418)).Value)
                            Dim value23 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594396)).Value)
                            Dim value24 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594601)).Value)
                            Dim value25 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594615)).Value)
                            Dim value26 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594588)).Value)
                            Dim value27 As String = CStr(ItemsGrid.SelectedRows(0).Cells(StringDecoder.Decode(-413594553)).Value)
                            _pendingRows.Add(New String() {CStr(parentNumber), StringDecoder.Decode(-413575833), CStr(number), value3, value4, value5, value6, value7, value8, value9, value10, value11, value12, value13, value14, value15, value16, value17, value18, value19, value20, value21, value22, value23, value24, value25, value26, value27})
                            ' The stored index and the removed row come from CurrentRow, while the
                            ' copied values come from the first selected row.
                            SortColumnIndex = ItemsGrid.CurrentRow.Index
                            MoveButton.Text = StringDecoder.Decode(-413563187)
                            ItemsGrid.Rows.Remove(ItemsGrid.CurrentRow)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' The same decoded text is shown to the user and, extended with a separator and the
            ' form's name, written to both logs.
            MessageBox.Show(StringDecoder.Decode(-413563734))
            Dim message As String = StringDecoder.Decode(-413563734) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(message)
            ErrorLogger.LogError(message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens settings when no filter is active or there are pending changes. Or evaluates both
    ''' operands. When blocked, a message is shown and six action buttons are disabled, and nothing
    ''' here turns them back on.
    ''' </summary>
    Private Sub OpenSettingsDialog(sender As Object, e As EventArgs)
        If Not IsFilterActive Or HasPendingChanges Then
            SettingsHint.Visible = False
            ' ShowDialog blocks until the settings form closes, so the Focus and WindowState lines
            ' run only after that.
            AppContext.Forms.SettingsForm.ShowDialog()
            AppContext.Forms.SettingsForm.Focus()
            AppContext.Forms.SettingsForm.WindowState = FormWindowState.Normal
            ' After the dialog, the last row becomes current and selected, which scrolls it into
            ' view. An empty grid is skipped to avoid an invalid index.
            If ItemsGrid.Rows.Count > 0 Then
                Dim lastIndex As Integer = ItemsGrid.Rows.Count - 1
                ItemsGrid.CurrentCell = ItemsGrid.Rows(lastIndex).Cells(StringDecoder.Decode(-413583877))
                ItemsGrid.Rows(ItemsGrid.Rows.Count - 1).Selected = True
            End If
        Else
            MsgBox(StringDecoder.Decode(-413563468), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
            ActionButton1.Enabled = False
            ActionButton2.Enabled = False
            ActionButton3.Enabled = False
            ActionButton4.Enabled = False
            ActionButton5.Enabled = False
            ActionButton6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Hides the prompt before delegating, so it stays hidden even when the gate in
    ''' OpenSettingsDialog refuses.
    ''' </summary>
    Private Sub OnOpenSettingsClicked(sender As Object, e As EventArgs)
        SettingsPrompt.Visible = False
        OpenSettingsDialog(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Opens the edit panel for the selected row, with the same gate and button disabling as
    ''' OpenSettingsDialog. EditPrompt is hidden in both outcomes.
    ''' </summary>
    Private Sub BeginEdit(sender As Object, e As EventArgs)
        EditPrompt.Visible = False
        If Not IsFilterActive Or HasPendingChanges Then
            EditPanel.Visible = True
            ItemsGrid.Enabled = False
            ' IsAddMode is set before the Try, and the Catch does not reset it.
            IsAddMode = True
            Try
                ' With no selected cell, this line throws and the Catch shows the error.
                ' The same happens for any failure in RefreshDetails. EditPanel is then hidden
                ' and the grid is enabled again.
                CurrentRowIndex = ItemsGrid.SelectedCells(0).RowIndex
                RefreshDetails()
            Catch ex As Exception
                EditPanel.Visible = False
                ItemsGrid.Enabled = True
                MessageBox.Show(ex.Message)
            End Try
        Else
            MsgBox(StringDecoder.Decode(-413563468), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
            ActionButton1.Enabled = False
            ActionButton2.Enabled = False
            ActionButton3.Enabled = False
            ActionButton4.Enabled = False
            ActionButton5.Enabled = False
            ActionButton6.Enabled = False
        End If
    End Sub
End Class
