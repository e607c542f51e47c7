''' <summary>
''' The choice between a new price list and a new estimate (MainForm2.ShowSelectedView reads its
''' two options).
''' </summary>
Public Class NewPriceList
    Inherits TwoOptionForm

    Public Sub New()
        MyBase.New("Nuovo", "Prezziario", "Preventivo")
    End Sub

    Friend ReadOnly Property PriceListOption As RadioButton
        Get
            Return FirstRadio
        End Get
    End Property

    Friend ReadOnly Property EstimateOption As RadioButton
        Get
            Return SecondRadio
        End Get
    End Property

End Class
