Partial Public NotInheritable Class GridEditorForm

    ' Column keys that ExportForm.5 reads from its results grid (ecol_*) and from MainTable
    ' (col_Data). The program does not give their values, so they are left unset.
    Public Shared ecol_tipo As String
    Public Shared secol_tipo As String
    Public Shared ecol_desc As String
    Public Shared ecol_um As String
    Public Shared ecol_quantita As String
    Public Shared ecol_prezzo As String
    Public Shared ecol_ter1 As String
    Public Shared col_Data As String

    ''' <summary>The grid whose rows ExportForm copies into its results grid.</summary>
    Friend Function GetSourceGrid() As DataGridView
        Return ItemsGrid
    End Function

End Class
