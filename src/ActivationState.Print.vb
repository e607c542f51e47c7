' The members of ActivationState that the print panel (MainMenuForm) uses.
Partial Module ActivationState

    ''' <summary>
    ''' The number of price-list columns: the highest column number in GridEditorForm.ChangeTable
    ''' (column -413568228, the one OpenEditPriceList matches against 1..GetCount). Zero when the
    ''' table has no such column or no rows, which makes OpenEditPriceList show its message.
    ''' </summary>
    Friend Function GetCount() As Integer
        Dim count As Integer = 0
        Dim column As String = StringDecoder.Decode(-413568228)
        If GridEditorForm.ChangeTable Is Nothing OrElse Not GridEditorForm.ChangeTable.Columns.Contains(column) Then
            Return 0
        End If
        For Each row As DataRow In GridEditorForm.ChangeTable.Rows
            If IsNumeric(row(column)) Then
                count = Math.Max(count, CInt(row(column)))
            End If
        Next
        Return count
    End Function

End Module
