''' <summary>
''' The site details that ReportForm3 (SAL) prints:
''' its Load reads the works direction and the company registry boxes.
''' </summary>
Public Class DettaglioCantiere
    Inherits Form

    ''' <summary>
    ''' Friend WithEvents fields are created when the form is constructed, before the body of New
    ''' runs, so New only names, sizes and places them; other code in the assembly reads their Text
    ''' directly by field name, so renaming a field breaks those readers.
    ''' </summary>
    Friend WithEvents txDirezioneLavoro As New TextBox()
    Friend WithEvents txtAnagraficaCodiceAziendale As New TextBox()
    Friend WithEvents txtAnagraficaCodiceFiscale As New TextBox()
    Friend WithEvents txtAnagraficaPartitaIVA As New TextBox()
    Friend WithEvents txtAnagraficaPercentuale As New TextBox()
    Friend WithEvents txtAnagraficaResponsabileProcedimento As New TextBox()
    Friend WithEvents txtAnagraficaSicurezza As New TextBox()

    Public Sub New()
        ' Each box goes into its own row of a two-column grid, with its label in column 0 and the
        ' box in column 1, in field order; a new box needs the next free row index, which here is
        ' 7.
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        ' With AutoScroll the grid shows scroll bars when its seven rows do not fit the 560×250
        ' client area, instead of clipping the lower boxes.
        table.AutoScroll = True
        table.Padding = New Padding(8)
        ' The Name is set to the field's own name, and the label beside the box shows that same
        ' string as its caption.
        txDirezioneLavoro.Name = "txDirezioneLavoro"
        txDirezioneLavoro.Width = 320
        table.Controls.Add(New Label() With {.Text = "txDirezioneLavoro", .AutoSize = True}, 0, 0)
        table.Controls.Add(txDirezioneLavoro, 1, 0)
        txtAnagraficaCodiceAziendale.Name = "txtAnagraficaCodiceAziendale"
        txtAnagraficaCodiceAziendale.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtAnagraficaCodiceAziendale", .AutoSize = True}, 0, 1)
        table.Controls.Add(txtAnagraficaCodiceAziendale, 1, 1)
        txtAnagraficaCodiceFiscale.Name = "txtAnagraficaCodiceFiscale"
        txtAnagraficaCodiceFiscale.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtAnagraficaCodiceFiscale", .AutoSize = True}, 0, 2)
        table.Controls.Add(txtAnagraficaCodiceFiscale, 1, 2)
        txtAnagraficaPartitaIVA.Name = "txtAnagraficaPartitaIVA"
        txtAnagraficaPartitaIVA.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtAnagraficaPartitaIVA", .AutoSize = True}, 0, 3)
        table.Controls.Add(txtAnagraficaPartitaIVA, 1, 3)
        txtAnagraficaPercentuale.Name = "txtAnagraficaPercentuale"
        txtAnagraficaPercentuale.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtAnagraficaPercentuale", .AutoSize = True}, 0, 4)
        table.Controls.Add(txtAnagraficaPercentuale, 1, 4)
        txtAnagraficaResponsabileProcedimento.Name = "txtAnagraficaResponsabileProcedimento"
        txtAnagraficaResponsabileProcedimento.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtAnagraficaResponsabileProcedimento", .AutoSize = True}, 0, 5)
        table.Controls.Add(txtAnagraficaResponsabileProcedimento, 1, 5)
        txtAnagraficaSicurezza.Name = "txtAnagraficaSicurezza"
        txtAnagraficaSicurezza.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtAnagraficaSicurezza", .AutoSize = True}, 0, 6)
        table.Controls.Add(txtAnagraficaSicurezza, 1, 6)
        Controls.Add(table)
        ' The client size is set after the table is added; because the table is docked Fill, it
        ' resizes with the form.
        ClientSize = New Size(560, 250)
        Name = "DettaglioCantiere"
        Text = "DettaglioCantiere"
    End Sub

End Class
