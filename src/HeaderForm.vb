''' <summary>
''' The quote header lines that ReportViewerForm3 prints:
''' its Load reads TxtNrPreventivo, TxtRif and TxtRiprCompi into report parameters.
''' </summary>
Public Class HeaderForm
    Inherits Form

    ''' <summary>
    ''' These boxes are created as field initializers, so they exist as soon as the form is
    ''' constructed, before New adds them to the layout.
    ''' </summary>
    Friend WithEvents TxtNrPreventivo As New TextBox()
    Friend WithEvents TxtRif As New TextBox()
    Friend WithEvents TxtRiprCompi As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.AutoScroll = True
        table.Padding = New Padding(8)
        TxtNrPreventivo.Name = "TxtNrPreventivo"
        TxtNrPreventivo.Width = 320
        ' Each label's text is the name of the box beside it: row r holds the label in column 0
        ' and its box in column 1, for rows 0 to 2.
        table.Controls.Add(New Label() With {.Text = "TxtNrPreventivo", .AutoSize = True}, 0, 0)
        table.Controls.Add(TxtNrPreventivo, 1, 0)
        TxtRif.Name = "TxtRif"
        TxtRif.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtRif", .AutoSize = True}, 0, 1)
        table.Controls.Add(TxtRif, 1, 1)
        TxtRiprCompi.Name = "TxtRiprCompi"
        TxtRiprCompi.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtRiprCompi", .AutoSize = True}, 0, 2)
        table.Controls.Add(TxtRiprCompi, 1, 2)
        Controls.Add(table)
        ' AutoScroll on the table keeps all three rows reachable if the 130-pixel client height is
        ' too short for them.
        ClientSize = New Size(560, 130)
        Name = "HeaderForm"
        Text = "HeaderForm"
    End Sub

End Class
