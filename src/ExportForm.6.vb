' The names under which ExportForm's pieces reach its own controls.
Partial Public NotInheritable Class ExportForm

    Friend Function GetResultsGrid() As DataGridView
        Return ResultsGrid
    End Function

    Friend Function GetCodeTextBox() As TextBox
        Return CodeTextBox
    End Function

    Friend Function GetAmountTextBox() As TextBox
        Return AmountTextBox
    End Function

    Friend Function GetNameTextBox() As TextBox
        Return NameTextBox
    End Function

    Friend Function GetTitleTextBox() As TextBox
        Return TitleTextBox
    End Function

    Friend Function GetSubtitleTextBox() As TextBox
        Return SubtitleTextBox
    End Function

    Friend Function GetNotesTextBox() As TextBox
        Return NotesTextBox
    End Function

    Friend Function GetRemarksTextBox() As TextBox
        Return RemarksTextBox
    End Function

    ''' <summary>The "Data Dal:" date: the form has no date box, only the picker.</summary>
    Friend Function GetDateTextBox() As DateTimePicker
        Return DatePicker
    End Function

End Class
