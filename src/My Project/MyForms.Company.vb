Namespace My

    ' The other names under which the program reaches the company, About and licence screens.
    Partial Friend Module MyProject

        Partial Friend NotInheritable Class MyForms

            ''' <summary>
            ''' The licence dialog of MainForm2's ShowLicenseDialog: AboutForm2, the dialog without
            ''' a control box whose title (hidden id -413580811) is also the text of MenuItem04, and
            ''' whose value labels hold the licence name, owner, date and note.
            ''' </summary>
            Public ReadOnly Property LicenseForm As Global.Prezziario.AboutForm2
                Get
                    Return AboutForm2
                End Get
            End Property

            ''' <summary>
            ''' The window of MainForm2's ShowPrimaryWindow: PageEditorForm, the price-list header
            ''' pages (weak: the handler sits beside OpenDocumentWindow, the other price-list setup
            ''' window; nothing else opens PageEditorForm).
            ''' </summary>
            Public ReadOnly Property PrimaryForm As Global.Prezziario.PageEditorForm
                Get
                    Return PageEditorForm
                End Get
            End Property

            ''' <summary>
            ''' The window of MainForm2's ShowSecondaryForm / ShowSecondaryWindow: EntryEditorForm,
            ''' the intervention-codes list (weak: ShowSecondaryForm follows HandleLoad, which builds
            ''' OptionTable from ItemsConfigPath, the table and file this form edits; nothing else
            ''' opens EntryEditorForm).
            ''' </summary>
            Public ReadOnly Property SecondaryForm As Global.Prezziario.EntryEditorForm
                Get
                    Return EntryEditorForm
                End Get
            End Property

        End Class

    End Module

End Namespace
