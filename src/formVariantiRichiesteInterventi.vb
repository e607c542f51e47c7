' Stand-in: a form the first commit reaches but does not contain, written new with just the
' controls its callers read (GUIDE rule 4).
''' <summary>The variants grid that ReportForm4 prints.</summary>
Public Class formVariantiRichiesteInterventi
    Inherits Form

    Friend WithEvents DataGridView_Varianti As New DataGridView()

    Public Sub New()
        DataGridView_Varianti.Name = "DataGridView_Varianti"
        DataGridView_Varianti.Dock = DockStyle.Fill
        Controls.Add(DataGridView_Varianti)
        ClientSize = New Size(640, 400)
        Name = "formVariantiRichiesteInterventi"
        Text = "formVariantiRichiesteInterventi"
    End Sub

End Class
