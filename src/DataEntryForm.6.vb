' Tints a records-grid row yellow or white when a selected cell in one decoded column holds True
' or not, and re-lays out the grid, buttons and footer from the form's size on each resize.
Partial Public NotInheritable Class DataEntryForm
    Inherits System.Windows.Forms.Form

    Private Sub HighlightCheckedRow(ByVal e As Object, ByVal [as] As System.Windows.Forms.DataGridViewCellEventArgs)
        ' A RowIndex of -1 (header) is rejected before the Rows lookup so it cannot throw.
        If [as].RowIndex >= 0 AndAlso RecordsGrid.Rows([as].RowIndex).Cells(StringDecoder.Decode(-413575812)).Selected Then
            ' Committing first moves a pending edit into Value, so the test below reads the new
            ' state.
            RecordsGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
            If RecordsGrid.Rows([as].RowIndex).Cells(StringDecoder.Decode(-413575812)).Value = True Then
                RecordsGrid.Rows([as].RowIndex).DefaultCellStyle.BackColor = Color.Yellow
            Else
                RecordsGrid.Rows([as].RowIndex).DefaultCellStyle.BackColor = Color.White
            End If
        End If
    End Sub

    Private Sub LayoutControls(ByVal e As Object, ByVal [as] As System.EventArgs) Handles Me.SizeChanged
        RecordsGrid.Width = Me.Width - 40
        TopRightButton.Left = Me.Width - RecordsGrid.Left - TopRightButton.Width - 20
        TopLeftButton.Left = TopRightButton.Left - 20 - TopLeftButton.Width
        RecordsGrid.Height = Me.Height - RecordsGrid.Top - 40 - FooterTextBox.Height - 40
        FooterTextBox.Top = RecordsGrid.Top + RecordsGrid.Height
        FooterTextBox.Left = RecordsGrid.Left + RecordsGrid.Width - FooterTextBox.Width
        FooterLabel.Top = FooterTextBox.Top + 3
        FooterLabel.Left = FooterTextBox.Left - FooterLabel.Width
    End Sub

End Class
