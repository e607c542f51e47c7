''' <summary>
''' The price-list choice that ReportViewerForm5 prints:
''' its Load reads the two lists, the date and the two description boxes.
''' </summary>
Public Class Report_Prezziario
    Inherits Form

    ''' <summary>
    ''' Both lists keep the default DropDown style, so the user can also type text that is not among
    ''' the items. Nothing in this form fills them.
    ''' </summary>
    Friend WithEvents cmb_prezziario As New ComboBox()
    Friend WithEvents cmb_tariffe As New ComboBox()
    ''' <summary>
    ''' Nothing here sets Value, so the picker starts at the moment the form is created.
    ''' </summary>
    Friend WithEvents dtmTariffa As New DateTimePicker()
    Friend WithEvents txtDescrizioneTec As New TextBox()
    Friend WithEvents txtTestoDescrizione As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        ' Each label goes in column 0 and its control in column 1. The five rows come from the row
        ' indexes 0 to 4 passed to Controls.Add.
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.AutoScroll = True
        table.Padding = New Padding(8)
        cmb_prezziario.Name = "cmb_prezziario"
        cmb_prezziario.Width = 320
        table.Controls.Add(New Label() With {.Text = "cmb_prezziario", .AutoSize = True}, 0, 0)
        table.Controls.Add(cmb_prezziario, 1, 0)
        cmb_tariffe.Name = "cmb_tariffe"
        cmb_tariffe.Width = 320
        table.Controls.Add(New Label() With {.Text = "cmb_tariffe", .AutoSize = True}, 0, 1)
        table.Controls.Add(cmb_tariffe, 1, 1)
        dtmTariffa.Name = "dtmTariffa"
        dtmTariffa.Width = 320
        table.Controls.Add(New Label() With {.Text = "dtmTariffa", .AutoSize = True}, 0, 2)
        table.Controls.Add(dtmTariffa, 1, 2)
        txtDescrizioneTec.Name = "txtDescrizioneTec"
        txtDescrizioneTec.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtDescrizioneTec", .AutoSize = True}, 0, 3)
        table.Controls.Add(txtDescrizioneTec, 1, 3)
        txtTestoDescrizione.Name = "txtTestoDescrizione"
        txtTestoDescrizione.Width = 320
        table.Controls.Add(New Label() With {.Text = "txtTestoDescrizione", .AutoSize = True}, 0, 4)
        table.Controls.Add(txtTestoDescrizione, 1, 4)
        Controls.Add(table)
        ' The 190-pixel height fits the five rows, and the panel's AutoScroll covers a smaller
        ' window.
        ClientSize = New Size(560, 190)
        Name = "Report_Prezziario"
        Text = "Report_Prezziario"
    End Sub

End Class
