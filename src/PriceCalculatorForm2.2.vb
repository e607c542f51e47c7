Partial Public Class PriceCalculatorForm2

    ''' <summary>The price-list grid window the statement totals and saves (My.Forms.Elenco_Prezzi).</summary>
    Private ReadOnly Property Elenco_Prezzi As GridEditorForm
        Get
            Return My.Forms.Elenco_Prezzi
        End Get
    End Property

End Class
