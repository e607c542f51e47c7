''' <summary>
''' The planning data that ReportViewerForm2 prints:
''' its Load reads the client, CUP, CUI, tree and numbering boxes.
''' </summary>
Public Class FrmPianificazione
    Inherits Form

    ''' <summary>
    ''' All five boxes are Friend and created with the form, so ReportViewerForm2 in the same
    ''' assembly can read their Text without a Nothing check.
    ''' </summary>
    Friend WithEvents txtCommittente As New TextBox()
    Friend WithEvents txtCUP As New TextBox()
    Friend WithEvents txtCUI As New TextBox()
    Friend WithEvents txtAlberatura As New TextBox()
    Friend WithEvents txtNumerazione As New TextBox()

    Public Sub New()
        ' Caption and box pairs go into two columns at rows 0 to 4; the explicit row index in each
        ' Add keeps client, CUP, CUI, tree and numbering in that order.
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.AutoScroll = True
        table.Padding = New Padding(8)
        txtCommittente.Name = "txtCommittente"
        txtCommittente.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtCommittente", .AutoSize = True}, 0, 0)
        table.Controls.Add(txtCommittente, 1, 0)
        txtCUP.Name = "txtCUP"
        txtCUP.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtCUP", .AutoSize = True}, 0, 1)
        table.Controls.Add(txtCUP, 1, 1)
        txtCUI.Name = "txtCUI"
        txtCUI.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtCUI", .AutoSize = True}, 0, 2)
        table.Controls.Add(txtCUI, 1, 2)
        txtAlberatura.Name = "txtAlberatura"
        txtAlberatura.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtAlberatura", .AutoSize = True}, 0, 3)
        table.Controls.Add(txtAlberatura, 1, 3)
        txtNumerazione.Name = "txtNumerazione"
        txtNumerazione.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtNumerazione", .AutoSize = True}, 0, 4)
        table.Controls.Add(txtNumerazione, 1, 4)
        Controls.Add(table)
        ' If the five rows plus padding grow past the 190-pixel height, the table's AutoScroll
        ' adds a scroll bar instead of clipping the last boxes.
        ClientSize = New Size(560, 190)
        Name = "FrmPianificazione"
        Text = "FrmPianificazione"
    End Sub

End Class
