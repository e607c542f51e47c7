Namespace My

    ''' <summary>
    ''' The other names under which the items picker of a new SAL (EntryForm) is reached, and the
    ''' names EntryForm itself uses for the wait form, the allocation window and the main window.
    ''' Each returns the default instance of the form it means, so a form has one instance under
    ''' all its names.
    ''' </summary>
    Partial Friend Module MyProject

        Partial Friend NotInheritable Class MyForms

            ''' <summary>
            ''' The items picker that MainForm2.4 ClearAllRecords opens ("Vuoi associare le
            ''' lavorazioni selezionate?"); EntryForm resets MainWindow.OpenedState when it closes.
            ''' </summary>
            Public ReadOnly Property ComputationForm As Global.Prezziario.EntryForm
                Get
                    Return EntryForm
                End Get
            End Property

            ''' <summary>The items picker as AllocationForm.6 shows it again (ItemsForm).</summary>
            Public ReadOnly Property ItemsForm As Global.Prezziario.EntryForm
                Get
                    Return EntryForm
                End Get
            End Property

            ''' <summary>EntryForm's wait form: the splash form (StatusLabel = its MessageLabel).</summary>
            Public ReadOnly Property WaitForm As Global.Prezziario.SplashForm
                Get
                    Return SplashForm
                End Get
            End Property

            ''' <summary>The allocation window EntryForm's OK opens (typed As AllocationForm).</summary>
            Public ReadOnly Property AllocationWindow As Global.Prezziario.AllocationForm
                Get
                    Return AllocationForm
                End Get
            End Property

            ''' <summary>The MDI parent EntryForm opens the allocation window in (OpenedState).</summary>
            Public ReadOnly Property MainWindow As Global.Prezziario.MainForm2
                Get
                    Return MainForm2
                End Get
            End Property

        End Class

    End Module

End Namespace
