''' <summary>
''' The details screen that SummaryForm's "Salva e Torna" returns to; it holds the second subject
''' line, TxtOggetto2, which ReportViewerForm3 reads for a report parameter.
''' </summary>
Public Class DetailForm
    Inherits Form

    Friend WithEvents TxtOggetto2 As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.Padding = New Padding(8)
        table.Controls.Add(New Label() With {.Text = "TxtOggetto2", .AutoSize = True}, 0, 0)
        table.Controls.Add(TxtOggetto2, 1, 0)
        TxtOggetto2.Name = "TxtOggetto2"
        TxtOggetto2.Width = 320
        Controls.Add(table)
        Name = "DetailForm"
        Text = "DetailForm"
        ClientSize = New Size(460, 80)
    End Sub

End Class
