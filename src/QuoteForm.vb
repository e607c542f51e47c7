''' <summary>
''' The quote (preventivo) data that ReportViewerForm3 prints:
''' its Load reads these boxes into report parameters.
''' </summary>
Public Class QuoteForm
    Inherits Form

    ''' <summary>
    ''' Nineteen boxes, each created with the form, so a reader holding this instance always sees
    ''' the same controls; the constructor places them in the order declared here, one per row, from
    ''' TxtNr on row 0 to TxtScontoOggetto on row 18.
    ''' </summary>
    Friend WithEvents TxtNr As New TextBox()
    Friend WithEvents TxtNrPrevent As New TextBox()
    Friend WithEvents TxtCliente As New TextBox()
    Friend WithEvents TxtBenif As New TextBox()
    Friend WithEvents TxtMutante As New TextBox()
    Friend WithEvents TxtOggetto As New TextBox()
    Friend WithEvents TxtCondizPagam As New TextBox()
    Friend WithEvents TxtScadenza As New TextBox()
    Friend WithEvents TxtNota As New TextBox()
    Friend WithEvents TxtExtra1 As New TextBox()
    Friend WithEvents TxtExtra2 As New TextBox()
    Friend WithEvents TxtExtraInt As New TextBox()
    Friend WithEvents TxtRiProg As New TextBox()
    Friend WithEvents TxtSaSessa As New TextBox()
    Friend WithEvents TxtScLavori30 As New TextBox()
    Friend WithEvents TxtScPl As New TextBox()
    Friend WithEvents TxtScontoCliente As New TextBox()
    Friend WithEvents TxtScontoMutante As New TextBox()
    Friend WithEvents TxtScontoOggetto As New TextBox()

    Public Sub New()
        ' Column 0 holds each label and column 1 its box; every Add call is passed its row number,
        ' so the order on screen comes from those numbers rather than from the order of the calls.
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        ' With nineteen rows, AutoScroll keeps the lower boxes reachable when the window is made
        ' shorter than the table's contents.
        table.AutoScroll = True
        table.Padding = New Padding(8)
        ' Name and label text are string literals that repeat the field name; renaming a field
        ' does not change them, so both must be edited by hand to keep the caption, the Name and
        ' the field alike.
        TxtNr.Name = "TxtNr"
        ' Every box gets the same width of 320, so the second column lines up.
        TxtNr.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtNr", .AutoSize = True}, 0, 0)
        table.Controls.Add(TxtNr, 1, 0)
        TxtNrPrevent.Name = "TxtNrPrevent"
        TxtNrPrevent.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtNrPrevent", .AutoSize = True}, 0, 1)
        table.Controls.Add(TxtNrPrevent, 1, 1)
        TxtCliente.Name = "TxtCliente"
        TxtCliente.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtCliente", .AutoSize = True}, 0, 2)
        table.Controls.Add(TxtCliente, 1, 2)
        TxtBenif.Name = "TxtBenif"
        TxtBenif.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtBenif", .AutoSize = True}, 0, 3)
        table.Controls.Add(TxtBenif, 1, 3)
        TxtMutante.Name = "TxtMutante"
        TxtMutante.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtMutante", .AutoSize = True}, 0, 4)
        table.Controls.Add(TxtMutante, 1, 4)
        TxtOggetto.Name = "TxtOggetto"
        TxtOggetto.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtOggetto", .AutoSize = True}, 0, 5)
        table.Controls.Add(TxtOggetto, 1, 5)
        TxtCondizPagam.Name = "TxtCondizPagam"
        TxtCondizPagam.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtCondizPagam", .AutoSize = True}, 0, 6)
        table.Controls.Add(TxtCondizPagam, 1, 6)
        TxtScadenza.Name = "TxtScadenza"
        TxtScadenza.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtScadenza", .AutoSize = True}, 0, 7)
        table.Controls.Add(TxtScadenza, 1, 7)
        TxtNota.Name = "TxtNota"
        TxtNota.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtNota", .AutoSize = True}, 0, 8)
        table.Controls.Add(TxtNota, 1, 8)
        ' TxtExtra1, TxtExtra2 and TxtExtraInt fill rows 9 to 11; like every box here, they take
        ' free text, and the constructor sets no starting value.
        TxtExtra1.Name = "TxtExtra1"
        TxtExtra1.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtExtra1", .AutoSize = True}, 0, 9)
        table.Controls.Add(TxtExtra1, 1, 9)
        TxtExtra2.Name = "TxtExtra2"
        TxtExtra2.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtExtra2", .AutoSize = True}, 0, 10)
        table.Controls.Add(TxtExtra2, 1, 10)
        TxtExtraInt.Name = "TxtExtraInt"
        TxtExtraInt.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtExtraInt", .AutoSize = True}, 0, 11)
        table.Controls.Add(TxtExtraInt, 1, 11)
        TxtRiProg.Name = "TxtRiProg"
        TxtRiProg.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtRiProg", .AutoSize = True}, 0, 12)
        table.Controls.Add(TxtRiProg, 1, 12)
        TxtSaSessa.Name = "TxtSaSessa"
        TxtSaSessa.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtSaSessa", .AutoSize = True}, 0, 13)
        table.Controls.Add(TxtSaSessa, 1, 13)
        TxtScLavori30.Name = "TxtScLavori30"
        TxtScLavori30.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtScLavori30", .AutoSize = True}, 0, 14)
        table.Controls.Add(TxtScLavori30, 1, 14)
        TxtScPl.Name = "TxtScPl"
        TxtScPl.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtScPl", .AutoSize = True}, 0, 15)
        table.Controls.Add(TxtScPl, 1, 15)
        ' The three discount boxes take the last rows, 16 to 18; a box added after them needs row
        ' 19 in both of its Add calls, and ClientSize may need to grow to show it without
        ' scrolling.
        TxtScontoCliente.Name = "TxtScontoCliente"
        TxtScontoCliente.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtScontoCliente", .AutoSize = True}, 0, 16)
        table.Controls.Add(TxtScontoCliente, 1, 16)
        TxtScontoMutante.Name = "TxtScontoMutante"
        TxtScontoMutante.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtScontoMutante", .AutoSize = True}, 0, 17)
        table.Controls.Add(TxtScontoMutante, 1, 17)
        TxtScontoOggetto.Name = "TxtScontoOggetto"
        TxtScontoOggetto.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtScontoOggetto", .AutoSize = True}, 0, 18)
        table.Controls.Add(TxtScontoOggetto, 1, 18)
        ' The table, now holding nineteen labels and nineteen boxes, becomes the form's only
        ' control and fills it through Dock.
        Controls.Add(table)
        ClientSize = New Size(560, 600)
        ' Name and Text both equal the class name, so the title bar reads QuoteForm.
        Name = "QuoteForm"
        Text = "QuoteForm"
    End Sub

End Class
