' Copies the selected grid row into the edit boxes and, in SaveRow, writes those boxes back into a
' row and recomputes group totals. OnRowSelected fills txtCodice from the selected row, or from
' the nearest row above with a value when needed. It also stores the grid's current row in
' CurrentRowIndex when the row's type column matches one value. SaveRow reads CurrentRowIndex, so
' it writes to the last such row recorded there. It then sums a column over the rows of one type
' that share the row's group key, and derives amounts and ratios from that sum. Any exception in
' SaveRow is shown to the user and written to two logs.
Imports Microsoft.VisualBasic.CompilerServices

Partial Public NotInheritable Class AllocationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every read below goes through the row of the first selected cell. The formatting steps and
    ''' the CurrentRowIndex step also run when the guard below skips the copying.
    ''' </summary>
    Private Sub OnRowSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataEstrattiConto.SelectionChanged
        ' Row 0 is excluded, so the upward searches below always have at least one row to step
        ' back to.
        If DataGridView1.SelectedCells(0).RowIndex > 0 Then
            If DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413583877)).Value <> String.Empty Then
                ' Calls a Strings member, chosen by name at run time through late binding, on the
                ' row's type cell. The row's own code is used only when the result differs from
                ' the given string.
                If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413594229)).Value}, Nothing, Nothing, Nothing) <> StringDecoder.Decode(-413575853) Then
                    txtCodice.Text = CStr(DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413583877)).Value)
                Else
                    ' Walks upward until a row gives a non-empty code or row 0 is reached.
                    ' Example: selected row 5, with rows 4 and 3 blank and row 2 holding a code:
                    ' tt goes 4, 3, 2 and stops with row 2's code. If no row has a code, the value
                    ' read from row 0 is kept.
                    txtCodice.Text = String.Empty
                    Dim tt As Integer = DataGridView1.SelectedCells(0).RowIndex
                    Do Until Len(txtCodice.Text) > 0 Or tt = 0
                        tt -= 1
                        txtCodice.Text = DataGridView1.Rows(tt).Cells(StringDecoder.Decode(-413583877)).Value
                    Loop
                End If
            Else

                ' The same upward search as above, used when the selected row's code cell is
                ' empty.
                txtCodice.Text = String.Empty
                Dim tt As Integer = DataGridView1.SelectedCells(0).RowIndex
                Do Until Len(txtCodice.Text) > 0 Or tt = 0
                    tt -= 1
                    txtCodice.Text = DataGridView1.Rows(tt).Cells(StringDecoder.Decode(-413583877)).Value
                Loop

            End If
            ' These fields always come from the selected row itself, even when the code was taken
            ' from a row above.
            txtUnitaMisura.Text = DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413574667)).Value
            txtPrezzoAZM.Text = DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413574662)).Value
            txtNote.Text = DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413579106)).Value
            txtQuantita.Text = DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413584025)).Value
            TextBox1.Text = DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413594357)).Value

        End If

        ' Shows the quantity as currency text with 2 decimals, using the current culture's format.
        If IsNumeric(txtQuantita.Text) Then
            txtQuantita.Text = FormatCurrency(txtQuantita.Text, 2)
        End If
        ' Strips the given substring and trims. The note is kept only if what remains is numeric,
        ' so txtNote ends up holding a number or nothing.
        If IsNumeric(Trim(Replace(txtNote.Text, StringDecoder.Decode(-413579079), String.Empty))) Then
            txtNote.Text = Trim(Replace(txtNote.Text, StringDecoder.Decode(-413579079), String.Empty))
        Else
            txtNote.Text = String.Empty
        End If
        ' This is the same type value that SaveRow uses to pick the rows it recomputes.
        If DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then

            CurrentRowIndex = DataGridView1.CurrentCell.RowIndex

        End If
    End Sub

    ''' <summary>
    ''' Writes the edit boxes back into the row at CurrentRowIndex, then recalculates every total
    ''' row in that row's group.
    ''' </summary>
    Public Sub SaveRow()
        Try
            Dim codice0 As String
            Dim ugId As String
            ' These run first, so the panel is closed and the grid re-enabled even if a later step
            ' throws.
            Pannello1.Visible = False
            DataGridView1.Enabled = True

            ' The quantity is rounded to 2 places, e.g. "7.126" becomes 7.13. Otherwise, if the
            ' text is not one of the two given strings, only the part before the separator is
            ' converted, and CDbl throws into the Catch block when that part is not numeric.
            If IsNumeric(txtQuantita.Text) Then
                codice0 = CStr(Math.Round(CDbl(txtQuantita.Text), 2))
            ElseIf Not txtQuantita.Text Is Nothing And Not txtQuantita.Text = StringDecoder.Decode(-413557197) And Not txtQuantita.Text = StringDecoder.Decode(-413579079) Then
                codice0 = CStr(CDbl(Split(txtQuantita.Text, StringDecoder.Decode(-413579079))(0)))

            End If


            ' A non-numeric note defaults to 100. Later steps divide by 100, so the default works
            ' as a factor of 1.
            If IsNumeric(txtNote.Text) Then
                ugId = txtNote.Text
            Else
                ugId = 100

            End If

            ' Takes the row's values into locals before the cells below are overwritten.
            Dim codiceR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574667)).Value
            Dim nR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594132)).Value
            Dim codiceAnalisiR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594615)).Value
            Dim descrizioneR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594588)).Value
            Dim descrizioneR1 As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594553)).Value
            ' Unlike the other reads, this one calls ToString, so an empty cell here ends the save
            ' in the Catch block.
            Dim ugR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574906)).Value.ToString
            Dim uiR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574662)).Value

            ' Category comes from CachedText, not from the top strip's TextBox1.
            Dim categoriaR As String = CachedText

            Dim ugIdR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594464)).Value
            Dim ugNR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594413)).Value
            Dim ugCodR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594418)).Value
            Dim ugValR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594396)).Value
            Dim ugDescR As String = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594601)).Value

            ' txtCampo5 goes into the same column that the totals loop sums over the group's rows.
            Dim ugMaxR As String = txtCampo5.Text

            ' The code cell is cleared and locked, while the description cell is made editable and
            ' set to wrap, left-aligned.
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583877)).ReadOnly = True
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583877)).Value = String.Empty
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594343)).ReadOnly = False
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594343)).Style.WrapMode = DataGridViewTriState.True
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594343)).Value = txtDescrizione.Text
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594343)).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413594343)).Value = txtDescrizione.Text
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584124)).Value = txtCampo1.Text
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584075)).Value = txtCampo2.Text
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584091)).Value = txtCampo3.Text
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584043)).Value = txtCampo4.Text
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584056)).Value = ugMaxR
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413561748)).Value = categoriaR
            ' Stores the parsed quantity in the column that OnRowSelected later reads back into
            ' txtQuantita.
            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413584025)).Value = codice0

            DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413579106)).Value


            Dim somma As Double = 0

            ' The group key is converted to Integer, so a non-numeric key cell throws into the
            ' Catch block.
            Dim editValue As Integer = DataGridView1.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413583929)).Value

            ' Each row of the total type with the same group key gets its values recalculated.
            For Each RigaTotale As Object In DataGridView1.Rows
                If RigaTotale.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) AndAlso RigaTotale.Cells(StringDecoder.Decode(-413583929)).Value = editValue Then

                    ' Sums the column over the group's rows of the other type. Blank or Nothing
                    ' cells are written as 0 in the grid itself. Example: 2, blank, 3 gives 5, and
                    ' the middle cell shows 0.
                    For Each Riga As Object In DataGridView1.Rows
                        If Riga.Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413575833) AndAlso Riga.Cells(StringDecoder.Decode(-413583929)).Value = editValue Then

                            If Riga.Cells(StringDecoder.Decode(-413584056)).Value Is Nothing Then
                                Riga.Cells(StringDecoder.Decode(-413584056)).Value = 0
                            End If
                            If Riga.Cells(StringDecoder.Decode(-413584056)).Value.ToString = String.Empty Then
                                Riga.Cells(StringDecoder.Decode(-413584056)).Value = 0
                            End If

                            somma = Riga.Cells(StringDecoder.Decode(-413584056)).Value + somma

                        End If
                    Next

                    ' The total row takes the group sum.
                    RigaTotale.Cells(StringDecoder.Decode(-413584056)).Value = somma

                    ' With ugId empty or equal to the given value, the amount is sum × quantity.
                    ' Otherwise it is sum × ugId / 100, e.g. sum 5 with ugId "40" gives 2.
                    If ugId = String.Empty Or ugId = StringDecoder.Decode(-413539851) Then

                        RigaTotale.Cells(StringDecoder.Decode(-413575130)).Value = somma * CDbl(codice0)
                        RigaTotale.Cells(StringDecoder.Decode(-413575079)).Value = RigaTotale.Cells(StringDecoder.Decode(-413575130)).Value / RigaTotale.Cells(StringDecoder.Decode(-413575011)).Value

                    Else

                        RigaTotale.Cells(StringDecoder.Decode(-413575130)).Value = somma * CDbl(ugId) / 100
                        RigaTotale.Cells(StringDecoder.Decode(-413575079)).Value = RigaTotale.Cells(StringDecoder.Decode(-413575130)).Value / RigaTotale.Cells(StringDecoder.Decode(-413575011)).Value

                    End If

                    ' Adds the group sum to another column of the total row, giving the value that
                    ' the following amount and ratio are built from.
                    RigaTotale.Cells(StringDecoder.Decode(-413575044)).Value = RigaTotale.Cells(StringDecoder.Decode(-413574943)).Value + somma

                    If ugId = String.Empty Or ugId = StringDecoder.Decode(-413539851) Then

                        RigaTotale.Cells(StringDecoder.Decode(-413575063)).Value = RigaTotale.Cells(StringDecoder.Decode(-413575044)).Value * codice0
                        ' Any error in this ratio is swallowed, so the ratio cell keeps its
                        ' previous value.
                        Try
                            RigaTotale.Cells(StringDecoder.Decode(-413574266)).Value = RigaTotale.Cells(StringDecoder.Decode(-413575044)).Value / RigaTotale.Cells(StringDecoder.Decode(-413584037)).Value
                        Catch
                        End Try

                    Else

                        ' In this branch, the ratio divides the computed value by the column also
                        ' used for the first ratio.
                        RigaTotale.Cells(StringDecoder.Decode(-413575063)).Value = RigaTotale.Cells(StringDecoder.Decode(-413575044)).Value * ugId / 100
                        RigaTotale.Cells(StringDecoder.Decode(-413574266)).Value = RigaTotale.Cells(StringDecoder.Decode(-413575063)).Value / RigaTotale.Cells(StringDecoder.Decode(-413575011)).Value

                    End If
                End If
                ' Reset after every row, so each total row starts its sum from zero.
                somma = 0
            Next

        Catch
            ' Cells written before the failure stay changed. The log text joins the message, a
            ' separator and the form name.
            MessageBox.Show(StringDecoder.Decode(-413561180))
            Dim logTesto As String = StringDecoder.Decode(-413561180) + StringDecoder.Decode(-413578877) + Me.Name
            ActivationState.WriteLogEntry(logTesto)
            ErrorLogger.Salva(logTesto, True)
        End Try
    End Sub

End Class
