''' <summary>
''' The variants grid that ReportForm4 prints:
''' its Load copies the columns and rows of DataGridView_Varianti into the report's table.
''' </summary>
Public Class formVariantiRichiesteInterventi
    Inherits Form

    Friend WithEvents DataGridView_Varianti As New DataGridView()

    Public Sub New()
        DataGridView_Varianti.Name = "DataGridView_Varianti"
        DataGridView_Varianti.Dock = DockStyle.Fill
        Controls.Add(DataGridView_Varianti)
        ClientSize = New Size(640, 400)
        Name = "formVariantiRichiesteInterventi"
        Text = "formVariantiRichiesteInterventi"
    End Sub

End Class
