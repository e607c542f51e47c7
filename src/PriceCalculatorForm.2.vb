' The messages and the price marker PriceCalculatorForm uses. fCf is a placeholder value: the real
' marker is not in the program.
Partial Public NotInheritable Class PriceCalculatorForm

    Private Const DatoNonValido As String = "Dato non valido"
    Private Const DatoNonNumerico As String = "Dato non numerico"
    Private Const aggErrore As String = "; "
    ''' <summary>The suffix of a Prz cell whose value is kept, without it, in PrzO.</summary>
    Friend Const fCf As String = "*"

End Class
