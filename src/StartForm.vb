''' <summary>The screen PageEditorForm's Back goes to: it shows and activates it.</summary>
Public Class StartForm
    Inherits Form

    Public Sub New()
        Name = "StartForm"
        Text = "StartForm"
        ClientSize = New Size(400, 200)
    End Sub

End Class
