Partial Public NotInheritable Class MainForm2

    ''' <summary>
    ''' The article grid that ReportForm13 ("StampeElenchi") prints: the grid editor's grid, the
    ''' program's only article grid (MainForm2 itself holds none).
    ''' </summary>
    Friend Shared ReadOnly Property dgvArticoli As DataGridView
        Get
            Return My.Forms.GridEditorForm.ItemsGrid
        End Get
    End Property

End Class
