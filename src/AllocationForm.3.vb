' Handles an allocation grid: it keeps the layout sized to the form, sets up each row as it is
' added and accepts text dropped onto a cell. FormatAddedRow reads a type code from each new row
' and picks one of three setups. Rows of the first type become read-only summary rows with a
' checkbox cell and bold totals. Rows of the second type are locked and add their amount into the
' summary rows already in the grid that share their key, which then have their derived cells
' recomputed. CellContentClicked commits checkbox edits at once, and AllowTextDrop must accept a
' drag before PasteDroppedText receives it.
Partial Public NotInheritable Class AllocationForm
    Inherits Form

    Private Sub CellContentClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataEstrattiConto.CellContentClick
        ' Row 0 is skipped here, as it is in FormatAddedRow, so a checkbox in the first row does
        ' not commit at once.
        If e.RowIndex >= 1 Then
            ' Committing straight away pushes the toggled checkbox value into the cell on the
            ' click itself; without it the DataGridView keeps the edit pending until the cell
            ' loses focus.
            If dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Selected() Then
                dgvAnalisi.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If
    End Sub

    Private Sub LayoutControls(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' The grid keeps a 40-pixel margin in width. In height it leaves 40 pixels, then room for
        ' the txtsrc row, then another 40 pixels below that.
        dgvAnalisi.Width = Width - 40
        dgvAnalisi.Height = Height - dgvAnalisi.Top - 40 - txtsrc.Height - 40

        ' txtsrc, ric and simbl sit in one row directly under the grid, right-aligned against its
        ' right edge in that order. For example, with grid Left 10 and Width 760 the right edge is
        ' 770. A simbl 30 wide then gets Left 740, a ric 50 wide gets Left 690, and a txtsrc 100
        ' wide gets Left 590.
        txtsrc.Top = +dgvAnalisi.Top + dgvAnalisi.Height
        txtsrc.Left = dgvAnalisi.Left + dgvAnalisi.Width - txtsrc.Width - ric.Width - simbl.Width
        ric.Top = dgvAnalisi.Top + dgvAnalisi.Height
        ric.Left = dgvAnalisi.Left + dgvAnalisi.Width - ric.Width - simbl.Width
        simbl.Top = dgvAnalisi.Top + dgvAnalisi.Height
        simbl.Left = dgvAnalisi.Left + dgvAnalisi.Width - simbl.Width

    End Sub

    Private Shared Function CallStringFunction(ByVal value As Object) As Object
        ' Calls a public static method of Microsoft.VisualBasic.Strings by name through
        ' reflection, passing value as its only argument, and returns whatever that method
        ' returns. The type-code comparisons below run through this result.
        Return GetType(Strings).InvokeMember(StringDecoder.Decode(-413576178), Reflection.BindingFlags.InvokeMethod Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static, Nothing, Nothing, New Object() {value})
    End Function

    Private Sub FormatAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataEstrattiConto.RowsAdded

        ' Only the row at e.RowIndex is set up, and row 0 is never touched.
        If e.RowIndex > 0 Then


            ' A cell holding the decoded marker value is replaced with 0. The accumulation further
            ' down adds this cell's value into summary rows.
            If dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584025)).Value = StringDecoder.Decode(-413576004) Then
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584025)).Value = 0
            End If


            ' First row type: a summary row. Almost every cell is locked so that only the code
            ' below writes its totals.
            If CallStringFunction(dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584124)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584091)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584075)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584037)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575011)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584043)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413583877)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594343)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594343)).Style.WrapMode = DataGridViewTriState.True
                ' The cell object itself is swapped for a new checkbox cell, so only rows of this
                ' type show a checkbox in that column. It starts unchecked, and CellContentClicked
                ' commits its clicks.
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)) = New DataGridViewCheckBoxCell()
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Value = False
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574943)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575152)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575153)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584056)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575130)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575079)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575044)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575063)).ReadOnly = True
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574266)).ReadOnly = True

                ' Each totals cell gets its own new 8-point bold Font built from the same decoded
                ' family name.
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584037)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575011)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574943)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575152)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575153)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584056)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575130)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575079)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575044)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575063)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
                dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574266)).Style.Font = New System.Drawing.Font(StringDecoder.Decode(-413584871), 8, Drawing.FontStyle.Bold)
            Else
                ' Second row type: a detail row whose amount is folded into matching summary rows.
                If CallStringFunction(dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575833) Then
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413583877)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594357)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584025)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584037)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575011)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584124)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584091)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584075)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584043)).ReadOnly = True
                    ' CDbl turns the stored value into a Double, so later divisions by this cell
                    ' work on a number and not on text. A value that cannot be converted makes
                    ' CDbl throw here.
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575011)).Value = CDbl(dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575011)).Value)
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413583877)).Value = String.Empty
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413583877)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594343)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594343)).Style.WrapMode = DataGridViewTriState.True

                    ' Detail rows get an empty string in the checkbox column instead of a checkbox
                    ' cell.
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Value = String.Empty
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574943)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575152)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575153)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584056)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575130)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575079)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575044)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575063)).ReadOnly = True
                    dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574266)).ReadOnly = True


                    ' Scans every row in the grid for each detail row added. Only summary rows
                    ' already present at that moment get updated, so a summary row added later
                    ' does not pick up earlier details.
                    For Each r As Object In dgvAnalisi.Rows

                        ' A row matches when it is of the summary type and its key cell equals the
                        ' key cell of the added detail row. Cells are read and written late-bound
                        ' through CallByName.
                        If CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) AndAlso CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413583929)) = dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413583929)).Value Then

                            ' Adds the detail row's amount to the summary row's running total, so
                            ' several details with the same key accumulate. For example, a total
                            ' of 10 plus a detail of 4 becomes 14.
                            CallByName(r, StringDecoder.Decode(-413578883), CallType.Let, StringDecoder.Decode(-413584056), CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584056)) + dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413584056)).Value)

                            ' The choice of formula is made by a cell of the row at
                            ' CurrentRowIndex, not of the added row. An empty value selects the
                            ' quantity formula, and anything else selects the percentage formula.
                            If dgvAnalisi.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                                ' Quantity case: the derived value is the running total times
                                ' cquantity(), and it is then divided by the summary row's cell
                                ' converted by CDbl.
                                CallByName(r, StringDecoder.Decode(-413578883), CallType.Let, StringDecoder.Decode(-413575130), CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584056)) * cquantity())
                                CallByName(r, StringDecoder.Decode(-413578883), CallType.Let, StringDecoder.Decode(-413575079), CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584056)) / CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584037)))
                                CallByName(r, StringDecoder.Decode(-413578883), CallType.Let, StringDecoder.Decode(-413575079), CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575130)) / CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575011)))
                            Else
                                ' Percentage case: the running total is scaled by cpercent() / 100
                                ' and then divided by the same cell. For example, a total of 10
                                ' with cpercent() = 25 gives 2.5, and divided by 5 that gives 0.5.
                                CallByName(r, StringDecoder.Decode(-413578883), CallType.Let, StringDecoder.Decode(-413575130), CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584056)) * cpercent() / 100)
                                CallByName(r, StringDecoder.Decode(-413578883), CallType.Let, StringDecoder.Decode(-413575079), CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575130)) / CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575011)))
                            End If


                            ' Repeats the same two formulas for a second pair of derived cells.
                            ' The choice again depends on the row at CurrentRowIndex.
                            If dgvAnalisi.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then

                                CallByName(r, StringDecoder.Decode(-413578883), CallType.Let, StringDecoder.Decode(-413575063), CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584056)) * cquantity())
                                CallByName(r, StringDecoder.Decode(-413578883), CallType.Let, StringDecoder.Decode(-413574266), CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575063)) / CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575011)))

                            Else
                                CallByName(r, StringDecoder.Decode(-413578883), CallType.Let, StringDecoder.Decode(-413575063), CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413584056)) * cpercent() / 100)
                                CallByName(r, StringDecoder.Decode(-413578883), CallType.Let, StringDecoder.Decode(-413574266), CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575063)) / CallByName(r, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575011)))
                            End If
                        End If
                    Next
                Else
                    ' Third row type: only the text cell is locked. All of its other cells stay
                    ' editable.
                    If CallStringFunction(dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575853) Then
                        dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594343)).ReadOnly = True
                    End If

                End If
            End If

            ' Runs for all three row types. The indicator cell and the checkbox cell take the
            ' background colour of the text cell, and the indicator cell shows another cell's
            ' value as its tooltip.
            dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594132)).Style.BackColor = dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594343)).Style.BackColor
            dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594132)).ToolTipText = dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594615)).Value
            dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594132)).ReadOnly = True
            dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Style.BackColor = dgvAnalisi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594343)).Style.BackColor
        End If
    End Sub

    Private Sub PasteDroppedText(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataEstrattiConto.DragDrop
        ' Reads the dragged data as a String. AllowTextDrop only allows the drop when that format
        ' is present.
        Dim droppedText As String = e.Data.GetData(GetType(System.String))
        ' The text goes into whichever cell is current, not the cell under the mouse. This assumes
        ' a current cell exists.
        dgvAnalisi.CurrentCell.Value = droppedText

    End Sub

    Private Sub AllowTextDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataEstrattiConto.DragEnter

        ' Allowing only Copy for string data means DragDrop fires only for text. Setting None
        ' refuses the drop, so PasteDroppedText never sees other formats.
        If (e.Data.GetDataPresent(GetType(System.String))) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
End Class
