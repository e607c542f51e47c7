Namespace My

    ''' <summary>
    ''' The other names under which the SAL grid (AllocationForm) and the window it closes are
    ''' reached. Each returns the default instance of the form it means, so a form has one instance
    ''' under all its names (AllocationWindow is in MyForms.Entry.vb).
    ''' </summary>
    Partial Friend Module MyProject

        Partial Friend NotInheritable Class MyForms

            ''' <summary>
            ''' The SAL grid as MainForm2.6 (SaveRecords, RefreshCache, OpenNewChildWindow) reaches
            ''' it: its Name is tested there and it has DatePicker, SerialTextBox, PhrasesGrid and
            ''' RefreshData.
            ''' </summary>
            Public ReadOnly Property PhraseEntryForm As Global.Prezziario.AllocationForm
                Get
                    Return AllocationForm
                End Get
            End Property

            ''' <summary>The items picker that AllocationForm.8's confirm closes with itself.</summary>
            Public ReadOnly Property ImportForm As Global.Prezziario.EntryForm
                Get
                    Return EntryForm
                End Get
            End Property

        End Class

    End Module

End Namespace
