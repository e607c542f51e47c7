''' <summary>
''' The analysis header that ReportViewerForm prints: its Load reads the seven boxes.
''' </summary>
Public Class AnalisiForm
    Inherits Form

    ''' <summary>
    ''' Seven text boxes created with the form rather than by a designer, so they exist before the
    ''' constructor runs; the constructor only names them and places them.
    ''' </summary>
    Friend WithEvents TipoOperazioneTextBox As New TextBox()
    Friend WithEvents CausaleTextBox As New TextBox()
    Friend WithEvents DescrizioneTextBox As New TextBox()
    Friend WithEvents UtenteSxTextBox As New TextBox()
    Friend WithEvents UtenteDxTextBox As New TextBox()
    Friend WithEvents PercentAvvioTextBox As New TextBox()
    Friend WithEvents PercentScontoTextBox As New TextBox()

    ''' <summary>
    ''' Lays out the whole form in code as a two-column grid: each box sits in column 1 with a
    ''' caption label in column 0, on rows 0 to 6 in field order.
    ''' </summary>
    Public Sub New()
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        ' With Dock set to Fill, the table takes the form's client area, and AutoScroll shows
        ' scroll bars if the rows outgrow it.
        table.AutoScroll = True
        table.Padding = New Padding(8)
        ' Each box's Name matches its field name, and the label beside it shows that same text as
        ' its caption.
        TipoOperazioneTextBox.Name = "TipoOperazioneTextBox"
        TipoOperazioneTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "TipoOperazioneTextBox", .AutoSize = True}, 0, 0)
        table.Controls.Add(TipoOperazioneTextBox, 1, 0)
        CausaleTextBox.Name = "CausaleTextBox"
        CausaleTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "CausaleTextBox", .AutoSize = True}, 0, 1)
        table.Controls.Add(CausaleTextBox, 1, 1)
        DescrizioneTextBox.Name = "DescrizioneTextBox"
        DescrizioneTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "DescrizioneTextBox", .AutoSize = True}, 0, 2)
        table.Controls.Add(DescrizioneTextBox, 1, 2)
        UtenteSxTextBox.Name = "UtenteSxTextBox"
        UtenteSxTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "UtenteSxTextBox", .AutoSize = True}, 0, 3)
        table.Controls.Add(UtenteSxTextBox, 1, 3)
        UtenteDxTextBox.Name = "UtenteDxTextBox"
        UtenteDxTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "UtenteDxTextBox", .AutoSize = True}, 0, 4)
        table.Controls.Add(UtenteDxTextBox, 1, 4)
        PercentAvvioTextBox.Name = "PercentAvvioTextBox"
        PercentAvvioTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "PercentAvvioTextBox", .AutoSize = True}, 0, 5)
        table.Controls.Add(PercentAvvioTextBox, 1, 5)
        PercentScontoTextBox.Name = "PercentScontoTextBox"
        PercentScontoTextBox.Width = 320
        table.Controls.Add(New Label() With {.Text = "PercentScontoTextBox", .AutoSize = True}, 0, 6)
        table.Controls.Add(PercentScontoTextBox, 1, 6)
        ' The table is added to the form only after all fourteen controls are in it.
        Controls.Add(table)
        ' The 560-pixel width fits a caption column beside the 320-pixel boxes.
        ClientSize = New Size(560, 250)
        Name = "AnalisiForm"
        Text = "AnalisiForm"
    End Sub

End Class
