''' <summary>
''' The names under which the SAL grid (AllocationForm) reads and sets the main window's flags
''' under several names. Each name forwards to the one flag it means; the two
''' measurement flags that no other part holds are held here.
''' </summary>
Partial Public NotInheritable Class MainForm2

    ''' <summary>Modified flag: State.IsModified (.7), MainForm.IsModified (.6).</summary>
    Public Property IsModified As Boolean
        Get
            Return HasUnsavedChanges
        End Get
        Set(value As Boolean)
            HasUnsavedChanges = value
        End Set
    End Property

    ''' <summary>Modified flag: Computo.IsMeasureChanged (.11).</summary>
    Public Property IsMeasureChanged As Boolean
        Get
            Return HasUnsavedChanges
        End Get
        Set(value As Boolean)
            HasUnsavedChanges = value
        End Set
    End Property

    ''' <summary>Autosave flag: State.OpenedFromList (.7).</summary>
    Public Property OpenedFromList As Boolean
        Get
            Return AutoSaveEnabled
        End Get
        Set(value As Boolean)
            AutoSaveEnabled = value
        End Set
    End Property

    ''' <summary>Autosave flag: MainForm.AutoSave (.6).</summary>
    Public Property AutoSave As Boolean
        Get
            Return AutoSaveEnabled
        End Get
        Set(value As Boolean)
            AutoSaveEnabled = value
        End Set
    End Property

    ''' <summary>Autosave flag: AutoComplete.HasPendingChanges (.10).</summary>
    Public Property HasPendingChanges As Boolean
        Get
            Return AutoSaveEnabled
        End Get
        Set(value As Boolean)
            AutoSaveEnabled = value
        End Set
    End Property

    ''' <summary>Window state: MainForm.EditMode (.6).</summary>
    Public Property EditMode As Integer
        Get
            Return OpenedState
        End Get
        Set(value As Integer)
            OpenedState = value
        End Set
    End Property

    ''' <summary>
    ''' New-SAL mode: cvar_mVarGenerale.DisplayTariffa (.2). 1 while the items picker is open
    ''' (MainForm2.5 NewWindow), which is when its OK opens the grid on a new SAL.
    ''' </summary>
    Public Property DisplayTariffa As Integer
        Get
            Return OpenedState
        End Get
        Set(value As Integer)
            OpenedState = value
        End Set
    End Property

    ''' <summary>Export-pending flag: State.RowsInserted (.7).</summary>
    Public Property RowsInserted As Boolean
        Get
            Return RefreshRequested
        End Get
        Set(value As Boolean)
            RefreshRequested = value
        End Set
    End Property

    ''' <summary>Export-pending flag: AutoComplete.RowsRebuilt (.10).</summary>
    Public Property RowsRebuilt As Boolean
        Get
            Return RefreshRequested
        End Get
        Set(value As Boolean)
            RefreshRequested = value
        End Set
    End Property

    ''' <summary>Export-pending flag: config.ForzaRicalcolo (.9).</summary>
    Public Property ForzaRicalcolo As Boolean
        Get
            Return RefreshRequested
        End Get
        Set(value As Boolean)
            RefreshRequested = value
        End Set
    End Property

    ''' <summary>
    ''' The "read ColumnTable" flag, a String: cvar_mVarGenerale.ModManagercontratti (.2), which
    ''' MainForm2.6 sets through LoadedFlag before reopening the grid.
    ''' </summary>
    Public Property ModManagercontratti As String
        Get
            Return LoadedFlag
        End Get
        Set(value As String)
            LoadedFlag = value
        End Set
    End Property

    ''' <summary>Set when the grid's measurements are signed (Computo.IsMeasureSigned, .11).</summary>
    Public IsMeasureSigned As Boolean

    ''' <summary>Whether the grid's refresh clears first (Computo.IsPulisci, .11).</summary>
    Public IsPulisci As Boolean

    ''' <summary>The table the SAL export writes to the file (Form1.CostsTable, .12).</summary>
    Friend ReadOnly Property CostsTable As DataTable
        Get
            Return PriceTable
        End Get
    End Property

    ''' <summary>The box that shows the file after the SAL export (Form1, .12).</summary>
    Friend ReadOnly Property MaestroCostiToolStripMenuItem1 As Control
        Get
            Return FilePathTextBox
        End Get
    End Property

End Class
