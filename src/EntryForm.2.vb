''' <summary>
''' The rest of EntryForm: the grid columns its code fills and the designer lacks, and the names
''' under which AllocationForm reads the dialog (AppContext.Istanziato.ArticoliForm.DtpData and
''' .DgvArticoli).
''' </summary>
Partial Public NotInheritable Class EntryForm

    ''' <summary>
    ''' Column names that the fill loops, RowsAdded and AllocationForm address in EntryGrid but that
    ''' InitializeComponent does not create. Without them every Cells(name) throws and Load ends in
    ''' its Catch.
    ''' </summary>
    Private Shared ReadOnly DataColumnIds As Integer() = {
        -413561748, -413574530, -413574565, -413574583, -413574604, -413574613, -413574662,
        -413574667, -413574715, -413574830, -413574972, -413575011, -413575830, -413575916,
        -413576037, -413576055, -413579106, -413583877, -413584025, -413584037, -413584043,
        -413584075, -413584091, -413584124, -413594343, -413658732}

    ''' <summary>
    ''' Adds the missing columns after the designer's ones. They carry data only and stay hidden,
    ''' except the text column whose wrap the double-click toggles.
    ''' </summary>
    Private Sub AddDataColumns()
        For Each id As Integer In DataColumnIds
            Dim name As String = StringDecoder.Decode(id)
            If Not EntryGrid.Columns.Contains(name) Then
                Dim column As New DataGridViewTextBoxColumn()
                column.Name = name
                column.HeaderText = name
                column.SortMode = DataGridViewColumnSortMode.NotSortable
                column.Visible = (id = -413594343)
                EntryGrid.Columns.Add(column)
            End If
        Next
    End Sub

    ''' <summary>The statement date, as AllocationForm reads it.</summary>
    Friend ReadOnly Property DtpData As DateTimePicker
        Get
            Return DatePicker
        End Get
    End Property

    ''' <summary>The items list with its tick column, as AllocationForm reads it.</summary>
    Friend ReadOnly Property DgvArticoli As DataGridView
        Get
            Return EntryGrid
        End Get
    End Property

End Class
