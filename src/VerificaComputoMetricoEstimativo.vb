''' <summary>
''' The estimate check grid that ReportForm16 prints:
''' its Load copies the columns and rows of DataGridView1 into the report's table.
''' </summary>
Public Class VerificaComputoMetricoEstimativo
    Inherits Form

    Friend WithEvents DataGridView1 As New DataGridView()

    Public Sub New()
        DataGridView1.Name = "DataGridView1"
        DataGridView1.Dock = DockStyle.Fill
        Controls.Add(DataGridView1)
        ClientSize = New Size(640, 400)
        Name = "VerificaComputoMetricoEstimativo"
        Text = "VerificaComputoMetricoEstimativo"
    End Sub

End Class
