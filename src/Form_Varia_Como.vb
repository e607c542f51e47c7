''' <summary>
''' The variation data that SummaryForm's Load copies into its own boxes: the text of the state,
''' the number of people in charge and the amount.
''' </summary>
Public Class Form_Varia_Como
    Inherits Form

    Friend WithEvents Textostato As New TextBox()
    Friend WithEvents Textrespo As New TextBox()
    Friend WithEvents TextNumer As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.Padding = New Padding(8)
        table.Controls.Add(New Label() With {.Text = "Textostato", .AutoSize = True}, 0, 0)
        table.Controls.Add(Textostato, 1, 0)
        table.Controls.Add(New Label() With {.Text = "Textrespo", .AutoSize = True}, 0, 1)
        table.Controls.Add(Textrespo, 1, 1)
        table.Controls.Add(New Label() With {.Text = "TextNumer", .AutoSize = True}, 0, 2)
        table.Controls.Add(TextNumer, 1, 2)
        Textostato.Name = "Textostato"
        Textrespo.Name = "Textrespo"
        TextNumer.Name = "TextNumer"
        Textostato.Width = 260
        Textrespo.Width = 260
        TextNumer.Width = 260
        Controls.Add(table)
        Name = "Form_Varia_Como"
        Text = "Form_Varia_Como"
        ClientSize = New Size(420, 120)
    End Sub

End Class
