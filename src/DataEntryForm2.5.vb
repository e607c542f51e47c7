' Recalculates the derived money boxes on the form, but only when the fifth text box holds a
' number. The simple boxes come from a subtraction and from percentages of the fifth box or of
' CommentTextBox. The running totals come from walking ResultsTable rows, matching each row
' against the main form's items grid and GridEditorForm.ChangeTable, and adding each row's value
' into SecondAmount, FourthAmount, ThirdAmount and FifthAmount. Which totals a row feeds depends
' on how one of its fields compares with the twenty-first label's text: rows below it feed
' SecondAmount and FourthAmount, and rows equal to it feed ThirdAmount and FifthAmount. The sixth
' and seventeenth boxes are computed from raw numbers, and currency formatting is applied to them
' only in the final steps.
Partial Public NotInheritable Class DataEntryForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has the standard sender and EventArgs signature, so it can be attached to control events;
    ''' neither argument is read. Nothing changes unless the fifth box is numeric.
    ''' </summary>
    Private Sub RecalculateTotals2(ByVal sender As Object, ByVal e As System.EventArgs)
        ' IsNumeric already rejects an empty string, so the extra check only makes that case
        ' explicit. When this test fails, the whole method is a no-op and every other box keeps
        ' its old text.
        If IsNumeric(GetFifthTextBox().Text) AndAlso GetFifthTextBox().Text <> String.Empty Then
            ' The fifth box is turned into currency text up front, so the later CDbl calls on it
            ' must parse a formatted value such as "$200.00" back into 200.
            GetFifthTextBox().Text = FormatCurrency(GetFifthTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            ' An empty seventh box becomes 0 here so that it gets formatted as currency at the
            ' end, and the sixth box below is third − 0.
            If GetSeventhTextBox().Text = String.Empty Then GetSeventhTextBox().Text = 0
            If GetSeventhTextBox().Text <> String.Empty Then
                ' Sixth = third − seventh, for example 100 − 15 = 85. The result is left
                ' unformatted until the end.
                GetSixthTextBox().Text = CDbl(GetThirdTextBox().Text) - CDbl(GetSeventhTextBox().Text)
            End If
            If GetEighthTextBox().Text <> String.Empty Then
                ' The twelfth box is the eighth box taken as a percentage of the fifth box. For
                ' example, a fifth box of $200.00 and an eighth box of 15 give 200 × 15 / 100 =
                ' 30, shown as $30.00. An empty eighth box leaves the twelfth box untouched.
                GetTwelfthTextBox().Text = CDbl(GetFifthTextBox().Text) * CDbl(GetEighthTextBox().Text) / 100
                GetTwelfthTextBox().Text = FormatCurrency(GetTwelfthTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            End If
            If GetNinthTextBox().Text <> String.Empty Then
                ' Unlike the twelfth box, the base here is CommentTextBox's text, not the fifth
                ' box. For example, a CommentTextBox of 400 and a ninth box of 5 give 20. That
                ' text must parse as a number, or CDbl throws.
                GetThirteenthTextBox().Text = CDbl(CommentTextBox().Text) * CDbl(GetNinthTextBox().Text) / 100
                GetThirteenthTextBox().Text = FormatCurrency(GetThirteenthTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            End If
            If GetTenthTextBox().Text <> String.Empty Then
                ' Same pattern as the thirteenth box: the tenth box is taken as a percentage of
                ' CommentTextBox's value, and an empty tenth box leaves the fourteenth box as it
                ' was.
                GetFourteenthTextBox().Text = CDbl(CommentTextBox().Text) * CDbl(GetTenthTextBox().Text) / 100
                GetFourteenthTextBox().Text = FormatCurrency(GetFourteenthTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            End If
            If GetEleventhTextBox().Text <> String.Empty Then
                ' Same pattern again for the eleventh and fifteenth boxes. Each of these three
                ' percentage boxes is formatted straight after it is computed.
                GetFifteenthTextBox().Text = CDbl(CommentTextBox().Text) * CDbl(GetEleventhTextBox().Text) / 100
                GetFifteenthTextBox().Text = FormatCurrency(GetFifteenthTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            End If
            ' Item totals are built only when the second box is above zero; an empty or
            ' non-numeric box counts as not positive. Otherwise the sixteenth box shows whatever
            ' FifthAmount already held.
            Dim quantity As Double
            ' Double.TryParse follows the current culture, so a thousands separator or a
            ' culture-specific decimal mark in the second box still parses.
            If Double.TryParse(GetSecondTextBox().Text, quantity) AndAlso quantity > 0 Then
                Dim row, resultRow As Object
                ' In this first pass, a row counts only when its field, read through CallByName,
                ' compares less than the twenty-first label's text. Rows equal to the label go to
                ' the second pass, and greater rows are skipped in both passes.
                For Each row In ResultsTable.Rows
                    If CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413593639)) < GetTwentyFirstLabel().Text Then
                        ' A row's value is worked out in one of three ways, and the same three-way
                        ' choice repeats everywhere below. If the field's text contains the
                        ' decoded separator, the part before it is multiplied by the second field
                        ' and divided by 100. For example, a leading part of 20 and a second field
                        ' of 50 give 10.
                        If CBool(CallByName(CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079))) Then
                            SecondAmount += CDbl(Split(CStr(CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413579079))(0)) * CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100
                        ElseIf CBool(CallByName(row(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897))) Then
                            ' Second way: the decoded substring is removed from the field's text,
                            ' the rest is trimmed and converted, and it is multiplied by the
                            ' second field with no division by 100.
                            SecondAmount += CDbl(Trim(Replace(CStr(row(StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413571897), String.Empty))) * row(StringDecoder.Decode(-413584056))
                        Else
                            ' Third way: a plain product, so 3 × 4 adds 12. SecondAmount is never
                            ' zeroed in this method, so each call adds on top of whatever it
                            ' already held.
                            SecondAmount += CDbl(row(StringDecoder.Decode(-413584025))) * row(StringDecoder.Decode(-413584056))
                        End If
                        ' Every grid row that passes the test adds the row's value to FourthAmount
                        ' once. If several grid rows match the same result row, that value is
                        ' added several times.
                        For Each gridRow As Object In AppContext.GetInstance().GetMainForm().GetItemsGrid().Rows
                            ' A grid row matches when one cell equals a decoded constant, a second
                            ' cell equals the result row's key field, and a third cell is truthy.
                            ' The plain And evaluates both sides of the bracketed pair.
                            If CallByName(CallByName(gridRow, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413578911), CallType.Get) = StringDecoder.Decode(-413579115) AndAlso (CallByName(CallByName(gridRow, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575812)), StringDecoder.Decode(-413578911), CallType.Get) = CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413583929)) And CallByName(CallByName(gridRow, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413574906)), StringDecoder.Decode(-413578911), CallType.Get)) Then
                                If CBool(CallByName(CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079))) Then
                                    FourthAmount += CDbl(Split(CStr(CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413579079))(0)) * CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100
                                ElseIf CBool(CallByName(row(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897))) Then
                                    FourthAmount += CDbl(Trim(Replace(CStr(row(StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413571897), String.Empty))) * row(StringDecoder.Decode(-413584056))
                                Else
                                    ' This branch has no CDbl, so the product relies on late-bound
                                    ' Object multiplication of the two field values.
                                    FourthAmount += row(StringDecoder.Decode(-413584025)) * row(StringDecoder.Decode(-413584056))
                                End If
                            End If
                        Next
                        ' ChangeTable is scanned only when it has rows; with an empty table, only
                        ' the grid decides what reaches FourthAmount.
                        If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                            For Each change As Object In GridEditorForm.ChangeTable.Rows
                                If CallByName(change, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) AndAlso CallByName(change, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413575812)) = CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413583929)) Then
                                    ' The first change entry that matches this row ends the
                                    ' search. If its flag is false, nothing is added and later
                                    ' entries for the same row are never examined.
                                    If Not CBool(CallByName(change, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413574906))) Then Exit For
                                    ' A matching change with a true flag adds the row's value to
                                    ' FourthAmount and also to SecondAmount. SecondAmount then
                                    ' holds the value twice for this row, once from the top of the
                                    ' loop and once here.
                                    If CBool(CallByName(CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079))) Then
                                        FourthAmount += CDbl(Split(CStr(CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413579079))(0)) * CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100
                                    ElseIf CBool(CallByName(row(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897))) Then
                                        FourthAmount += CDbl(Trim(Replace(CStr(row(StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413571897), String.Empty))) * row(StringDecoder.Decode(-413584056))
                                    Else
                                        FourthAmount += row(StringDecoder.Decode(-413584025)) * row(StringDecoder.Decode(-413584056))
                                    End If
                                    If CBool(CallByName(CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079))) Then
                                        SecondAmount += CDbl(Split(CStr(CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413579079))(0)) * CallByName(row, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100
                                    ElseIf CBool(CallByName(row(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897))) Then
                                        SecondAmount += CDbl(Trim(Replace(CStr(row(StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413571897), String.Empty))) * row(StringDecoder.Decode(-413584056))
                                    Else
                                        SecondAmount += CDbl(row(StringDecoder.Decode(-413584025))) * row(StringDecoder.Decode(-413584056))
                                    End If
                                    ' Only one change entry per result row is ever counted.
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Next
                ' Only FifthAmount and ThirdAmount are reset before the second pass. SecondAmount
                ' and FourthAmount carry over from earlier calls.
                FifthAmount = 0
                ThirdAmount = 0
                For Each resultRow In ResultsTable.Rows
                    ' The second pass takes rows whose field equals the label's text and repeats
                    ' the first pass's logic. ThirdAmount plays the role SecondAmount had, and
                    ' FifthAmount the role FourthAmount had.
                    If CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413593639)) = GetTwentyFirstLabel().Text Then
                        If CBool(CallByName(CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079))) Then
                            ThirdAmount += CDbl(Split(CStr(CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413579079))(0)) * CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100
                        ElseIf CBool(CallByName(resultRow(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897))) Then
                            ThirdAmount += CDbl(Trim(Replace(CStr(resultRow(StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413571897), String.Empty))) * resultRow(StringDecoder.Decode(-413584056))
                        Else
                            ThirdAmount += CDbl(resultRow(StringDecoder.Decode(-413584025))) * resultRow(StringDecoder.Decode(-413584056))
                        End If
                        ' Each grid match adds the row's value to FifthAmount, with the same
                        ' duplicate-match behaviour as the first pass.
                        For Each gridRow As Object In AppContext.GetInstance().GetMainForm().GetItemsGrid().Rows
                            If CallByName(CallByName(gridRow, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413594229)), StringDecoder.Decode(-413578911), CallType.Get) = StringDecoder.Decode(-413579115) AndAlso (CallByName(CallByName(gridRow, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413575812)), StringDecoder.Decode(-413578911), CallType.Get) = CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413583929)) And CallByName(CallByName(gridRow, StringDecoder.Decode(-413578883), CallType.Get, StringDecoder.Decode(-413574906)), StringDecoder.Decode(-413578911), CallType.Get)) Then
                                If CBool(CallByName(CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079))) Then
                                    FifthAmount += CDbl(Split(CStr(CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413579079))(0)) * CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100
                                ElseIf CBool(CallByName(resultRow(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897))) Then
                                    FifthAmount += CDbl(Trim(Replace(CStr(resultRow(StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413571897), String.Empty))) * resultRow(StringDecoder.Decode(-413584056))
                                Else
                                    FifthAmount += resultRow(StringDecoder.Decode(-413584025)) * resultRow(StringDecoder.Decode(-413584056))
                                End If
                            End If
                        Next
                        If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                            For Each change As Object In GridEditorForm.ChangeTable.Rows
                                If CallByName(change, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) AndAlso CallByName(change, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413575812)) = CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413583929)) Then
                                    ' As in the first pass, the first matching change whose flag
                                    ' is false stops the scan with nothing added.
                                    If Not CBool(CallByName(change, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413574906))) Then Exit For
                                    ' A flagged change adds to FifthAmount here and to ThirdAmount
                                    ' below, so ThirdAmount counts this row a second time.
                                    If CBool(CallByName(CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079))) Then
                                        FifthAmount += CDbl(Split(CStr(CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413579079))(0)) * CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100
                                    ElseIf CBool(CallByName(resultRow(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897))) Then
                                        FifthAmount += CDbl(Trim(Replace(CStr(resultRow(StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413571897), String.Empty))) * resultRow(StringDecoder.Decode(-413584056))
                                    Else
                                        FifthAmount += resultRow(StringDecoder.Decode(-413584025)) * resultRow(StringDecoder.Decode(-413584056))
                                    End If
                                    If CBool(CallByName(CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413579128), CallType.Get, StringDecoder.Decode(-413579079))) Then
                                        ThirdAmount += CDbl(Split(CStr(CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413579079))(0)) * CallByName(resultRow, StringDecoder.Decode(-413571923), CallType.Get, StringDecoder.Decode(-413584056)) / 100
                                    ElseIf CBool(CallByName(resultRow(StringDecoder.Decode(-413584025)), StringDecoder.Decode(-413571882), CallType.Get, StringDecoder.Decode(-413571897))) Then
                                        ThirdAmount += CDbl(Trim(Replace(CStr(resultRow(StringDecoder.Decode(-413584025))), StringDecoder.Decode(-413571897), String.Empty))) * resultRow(StringDecoder.Decode(-413584056))
                                    Else
                                        ThirdAmount += CDbl(resultRow(StringDecoder.Decode(-413584025))) * resultRow(StringDecoder.Decode(-413584056))
                                    End If
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' Runs even when the second box was not positive. In that case the sixteenth box shows
            ' FifthAmount as left by an earlier call.
            GetSixteenthTextBox().Text = FifthAmount
            GetSixteenthTextBox().Text = FormatCurrency(GetSixteenthTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            ' The seventeenth box is the sixth box minus the fourth box. The sixth box is still a
            ' raw number at this point; for example, 85 − 30 = 55. An empty sixth or fourth box
            ' makes CDbl throw.
            GetSeventeenthTextBox().Text = CDbl(GetSixthTextBox().Text) - CDbl(GetFourthTextBox().Text)
            If GetSeventhTextBox().Text <> String.Empty Then
                ' The seventh box is formatted only now, after the sixth box has already been
                ' derived from its raw value.
                GetSeventhTextBox().Text = FormatCurrency(GetSeventhTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            End If
            If GetSeventeenthTextBox().Text <> String.Empty Then GetSeventeenthTextBox().Text = FormatCurrency(GetSeventeenthTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            ' The fifth box was already currency text from the start of the method, so formatting
            ' it again gives the same result.
            If GetFifthTextBox().Text <> String.Empty Then GetFifthTextBox().Text = FormatCurrency(GetFifthTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            If GetSixthTextBox().Text <> String.Empty Then GetSixthTextBox().Text = FormatCurrency(GetSixthTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            ' The eighteenth box copies the seventeenth box after it has been formatted, so the
            ' FormatCurrency call that follows leaves the same text, for example $55.00.
            GetEighteenthTextBox().Text = GetSeventeenthTextBox().Text
            If GetEighteenthTextBox().Text <> String.Empty Then GetEighteenthTextBox().Text = FormatCurrency(GetEighteenthTextBox().Text, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        End If
    End Sub

End Class
