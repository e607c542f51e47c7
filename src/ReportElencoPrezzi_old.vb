''' <summary>
''' The price-list print options that ReportViewerForm4 prints:
''' its Load reads the numbering prefix, the start number and the text boxes into report parameters.
''' </summary>
Public Class ReportElencoPrezzi_old
    Inherits Form

    ''' <summary>
    ''' Friend WithEvents lets the printing form read these values from outside the form. Each field
    ''' is created with the form, so it already exists when the constructor places it.
    ''' </summary>
    Friend WithEvents PrefissoNumerazione As New TextBox()
    ''' <summary>
    ''' The constructor sets only the name and width, so the NumericUpDown keeps its defaults:
    ''' Minimum 0, Maximum 100 and no decimals. A start number above 100 cannot be entered.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As New NumericUpDown()
    Friend WithEvents TextBox18 As New TextBox()
    Friend WithEvents TextBox19 As New TextBox()
    Friend WithEvents TextBox20 As New TextBox()
    Friend WithEvents TextBox21 As New TextBox()
    Friend WithEvents TextBox22 As New TextBox()
    Friend WithEvents TextBox23 As New TextBox()
    Friend WithEvents TextBox27 As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        ' Each label goes in column 0 and its control in column 1. RowCount stays at zero, so the
        ' panel makes one row for each row index passed to Controls.Add, nine here (0 to 8).
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        ' AutoScroll lets the nine rows scroll when the window is smaller than they need.
        table.AutoScroll = True
        table.Padding = New Padding(8)
        PrefissoNumerazione.Name = "PrefissoNumerazione"
        PrefissoNumerazione.Width = 320
        ' Each label shows the control's own name, not a caption.
        table.Controls.Add(New Label() With {.Text = "PrefissoNumerazione", .AutoSize = True}, 0, 0)
        table.Controls.Add(PrefissoNumerazione, 1, 0)
        NumericUpDown1.Name = "NumericUpDown1"
        NumericUpDown1.Width = 320
        table.Controls.Add(New Label() With {.Text = "NumericUpDown1", .AutoSize = True}, 0, 1)
        table.Controls.Add(NumericUpDown1, 1, 1)
        TextBox18.Name = "TextBox18"
        TextBox18.Width = 320
        table.Controls.Add(New Label() With {.Text = "TextBox18", .AutoSize = True}, 0, 2)
        table.Controls.Add(TextBox18, 1, 2)
        TextBox19.Name = "TextBox19"
        TextBox19.Width = 320
        table.Controls.Add(New Label() With {.Text = "TextBox19", .AutoSize = True}, 0, 3)
        table.Controls.Add(TextBox19, 1, 3)
        TextBox20.Name = "TextBox20"
        TextBox20.Width = 320
        table.Controls.Add(New Label() With {.Text = "TextBox20", .AutoSize = True}, 0, 4)
        table.Controls.Add(TextBox20, 1, 4)
        TextBox21.Name = "TextBox21"
        TextBox21.Width = 320
        table.Controls.Add(New Label() With {.Text = "TextBox21", .AutoSize = True}, 0, 5)
        table.Controls.Add(TextBox21, 1, 5)
        TextBox22.Name = "TextBox22"
        TextBox22.Width = 320
        table.Controls.Add(New Label() With {.Text = "TextBox22", .AutoSize = True}, 0, 6)
        table.Controls.Add(TextBox22, 1, 6)
        TextBox23.Name = "TextBox23"
        TextBox23.Width = 320
        table.Controls.Add(New Label() With {.Text = "TextBox23", .AutoSize = True}, 0, 7)
        table.Controls.Add(TextBox23, 1, 7)
        TextBox27.Name = "TextBox27"
        TextBox27.Width = 320
        table.Controls.Add(New Label() With {.Text = "TextBox27", .AutoSize = True}, 0, 8)
        table.Controls.Add(TextBox27, 1, 8)
        ' The panel fills the form, so ClientSize sets the visible area. The 560-pixel width holds
        ' the label column, the 320-pixel boxes and 8 pixels of padding on each side.
        Controls.Add(table)
        ClientSize = New Size(560, 310)
        Name = "ReportElencoPrezzi_old"
        Text = "ReportElencoPrezzi_old"
    End Sub

End Class
