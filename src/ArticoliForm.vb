''' <summary>
''' The article grid that ReportViewerForm prints:
''' its Load copies the columns and rows of DataGrid1 into the report's table.
''' </summary>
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
