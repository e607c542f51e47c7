''' <summary>
''' The duct estimate grid that ReportForm14 prints:
''' its Load copies the columns and rows of DGVComputoCanalizzazioni into the report's table.
''' </summary>
Public Class FormSMXProgetti
    Inherits Form

    Friend WithEvents DGVComputoCanalizzazioni As New DataGridView()

    Public Sub New()
        DGVComputoCanalizzazioni.Name = "DGVComputoCanalizzazioni"
        DGVComputoCanalizzazioni.Dock = DockStyle.Fill
        Controls.Add(DGVComputoCanalizzazioni)
        ClientSize = New Size(640, 400)
        Name = "FormSMXProgetti"
        Text = "FormSMXProgetti"
    End Sub

End Class
