''' <summary>
''' The shapes of AppContext that the SAL grid (AllocationForm) uses besides Forms and Instance:
''' Istanziato (.2), Current (.11), Istanza (.9) are other names of Instance, and
''' GetInstance().GetState() (.5) is the main window whose flags the grid reads. Each returns a
''' My.Forms default instance, so that every name of a form is the same window.
''' </summary>
Partial Friend Module AppContext

    ''' <summary>Instance, as AllocationForm.2 names it.</summary>
    Friend ReadOnly Property Istanziato As InstanceForms
        Get
            Return Instance
        End Get
    End Property

    ''' <summary>Instance, as AllocationForm.11 names it.</summary>
    Friend ReadOnly Property Current As InstanceForms
        Get
            Return Instance
        End Get
    End Property

    ''' <summary>Instance, as AllocationForm.9 names it.</summary>
    Friend ReadOnly Property Istanza As InstanceForms
        Get
            Return Instance
        End Get
    End Property

    Partial Friend NotInheritable Class AppInstance

        ''' <summary>The main window, whose HasUnsavedChanges/AutoSaveEnabled .5 reads.</summary>
        Public Function GetState() As MainForm2
            Return My.Forms.MainForm2
        End Function

    End Class

    Partial Friend NotInheritable Class InstanceForms

        ''' <summary>The price-list editor, whose grid .7 copies analysis rows from.</summary>
        Public ReadOnly Property PriceList As GridEditorForm
            Get
                Return My.Forms.GridEditorForm
            End Get
        End Property

        ''' <summary>The price-list editor, whose grid .2 reads descriptions from.</summary>
        Public ReadOnly Property ElencoForm As GridEditorForm
            Get
                Return My.Forms.GridEditorForm
            End Get
        End Property

        ''' <summary>The items picker, whose ticked rows and date .2 builds a new SAL from.</summary>
        Public ReadOnly Property ArticoliForm As EntryForm
            Get
                Return My.Forms.EntryForm
            End Get
        End Property

        ' The holders of the SAL flags are the main window, which keeps them (MainForm2.Allocation.vb
        ' forwards their names to its own flags).

        ''' <summary>The flags .7 reads (State.IsModified, OpenedFromList, RowsInserted).</summary>
        Public ReadOnly Property State As MainForm2
            Get
                Return My.Forms.MainForm2
            End Get
        End Property

        ''' <summary>The flags .2 reads (DisplayTariffa, ModManagercontratti).</summary>
        Public ReadOnly Property cvar_mVarGenerale As MainForm2
            Get
                Return My.Forms.MainForm2
            End Get
        End Property

        ''' <summary>The measurement flags .11 reads (IsMeasureSigned, IsPulisci, IsMeasureChanged).</summary>
        Public ReadOnly Property Computo As MainForm2
            Get
                Return My.Forms.MainForm2
            End Get
        End Property

        ''' <summary>The recalculation flag .9 sets (config.ForzaRicalcolo).</summary>
        Public ReadOnly Property config As MainForm2
            Get
                Return My.Forms.MainForm2
            End Get
        End Property

    End Class

End Module
