''' <summary>
''' The shapes of AppContext that the new-SAL dialog (DataEntryForm2) uses: GetMainForm() with its
''' SAL settings and grid form, GetInstance().GetMainForm() and GetForms().GetMainForm(). Each
''' returns a My.Forms default instance or a small object over one; AllocationForm.6's bare
''' ItemsForm is the items picker.
''' </summary>
Partial Friend Module AppContext

    Private ReadOnly _mainFormAccess As New MainFormAccess()

    ''' <summary>The main window as DataEntryForm2.2 reaches it (GetMainForm().GetX()).</summary>
    Friend Function GetMainForm() As MainFormAccess
        Return _mainFormAccess
    End Function

    Partial Friend NotInheritable Class AppInstance

        ''' <summary>
        ''' The grid form whose items grid DataEntryForm2.5 reads (GetInstance().GetMainForm()
        ''' .GetItemsGrid()): the grid editor.
        ''' </summary>
        Public Function GetMainForm() As GridEditorForm
            Return My.Forms.GridEditorForm
        End Function

    End Class

    ''' <summary>The items picker (EntryForm) that AllocationForm.6 shows again as ItemsForm.</summary>
    Friend ReadOnly Property ItemsForm As EntryForm
        Get
            Return My.Forms.ItemsForm
        End Get
    End Property

    Partial Friend NotInheritable Class FormGetters

        ''' <summary>The main window DataEntryForm2.3 shows after saving.</summary>
        Public Function GetMainForm() As MainForm2
            Return My.Forms.MainForm2
        End Function

    End Class

    ''' <summary>What DataEntryForm2.2 reads through GetMainForm().</summary>
    Friend NotInheritable Class MainFormAccess

        ''' <summary>The grid editor, whose items grid holds the variant rows.</summary>
        Public Function GetGridForm() As GridEditorForm
            Return My.Forms.GridEditorForm
        End Function

        ''' <summary>The SAL settings the dialog starts from.</summary>
        Public Function GetSettingsForm() As SalSettingsAccess
            Return New SalSettingsAccess()
        End Function

    End Class

    ''' <summary>
    ''' The seven settings of the new-SAL dialog, read from the SAL settings dialog
    ''' (PriceCalculatorForm2, "Gestione Stato Avanzamento Lavori", My.Forms.SettingsForm). It has
    ''' the same four rates: the first applied to the remainder, the other three to the amount, as
    ''' the dialog applies its first rate to the fifth box and the other three to srt. The three
    ''' amounts follow its input boxes in order.
    ''' </summary>
    Friend NotInheritable Class SalSettingsAccess

        Public Function GetQuoteListSetting() As TextBox
            Return My.Forms.PriceCalculatorForm2.AmountBox
        End Function

        Public Function GetBaseValueSetting() As TextBox
            Return My.Forms.PriceCalculatorForm2.TotalBox
        End Function

        Public Function GetContractListSetting() As TextBox
            Return My.Forms.PriceCalculatorForm2.RemainderBox
        End Function

        Public Function GetDiscountRateSetting() As TextBox
            Return My.Forms.PriceCalculatorForm2.PercentBox1
        End Function

        Public Function GetSocialChargesRateSetting() As TextBox
            Return My.Forms.PriceCalculatorForm2.PercentBox2
        End Function

        Public Function GetSafetyChargesRateSetting() As TextBox
            Return My.Forms.PriceCalculatorForm2.PercentBox3
        End Function

        Public Function GetProfitRateSetting() As TextBox
            Return My.Forms.PriceCalculatorForm2.PercentBox4
        End Function

    End Class

End Module
