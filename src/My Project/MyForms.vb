Namespace My

    ''' <summary>
    ''' The other names under which the program reaches its forms. Each returns the default
    ''' instance of the form it means, so a form has one instance under all its names.
    ''' </summary>
    Partial Friend Module MyProject

        Partial Friend NotInheritable Class MyForms

            Public ReadOnly Property GridEditor As Global.Prezziario.GridEditorForm
                Get
                    Return GridEditorForm
                End Get
            End Property

            Public ReadOnly Property PriceListForm As Global.Prezziario.GridEditorForm
                Get
                    Return GridEditorForm
                End Get
            End Property

            Public ReadOnly Property EditorForm As Global.Prezziario.EntryEditorForm2
                Get
                    Return EntryEditorForm2
                End Get
            End Property

            Public ReadOnly Property ProgressForm As Global.Prezziario.SplashForm
                Get
                    Return SplashForm
                End Get
            End Property

            Public ReadOnly Property WebPageForm As Global.Prezziario.BrowserForm
                Get
                    Return BrowserForm
                End Get
            End Property

            ' The items list whose phrases the SAL grid takes.
            Public ReadOnly Property PhraseListForm As Global.Prezziario.EntryForm
                Get
                    Return EntryForm
                End Get
            End Property

        End Class

    End Module

End Namespace
