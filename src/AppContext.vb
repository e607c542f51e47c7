''' <summary>
''' The program's registry of its forms: every shape returns the My.Forms default instance, so
''' each form has one instance under all its names.
''' </summary>
Partial Friend Module AppContext

    Friend ReadOnly Property Forms As My.MyProject.MyForms
        Get
            Return My.MyProject.Forms
        End Get
    End Property

    Private ReadOnly _instance As New AppInstance()
    Private ReadOnly _instanceForms As New InstanceForms()

    Friend Function GetInstance() As AppInstance
        Return _instance
    End Function

    ''' <summary>The forms as the main window's page and import commands name them.</summary>
    Friend ReadOnly Property Instance As InstanceForms
        Get
            Return _instanceForms
        End Get
    End Property

    ''' <summary>The running program: its editing session.</summary>
    Partial Friend NotInheritable Class AppInstance
        Private ReadOnly _session As New AppSession()

        Public Function GetSession() As AppSession
            Return _session
        End Function
    End Class

    ''' <summary>The state of the editing session.</summary>
    Partial Friend NotInheritable Class AppSession
        Public ColumnModeActive As Boolean
    End Class

    Partial Friend NotInheritable Class InstanceForms

        ' The price-list editor, whose grid and header the page commands edit.
        Public ReadOnly Property CentralForm As GridEditorForm
            Get
                Return My.Forms.GridEditorForm
            End Get
        End Property

        Public ReadOnly Property DataEntry As DataEntryForm
            Get
                Return My.Forms.DataEntryForm
            End Get
        End Property

        Public ReadOnly Property Allocation As AllocationForm
            Get
                Return My.Forms.AllocationForm
            End Get
        End Property

        ' The SAL grid, shown by NewWindow just before its grid is widened.
        Public ReadOnly Property DataView As AllocationForm
            Get
                Return My.Forms.AllocationForm
            End Get
        End Property

        ' The items picker of a new SAL.
        Public ReadOnly Property PriceListImport As EntryForm
            Get
                Return My.Forms.EntryForm
            End Get
        End Property

        Public ReadOnly Property NewPriceList As NewPriceList
            Get
                Return My.Forms.NewPriceList
            End Get
        End Property

        ' The new-SAL dialog, opened on the price-list choice.
        Public ReadOnly Property PriceListImportDialog As DataEntryForm2
            Get
                Return My.Forms.DataEntryForm2
            End Get
        End Property

        Public ReadOnly Property EstimateImportDialog As EstimateImportDialog
            Get
                Return My.Forms.EstimateImportDialog
            End Get
        End Property

    End Class

End Module
