' Stand-in: a form the first commit reaches but does not contain, written new with just the
' controls its callers read (GUIDE rule 4).
''' <summary>The duct estimate grid that ReportForm14 prints.</summary>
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
