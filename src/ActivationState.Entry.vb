''' <summary>
''' The ActivationState helpers the new-SAL dialog (DataEntryForm2) calls.
''' </summary>
Partial Module ActivationState

    ''' <summary>
    ''' The article text of the MainTable row whose stage equals index, read under the same names
    ''' as DataEntryForm2.2 reads them; when several rows match the last one wins, and with none
    ''' the result is empty.
    ''' </summary>
    Public Function GetArticleByIndex(ByVal index As Integer) As String
        Dim article As String = String.Empty
        For Each row As DataRow In GridEditorForm.MainTable.Rows
            If row("Quantita_Parziale") = index Then
                article = row("Articoli_Selezionati_Variati").ToString
            End If
        Next
        Return article
    End Function

    ''' <summary>
    ''' Reorders the rows of table by the column, in place, so every holder of the table sees the
    ''' new order. Rows marked deleted are dropped.
    ''' </summary>
    Public Sub SortTableByColumn(ByVal table As DataTable, ByVal columnName As String)
        Dim view As New DataView(table)
        view.Sort = columnName
        Dim sorted As DataTable = view.ToTable()
        table.Rows.Clear()
        For Each row As DataRow In sorted.Rows
            table.ImportRow(row)
        Next
    End Sub

End Module
