' Copies the child rows of a grouped entry from two row sources into the form's grid, then
' recomputes the group's summed quantity and the amounts derived from it, all inside one menu
' click handler. The current grid row must be a header-type row. Its group value is matched
' against header rows in the price list grid and then in GridEditorForm.ChangeTable, and the run
' of child rows after the match is inserted into dgv along with the current row's unit, price and
' percentage values. After both copies, every dgv header row with the same group value gets the
' sum of that group's child quantities, and the current row's amount cells are rebuilt from that
' sum using either the unit price or the percentage. AppContext.Instance.State is flagged as
' modified before any check and as having inserted rows after the copies; any exception is shown
' and logged instead of propagating.
Partial Public NotInheritable Class AllocationForm
    Inherits Form

    Private Sub RecalculateRowTotals_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem2.Click
        Dim insertIndex, sourceIndex, changeIndex As Integer
        Dim factorA As String
        Dim foundIndex As Integer
        Dim total As Double
        Dim factorD, factorC, factorB As String
        Dim childCount As Integer
        Dim groupId, i, k As Integer
        Dim percentage As Double
        Dim description, quantityText, code As String
        Dim newId, j As Integer
        Dim m As Integer
        Dim parentCode, unit As String
        Dim unitPrice As Double
        Dim ignoredText As String
        Dim ignoredNumber As Integer

        Try
            ' Set before the header check, so even a click that ends in the message box marks the
            ' state as modified.
            AppContext.Instance.State.IsModified = True
            ' When the form was opened from the list, the grid rows are saved and ActivationState
            ' reloads its items before any rows are inserted below.
            If AppContext.Instance.State.OpenedFromList Then
                SaveGridRows()
                ActivationState.ReloadItems()
            End If
            btnSave.Enabled = True

            Dim selectedGroup As Integer

            ' Header test: the current row's row-type cell must equal the header marker. Every
            ' later read of "the current row" goes through CurrentRowIndex.
            If dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then

                ' These are locals, so each click starts from 0 and "0"; most of them are
                ' overwritten before they are used.
                groupId = 0
                newId = 0
                code = CStr(0)
                description = CStr(0)
                unit = CStr(0)
                parentCode = CStr(0)
                ignoredText = CStr(0)
                factorB = CStr(0)
                factorA = CStr(0)
                factorD = CStr(0)
                factorC = CStr(0)
                quantityText = CStr(0)

                ' parentCode is copied unchanged onto every inserted child row.
                parentCode = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594357)).Value)

                ' A numeric price is rounded to two decimals, so 12.347 becomes 12.35.
                If IsNumeric(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value) Then
                    unitPrice = Math.Round(CDbl(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value), 2)
                ElseIf dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value IsNot Nothing And
                       dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413557197) And
                       dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> String.Empty And
                       dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value <> StringDecoder.Decode(-413579079) Then
                    ' Otherwise the text before the first separator is converted, so a cell
                    ' holding a number, the separator and trailing text gives that number. This
                    ' branch is skipped for empty text, for one specific value and for the
                    ' separator alone, which leaves unitPrice at 0. If the leading part is not
                    ' numeric, CDbl throws and the Catch block runs.
                    unitPrice = CDbl(Split(CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value), StringDecoder.Decode(-413579079))(0))
                End If

                ' A percentage that is not numeric, blank included, counts as 100. That value
                ' later decides which cell value each child's quantity cell gets.
                If IsNumeric(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value) Then
                    percentage = CDbl(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value)
                Else
                    percentage = 100
                End If

                description = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574667)).Value)
                ignoredText = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594132)).Value)
                ignoredText = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594615)).Value)
                ignoredText = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594588)).Value)
                ignoredText = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594553)).Value)
                ignoredText = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574906)).Value)
                ' unit comes from the header row and is written onto each copied child, not taken
                ' from the source rows.
                unit = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574662)).Value)
                ignoredText = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594464)).Value)
                ignoredText = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594413)).Value)
                ignoredText = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594418)).Value)
                ignoredText = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594396)).Value)
                ignoredText = CStr(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594601)).Value)

                childCount = 0
                foundIndex = 0

                ' Counts price-list children: for each header whose key equals the current row's
                ' group value, the child-type rows right after it are counted until the first row
                ' of another type. For example, a header at 3, children at 4, 5 and 6, and a
                ' header at 7 give childCount 3. Counts from several matching headers add
                ' together.
                For i = 0 To AppContext.Instance.PriceList.dgvPriceList.Rows.Count - 1
                    If AppContext.Instance.PriceList.dgvPriceList.Rows(i).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) AndAlso
                       AppContext.Instance.PriceList.dgvPriceList.Rows(i).Cells(StringDecoder.Decode(-413575812)).Value = dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value Then
                        For j = i + 1 To AppContext.Instance.PriceList.dgvPriceList.Rows.Count - 1
                            If AppContext.Instance.PriceList.dgvPriceList.Rows(j).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833) Then
                                childCount = childCount + 1
                            Else
                                Exit For
                            End If
                        Next
                    End If
                Next

                ' Finds where the children start. foundIndex is raised before the test, so a
                ' matching header at index 3 exits with foundIndex 4, the index of its first
                ' child. With no match it ends at the row count.
                For Each sourceRow As Object In AppContext.Instance.PriceList.dgvPriceList.Rows
                    foundIndex = foundIndex + 1
                    ' Each cell is read late-bound through CallByName. This match also requires
                    ' both group values to be non-empty, which the counting loop above does not.
                    If CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413575889), CallType.Get) = StringDecoder.Decode(-413579115) AndAlso
                       dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value.ToString() <> String.Empty AndAlso
                       CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575812)), StringDecoder.Decode(-413575889), CallType.Get).ToString() <> String.Empty AndAlso
                       CallByName(CallByName(sourceRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575812)), StringDecoder.Decode(-413575889), CallType.Get) = dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value Then
                        Exit For
                    End If
                Next

                ' Copies source rows foundIndex to foundIndex + childCount - 1, which is rows 4 to
                ' 6 in the example above. When childCount is 0 the body never runs.
                For sourceIndex = foundIndex To foundIndex + childCount - 1
                    Integer.TryParse(txtQuantity.Text, ignoredNumber)
                    ' groupId is re-read from the current row on every pass.
                    groupId = CInt(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value)
                    ' newId is asked of ActivationState.GetMaxValueForKey over dgv on every pass,
                    ' so the call sees the rows inserted in earlier passes.
                    newId = CInt(ActivationState.GetMaxValueForKey(StringDecoder.Decode(-413575833), dgv))
                    code = CStr(AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413575916)).Value)
                    description = CStr(AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413575830)).Value)

                    ' An empty factor becomes "1", and the writes below turn 1 back into an empty
                    ' cell. A cell whose Value is Nothing makes ToString throw, which ends in the
                    ' Catch block.
                    If AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413584124)).Value.ToString() = String.Empty Then
                        factorA = CStr(1)
                    Else
                        factorA = CStr(AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413584124)).Value)
                    End If

                    If AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413584043)).Value.ToString() = String.Empty Then
                        factorB = CStr(1)
                    Else
                        factorB = CStr(AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413584043)).Value)
                    End If

                    If AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413584075)).Value.ToString() = String.Empty Then
                        factorC = CStr(1)
                    Else
                        factorC = CStr(AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413584075)).Value)
                    End If

                    If AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413584091)).Value.ToString() = String.Empty Then
                        factorD = CStr(1)
                    Else
                        factorD = CStr(AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413584091)).Value)
                    End If

                    ' quantityText is used only when percentage is exactly 100.
                    quantityText = CStr(AppContext.Instance.PriceList.dgvPriceList.Rows(sourceIndex).Cells(StringDecoder.Decode(-413584037)).Value)

                    ' The insert position is one less than CountRowsMatching(groupId,
                    ' CurrentRowIndex). Rows at and after that position move down by one.
                    insertIndex = CInt(CountRowsMatching(groupId, CurrentRowIndex) - 1)
                    dgv.Rows.Insert(insertIndex)
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413583929)).Value = groupId
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413583926)).Value = newId
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413583877)).Value = String.Empty
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413594343)).Value = code
                    ' Marking the new row with the child marker is what lets the totalling loop
                    ' below count it.
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833)
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413575830)).Value = description
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413576037)).Value = unit
                    ' The child takes the header's raw percentage cell, even when the header's
                    ' percentage was read as the default 100.
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413594161)).Value = dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413594357)).Value = parentCode
                    ' The raw price cell is copied, not the rounded unitPrice.
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413576055)).Value = dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value

                    ' A factor equal to 1 is stored blank. For example, an empty source gives "1"
                    ' and then a blank cell, "1.0" gives CDbl 1 and a blank cell, and "2" is
                    ' written as "2". A non-numeric factor makes CDbl throw into the Catch block,
                    ' and rows already inserted stay in the grid.
                    If CDbl(factorB) = 1 Then
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584043)).Value = String.Empty
                    Else
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584043)).Value = factorB
                    End If

                    If CDbl(factorA) = 1 Then
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584124)).Value = String.Empty
                    Else
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584124)).Value = factorA
                    End If

                    If CDbl(factorD) = 1 Then
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584091)).Value = String.Empty
                    Else
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584091)).Value = factorD
                    End If

                    If CDbl(factorC) = 1 Then
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584075)).Value = String.Empty
                    Else
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584075)).Value = factorC
                    End If

                    ' When percentage is not 100 the quantity cell takes factorA instead of the
                    ' source quantity. For example, percentage 50 with an empty source factor
                    ' gives quantity "1".
                    If percentage <> 100 Then
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584056)).Value = factorA
                    Else
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584056)).Value = quantityText
                    End If
                Next

                ' Both counters are reset so the ChangeTable pass starts from zero rather than
                ' from the price-list results.
                foundIndex = 0
                childCount = 0

                ' Same counting as for the price list, but over ChangeTable rows indexed by column
                ' name. Only the consecutive child rows after each matching header count.
                For k = 0 To GridEditorForm.ChangeTable.Rows.Count - 1
                    If GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) AndAlso
                       GridEditorForm.ChangeTable.Rows(k)(StringDecoder.Decode(-413575812)) = dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value Then
                        For m = k + 1 To GridEditorForm.ChangeTable.Rows.Count - 1
                            If GridEditorForm.ChangeTable.Rows(m)(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413575833) Then
                                childCount = childCount + 1
                            Else
                                Exit For
                            End If
                        Next
                    End If
                Next

                ' Same offset rule as before: a match at row k exits with foundIndex k + 1. Cells
                ' are read through a late-bound CallByName on each row.
                For Each changeRow As Object In GridEditorForm.ChangeTable.Rows
                    foundIndex = foundIndex + 1
                    If CallByName(changeRow, StringDecoder.Decode(-413568255), CallType.Get, StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) AndAlso
                       dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value.ToString() <> String.Empty AndAlso
                       CallByName(changeRow, StringDecoder.Decode(-413568255), CallType.Get, StringDecoder.Decode(-413575812)).ToString() <> String.Empty AndAlso
                       CallByName(changeRow, StringDecoder.Decode(-413568255), CallType.Get, StringDecoder.Decode(-413575812)) = dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value Then
                        Exit For
                    End If
                Next

                ' Copies the ChangeTable children with the same defaults, insert position, cell
                ' writes and factor blanking as the price-list loop.
                For changeIndex = foundIndex To foundIndex + childCount - 1
                    Integer.TryParse(txtQuantity.Text, ignoredNumber)
                    groupId = CInt(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value)
                    newId = CInt(ActivationState.GetMaxValueForKey(StringDecoder.Decode(-413575833), dgv))
                    code = CStr(GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413575916)))
                    description = CStr(GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413575830)))

                    If GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413584124)).ToString() = String.Empty Then
                        factorA = CStr(1)
                    Else
                        factorA = CStr(GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413584124)))
                    End If

                    If GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413584043)).ToString() = String.Empty Then
                        factorB = CStr(1)
                    Else
                        factorB = CStr(GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413584043)))
                    End If

                    If GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413584075)).ToString() = String.Empty Then
                        factorC = CStr(1)
                    Else
                        factorC = CStr(GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413584075)))
                    End If

                    If GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413584091)).ToString() = String.Empty Then
                        factorD = CStr(1)
                    Else
                        factorD = CStr(GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413584091)))
                    End If

                    quantityText = CStr(GridEditorForm.ChangeTable.Rows(changeIndex)(StringDecoder.Decode(-413584037)))

                    ' The position is recomputed on each pass, so it takes in every row inserted
                    ' so far by both loops.
                    insertIndex = CInt(CountRowsMatching(groupId, CurrentRowIndex) - 1)
                    dgv.Rows.Insert(insertIndex)
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413583929)).Value = groupId
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413583926)).Value = newId
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413583877)).Value = String.Empty
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413594343)).Value = code
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833)
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413575830)).Value = description
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413576037)).Value = unit
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413594161)).Value = dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413594357)).Value = parentCode
                    dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413576055)).Value = dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value

                    If CDbl(factorB) = 1 Then
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584043)).Value = String.Empty
                    Else
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584043)).Value = factorB
                    End If

                    If CDbl(factorA) = 1 Then
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584124)).Value = String.Empty
                    Else
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584124)).Value = factorA
                    End If

                    If CDbl(factorD) = 1 Then
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584091)).Value = String.Empty
                    Else
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584091)).Value = factorD
                    End If

                    If CDbl(factorC) = 1 Then
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584075)).Value = String.Empty
                    Else
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584075)).Value = factorC
                    End If

                    ' As before, any percentage other than 100 puts factorA into the quantity cell
                    ' instead of the source quantity.
                    If percentage <> 100 Then
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584056)).Value = factorA
                    Else
                        dgv.Rows(insertIndex).Cells(StringDecoder.Decode(-413584056)).Value = quantityText
                    End If
                Next

                ' Set once both copy loops finish, even when neither inserted a row.
                AppContext.Instance.State.RowsInserted = True
            Else
                ' Only the message is shown for a row that is not a header, and the recomputation
                ' below is skipped. percentage and unitPrice would keep their default 0, so the
                ' amounts computed from them would come out as 0.
                MsgBox(StringDecoder.Decode(-413540309), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                ' Returning here skips the totalling below, so no amounts change for a non-header
                ' row.
                Exit Sub
            End If

            total = 0

            ' An empty group value skips totalling entirely. A Nothing value makes ToString throw
            ' into the Catch block.
            If dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value.ToString() <> String.Empty Then
                selectedGroup = CInt(dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value)

                ' Every header row in dgv that carries the selected group value is processed, each
                ' with its own total.
                For Each groupRow As Object In dgv.Rows
                    If CallByName(CallByName(groupRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413575889), CallType.Get) = StringDecoder.Decode(-413579115) AndAlso
                       CallByName(CallByName(groupRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get) = selectedGroup Then

                        ' Sums the children by group value across the whole grid, not only the
                        ' rows right after the header, so copied rows count wherever they were
                        ' inserted.
                        For Each childRow As Object In dgv.Rows
                            If CallByName(CallByName(childRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413575889), CallType.Get) = StringDecoder.Decode(-413575833) AndAlso
                               CallByName(CallByName(childRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413583929)), StringDecoder.Decode(-413575889), CallType.Get) = selectedGroup Then

                                ' A missing or blank child quantity is written back into the cell
                                ' as 0, so this pass changes child cells as well as reading them.
                                If CallByName(CallByName(childRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Get) Is Nothing Then
                                    CallByName(CallByName(childRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Let, 0)
                                End If

                                If CallByName(CallByName(childRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Get).ToString() = String.Empty Then
                                    CallByName(CallByName(childRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Let, 0)
                                End If

                                ' For example, children holding 2, 3.5 and a blank, which becomes
                                ' 0, give a total of 5.5.
                                total = CDbl(CallByName(CallByName(childRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Get) + total)
                            End If
                        Next

                        ' This cell of the current row is forced to 0 when blank, because it is
                        ' added to the total further down.
                        If dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value Is Nothing OrElse dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value.ToString() = String.Empty Then
                            dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value = 0
                        End If

                        ' The header's quantity cell gets the plain sum, with no price or
                        ' percentage applied.
                        CallByName(CallByName(groupRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413584056)), StringDecoder.Decode(-413575889), CallType.Let, total)

                        ' A blank percentage cell selects the unit-price formula. A non-blank one
                        ' scales the total by the percentage read earlier, which is 100 if that
                        ' cell was not numeric.
                        If dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                            ' For example, a total of 5.5 at unitPrice 12.35 gives 67.925. The
                            ' header then gets this amount divided by another cell of the current
                            ' row.
                            dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value = total * unitPrice
                            CallByName(CallByName(groupRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575079)), StringDecoder.Decode(-413575889), CallType.Let,
                                       dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value / dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value)
                        Else
                            ' For example, a total of 8 at percentage 50 gives 4, which is then
                            ' divided the same way for the header.
                            dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value = total * percentage / 100
                            CallByName(CallByName(groupRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575079)), StringDecoder.Decode(-413575889), CallType.Let,
                                       dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value / dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value)
                        End If

                        ' The header gets the current row's cell, zeroed above if it was blank,
                        ' plus the total. For example, 2 + 5.5 gives 7.5.
                        CallByName(CallByName(groupRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413575044)), StringDecoder.Decode(-413575889), CallType.Let,
                                   dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value + total)

                        ' Same choice as above. With a blank percentage, this cell is the sum of
                        ' another cell and the amount just computed.
                        If dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                            dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575063)).Value = dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575152)).Value + dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value
                            CallByName(CallByName(groupRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574266)), StringDecoder.Decode(-413575889), CallType.Let,
                                       (dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575152)).Value + dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value) / dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value)
                        Else
                            ' Here the sum of the earlier cell and the total is scaled: (2 + 8) *
                            ' 50 / 100 gives 5. The header's value is still the sum of the two
                            ' current-row cells, divided as before.
                            dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575063)).Value = (dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574943)).Value + total) * percentage / 100
                            CallByName(CallByName(groupRow, StringDecoder.Decode(-413575877), CallType.Get, StringDecoder.Decode(-413574266)), StringDecoder.Decode(-413575889), CallType.Let,
                                       (dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575152)).Value + dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575130)).Value) / dgv.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413575011)).Value)
                        End If
                    End If

                    ' The total resets after every row, so each matching header starts its sum
                    ' from 0.
                    total = 0
                Next
            End If

        Catch ex As Exception

            ' The logged text is the fixed message plus the form's Name, so the log shows which
            ' form failed. The exception details follow on a new line.
            MessageBox.Show(StringDecoder.Decode(-413540276))
            Dim errorMessage As String = StringDecoder.Decode(-413540276) & StringDecoder.Decode(-413578877) & Me.Name & Environment.NewLine & ex.ToString()
            ' The same combined text is passed to both logging calls.
            ActivationState.WriteLogEntry(errorMessage)
            ErrorLogger.LogError(errorMessage, True)

        End Try

    End Sub

End Class
