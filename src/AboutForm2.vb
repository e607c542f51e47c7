''' <summary>
''' A sealed form that closes itself when its CloseButton is clicked.
''' </summary>
Public NotInheritable Class AboutForm2

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click

        Me.Close()

    End Sub

End Class
