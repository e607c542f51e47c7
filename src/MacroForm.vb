' Stand-in: a form of the first commit that is missing from it, written new with just the
' controls its callers touch (SummaryForm's "Inserisci Macro" saves MacroGrid and shows the path in
' TextMacro).
''' <summary>The macro grid that SummaryForm saves to the open file, and the file's path.</summary>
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
