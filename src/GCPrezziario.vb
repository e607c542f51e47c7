' Stand-in: a form the first commit reaches but does not contain, written new with just the
' controls its callers read (GUIDE rule 4).
''' <summary>The price-list tree that ReportViewerForm4 prints (shown as a grid).</summary>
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
