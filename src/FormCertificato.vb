''' <summary>
''' The certificate data that ReportForm12 prints:
''' its Load reads the town, the province and the other boxes.
''' </summary>
Public Class FormCertificato
    Inherits Form

    ''' <summary>
    ''' The eight boxes are Friend WithEvents fields, so code elsewhere in the assembly can read
    ''' their Text by field name; New only configures and places the instances these initializers
    ''' create.
    ''' </summary>
    Friend WithEvents TxtComune As New TextBox()
    Friend WithEvents TxtProvincia As New TextBox()
    Friend WithEvents TxtElenco As New TextBox()
    Friend WithEvents TxtComputo As New TextBox()
    Friend WithEvents TxtContabilita As New TextBox()
    Friend WithEvents TxtGiorni As New TextBox()
    Friend WithEvents TxtImpSic As New TextBox()
    Friend WithEvents TxtRipetizioni As New TextBox()

    Public Sub New()
        ' Rows follow the field order, 0 to 7, with the label in column 0 and its box in column 1;
        ' inserting a box in the middle means renumbering every row below it.
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        ' AutoScroll lets the eight rows scroll when they exceed the 560×280 client area, which is
        ' 30 pixels taller than DettaglioCantiere's 250 for its one extra row.
        table.AutoScroll = True
        table.Padding = New Padding(8)
        TxtComune.Name = "TxtComune"
        TxtComune.Width = 320
        ' Each label's caption is the box's own Name string, so the form shows field names rather
        ' than descriptive captions.
        table.Controls.Add(New Label() With {.Text = "TxtComune", .AutoSize = True}, 0, 0)
        table.Controls.Add(TxtComune, 1, 0)
        TxtProvincia.Name = "TxtProvincia"
        TxtProvincia.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtProvincia", .AutoSize = True}, 0, 1)
        table.Controls.Add(TxtProvincia, 1, 1)
        TxtElenco.Name = "TxtElenco"
        TxtElenco.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtElenco", .AutoSize = True}, 0, 2)
        table.Controls.Add(TxtElenco, 1, 2)
        TxtComputo.Name = "TxtComputo"
        TxtComputo.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtComputo", .AutoSize = True}, 0, 3)
        table.Controls.Add(TxtComputo, 1, 3)
        TxtContabilita.Name = "TxtContabilita"
        TxtContabilita.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtContabilita", .AutoSize = True}, 0, 4)
        table.Controls.Add(TxtContabilita, 1, 4)
        TxtGiorni.Name = "TxtGiorni"
        TxtGiorni.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtGiorni", .AutoSize = True}, 0, 5)
        table.Controls.Add(TxtGiorni, 1, 5)
        TxtImpSic.Name = "TxtImpSic"
        TxtImpSic.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtImpSic", .AutoSize = True}, 0, 6)
        table.Controls.Add(TxtImpSic, 1, 6)
        TxtRipetizioni.Name = "TxtRipetizioni"
        TxtRipetizioni.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtRipetizioni", .AutoSize = True}, 0, 7)
        table.Controls.Add(TxtRipetizioni, 1, 7)
        ' The table is docked Fill, so setting the client size afterwards resizes it to fill the
        ' whole form.
        Controls.Add(table)
        ClientSize = New Size(560, 280)
        Name = "FormCertificato"
        Text = "FormCertificato"
    End Sub

End Class
