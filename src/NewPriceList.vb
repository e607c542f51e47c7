''' <summary>
''' The choice between a new price list and a new estimate (MainForm2.ShowSelectedView reads its
''' two options).
''' </summary>
Public Class NewPriceList
    Inherits Form

    Friend WithEvents PriceListOption As New RadioButton()
    Friend WithEvents EstimateOption As New RadioButton()
    Friend WithEvents OkButton As New Button()

    Public Sub New()
        Text = "Nuovo"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(260, 120)
        PriceListOption.Text = "Prezziario"
        PriceListOption.SetBounds(20, 15, 220, 24)
        EstimateOption.Text = "Preventivo"
        EstimateOption.SetBounds(20, 45, 220, 24)
        OkButton.Text = "OK"
        OkButton.SetBounds(160, 82, 80, 26)
        Controls.AddRange(New Control() {PriceListOption, EstimateOption, OkButton})
        AcceptButton = OkButton
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        Hide()
    End Sub

End Class
