''' <summary>
''' The estimate grid that ReportViewerForm2 prints:
''' its Load copies the columns and rows of dgvComputo into the report's table.
''' </summary>
Public Class FrmComputo
    Inherits Form

    Friend WithEvents dgvComputo As New DataGridView()

    Public Sub New()
        dgvComputo.Name = "dgvComputo"
        dgvComputo.Dock = DockStyle.Fill
        Controls.Add(dgvComputo)
        ClientSize = New Size(640, 400)
        Name = "FrmComputo"
        Text = "FrmComputo"
    End Sub

End Class
