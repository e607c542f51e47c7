' Stand-in: a form the first commit reaches but does not contain, written new with just the
' controls its callers read (GUIDE rule 4).
''' <summary>The estimate grid that ReportViewerForm2 prints.</summary>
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
