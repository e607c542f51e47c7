' Fills the detail text boxes from the selected grid row and warns when a chosen date is earlier
' than the last table row's date. On selection change, cells are read by GridEditorForm's column
' indexes, and the name is inherited from the nearest earlier row that has one. The code box is
' then shown as currency and the amount box keeps only a numeric value.
Partial Class ExportForm
    Inherits System.Windows.Forms.Form

    Private Sub FillDetailsFromSelectedRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultsGrid.SelectionChanged

        ' Rows 0 to 2 are never loaded into the boxes; the first selected cell decides which row
        ' is used.
        If GetResultsGrid().SelectedCells(0).RowIndex > 2 Then

            If GetResultsGrid().Rows(GetResultsGrid().SelectedCells(0).RowIndex).Cells(GridEditorForm.ecol_tipo).Value <> String.Empty Then

                ' A type value other than "S" (in either case) is taken as the name; "S" rows
                ' borrow it from a row above.
                If UCase(GetResultsGrid().Rows(GetResultsGrid().SelectedCells(0).RowIndex).Cells(GridEditorForm.secol_tipo).Value) <> "S" Then

                    GetNameTextBox().Text = CStr(GetResultsGrid().Rows(GetResultsGrid().SelectedCells(0).RowIndex).Cells(GridEditorForm.ecol_tipo).Value)

                Else

                    GetNameTextBox().Text = String.Empty

                    Dim cont As Integer = GetResultsGrid().SelectedCells(0).RowIndex

                    ' Walks upward to the first row with a non-empty ecol_tipo: selecting row 7,
                    ' with row 6 empty and row 5 "X", gives "X".
                    Do While Len(GetNameTextBox().Text) <= 0

                        cont = cont - 1
                        GetNameTextBox().Text = CStr(GetResultsGrid().Rows(cont).Cells(GridEditorForm.ecol_tipo).Value)

                    Loop

                End If


            Else

                GetNameTextBox().Text = String.Empty

                Dim cont As Integer = GetResultsGrid().SelectedCells(0).RowIndex

                Do While Len(GetNameTextBox().Text) <= 0

                    cont = cont - 1
                    GetNameTextBox().Text = CStr(GetResultsGrid().Rows(cont).Cells(GridEditorForm.ecol_tipo).Value)

                Loop

            End If

            GetTitleTextBox().Text = CStr(GetResultsGrid().Rows(GetResultsGrid().SelectedCells(0).RowIndex).Cells(GridEditorForm.ecol_desc).Value)
            GetSubtitleTextBox().Text = CStr(GetResultsGrid().Rows(GetResultsGrid().SelectedCells(0).RowIndex).Cells(GridEditorForm.ecol_um).Value)
            GetAmountTextBox().Text = CStr(GetResultsGrid().Rows(GetResultsGrid().SelectedCells(0).RowIndex).Cells(GridEditorForm.ecol_quantita).Value)
            GetCodeTextBox().Text = CStr(GetResultsGrid().Rows(GetResultsGrid().SelectedCells(0).RowIndex).Cells(GridEditorForm.ecol_prezzo).Value)
            GetNotesTextBox().Text = CStr(GetResultsGrid().Rows(GetResultsGrid().SelectedCells(0).RowIndex).Cells(GridEditorForm.ecol_ter1).Value)

        End If

        ' Runs even when rows 0 to 2 skip the copy, reformatting whatever the boxes already hold.
        If IsNumeric(GetCodeTextBox().Text) = True Then GetCodeTextBox().Text = FormatCurrency(GetCodeTextBox().Text, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        ' "15 %" becomes "15"; anything non-numeric clears the box.
        If IsNumeric(Trim(Replace(GetAmountTextBox().Text, "%", String.Empty))) = True Then

            GetAmountTextBox().Text = Trim(Replace(GetAmountTextBox().Text, "%", String.Empty))

        Else

            GetAmountTextBox().Text = String.Empty

        End If

    End Sub

    Private Sub ValidateDateAgainstLastRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatePicker.ValueChanged

        ' Compares against the date text box, not DatePicker.Value, and only warns; the date is
        ' kept.
        If GridEditorForm.MainTable.Rows.Count > 0 AndAlso CDate(GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1).Item(GridEditorForm.col_Data)) > CDate(GetDateTextBox().Text) Then

            MsgBox("Attenzione: data successivo alla precedente!", MsgBoxStyle.OkOnly, "Impresa Esempio")

        End If

    End Sub

End Class
