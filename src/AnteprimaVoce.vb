' Stand-in: a form the first commit reaches but does not contain, written new with just the
' controls its callers read (GUIDE rule 4).
''' <summary>The item preview grid that ReportForm3 (SAL) prints.</summary>
Public Class AnteprimaVoce
    Inherits Form

    Friend WithEvents dgPrincipale As New DataGridView()

    Public Sub New()
        dgPrincipale.Name = "dgPrincipale"
        dgPrincipale.Dock = DockStyle.Fill
        Controls.Add(dgPrincipale)
        ClientSize = New Size(640, 400)
        Name = "AnteprimaVoce"
        Text = "AnteprimaVoce"
    End Sub

End Class
