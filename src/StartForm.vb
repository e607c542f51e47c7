' Stand-in: a form of the first commit that is missing from it, written new with just what its
' caller touches (PageEditorForm's Back shows and activates it).
''' <summary>The screen PageEditorForm goes back to.</summary>
Public Class StartForm
    Inherits Form

    Public Sub New()
        Name = "StartForm"
        Text = "StartForm"
        ClientSize = New Size(400, 200)
    End Sub

End Class
