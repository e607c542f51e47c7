''' <summary>
''' The offer, job and phase of the duct estimate that ReportForm14 prints:
''' its Load reads the five boxes.
''' </summary>
Public Class FormComputoCanalizzazioni
    Inherits Form

    ''' <summary>
    ''' Friend lets ReportForm14, in the same assembly, read each box's Text directly; the five
    ''' boxes are created with the form, so they are never Nothing when read.
    ''' </summary>
    Friend WithEvents TxtNumeroOff As New TextBox()
    Friend WithEvents TxtNomeCommessa As New TextBox()
    Friend WithEvents TxtNomeFase As New TextBox()
    Friend WithEvents tbOggettoAgg As New TextBox()
    Friend WithEvents TbParam2 As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        ' Two columns hold a caption and its box; each Add gives an explicit column and row, 0 to
        ' 4, so the pairs stay in this order even though RowCount is never set.
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.AutoScroll = True
        table.Padding = New Padding(8)
        TxtNumeroOff.Name = "TxtNumeroOff"
        TxtNumeroOff.Width = 320
        ' The caption shows the field's own name, the same string set as Name just above.
        table.Controls.Add(New Label() With {.Text = "TxtNumeroOff", .AutoSize = True}, 0, 0)
        table.Controls.Add(TxtNumeroOff, 1, 0)
        TxtNomeCommessa.Name = "TxtNomeCommessa"
        TxtNomeCommessa.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtNomeCommessa", .AutoSize = True}, 0, 1)
        table.Controls.Add(TxtNomeCommessa, 1, 1)
        TxtNomeFase.Name = "TxtNomeFase"
        TxtNomeFase.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtNomeFase", .AutoSize = True}, 0, 2)
        table.Controls.Add(TxtNomeFase, 1, 2)
        tbOggettoAgg.Name = "tbOggettoAgg"
        tbOggettoAgg.Width = 320
        table.Controls.Add(New Label() With {.Text = "tbOggettoAgg", .AutoSize = True}, 0, 3)
        table.Controls.Add(tbOggettoAgg, 1, 3)
        TbParam2.Name = "TbParam2"
        TbParam2.Width = 320
        table.Controls.Add(New Label() With {.Text = "TbParam2", .AutoSize = True}, 0, 4)
        table.Controls.Add(TbParam2, 1, 4)
        Controls.Add(table)
        ClientSize = New Size(560, 190)
        Name = "FormComputoCanalizzazioni"
        Text = "FormComputoCanalizzazioni"
    End Sub

End Class
