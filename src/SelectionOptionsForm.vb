''' <summary>
''' The two-way choice that MainForm2.ShowSelectionDialog reads before it lists the chapters.
''' </summary>
Public Class SelectionOptionsForm
    Inherits Form

    Friend WithEvents FirstOptionRadio As New RadioButton()
    Friend WithEvents SecondOptionRadio As New RadioButton()
    Friend WithEvents OkButton As New Button()

    Public Sub New()
        Text = "Selezione"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(260, 120)
        FirstOptionRadio.Text = "Capitoli"
        FirstOptionRadio.SetBounds(20, 15, 220, 24)
        SecondOptionRadio.Text = "Voci"
        SecondOptionRadio.SetBounds(20, 45, 220, 24)
        OkButton.Text = "OK"
        OkButton.SetBounds(160, 82, 80, 26)
        Controls.AddRange(New Control() {FirstOptionRadio, SecondOptionRadio, OkButton})
        AcceptButton = OkButton
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        Hide()
    End Sub

End Class
