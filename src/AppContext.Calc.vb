''' <summary>
''' The GetForms() shape of AppContext: getters that return the forms' default instances.
''' FormGetters is Partial, so other areas add their own GetX() in their own piece.
''' </summary>
Partial Friend Module AppContext

    Private ReadOnly _formGetters As New FormGetters()

    Friend Function GetForms() As FormGetters
        Return _formGetters
    End Function

    Partial Friend NotInheritable Class FormGetters

        ''' <summary>The form whose grid ExportForm builds its breakdown from: the grid editor.</summary>
        Public Function GetSourceForm() As GridEditorForm
            Return My.Forms.GridEditorForm
        End Function

    End Class

End Module
