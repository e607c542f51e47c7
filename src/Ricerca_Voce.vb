' Stand-in: a form the first commit reaches but does not contain, written new with just the
' controls its callers read (GUIDE rule 4).
''' <summary>The item search results that ReportViewerForm5 prints.</summary>
Public Class Ricerca_Voce
    Inherits Form

    Friend WithEvents DsrReportNonSuddiviso As New DataGridView()

    Public Sub New()
        DsrReportNonSuddiviso.Name = "DsrReportNonSuddiviso"
        DsrReportNonSuddiviso.Dock = DockStyle.Fill
        Controls.Add(DsrReportNonSuddiviso)
        ClientSize = New Size(640, 400)
        Name = "Ricerca_Voce"
        Text = "Ricerca_Voce"
    End Sub

End Class
