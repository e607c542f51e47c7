''' <summary>
''' The price-list tree that ReportViewerForm4 prints (shown as a grid):
''' its Load copies the columns and rows of TreeListView1 into the report's table.
''' </summary>
Public Class GCPrezziario
    Inherits Form

    Friend WithEvents TreeListView1 As New DataGridView()

    Public Sub New()
        TreeListView1.Name = "TreeListView1"
        TreeListView1.Dock = DockStyle.Fill
        Controls.Add(TreeListView1)
        ClientSize = New Size(640, 400)
        Name = "GCPrezziario"
        Text = "GCPrezziario"
    End Sub

End Class
