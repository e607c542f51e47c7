' Stand-in: a form the first commit reaches but does not contain, written new with just the
' controls its callers read (GUIDE rule 4).
''' <summary>The article grid that ReportViewerForm prints.</summary>
Public Class ArticoliForm
    Inherits Form

    Friend WithEvents DataGrid1 As New DataGridView()

    Public Sub New()
        DataGrid1.Name = "DataGrid1"
        DataGrid1.Dock = DockStyle.Fill
        Controls.Add(DataGrid1)
        ClientSize = New Size(640, 400)
        Name = "ArticoliForm"
        Text = "ArticoliForm"
    End Sub

End Class
