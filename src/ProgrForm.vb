''' <summary>
''' The progressive label that ReportForm7 prints: its Load reads prg_labelTextBox.
''' </summary>
Public Class ProgrForm
    Inherits Form

    ''' <summary>
    ''' This is the form's single box; nothing here fills it or checks it, so a reader gets its Text
    ''' exactly as typed.
    ''' </summary>
    Friend WithEvents prg_labelTextBox As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.AutoScroll = True
        table.Padding = New Padding(8)
        prg_labelTextBox.Name = "prg_labelTextBox"
        ' Width 320 keeps the box beside its label within the 560-pixel client area.
        prg_labelTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "prg_labelTextBox", .AutoSize = True}, 0, 0)
        table.Controls.Add(prg_labelTextBox, 1, 0)
        Controls.Add(table)
        ClientSize = New Size(560, 70)
        Name = "ProgrForm"
        Text = "ProgrForm"
    End Sub

End Class
