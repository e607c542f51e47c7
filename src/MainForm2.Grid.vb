' Members of MainForm2 that the pieces of GridEditorForm use and no piece of MainForm2 declares.
Partial Public NotInheritable Class MainForm2

    ' Timing lines in the log while rows are formatted (GridEditorForm.4).
    Public Shared FlagTempo As Boolean

    ' The highest key number of the loaded grid (GridEditorForm.3).
    Public MaxKeyValue As Integer

    ' The recent-files items, under the names GridEditorForm.2 gives them.
    Friend ReadOnly Property Path1 As ToolStripMenuItem
        Get
            Return MenuItem43
        End Get
    End Property
    Friend ReadOnly Property Path2 As ToolStripMenuItem
        Get
            Return MenuItem44
        End Get
    End Property
    Friend ReadOnly Property Path3 As ToolStripMenuItem
        Get
            Return MenuItem45
        End Get
    End Property
    Friend ReadOnly Property Path4 As ToolStripMenuItem
        Get
            Return MenuItem46
        End Get
    End Property
    Friend ReadOnly Property Path5 As ToolStripMenuItem
        Get
            Return MenuItem47
        End Get
    End Property

    ' The save button and the status text, as GridEditorForm.3 names them.
    Friend ReadOnly Property ToolStripButton_Salva As ToolStripButton
        Get
            Return Button04
        End Get
    End Property
    Friend ReadOnly Property ToolStripStatusLabel_Stato As ToolStripStatusLabel
        Get
            Return StatusLabel
        End Get
    End Property
    ' No control of MainForm2 matches these two; created here, not shown.
    Friend WithEvents ToolStripButton_Download As New ToolStripButton
    Friend WithEvents ToolStripComboBox_Listino As New ToolStripComboBox

    ' The changed flag and the autosave switch under the names of GridEditorForm.6 and .14.
    Public Property DataChanged As Boolean
        Get
            Return HasUnsavedChanges
        End Get
        Set(value As Boolean)
            HasUnsavedChanges = value
        End Set
    End Property
    Public Property HasChanges As Boolean
        Get
            Return HasUnsavedChanges
        End Get
        Set(value As Boolean)
            HasUnsavedChanges = value
        End Set
    End Property
    Public Property AutoReload As Boolean
        Get
            Return AutoSaveEnabled
        End Get
        Set(value As Boolean)
            AutoSaveEnabled = value
        End Set
    End Property

    ' The grid columns that GridEditorForm.13 reads, by their place in its 28-value row
    ' (the same order as its _pendingRows arrays and the grid's columns).
    Public Const TbId As Integer = 1
    Public Const TbIdProgressivo As Integer = 2
    Public Const TbArticolo As Integer = 4
    Public Const TbListino As Integer = 5
    Public Const TbTariffa As Integer = 6
    Public Const TbDescrizione As Integer = 7
    Public Const TbUnMis As Integer = 8
    Public Const TbLetter As Integer = 20
    Public Const TbMax1 As Integer = 21
    Public Const TbLate1 As Integer = 22
    Public Const TbMax2 As Integer = 23
    Public Const TbLate2 As Integer = 24
    Public Const TbHuno As Integer = 25
    Public Const TbMax3 As Integer = 26
    Public Const TbLate3 As Integer = 27

End Class
