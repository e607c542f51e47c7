''' <summary>
''' The loaded price list that PriceCalculatorForm changes: it reads and writes the ListaSoggetto
''' grid (Tp, CodArt, Prz, PrzO) and calls the two row saves.
''' </summary>
Public Class ListinoCaricato
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListaSoggetto As System.Windows.Forms.DataGridView

    ''' <summary>The indexes of the rows saved since the list was shown, in order.</summary>
    Public ReadOnly RigheSalvate As New List(Of Integer)

    Public Sub New()
        ListaSoggetto = New System.Windows.Forms.DataGridView()
        ListaSoggetto.Name = "ListaSoggetto"
        ListaSoggetto.Dock = DockStyle.Fill
        ListaSoggetto.AllowUserToAddRows = False
        ListaSoggetto.Columns.Add("Tp", "Tp")
        ListaSoggetto.Columns.Add("CodArt", "CodArt")
        ListaSoggetto.Columns.Add("Prz", "Prz")
        ListaSoggetto.Columns.Add("PrzO", "PrzO")
        Controls.Add(ListaSoggetto)
        Name = "ListinoCaricato"
        Text = "Listino"
        ClientSize = New Size(600, 400)
    End Sub

    ''' <summary>Saves row i after its Prz and PrzO cells changed.</summary>
    Public Sub modRecListino(ByVal i As Integer)
        ListaSoggetto.EndEdit()
        RigheSalvate.Add(i)
    End Sub

    ''' <summary>Saves row i after its Prz cell changed: the same save.</summary>
    Public Sub modFldListino(ByVal i As Integer)
        modRecListino(i)
    End Sub

End Class
