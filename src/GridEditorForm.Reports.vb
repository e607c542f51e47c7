Partial Public NotInheritable Class GridEditorForm

    ' The names under which the report screens read the price list / estimate (PriceListForm,
    ' EstimateForm = this form): its grid and its table.

    ''' <summary>The items grid (ReportForm10; also GetManagerForm().GetItemsGrid()).</summary>
    Friend Function GetItemsGrid() As DataGridView
        Return ItemsGrid
    End Function

    ''' <summary>The price grid (ReportForm6 through GetForms().GetPriceListForm()).</summary>
    Friend Function GetPriceGrid() As DataGridView
        Return PriceGrid
    End Function

    ''' <summary>The estimate grid (ReportForm15 through EstimateForm).</summary>
    Friend ReadOnly Property EstimateGrid As DataGridView
        Get
            Return ItemsGrid
        End Get
    End Property

    Private ReadOnly _priceDataSet As New PriceData()

    ''' <summary>The price list's data (ReportForm2 prints PriceDataSet.PriceTable).</summary>
    Friend ReadOnly Property PriceDataSet As PriceData
        Get
            Return _priceDataSet
        End Get
    End Property

    ''' <summary>The price list's table: the items table loaded from the open file.</summary>
    Friend NotInheritable Class PriceData
        Public ReadOnly Property PriceTable As DataTable
            Get
                Return MainTable
            End Get
        End Property
    End Class

    ' The price-list filters whose text ReportForm2 passes to its report. The grid editor has no
    ' filter boxes on screen, so these stay empty and the report gets no filter.
    Friend ReadOnly TxtSearch As New TextBox()
    Friend ReadOnly TxtSearchCodice As New TextBox()
    Friend ReadOnly TxtSearchPrezzo As New TextBox()
    Friend ReadOnly TxtFiltroDimensioni As New TextBox()
    Friend ReadOnly TxtPES As New TextBox()
    Friend ReadOnly TxtVOL As New TextBox()
    Friend ReadOnly TxtMANO As New TextBox()
    Friend ReadOnly DTPdaData As New TextBox()
    Friend ReadOnly DTPaData As New TextBox()

End Class
