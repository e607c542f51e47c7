' The session and settings members that GridEditorForm.11 and .12 read. They are MainForm2's
' switches under other names: the changed flag and the autosave switch that guards each backup
' step (ActivationState.AutoSave under its many names).
Partial Friend Module AppContext

    Partial Friend NotInheritable Class AppInstance
        Private ReadOnly _settings As New AppSettings()

        Public Function GetSettings() As AppSettings
            Return _settings
        End Function
    End Class

    Partial Friend NotInheritable Class AppSession
        Public Property UndoEnabled As Boolean
            Get
                Return My.Forms.MainForm2.AutoSaveEnabled
            End Get
            Set(value As Boolean)
                My.Forms.MainForm2.AutoSaveEnabled = value
            End Set
        End Property

        Public Property IsModified As Boolean
            Get
                Return My.Forms.MainForm2.HasUnsavedChanges
            End Get
            Set(value As Boolean)
                My.Forms.MainForm2.HasUnsavedChanges = value
            End Set
        End Property
    End Class

    ''' <summary>The program's switches that the editor reads.</summary>
    Friend NotInheritable Class AppSettings
        Public Property AutoRenumber As Boolean
            Get
                Return My.Forms.MainForm2.AutoSaveEnabled
            End Get
            Set(value As Boolean)
                My.Forms.MainForm2.AutoSaveEnabled = value
            End Set
        End Property
    End Class

End Module
