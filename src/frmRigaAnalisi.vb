''' <summary>
''' The analysis row that SummaryReportForm prints:
''' its Load reads the five boxes into report parameters.
''' </summary>
Public Class frmRigaAnalisi
    Inherits Form

    ''' <summary>
    ''' Friend WithEvents lets the printing form read the five boxes. Quantity, labour and material
    ''' are plain text boxes, and nothing here checks that they hold numbers.
    ''' </summary>
    Friend WithEvents txtRigaAnalisi As New TextBox()
    Friend WithEvents txtCodiceAnalisiNsp As New TextBox()
    Friend WithEvents txtQuantita As New TextBox()
    Friend WithEvents txtManodopera As New TextBox()
    Friend WithEvents txtMateriale As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        ' Each label goes in column 0 and its box in column 1. RowCount is never set, so the rows
        ' come from the row indexes 0 to 4 passed to Controls.Add.
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.AutoScroll = True
        table.Padding = New Padding(8)
        txtRigaAnalisi.Name = "txtRigaAnalisi"
        txtRigaAnalisi.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtRigaAnalisi", .AutoSize = True}, 0, 0)
        table.Controls.Add(txtRigaAnalisi, 1, 0)
        txtCodiceAnalisiNsp.Name = "txtCodiceAnalisiNsp"
        txtCodiceAnalisiNsp.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtCodiceAnalisiNsp", .AutoSize = True}, 0, 1)
        table.Controls.Add(txtCodiceAnalisiNsp, 1, 1)
        txtQuantita.Name = "txtQuantita"
        txtQuantita.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtQuantita", .AutoSize = True}, 0, 2)
        table.Controls.Add(txtQuantita, 1, 2)
        txtManodopera.Name = "txtManodopera"
        txtManodopera.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtManodopera", .AutoSize = True}, 0, 3)
        table.Controls.Add(txtManodopera, 1, 3)
        txtMateriale.Name = "txtMateriale"
        txtMateriale.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtMateriale", .AutoSize = True}, 0, 4)
        table.Controls.Add(txtMateriale, 1, 4)
        Controls.Add(table)
        ' The 190-pixel height fits the five rows, and the panel's AutoScroll covers a smaller
        ' window.
        ClientSize = New Size(560, 190)
        Name = "frmRigaAnalisi"
        Text = "frmRigaAnalisi"
    End Sub

End Class
