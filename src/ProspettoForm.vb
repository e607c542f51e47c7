''' <summary>
''' The summary sheet texts that ReportForm7 prints:
''' its Load reads the three descriptions and the note.
''' </summary>
Public Class ProspettoForm
    Inherits Form

    ''' <summary>
    ''' The four boxes are created with the form, so a reader holding this instance always gets the
    ''' same controls; the constructor only names them and places them.
    ''' </summary>
    Friend WithEvents ProspDescrUnoTextBox As New TextBox()
    Friend WithEvents ProspDescrDueTextBox As New TextBox()
    Friend WithEvents ProspDescrTreTextBox As New TextBox()
    Friend WithEvents AnnotazioneTextBox As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        ' AutoScroll keeps the lower rows reachable if the window is made shorter than the table.
        table.AutoScroll = True
        table.Padding = New Padding(8)
        ' Each box's Name and its label text repeat the field name as a literal, and its row is
        ' fixed by hand: rows 0 to 3 in field order, labels in column 0, boxes in column 1.
        ProspDescrUnoTextBox.Name = "ProspDescrUnoTextBox"
        ProspDescrUnoTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "ProspDescrUnoTextBox", .AutoSize = True}, 0, 0)
        table.Controls.Add(ProspDescrUnoTextBox, 1, 0)
        ProspDescrDueTextBox.Name = "ProspDescrDueTextBox"
        ProspDescrDueTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "ProspDescrDueTextBox", .AutoSize = True}, 0, 1)
        table.Controls.Add(ProspDescrDueTextBox, 1, 1)
        ProspDescrTreTextBox.Name = "ProspDescrTreTextBox"
        ProspDescrTreTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "ProspDescrTreTextBox", .AutoSize = True}, 0, 2)
        table.Controls.Add(ProspDescrTreTextBox, 1, 2)
        AnnotazioneTextBox.Name = "AnnotazioneTextBox"
        AnnotazioneTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "AnnotazioneTextBox", .AutoSize = True}, 0, 3)
        table.Controls.Add(AnnotazioneTextBox, 1, 3)
        Controls.Add(table)
        ClientSize = New Size(560, 160)
        Name = "ProspettoForm"
        Text = "ProspettoForm"
    End Sub

End Class
