Partial Module ActivationState

    ''' <summary>
    ''' The weights the SAL grid's bars panel looks up by bar number (AllocationForm.11
    ''' ShowEditPanel): for each round bar diameter in millimetres, its weight in kg per metre as
    ''' text, from the steel density 7850 kg/m³ (π/4 · d² · 7850 / 10⁶), rounded to 3 decimals.
    ''' </summary>
    Public Function GetRowDates() As Dictionary(Of Integer, String)
        Dim weights As New Dictionary(Of Integer, String)
        For diameter As Integer = 4 To 40
            weights(diameter) = Math.Round(Math.PI / 4 * diameter * diameter * 7850 / 1000000, 3).ToString()
        Next
        Return weights
    End Function

End Module
