''' <summary>
''' The item search results that ReportViewerForm5 prints:
''' its Load copies the columns and rows of DsrReportNonSuddiviso into the report's table.
''' </summary>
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
