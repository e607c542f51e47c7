Namespace My

    ''' <summary>
    ''' The other names under which the calculators reach their forms. Each returns the default
    ''' instance of the form it means.
    ''' </summary>
    Partial Friend Module MyProject

        Partial Friend NotInheritable Class MyForms

            ''' <summary>
            ''' The SAL settings dialog that GridEditorForm opens modally (GridEditorForm.14
            ''' OpenSettingsDialog); MainForm2.7 closes PriceCalculatorForm2 together with the grid
            ''' editor.
            ''' </summary>
            Public ReadOnly Property SettingsForm As Global.Prezziario.PriceCalculatorForm2
                Get
                    Return PriceCalculatorForm2
                End Get
            End Property

            ''' <summary>
            ''' The price-list grid window that PriceCalculatorForm2 totals and saves: the grid
            ''' editor (DataGridView1, FilePathLabel, the same save idiom as DataEntryForm2.6).
            ''' </summary>
            Public ReadOnly Property Elenco_Prezzi As Global.Prezziario.GridEditorForm
                Get
                    Return GridEditorForm
                End Get
            End Property

        End Class

    End Module

End Namespace
