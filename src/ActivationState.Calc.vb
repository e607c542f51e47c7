Partial Module ActivationState

    ''' <summary>
    ''' The article code the price calculator (PriceCalculatorForm) checks before it changes any
    ''' price: the change runs only while it is above zero. Nothing in the program sets it yet.
    ''' </summary>
    Public CodArt As Integer

End Module
