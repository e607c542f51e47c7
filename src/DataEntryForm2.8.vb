' Keeps derived amount fields in step as the user leaves them. Leaving the sixth box stores sixth
' minus fourth in the seventeenth, copies that into the eighteenth and formats every non-empty
' amount box as currency. Leaving the seventeenth box repeats only the copy and the formatting, so
' a hand-edited difference also reaches the eighteenth.
Partial Public NotInheritable Class DataEntryForm2
    Inherits System.Windows.Forms.Form

    Private Sub RecalculateDifference(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SixthTextBox.Leave
        
        ' Both fields must hold text CDbl can convert. Empty or non-numeric input leaves the
        ' difference as it was.
        Try
            ' For example, sixth "150" and fourth "100" give "50", which the formatting steps
            ' below turn into the local currency form.
            GetSeventeenthTextBox.Text = CStr(CDbl(GetSixthTextBox.Text) - CDbl(GetFourthTextBox.Text))
        Catch
        End Try
        
        ' The copy is taken before formatting, so both boxes start from the same raw text and are
        ' formatted separately.
        GetEighteenthTextBox.Text = GetSeventeenthTextBox.Text
        
        If GetSixteenthTextBox.Text <> String.Empty Then GetSixteenthTextBox.Text = FormatCurrency(GetSixteenthTextBox.Text)
        If GetSeventeenthTextBox.Text <> String.Empty Then GetSeventeenthTextBox.Text = FormatCurrency(GetSeventeenthTextBox.Text)
        If GetEighteenthTextBox.Text <> String.Empty Then GetEighteenthTextBox.Text = FormatCurrency(GetEighteenthTextBox.Text)
        
    End Sub

    Private Sub HandleBlankEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
        
    End Sub

    Private Sub FormatAmountFields(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeventeenthTextBox.Leave

        Try
            
            GetEighteenthTextBox.Text = GetSeventeenthTextBox.Text
            
            If GetSeventeenthTextBox.Text <> String.Empty Then GetSeventeenthTextBox.Text = FormatCurrency(GetSeventeenthTextBox.Text)
            If GetEighteenthTextBox.Text <> String.Empty Then GetEighteenthTextBox.Text = FormatCurrency(GetEighteenthTextBox.Text)
        Catch
            
        End Try
        
    End Sub

End Class
