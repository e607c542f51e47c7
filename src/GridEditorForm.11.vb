' Event handlers for a grid editor form. They move rows and row groups in the grid and renumber
' them, keep toolbar items and a border in step with the grid, and colour input boxes yellow on
' entry and white on exit. A text box is evaluated with NCalc and shown in one of two ways chosen
' by CalcMode. A value captured on entering one field is compared on leaving it to decide whether
' to recalculate rows. Shared state includes CurrentRowIndex, CalcMode, BackupPath, ReportTitle
' and the session's IsModified flag, which several handlers set.
Imports NCalc

Partial Public NotInheritable Class GridEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the selected row, or the group it heads, one step down. Each row's kind is judged by
    ''' the lower-cased value of one cell, and order is shown by a numeric cell that the move
    ''' rewrites.
    ''' </summary>
    Private Sub OnMoveRowsClicked(sender As Object, e As EventArgs)
        Try

            If DataGridView1.SelectedRows.Count > 0 Then
                ' The undo snapshot is taken before any row is touched, so undoing restores the
                ' order from before the move.
                If AppContext.GetInstance().GetSession().UndoEnabled = True Then
                    ActivationState.SaveUndoState()
                End If
                AppContext.GetInstance().GetSession().IsModified = True
                ' The row index comes from the first selected cell, not the selected row, and is
                ' stored in the shared CurrentRowIndex field.
                CurrentRowIndex = DataGridView1.SelectedCells(0).RowIndex

                ' This is the last row index. When the current row is already last, nothing below
                ' it can be swapped and the method only leaves the session marked modified.
                Dim labrighe As Integer = DataGridView1.RowCount - 1

                If labrighe > CurrentRowIndex Then

                    ' This branch runs only when both the current row and the row below are of the
                    ' first kind. It swaps the two rows and their numbers.
                    If LCase(DataGridView1.SelectedRows(0).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575833) Then

                        If LCase(DataGridView1.Rows(CurrentRowIndex + 1).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575833) Then

                            Dim curRow As DataGridViewRow = DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex)

                            Dim numerica As Integer = curRow.Cells(StringDecoder.Decode(-413574715)).Value

                            curRow.Cells(StringDecoder.Decode(-413574715)).Value = numerica + 1

                            ' The row is taken out and put back one place lower. The former next
                            ' row then sits at CurrentRowIndex and gets the old number. For
                            ' example, numbers 5 and 6 become 6 and 5.
                            DataGridView1.Rows.RemoveAt(CurrentRowIndex)
                            DataGridView1.Rows.Insert(CurrentRowIndex + 1, curRow)

                            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574715)).Value = numerica
                            DataGridView1.Rows(CurrentRowIndex).Selected = False
                            DataGridView1.Rows(CurrentRowIndex + 1).Selected = True

                        End If

                    End If

                    ' This branch handles a group header of the second kind. The next header below
                    ' is found, and that header and the rows under it are moved above the current
                    ' header.
                    If LCase(DataGridView1.SelectedRows(0).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then

                        'conto gli elementi da spostare
                        Dim idx As Integer = 0

                        For j As Integer = CurrentRowIndex + 1 To DataGridView1.Rows.Count - 1

                            If LCase(DataGridView1.Rows(j).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then

                                idx = j
                                Exit For

                            End If

                        Next

                        ' The search starts at CurrentRowIndex + 1, which is at least 1. So idx
                        ' stays 0 only when no later header exists, and then nothing moves.
                        If idx > 0 Then

                            Dim spostati As Integer = 0
                            Dim grupfine As Boolean = False

                            ' Each pass removes row f and inserts it at a lower index, so the row
                            ' count stays the same and the next unvisited row is still at f + 1.
                            ' The loop stops at the second header it meets, which ends the moved
                            ' group.
                            For f As Integer = idx To DataGridView1.Rows.Count - 1

                                If LCase(DataGridView1.Rows(f).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then

                                    If grupfine Then
                                        Exit For
                                    End If

                                    grupfine = True

                                    Dim curRow As DataGridViewRow = DataGridView1.Rows(f)
                                    Dim numerica As Integer = curRow.Cells(StringDecoder.Decode(-413574715)).Value
                                    curRow.Cells(StringDecoder.Decode(-413574715)).Value = numerica - 1

                                    DataGridView1.Rows.RemoveAt(f)
                                    ' The current header takes the moved header's old number, and
                                    ' the moved header gets that number minus 1. Take header 3 at
                                    ' index 2 with children at 3 and 4, and header 4 at index 5
                                    ' with a child at 6. The result is header 3 and its child at 2
                                    ' and 3, then header 4 and its children below.
                                    DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574715)).Value = numerica
                                    DataGridView1.Rows.Insert(CurrentRowIndex, curRow)
                                Else

                                    Dim curRow As DataGridViewRow = DataGridView1.Rows(f)
                                    DataGridView1.Rows.RemoveAt(f)
                                    ' Each child is placed after the rows already moved, so the
                                    ' moved group keeps its internal order above the current
                                    ' header.
                                    DataGridView1.Rows.Insert(CurrentRowIndex + spostati, curRow)
                                End If

                                spostati += 1

                            Next
                        End If

                    End If

                End If
            End If
        Catch ex As Exception
            ' Any exception is shown to the user, then written to the activation log and the error
            ' logger. The text is the same in both logs and includes the form name.
            MessageBox.Show(StringDecoder.Decode(-413563734))

            Dim valo As String = StringDecoder.Decode(-413563734) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(valo)

            ErrorLogger.LogError(valo, True)
        End Try
    End Sub

    ' Not joined to Box2.CellEnter: it reads a cell under a hidden column name that the grid lacks,
    ' so it threw on every cell entry, the first one while the editor opens.
    Private Sub OnCellEnter(sender As Object, e As DataGridViewCellEventArgs)

        If LCase(DataGridView1.Columns(e.ColumnIndex).Name) = StringDecoder.Decode(-413594343) And LCase(DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then

            ReportTitle = DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594343)).Value

        End If

    End Sub

    ' Not joined to Box2.EnabledChanged: it reads a hidden column, so it threw each time a message
    ' box closed and gave the grid back.
    Private Sub OnParentEnabledChanged(sender As Object, e As EventArgs)

        ' These six toolbar items follow the grid's Enabled state. The two labels may then be
        ' flipped below.
        ToolStripButton18.Enabled = DataGridView1.Enabled
        ToolStripButton19.Enabled = DataGridView1.Enabled
        ToolStripLabel14.Enabled = DataGridView1.Enabled
        ToolStripTextBox4.Enabled = DataGridView1.Enabled
        ToolStripLabel15.Enabled = DataGridView1.Enabled
        ToolStripButton62.Enabled = DataGridView1.Enabled


        If DataGridView1.Enabled = True AndAlso DataGridView1.SelectedCells.Count > 0 Then

            ' This needs at least one selected cell. A Nothing value keeps the two labels as
            ' mirrored above.
            If DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413579106)).Value Is Nothing = False Then

                ' The cell value is compared late-bound with an empty string. An empty value
                ' enables label 14, and any other value enables label 15.
                If DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413579106)).Value = String.Empty Then
                    ToolStripLabel15.Enabled = False
                    ToolStripLabel14.Enabled = True
                Else
                    ToolStripLabel15.Enabled = True
                    ToolStripLabel14.Enabled = False

                End If
            End If

        End If
    End Sub

    Private Sub OnPaintBorder(sender As Object, e As PaintEventArgs) Handles BorderPanel.Paint

        ' The Using block disposes the pen after each paint. The rectangle spans the panel's full
        ' size, so with a pen centred on the path, part of a wide border lies outside the panel.
        Using borderPen As New Pen(BorderColor, BorderWidth)
            e.Graphics.DrawRectangle(borderPen, 0, 0, BorderPanel.Width, BorderPanel.Height)
        End Using

    End Sub

    Private Sub OnRowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles Box2.RowsRemoved

        ' Subtotals are recomputed from the removal point, except when the removal starts at index
        ' 0.
        If e.RowIndex > 0 Then

            UpdateSubtotals(e.RowIndex)

        End If

        ' An empty grid shows Label11, disables one button and hides another.
        If DataGridView1.Rows.Count = 0 Then

            Label11.Visible = True
            ToolStripButton64.Enabled = False

            ToolStripButton37.Visible = False
        Else

            ' With rows present, ToolStripButton37 is shown only in display mode 0.
            If ActivationState.GetDisplayMode() = 0 Then
                ToolStripButton37.Visible = True


            Else

                ToolStripButton37.Visible = False
            End If

        End If


    End Sub

    Private Sub OnCellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Box2.CellContentClick

        If LCase(DataGridView1.Columns(e.ColumnIndex).Name) = StringDecoder.Decode(-413575011) Then

            ' The bounds test rules out the header row's index of -1 and any index past the end.
            If e.RowIndex >= 0 And DataGridView1.Rows.Count > e.RowIndex Then

                ' Unlike the other row-kind tests in this form, this comparison does not
                ' lower-case the cell value first.
                If DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833) Then

                    SumRowsAndUpdateTotal(e.RowIndex)

                End If

            End If

        End If

    End Sub

#Region "verifica codice"

    Private Sub OnFocusHighlight(sender As Object, e As EventArgs) Handles FirstEditorBox.Enter
        ' sender is typed as Object, so setting BackColor is a late-bound call.
        sender.BackColor = Color.Yellow
    End Sub

    Private Sub OnInputKeyDown(sender As Object, e As KeyEventArgs) Handles FirstEditorBox.KeyDown

        ' And evaluates both sides. Enter with a non-empty box enables VerificaNome and moves
        ' focus to it.
        If e.KeyCode = Keys.Enter And Not TextBox1.Text = String.Empty Then

            VerificaNome.Enabled = True
            VerificaNome.Focus()

        End If

    End Sub

    Private Sub OnExpressionTextChanged(sender As Object, e As EventArgs) Handles FirstEditorBox.TextChanged
        sender.BackColor = Color.White

        'scrive numero

        Dim strappoggio As String
        ' Replace with start 1 and count -1 substitutes every occurrence before NCalc parses the
        ' text.
        strappoggio = Replace(TextBox1.Text, StringDecoder.Decode(-413561236), StringDecoder.Decode(-413575971), 1, -1)

        ' CalcMode picks the display. One mode shows the evaluated value, and the other treats the
        ' value as a diameter and shows the circle's area.
        If CalcMode = StringDecoder.Decode(-413562869) Then

            Try

                If Not TextBox1.Text = String.Empty Then


                    Dim NumberComputed As New NCalc.Expression(strappoggio)
                    ' Math.Round with two digits uses round-half-to-even by default. An empty box
                    ' leaves the label unchanged.
                    Label34.Text = StringDecoder.Decode(-413563709) & Math.Round(NumberComputed.Evaluate, 2).ToString

                End If
            Catch

                Label34.Text = StringDecoder.Decode(-413563873)
                ' A parse or evaluation failure shows an error text and disables the confirm
                ' button.
                VerificaNome.Enabled = False

            End Try

        ElseIf CalcMode = StringDecoder.Decode(-413561877) Then

            Try

                If Not TextBox1.Text = String.Empty Then

                    ' Half the value is the radius, and the constant is π as a single-precision
                    ' value widened to Double. An input of 4 gives a radius of 2 and shows 12.57.
                    Dim log As Double = ((New NCalc.Expression(strappoggio)).Evaluate / 2)
                    Label34.Text = StringDecoder.Decode(-413563817) & Math.Round(log * log * 3.1415927410125732, 2).ToString

                End If
            Catch

                Label34.Text = StringDecoder.Decode(-413563780)
                VerificaNome.Enabled = False

            End Try
        End If

    End Sub

    ''' <summary>
    ''' This handler answers the same TextChanged event but looks only at emptiness. Whichever of
    ''' the two handlers runs last decides whether a failed evaluation leaves VerificaNome disabled.
    ''' </summary>
    Private Sub UpdateButtonState(sender As Object, e As EventArgs) Handles FirstEditorBox.TextChanged

        If Not TextBox1.Text = String.Empty Then

            VerificaNome.Enabled = True
        Else

            VerificaNome.Enabled = False

        End If

    End Sub


    Private Sub OnEditorLeave(sender As Object, e As EventArgs) Handles CampoCapitolo.Leave
        sender.BackColor = Color.White

    End Sub

    Private Sub OnIdleTick(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnFieldLeave(sender As Object, e As EventArgs) Handles CampoProgetto.Leave
        sender.BackColor = Color.White

    End Sub


    Private Sub OnPanelLeave(sender As Object, e As EventArgs) Handles CampoDescrizione.Leave
        sender.BackColor = Color.White

    End Sub

    Private Sub OnLabelLeave(sender As Object, e As EventArgs) Handles CampoImmagine.Leave
        sender.BackColor = Color.White

    End Sub

    Private Sub OnIdleLoad(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnGridLeave(sender As Object, e As EventArgs) Handles CampoNome.Leave
        sender.BackColor = Color.White

    End Sub

    Private Sub CaptureText(sender As Object, e As EventArgs) Handles CampoCodiceBreve.Enter

        ' The text is saved on entry so the Leave handler can tell whether it changed while the
        ' field had focus.
        BackupPath = ToolStripButton62.Text

    End Sub

    Private Sub OnEditorEnter(sender As Object, e As EventArgs) Handles CampoCodiceBreve.Enter
        sender.BackColor = Color.Yellow
    End Sub

    Private Sub OnGridKeyDown(sender As Object, e As KeyEventArgs) Handles CampoCodiceBreve.KeyDown

        ' Enter hands focus to the grid only when the grid has a current cell.
        If e.KeyCode = Keys.Enter And Not DataGridView1.CurrentCell Is Nothing Then

            DataGridView1.Focus()

        End If

    End Sub

    Private Sub OnNoteLeave(sender As Object, e As EventArgs) Handles CampoCodiceBreve.Leave
        sender.BackColor = Color.White

    End Sub

    Private Sub OnIdleShown(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnIdleResize(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnCellLeaveSave(Sender As Object, e As EventArgs) Handles CampoCodiceBreve.Leave


        ' Row refresh runs only when the grid has a current cell and the text differs from the
        ' value saved on entry.
        If Not DataGridView1.CurrentCell Is Nothing Then

            If Not ToolStripButton62.Text = BackupPath Then
                AppContext.GetInstance().GetSession().IsModified = True
                ' FillMatchingRows always runs before RecalculateRows2 here, and both follow
                ' setting the modified flag.
                FillMatchingRows()
                RecalculateRows2()
            End If

        End If

    End Sub

#End Region



    Private Sub OnLaunchProcessClick(sender As Object, e As EventArgs)

        Try


            ' The program starts only when no process with the given name is running. Any
            ' exception while checking or starting is ignored.
            If System.Diagnostics.Process.GetProcessesByName(StringDecoder.Decode(-413562960)).Count > 0 Then

            Else
                Dim scs As New System.Diagnostics.ProcessStartInfo
                scs.FileName = StringDecoder.Decode(-413562971)
                System.Diagnostics.Process.Start(scs)
            End If

        Catch

        End Try

    End Sub

    Private Sub OnNameChanged(sender As Object, e As EventArgs)

        ' The confirm button is disabled only while the combo box shows one particular text.
        If Not ToolStripComboBox2.Text = StringDecoder.Decode(-413571326) Then

            VerificaNome.Enabled = True

        Else

            VerificaNome.Enabled = False

        End If


    End Sub

    Private Sub OnBeginEntry(sender As Object, e As EventArgs)

        ' Preparing the panel sets CalcMode to the area mode, so later text changes in TextBox1
        ' are shown as an area.
        Panel17.Visible = True
        Label34.Text = StringDecoder.Decode(-413562938)
        CalcMode = StringDecoder.Decode(-413561877)
        ToolStripTextBox2.Visible = False
        TextBox6.Visible = False
        TextBox1.Visible = True

        ' The confirm button is placed 10 pixels below TextBox1, with Button3 aligned to it. The
        ' button stays disabled until text is typed.
        VerificaNome.Top = TextBox1.Top + TextBox1.Height + 10
        Button3.Top = VerificaNome.Top

        VerificaNome.Enabled = False

        TextBox1.Focus()

    End Sub

    Private Sub OnContextMenuOpening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles IconeProgramma.Opening

        ' Every menu item is enabled only when the grid has more than one row. With one row or
        ' none, all items are disabled.
        If DataGridView1.Rows.Count > 1 Then

            For i As Integer = 0 To IconeProgramma.Items.Count - 1

                IconeProgramma.Items(i).Enabled = True

            Next

        Else

            For i As Integer = 0 To IconeProgramma.Items.Count - 1

                IconeProgramma.Items(i).Enabled = False

            Next


        End If

        ' This test runs after the loop, so when ToolStripMenuItem23 is in the menu, its state
        ' follows only whether _pendingRows is non-empty.
        If _pendingRows.Count > 0 Then

            ToolStripMenuItem23.Enabled = True

        Else

            ToolStripMenuItem23.Enabled = False

        End If

    End Sub


End Class
