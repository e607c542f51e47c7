''' <summary>
''' The macro grid that SummaryForm saves to the open file, and the file's path: its
''' "Inserisci Macro" saves MacroGrid and shows the path in TextMacro.
''' </summary>
Public Class MacroForm
    Inherits Form

    Friend WithEvents MacroGrid As New DataGridView()
    Friend WithEvents TextMacro As New TextBox()

    Public Sub New()
        MacroGrid.Name = "MacroGrid"
        MacroGrid.Dock = DockStyle.Fill
        TextMacro.Name = "TextMacro"
        TextMacro.Dock = DockStyle.Top
        TextMacro.ReadOnly = True
        Controls.Add(MacroGrid)
        Controls.Add(TextMacro)
        Name = "MacroForm"
        Text = "MacroForm"
        ClientSize = New Size(640, 400)
    End Sub

End Class
