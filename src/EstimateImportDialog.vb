''' <summary>
''' The window that MainForm2.ShowSelectedView opens after the choice in NewPriceList; its callers
''' only show and activate it.
''' </summary>
Public Class EstimateImportDialog
    Inherits Form

    Public Sub New()
        Text = "Importa Preventivo"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(400, 200)
    End Sub

End Class
