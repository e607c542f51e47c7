' ActivationState members that the pieces of GridEditorForm call.
Partial Module ActivationState

    ''' <summary>
    ''' The editor's display mode: 0 for the price list itself, which is the only mode this program
    ''' has (no estimate mode exists here). GridEditorForm.4 calls it IsComputo.
    ''' </summary>
    Public Function GetDisplayMode() As Integer
        Return 0
    End Function
    Public Function IsComputo() As Integer
        Return GetDisplayMode()
    End Function

    ''' <summary>A short account of a grid, for the message GridEditorForm.10 shows: its row count.</summary>
    Public Function GetGridSummary(ByVal grid As DataGridView) As Integer
        Return grid.Rows.Count
    End Function

    ''' <summary>
    ''' The percentages of the price lists by list number, for the increase preview of
    ''' GridEditorForm.13. Where they are kept is not known, so the set is empty.
    ''' </summary>
    Public Function Elenco_Listini() As Dictionary(Of Integer, String)
        Return New Dictionary(Of Integer, String)()
    End Function

End Module
