''' <summary>
''' The list of chapters, items, quantity and notes that MainForm2.ShowSelectionDialog fills.
''' </summary>
Public Class SelectionDialogForm
    Inherits Form

    ''' <summary>
    ''' These are plain Friend fields without WithEvents, so no events are handled here. The caller
    ''' fills and reads them directly.
    ''' </summary>
    Friend TitleLabel As New Label()
    Friend ChaptersLabel As New Label()
    Friend ChaptersListBox As New ListBox()
    Friend ItemsLabel As New Label()
    Friend ItemsListBox As New ListBox()
    Friend QuantityLabel As New Label()
    Friend QuantityTextBox As New TextBox()
    Friend NotesLabel As New Label()
    Friend NotesTextBox As New TextBox()

    Public Sub New()
        Text = "Selezione"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 460)
        TitleLabel.Text = "Selezione"
        ChaptersLabel.Text = "Capitoli"
        ItemsLabel.Text = "Voci"
        QuantityLabel.Text = "Quantità"
        NotesLabel.Text = "Note"
        NotesTextBox.Multiline = True
        ' Top-down flow without wrapping keeps every control in one column. AutoScroll takes over
        ' when the heights exceed the 460-pixel client area.
        Dim layout As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        For Each c As Control In New Control() {TitleLabel, ChaptersLabel, ChaptersListBox, ItemsLabel, ItemsListBox, QuantityLabel, QuantityTextBox, NotesLabel, NotesTextBox}
            c.Width = 390
            layout.Controls.Add(c)
        Next
        ' The loop sets only widths, so heights are set afterwards. The 390-pixel width leaves
        ' room inside the form's 420.
        ChaptersListBox.Height = 150
        ItemsListBox.Height = 120
        ' This height takes effect only because Multiline is set above. A single-line box keeps
        ' the height of one text line.
        NotesTextBox.Height = 50
        Controls.Add(layout)
    End Sub

End Class
