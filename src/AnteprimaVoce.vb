''' <summary>
''' The item preview grid that ReportForm3 (SAL) prints:
''' its Load copies the columns and rows of dgPrincipale into the report's table.
''' </summary>
Public Class AnteprimaVoce
    Inherits Form

    Friend WithEvents dgPrincipale As New DataGridView()

    Public Sub New()
        dgPrincipale.Name = "dgPrincipale"
        dgPrincipale.Dock = DockStyle.Fill
        Controls.Add(dgPrincipale)
        ClientSize = New Size(640, 400)
        Name = "AnteprimaVoce"
        Text = "AnteprimaVoce"
    End Sub

End Class
