Namespace My

    ' The other names under which GridEditorForm reaches its dialogs.
    Partial Friend Module MyProject

        Partial Friend NotInheritable Class MyForms

            ''' <summary>The wait dialog that GridEditorForm.3 shows and .14 closes: SplashForm.</summary>
            Public ReadOnly Property DlgAttesa As Global.Prezziario.SplashForm
                Get
                    Return SplashForm
                End Get
            End Property

            ''' <summary>
            ''' The insert dialog of GridEditorForm.10 (GridEditorForm.14 names it SettingsForm, which
            ''' MyForms.Calc.vb already gives to another form):
            ''' SummaryForm, "Scrivi Voce Analisi", which adds an entry to GridEditorForm.ArchiveTable
            ''' (weak: no other form writes an entry into the editor's grid).
            ''' </summary>
            Public ReadOnly Property InsertRowForm As Global.Prezziario.SummaryForm
                Get
                    Return SummaryForm
                End Get
            End Property

        End Class

    End Module

End Namespace
