' Handles this entry form's amount fields. Four Leave handlers each read a percentage from one
' box, apply it to the base amount in the fifth box, write the result into that row's own amount
' box, and recompute the total in the seventh box as the sum of all four row amounts. Every
' handler reads all four row boxes for the total, so each one first puts zero into any empty row
' box, which lets the handlers run in any order. Results and the total are shown as currency, and
' each handler logs the percentage text it read. Cancel drops the last archive-table row when its
' name column matches this form's name box and then closes the form; Submit saves through
' SaveEntryRow and brings the main form forward.
Partial Public NotInheritable Class DataEntryForm2
    Inherits System.Windows.Forms.Form

#Region "Eventi Modify "

    ''' <summary>
    ''' Row one: the eighth box holds a percentage of the base in the fifth box, and the result goes
    ''' to the twelfth box. Example: base 200 and percentage 15 give 200 * 15 / 100 = 30, and the
    ''' seventh box becomes 30 plus the other three row amounts, shown as currency.
    ''' </summary>
    Private Sub CalculateFirstRow(ByVal e As Object, ByVal [as] As EventArgs) Handles EighthTextBox.Leave
        ' Empty row boxes become 0 so that the CDbl sum below never meets an empty string. Boxes
        ' that already hold text keep it.
        If Me.GetTwelfthTextBox().Text = String.Empty Then
            Me.GetTwelfthTextBox().Text = 0D
        End If
        If Me.GetThirteenthTextBox().Text = String.Empty Then
            Me.GetThirteenthTextBox().Text = 0D
        End If
        If Me.GetFourteenthTextBox().Text = String.Empty Then
            Me.GetFourteenthTextBox().Text = 0D
        End If
        If Me.GetVatTextBox().Text = String.Empty Then
            Me.GetVatTextBox().Text = 0D
        End If
        ' An empty percentage skips validation and recalculation. Only the formatting and logging
        ' steps after this block still run.
        If Me.GetEighthTextBox().Text <> String.Empty Then
            ' The numeric check comes first, so the range test in the next branch only converts
            ' text already known to be numeric.
            If IsNumeric(Me.GetEighthTextBox().Text) = False Then
                MessageBox.Show(StringDecoder.Decode(-413565453))
            ElseIf CDbl(Me.GetEighthTextBox().Text) > 100D Or CDbl(Me.GetEighthTextBox().Text) < 0 Then
                MessageBox.Show(StringDecoder.Decode(-413565673))
            ElseIf Me.GetFifthTextBox().Text <> String.Empty AndAlso IsNumeric(Me.GetFifthTextBox().Text) = False Then
                MessageBox.Show(StringDecoder.Decode(-413565453))
            Else
                If Me.GetFifthTextBox().Text = String.Empty Then
                    ' Zero is written back into the box, so the base shows 0 after a percentage is
                    ' left with no base entered.
                    Me.GetFifthTextBox().Text = 0D
                End If
                Me.GetTwelfthTextBox().Text = CDbl(Me.GetFifthTextBox().Text) * CDbl(Me.GetEighthTextBox().Text) / 100D
                ' The total is rebuilt from all four row boxes, not just this one, so amounts set
                ' by the other handlers stay included.
                Me.GetSeventhTextBox().Text = CDbl(Me.GetTwelfthTextBox().Text) + CDbl(Me.GetThirteenthTextBox().Text) + CDbl(Me.GetFourteenthTextBox().Text) +
                                              CDbl(Me.GetVatTextBox().Text)
                Me.GetSeventhTextBox().Text = FormatCurrency(Me.GetSeventhTextBox().Text)
            End If
        End If
        ' This also runs after a validation message, so whatever the twelfth box holds is
        ' reformatted as currency either way.
        If Me.GetTwelfthTextBox().Text <> String.Empty Then
            Me.GetTwelfthTextBox().Text = FormatCurrency(Me.GetTwelfthTextBox().Text)
        End If
        ' The logged text is the percentage exactly as typed, including input that failed
        ' validation.
        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413565658), Me.GetEighthTextBox().Text.ToString))
    End Sub

    ''' <summary>
    ''' Same steps as CalculateFirstRow, with the ninth box as the percentage and the thirteenth box
    ''' as the result.
    ''' </summary>
    Private Sub CalculateSecondRow(ByVal e As Object, ByVal [as] As EventArgs) Handles NinthTextBox.Leave
        If Me.GetTwelfthTextBox().Text = String.Empty Then
            Me.GetTwelfthTextBox().Text = 0D
        End If
        If Me.GetThirteenthTextBox().Text = String.Empty Then
            Me.GetThirteenthTextBox().Text = 0D
        End If
        If Me.GetFourteenthTextBox().Text = String.Empty Then
            Me.GetFourteenthTextBox().Text = 0D
        End If
        If Me.GetVatTextBox().Text = String.Empty Then
            Me.GetVatTextBox().Text = 0D
        End If
        If Me.GetNinthTextBox().Text <> String.Empty Then
            If IsNumeric(Me.GetNinthTextBox().Text) = False Then
                MessageBox.Show(StringDecoder.Decode(-413565453))
            ElseIf CDbl(Me.GetNinthTextBox().Text) > 100D Or CDbl(Me.GetNinthTextBox().Text) < 0 Then
                MessageBox.Show(StringDecoder.Decode(-413565673))
            ElseIf Me.GetFifthTextBox().Text <> String.Empty AndAlso IsNumeric(Me.GetFifthTextBox().Text) = False Then
                MessageBox.Show(StringDecoder.Decode(-413565453))
            Else
                If Me.GetFifthTextBox().Text = String.Empty Then
                    Me.GetFifthTextBox().Text = 0D
                End If

                Me.GetThirteenthTextBox().Text = CDbl(Me.GetFifthTextBox().Text) * CDbl(Me.GetNinthTextBox().Text) / 100D
                Me.GetSeventhTextBox().Text = CDbl(Me.GetTwelfthTextBox().Text) + CDbl(Me.GetThirteenthTextBox().Text) + CDbl(Me.GetFourteenthTextBox().Text) +
                                              CDbl(Me.GetVatTextBox().Text)
                Me.GetSeventhTextBox().Text = FormatCurrency(Me.GetSeventhTextBox().Text)
            End If
        End If
        If Me.GetThirteenthTextBox().Text <> String.Empty Then
            Me.GetThirteenthTextBox().Text = FormatCurrency(Me.GetThirteenthTextBox().Text)
        End If
        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413565632), Me.GetNinthTextBox().Text.ToString))
    End Sub

    ''' <summary>
    ''' Same steps as CalculateFirstRow, with the tenth box as the percentage and the fourteenth box
    ''' as the result.
    ''' </summary>
    Private Sub CalculateThirdRow(ByVal e As Object, ByVal [as] As EventArgs) Handles TenthTextBox.Leave
        If Me.GetTwelfthTextBox().Text = String.Empty Then
            Me.GetTwelfthTextBox().Text = 0D
        End If

        If Me.GetThirteenthTextBox().Text = String.Empty Then
            Me.GetThirteenthTextBox().Text = 0D
        End If

        If Me.GetFourteenthTextBox().Text = String.Empty Then
            Me.GetFourteenthTextBox().Text = 0D
        End If

        If Me.GetVatTextBox().Text = String.Empty Then
            Me.GetVatTextBox().Text = 0D
        End If

        If Me.GetTenthTextBox().Text <> String.Empty Then
            If IsNumeric(Me.GetTenthTextBox().Text) = False Then
                MessageBox.Show(StringDecoder.Decode(-413565453))
            ElseIf CDbl(Me.GetTenthTextBox().Text) > 100D Or CDbl(Me.GetTenthTextBox().Text) < 0 Then
                MessageBox.Show(StringDecoder.Decode(-413565673))
            ElseIf Me.GetFifthTextBox().Text <> String.Empty AndAlso IsNumeric(Me.GetFifthTextBox().Text) = False Then
                MessageBox.Show(StringDecoder.Decode(-413565453))
            Else
                If Me.GetFifthTextBox().Text = String.Empty Then
                    Me.GetFifthTextBox().Text = 0D
                End If

                Me.GetFourteenthTextBox().Text = CDbl(Me.GetFifthTextBox().Text) * CDbl(Me.GetTenthTextBox().Text) / 100D
                Me.GetSeventhTextBox().Text = CDbl(Me.GetTwelfthTextBox().Text) + CDbl(Me.GetThirteenthTextBox().Text) + CDbl(Me.GetFourteenthTextBox().Text) +
                                              CDbl(Me.GetVatTextBox().Text)
                Me.GetSeventhTextBox().Text = FormatCurrency(Me.GetSeventhTextBox().Text)
            End If
        End If

        If Me.GetFourteenthTextBox().Text <> String.Empty Then
            Me.GetFourteenthTextBox().Text = FormatCurrency(Me.GetFourteenthTextBox().Text)
        End If
        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413565807), Me.GetTenthTextBox().Text.ToString))
    End Sub

    ''' <summary>
    ''' Same steps as CalculateFirstRow, with the eleventh box as the rate and the VAT box as the
    ''' result. For example, base 200 at rate 22 puts 44 in the VAT box.
    ''' </summary>
    Private Sub CalculateFourthRow(ByVal e As Object, ByVal [as] As EventArgs) Handles EleventhTextBox.Leave
        If Me.GetTwelfthTextBox().Text = String.Empty Then
            Me.GetTwelfthTextBox().Text = 0D
        End If
        If Me.GetThirteenthTextBox().Text = String.Empty Then
            Me.GetThirteenthTextBox().Text = 0D
        End If
        If Me.GetFourteenthTextBox().Text = String.Empty Then
            Me.GetFourteenthTextBox().Text = 0D
        End If
        If Me.GetVatTextBox().Text = String.Empty Then
            Me.GetVatTextBox().Text = 0D
        End If
        If Me.GetEleventhTextBox().Text <> String.Empty Then
            If IsNumeric(Me.GetEleventhTextBox().Text) = False Then
                MessageBox.Show(StringDecoder.Decode(-413565453))
            ElseIf CDbl(Me.GetEleventhTextBox().Text) > 100D Or CDbl(Me.GetEleventhTextBox().Text) < 0 Then
                MessageBox.Show(StringDecoder.Decode(-413565673))
            ElseIf Me.GetFifthTextBox().Text <> String.Empty AndAlso IsNumeric(Me.GetFifthTextBox().Text) = False Then
                MessageBox.Show(StringDecoder.Decode(-413565453))
            Else
                If Me.GetFifthTextBox().Text = String.Empty Then
                    Me.GetFifthTextBox().Text = 0D
                End If

                Me.GetVatTextBox().Text = CDbl(Me.GetFifthTextBox().Text) * CDbl(Me.GetEleventhTextBox().Text) / 100D
                Me.GetSeventhTextBox().Text = CDbl(Me.GetTwelfthTextBox().Text) + CDbl(Me.GetThirteenthTextBox().Text) + CDbl(Me.GetFourteenthTextBox().Text) +
                                              CDbl(Me.GetVatTextBox().Text)
                Me.GetSeventhTextBox().Text = FormatCurrency(Me.GetSeventhTextBox().Text)
            End If
        End If

        If Me.GetVatTextBox().Text <> String.Empty Then
            Me.GetVatTextBox().Text = FormatCurrency(Me.GetVatTextBox().Text)
        End If
        ActivationState.WriteLogEntry(String.Format(StringDecoder.Decode(-413565788), Me.GetEleventhTextBox().Text.ToString))
    End Sub

    ''' <summary>
    ''' FormatCurrency throws on text it cannot read as a number. The empty Catch discards that
    ''' error, so the eighteenth box keeps the text as typed.
    ''' </summary>
    Private Sub FormatTotalOnLeave(ByVal e As Object, ByVal [as] As EventArgs) Handles EighteenthTextBox.Leave
        Try
            Me.GetEighteenthTextBox().Text = FormatCurrency(Me.GetEighteenthTextBox().Text)
        Catch
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Only the last archive row is examined. It is deleted when its name column equals the name
    ''' box, and earlier rows are never touched.
    ''' </summary>
    Private Sub RemoveSelectedRowAndClose(ByVal e As Object, ByVal [as] As EventArgs) Handles CancelButton.Click
        Dim riga_riep As Integer = GridEditorForm.ArchiveTable.Rows.Count

        If riga_riep > 0 Then
            If GridEditorForm.ArchiveTable.Rows.Item(riga_riep - 1)(StringDecoder.Decode(-413581489)) = Me.GetNameTextBox().Text Then
                ' DataRow.Delete marks the row as deleted, or removes it outright if it was added
                ' since the last AcceptChanges.
                GridEditorForm.ArchiveTable.Rows.Item(riga_riep - 1).Delete()
                riga_riep -= 1
            End If
        End If
        ' Activation state is applied from the main form's status text before this form closes.
        ActivationState.ApplyActivationState(MainForm2.StatusText)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves first, then shows and activates the main form. This form is not closed here.
    ''' </summary>
    Private Sub CalculateAndShowMain(ByVal e As Object, ByVal [as] As EventArgs) Handles SubmitButton.Click
        SaveEntryRow()
        AppContext.GetForms().GetMainForm().Show()
        AppContext.GetForms().GetMainForm().Activate()
    End Sub

End Class
