' Edits a grid of priced lines where column 2 marks each row as an uppercase "S" group header, a
' lowercase "s" line or an apostrophe line, and column 1 holds the group code. Selecting a row
' copies its fields into the edit boxes. Pressing Enter in a box returns focus to the grid.
' Leaving the grid pushes the boxes' price and discount into the current group through
' RecalculateAll, then RecalculateGroup rewrites the header's totals and the total label from
' SumAmounts. Both recalculations read the group code, price and discount from the boxes rather
' than from the grid, and UpdateGroupLabel writes an edited code back to the header after a
' duplicate check.
Partial Public NotInheritable Class DataEntryForm
    Inherits Form

    ''' <summary>
    ''' The dropped text goes into the grid's current cell, not into the cell under the pointer.
    ''' </summary>
    Private Sub HandleCellDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DgElencoPrezzi.DragDrop
        Dim sFmt As String
        sFmt = e.Data.GetData(GetType(String))
        PriceGrid.CurrentCell.Value = sFmt
    End Sub

    Private Sub HandleCellDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DgElencoPrezzi.DragEnter
        ' Only string data is offered as a copy; any other payload gets no effect, so no drop is
        ' raised for it.
        If e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = System.Windows.Forms.DragDropEffects.Copy
        Else
            e.Effect = System.Windows.Forms.DragDropEffects.None
        End If

    End Sub

    Private Sub HandleSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgElencoPrezzi.SelectionChanged
        Dim tr As Integer
        Dim rws As Integer
        If PriceGrid.SelectedCells.Count > 0 Then
            ' Row 0 is never loaded into the boxes, but the price and discount clean-up at the end
            ' still runs.
            If PriceGrid.SelectedCells(0).RowIndex > 0 Then

                ' In VB an empty (Nothing) cell compares equal to String.Empty, so rows without a
                ' code take the Else branch.
                If PriceGrid.Rows(PriceGrid.SelectedCells(0).RowIndex).Cells(1).Value <> String.Empty Then
                    With PriceGrid.Rows(PriceGrid.SelectedCells(0).RowIndex).Cells(2)
                        ' Apostrophe lines don't show their own code; the loop walks upward to the
                        ' nearest row with a non-empty code, so selecting row 7 when rows 5 and 6
                        ' are codeless shows row 4's code.
                        If UCase(.Value) <> "'" Then
                            CodeTextBox.Text = PriceGrid.Rows(PriceGrid.SelectedCells(0).RowIndex).Cells(1).Value
                        Else
                            CodeTextBox.Text = String.Empty
                            tr = PriceGrid.SelectedCells(0).RowIndex
                            Do While Len(CodeTextBox.Text) <= 0
                                tr -= 1
                                CodeTextBox.Text = PriceGrid.Rows(tr).Cells(1).Value
                            Loop
                        End If
                    End With
                Else
                    ' Same upward walk as for apostrophe lines, used when the selected row has no
                    ' code.
                    CodeTextBox.Text = String.Empty
                    rws = PriceGrid.SelectedCells(0).RowIndex
                    Do While Len(CodeTextBox.Text) <= 0
                        rws -= 1
                        CodeTextBox.Text = PriceGrid.Rows(rws).Cells(1).Value
                    Loop
                End If
                ' "No" in column 3 shows as "S" in FlagTextBox, and any other value clears it.
                If PriceGrid.Rows(PriceGrid.SelectedCells(0).RowIndex).Cells(3).Value = "No" Then
                    FlagTextBox.Text = "S"
                Else
                    FlagTextBox.Text = String.Empty
                End If

                DescriptionTextBox.Text = PriceGrid.Rows(PriceGrid.SelectedCells(0).RowIndex).Cells(4).Value
                UnitTextBox.Text = PriceGrid.Rows(PriceGrid.SelectedCells(0).RowIndex).Cells(5).Value
                NotesTextBox.Text = PriceGrid.Rows(PriceGrid.SelectedCells(0).RowIndex).Cells(6).Value
                ' The discount is read from column 14 and the price from column 8; column 7 is not
                ' shown in the boxes.
                DiscountTextBox.Text = PriceGrid.Rows(PriceGrid.SelectedCells(0).RowIndex).Cells(14).Value
                PriceTextBox.Text = PriceGrid.Rows(PriceGrid.SelectedCells(0).RowIndex).Cells(8).Value
                ReferenceTextBox.Text = PriceGrid.Rows(PriceGrid.SelectedCells(0).RowIndex).Cells(16).Value
            End If
        End If
        ' Shows a numeric price as currency with two decimals.
        If IsNumeric(PriceTextBox.Text) Then
            PriceTextBox.Text = FormatCurrency(PriceTextBox.Text, 2)
        End If
        ' Keeps the discount only as a bare number with any "%" stripped, so " 15 % " becomes "15"
        ' and "abc" becomes empty.
        If IsNumeric(Trim(Replace(DiscountTextBox.Text, "%", String.Empty))) Then
            DiscountTextBox.Text = Trim(Replace(DiscountTextBox.Text, "%", String.Empty))
        Else
            DiscountTextBox.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Multiplies columns 10 to 13 of CurrentRow, counting any non-numeric cell as 1 so a blank
    ''' factor doesn't zero the result: 2, blank, 1.5 and "x" give 3, returned as "3" in the current
    ''' culture's format.
    ''' </summary>
    Public Function GetRowProduct() As String
        Dim factor1 As Double
        Dim factor2 As Double
        Dim factor3 As Double
        Dim factor4 As Double
        If IsNumeric(PriceGrid.Rows(CurrentRow).Cells(10).Value) Then
            factor1 = PriceGrid.Rows(CurrentRow).Cells(10).Value
        Else
            factor1 = 1
        End If
        If IsNumeric(PriceGrid.Rows(CurrentRow).Cells(11).Value) Then
            factor2 = PriceGrid.Rows(CurrentRow).Cells(11).Value
        Else
            factor2 = 1
        End If
        If IsNumeric(PriceGrid.Rows(CurrentRow).Cells(12).Value) Then
            factor3 = PriceGrid.Rows(CurrentRow).Cells(12).Value
        Else
            factor3 = 1
        End If
        If IsNumeric(PriceGrid.Rows(CurrentRow).Cells(13).Value) Then
            factor4 = PriceGrid.Rows(CurrentRow).Cells(13).Value
        Else
            factor4 = 1
        End If
        Dim vrs As String
        vrs = (factor1 * factor2 * factor3 * factor4).ToString
        Return vrs
    End Function

    Private Sub HandleMouseDown(ByVal sender As Object, _
                    ByVal e As MouseEventArgs)

        ' Make note of the location of the mouse pointer.
        If e.Button = MouseButtons.Left Then
            ' e.X and e.Y are relative to the control that raised the event, not to the form.
            _mouseDownX = e.X
            _mouseDownY = e.Y

            ' Set _isEditing to true, to indicate that the mouse button is down.
            _isEditing = True

            ' Make the pointer symbol look like a hand.
            Me.Cursor = Cursors.Hand
        End If
    End Sub

    Private Sub HandleCellContentClick(ByVal sender As Object, _
    ByVal e As DataGridViewCellEventArgs)
    End Sub

    Private Sub HandleKeyDown(ByVal sender As Object, _
   ByVal e As KeyEventArgs) Handles txtcodart.KeyDown, txtDescrizioneEstesa.KeyDown, txtunmisdes.KeyDown, txtpercentdiscount.KeyDown, txtdescrizione.KeyDown, txtcodvocecap.KeyDown
        ' Enter in any listed box hands focus back to the grid when it has a current cell, so the
        ' grid's later Leave runs the recalculation.
        If e.KeyCode = Keys.Enter And PriceGrid.CurrentCell IsNot Nothing Then
            PriceGrid.Focus()
        End If
    End Sub

    Private Sub HandleKeyUp(ByVal sender As Object, _
   ByVal e As KeyEventArgs)
        ' Same check as HandleKeyDown, applied on key release.
        If e.KeyCode = Keys.Enter And PriceGrid.CurrentCell IsNot Nothing Then
            PriceGrid.Focus()
        End If
    End Sub

    Private Sub HandleGridLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgElencoPrezzi.Leave
        If Not PriceGrid.CurrentCell Is Nothing Then
            ' Prices and discounts are spread over the group first, so the group sums that follow
            ' use the new amounts.
            Call RecalculateAll()
            ' The group's header then gets the group's sums, and the total box the overall total.
            RecalculateGroup(PriceGrid.CurrentCell.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Writes the boxes' price and discount into every row of the group around the current cell,
    ''' and sets column 9 of "S" and "s" rows to column 7 × price × discount / 100.
    ''' </summary>
    Public Sub RecalculateAll()
        If IsNumeric(PriceTextBox.Text) Then
            PriceTextBox.Text = FormatCurrency(PriceTextBox.Text, 2)
        End If
        Dim tr As Integer
        Dim rws As Integer
        Dim var_prezzo As Double
        Dim var_sc As Double
        Dim groupCode As String
        If IsNumeric(PriceTextBox.Text) Then
            var_prezzo = PriceTextBox.Text
        Else
            var_prezzo = 0
            PriceTextBox.Text = String.Empty
        End If
        If IsNumeric(Trim(Replace(DiscountTextBox.Text, "%", String.Empty))) Then
            var_sc = Trim(Replace(DiscountTextBox.Text, "%", String.Empty))
        Else
            ' A non-numeric discount counts as 100, meaning full price: quantity 3 at price 10
            ' gives 3 × 10 × 100 / 100 = 30, and a discount of 80 gives 24. The box is cleared, so
            ' column 14 receives an empty string.
            var_sc = 100
            DiscountTextBox.Text = String.Empty
        End If
        groupCode = String.Empty
        groupCode = CodeTextBox.Text
        ' A current cell is required. Both walks start at its row, so that row is written twice
        ' with the same values.
        Dim startRow As Integer = PriceGrid.CurrentCell.RowIndex
        For rws = startRow To PriceGrid.Rows.Count - 1
            With PriceGrid.Rows(rws).Cells(2)
                ' "=" is case-sensitive here, so "s" and apostrophe lines pass and only an
                ' uppercase "S" header with another code ends the downward walk.
                If PriceGrid.Rows(rws).Cells(1).Value = groupCode Or .Value <> "S" Then
                    ' An empty quantity becomes "0" so the product below has a number to multiply.
                    If PriceGrid.Rows(rws).Cells(7).Value = String.Empty Then
                        PriceGrid.Rows(rws).Cells(7).Value = "0"
                    End If
                    If UCase(.Value) = "S" Then
                        PriceGrid.Rows(rws).Cells(9).Value = PriceGrid.Rows(rws).Cells(7).Value * var_prezzo * var_sc / 100
                    End If
                    PriceGrid.Rows(rws).Cells(8).Value = var_prezzo
                    PriceGrid.Rows(rws).Cells(14).Value = DiscountTextBox.Text
                Else
                    Exit For
                End If
            End With
        Next
        For tr = startRow To 0 Step -1
            With PriceGrid.Rows(tr).Cells(2)
                ' The upward walk also stops at an apostrophe line, so rows above it keep their
                ' old price even when they belong to the same group.
                If (.Value <> "S" Or PriceGrid.Rows(tr).Cells(1).Value = groupCode) And .Value <> "'" Then
                    If UCase(.Value) = "S" Then
                        If PriceGrid.Rows(tr).Cells(7).Value = String.Empty Then
                            PriceGrid.Rows(tr).Cells(7).Value = "0"
                        End If
                        PriceGrid.Rows(tr).Cells(9).Value = PriceGrid.Rows(tr).Cells(7).Value * var_prezzo * var_sc / 100
                    End If
                    PriceGrid.Rows(tr).Cells(8).Value = var_prezzo
                    PriceGrid.Rows(tr).Cells(14).Value = DiscountTextBox.Text
                Else
                    Exit For
                End If
            End With
        Next
    End Sub

    Public Sub RecalculateGroup(ByVal tr As Integer)
        Dim rws As Integer
        Dim rw As Integer
        Dim groupCode As String
        groupCode = String.Empty
        groupCode = CodeTextBox.Text
        Dim var_sma_1 As Double = 0
        Dim var_sma_2 As Double = 0
        ' Column 7 and column 9 totals of the group's "s" lines are summed from the rows after tr
        ' up to the next "S" header.
        For rws = tr + 1 To PriceGrid.Rows.Count - 1
            ' This case-sensitive test ends the sum at the next header, so the UCase test below
            ' only admits lowercase "s" lines.
            If PriceGrid.Rows(rws).Cells(2).Value = "S" Then Exit For
            If UCase(PriceGrid.Rows(rws).Cells(2).Value) = "S" Then
                If PriceGrid.Rows(rws).Cells(7).Value <> String.Empty Then
                    var_sma_1 += PriceGrid.Rows(rws).Cells(7).Value
                End If
                If IsNumeric(PriceGrid.Rows(rws).Cells(9).Value) Then
                    var_sma_2 += PriceGrid.Rows(rws).Cells(9).Value
                End If
            End If
        Next
        ' Walks from tr itself upward, adding tr's values, until the header, which becomes rw.
        ' With the header at row 4, row 5 (quantity 2, amount 20), row 6 (quantity 3, amount 30)
        ' and tr = 5, the header gets "5" and 50.
        For rws = tr To 0 Step -1
            If PriceGrid.Rows(rws).Cells(2).Value = "S" Then
                rw = rws
                Exit For
            End If
            If UCase(PriceGrid.Rows(rws).Cells(2).Value) = "S" Then
                If PriceGrid.Rows(rws).Cells(7).Value <> String.Empty Then
                    var_sma_1 += PriceGrid.Rows(rws).Cells(7).Value
                End If
                If IsNumeric(PriceGrid.Rows(rws).Cells(9).Value) Then
                    var_sma_2 += PriceGrid.Rows(rws).Cells(9).Value
                End If
            End If
        Next
        PriceGrid.Rows(rw).Cells(7).Value = var_sma_1.ToString
        PriceGrid.Rows(rw).Cells(9).Value = var_sma_2
        ' The total is refreshed after the header is rewritten, so it includes the new group sum.
        TotalLabel.Text = SumAmounts().ToString("#,##0.00")
    End Sub

    ''' <summary>
    ''' Sums column 9 of uppercase "S" header rows only, starting at row 1, so the result is the
    ''' total of the group sums that RecalculateGroup writes.
    ''' </summary>
    Public Function SumAmounts() As Double
        Dim rws As Integer
        Dim var_sma_2 As Double
        var_sma_2 = 0
        For rws = 1 To PriceGrid.Rows.Count - 1
            If PriceGrid.Rows(rws).Cells(2).Value = "S" Then
                If IsNumeric(PriceGrid.Rows(rws).Cells(9).Value) Then
                    var_sma_2 += PriceGrid.Rows(rws).Cells(9).Value
                End If
            End If
        Next
        SumAmounts = var_sma_2
    End Function

    Public Sub UpdateGroupLabel()
        Dim rws As Integer
        Dim rw As Integer
        Dim tr As Integer
        Dim tbb As Integer
        ' Finds the header at or above the current row; nothing changes when its code already
        ' equals the box.
        rws = PriceGrid.CurrentCell.RowIndex
        For tr = rws To 0 Step -1
            With PriceGrid.Rows(tr).Cells(2)
                If PriceGrid.Rows(tr).Cells(2).Value = "S" Then
                    rw = tr
                    Exit For
                End If
            End With
        Next
        If PriceGrid.Rows(rw).Cells(1).Value <> CodeTextBox.Text Then
            Dim i1 As String
            Dim i2 As String
            Dim i3 As Integer
            Dim newCode As String
            Dim res As Integer
            i1 = CodeTextBox.Text
            ' i2 is the part before the first dot and i3 the length of the rest including the dot,
            ' so Right keeps ".10" of "5.10".
            i2 = Split(i1, ".")(0)
            i3 = i1.Length - i2.Length
            ' A numeric prefix below 100 is raised by 100 and the rest is kept: "5.10" becomes
            ' "105.10" and "7" becomes "107". Commas are then turned into the dots the code's
            ' parts are counted by.
            If IsNumeric(i2) AndAlso CInt(i2) < 100 Then
                res = CInt(i2) + 100
                newCode = res.ToString & Strings.Right(i1, i3)
                CodeTextBox.Text = newCode
            End If
            If InStr(CodeTextBox.Text, ",") > 0 Then
                CodeTextBox.Text = Replace(CodeTextBox.Text, ",", ".")
            End If
            ' A code without a dot gets ".00". Any code then split into exactly two parts,
            ' including one just padded, gets one more trailing "0".
            If Split(CodeTextBox.Text, ".").Count = 1 Then
                CodeTextBox.Text = CodeTextBox.Text + ".00"
            End If
            If Split(CodeTextBox.Text, ".").Count = 2 Then
                CodeTextBox.Text = CodeTextBox.Text + "0"
            End If
            Dim answer As String
            answer = "No"
            ' Compares with every other uppercase header from row 1 onward; only the first match
            ' asks the user.
            For tbb = 1 To PriceGrid.Rows.Count - 1
                If PriceGrid.Rows(tbb).Cells(2).Value = "S" And tbb <> rw Then
                    If PriceGrid.Rows(tbb).Cells(1).Value = CodeTextBox.Text Then
                        ' The MsgBoxResult stored in a String becomes its numeric text, the same
                        ' form CStr(MsgBoxResult.Cancel) gives in the test below.
                        answer = MsgBox("Nel listino è stata già usata la codifica: '" _
                                      & CodeTextBox.Text _
                                      & "' per un altro prodotto. Si vuole usare ugualmente il codice '" _
                                      & CodeTextBox.Text & "'?", MsgBoxStyle.OkCancel, "Metodo.vb")
                        Exit For
                    End If
                End If
            Next
            ' answer stays "No" when no other header carries this code, and is OK when the user
            ' uses it anyway. On Cancel, the box is reset to the header's stored code.
            If answer <> CStr(MsgBoxResult.Cancel) Then
                ' Only a code with at least three dot-separated parts, such as "105.10.2", is
                ' written to the header; a shorter code stays in the box only.
                If Split(CodeTextBox.Text, ".").Count >= 3 Then
                    i1 = CodeTextBox.Text
                    If PriceGrid.Rows(rw).Cells(1).Value <> i1 Then
                        PriceGrid.Rows(rw).Cells(1).Value = i1
                    End If
                End If
            Else
                CodeTextBox.Text = PriceGrid.Rows(rw).Cells(1).Value
            End If
        End If
    End Sub

End Class
