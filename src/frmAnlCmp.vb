''' <summary>
''' The compound analysis header that SummaryReportForm prints:
''' its Load reads the description, unit and percentage boxes.
''' </summary>
Public Class frmAnlCmp
    Inherits Form

    ''' <summary>
    ''' Friend WithEvents lets the printing form read these boxes. The percentage is a free TextBox,
    ''' so any text can reach the code that reads it, not only a number.
    ''' </summary>
    Friend WithEvents txtDescrizioneLavoro As New TextBox()
    Friend WithEvents txtUnitaMisura As New TextBox()
    Friend WithEvents txtPercentuale As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        ' Each label goes in column 0 and its box in column 1. The three rows come from row
        ' indexes 0 to 2, and the 130-pixel client height fits them.
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.AutoScroll = True
        table.Padding = New Padding(8)
        txtDescrizioneLavoro.Name = "txtDescrizioneLavoro"
        txtDescrizioneLavoro.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtDescrizioneLavoro", .AutoSize = True}, 0, 0)
        table.Controls.Add(txtDescrizioneLavoro, 1, 0)
        txtUnitaMisura.Name = "txtUnitaMisura"
        txtUnitaMisura.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtUnitaMisura", .AutoSize = True}, 0, 1)
        table.Controls.Add(txtUnitaMisura, 1, 1)
        txtPercentuale.Name = "txtPercentuale"
        txtPercentuale.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtPercentuale", .AutoSize = True}, 0, 2)
        table.Controls.Add(txtPercentuale, 1, 2)
        Controls.Add(table)
        ClientSize = New Size(560, 130)
        Name = "frmAnlCmp"
        Text = "frmAnlCmp"
    End Sub

End Class
