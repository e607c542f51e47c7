''' <summary>
''' The job (commessa) screen, AppContext.Commessa, whose detail and import pages ReportForm8
''' prints: its Load reads the boxes of pageDettaglio; an empty detail field takes the import
''' page's value.
''' </summary>
Public Class CommessaForm
    Inherits Form

    ''' <summary>
    ''' Field initializers run before the body of New, so both pages already hold their controls
    ''' when New adds them to the tab control.
    ''' </summary>
    Friend ReadOnly pageDettaglio As New DettaglioPage()
    Friend ReadOnly pageImportazione As New ImportazionePage()

    Public Sub New()
        Dim pages As New TabControl()
        pages.Dock = DockStyle.Fill
        ' The detail page goes in first, so it is the tab shown when the form opens.
        pages.TabPages.Add(pageDettaglio)
        pages.TabPages.Add(pageImportazione)
        Controls.Add(pages)
        ClientSize = New Size(560, 420)
        Name = "CommessaForm"
        Text = "Commessa"
    End Sub

    ''' <summary>Lays out one label and control per row.</summary>
    Private Shared Function LayoutRows(ByVal controls As Control()) As TableLayoutPanel
        ' The function is Shared because the nested page classes call it from their own
        ' constructors, without any CommessaForm instance.
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        ' AutoScroll lets the ten detail rows scroll when the window is too short for them.
        table.AutoScroll = True
        table.Padding = New Padding(8)
        ' Row i gets a label in column 0 and the control in column 1, so txtCodice lands in row 0
        ' and txtManodoperaComune in row 9 of the detail page.
        For i As Integer = 0 To controls.Length - 1
            controls(i).Width = 320
            ' The label text is the control's Name, so each control must be named before this
            ' call, as the field initializers do.
            table.Controls.Add(New Label() With {.Text = controls(i).Name, .AutoSize = True}, 0, i)
            table.Controls.Add(controls(i), 1, i)
        Next
        Return table
    End Function

    ''' <summary>The job's own details.</summary>
    Friend NotInheritable Class DettaglioPage
        Inherits TabPage

        Friend ReadOnly txtCodice As New TextBox() With {.Name = "txtCodice"}
        Friend ReadOnly dtpData As New DateTimePicker() With {.Name = "dtpData"}
        Friend ReadOnly cmbArea As New ComboBox() With {.Name = "cmbArea"}
        Friend ReadOnly txtNome As New TextBox() With {.Name = "txtNome"}
        Friend ReadOnly txtDescrizione As New TextBox() With {.Name = "txtDescrizione"}
        Friend ReadOnly txtMarcaTemporale1 As New TextBox() With {.Name = "txtMarcaTemporale1"}
        Friend ReadOnly txtMarcaTemporale2 As New TextBox() With {.Name = "txtMarcaTemporale2"}
        Friend ReadOnly txtMarcaTemporale3 As New TextBox() With {.Name = "txtMarcaTemporale3"}
        Friend ReadOnly txtManodoperaSpecializzata As New TextBox() With {.Name = "txtManodoperaSpecializzata"}
        Friend ReadOnly txtManodoperaComune As New TextBox() With {.Name = "txtManodoperaComune"}

        Public Sub New()
            Text = "Dettaglio"
            Controls.Add(LayoutRows(New Control() {txtCodice, dtpData, cmbArea, txtNome, txtDescrizione, txtMarcaTemporale1, txtMarcaTemporale2, txtMarcaTemporale3, txtManodoperaSpecializzata, txtManodoperaComune}))
        End Sub

    End Class

    ''' <summary>The values imported for the job.</summary>
    Friend NotInheritable Class ImportazionePage
        Inherits TabPage

        ''' <summary>
        ''' These boxes share their names with the detail page's last five, so both pages show the
        ''' same labels; each page is its own container, so the names do not clash.
        ''' </summary>
        Friend ReadOnly txtMarcaTemporale1 As New TextBox() With {.Name = "txtMarcaTemporale1"}
        Friend ReadOnly txtMarcaTemporale2 As New TextBox() With {.Name = "txtMarcaTemporale2"}
        Friend ReadOnly txtMarcaTemporale3 As New TextBox() With {.Name = "txtMarcaTemporale3"}
        Friend ReadOnly txtManodoperaSpecializzata As New TextBox() With {.Name = "txtManodoperaSpecializzata"}
        Friend ReadOnly txtManodoperaComune As New TextBox() With {.Name = "txtManodoperaComune"}

        Public Sub New()
            Text = "Importazione"
            Controls.Add(LayoutRows(New Control() {txtMarcaTemporale1, txtMarcaTemporale2, txtMarcaTemporale3, txtManodoperaSpecializzata, txtManodoperaComune}))
        End Sub

    End Class

End Class
