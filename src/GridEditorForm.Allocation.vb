''' <summary>
''' The names under which the SAL grid (AllocationForm) reaches the price list's grid: .7
''' Instance.PriceList.dgvPriceList and .10 cliente.GET_ART_STRU (the grid PriceGrid).
''' </summary>
Partial Public NotInheritable Class GridEditorForm

    Friend ReadOnly Property dgvPriceList As DataGridView
        Get
            Return PriceGrid
        End Get
    End Property

    Friend ReadOnly Property GET_ART_STRU As DataGridView
        Get
            Return PriceGrid
        End Get
    End Property

End Class
