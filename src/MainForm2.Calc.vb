Partial Public NotInheritable Class MainForm2

    ''' <summary>
    ''' The items table that ExportForm writes back to the open file: the table its Load reads
    ''' from that file and its export updates (GridEditorForm.MainTable).
    ''' </summary>
    Friend ReadOnly Property PriceTable As DataTable
        Get
            Return GridEditorForm.MainTable
        End Get
    End Property

    ''' <summary>
    ''' The box that shows the open file after a save: the grid editor's file label, as in
    ''' MainForm2.2's own save.
    ''' </summary>
    Friend ReadOnly Property FilePathTextBox As Control
        Get
            Return My.Forms.GridEditorForm.FileNameLabel
        End Get
    End Property

End Class
