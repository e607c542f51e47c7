''' <summary>
''' A small dialog with two options and OK, which hides it. NewPriceList and SelectionOptionsForm
''' are this dialog under their own captions and option names.
''' </summary>
Public Class TwoOptionForm
    Inherits Form

    Protected ReadOnly FirstRadio As New RadioButton()
    Protected ReadOnly SecondRadio As New RadioButton()
    Private WithEvents OkButton As New Button()

    Public Sub New(ByVal title As String, ByVal firstText As String, ByVal secondText As String)
        Text = title
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(260, 120)
        FirstRadio.Text = firstText
        FirstRadio.SetBounds(20, 15, 220, 24)
        SecondRadio.Text = secondText
        SecondRadio.SetBounds(20, 45, 220, 24)
        OkButton.Text = "OK"
        OkButton.SetBounds(160, 82, 80, 26)
        Controls.AddRange(New Control() {FirstRadio, SecondRadio, OkButton})
        AcceptButton = OkButton
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        Hide()
    End Sub

End Class
