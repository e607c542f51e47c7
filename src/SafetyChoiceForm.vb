''' <summary>
''' The safety choice that MainMenuForm.OpenSafety reads: it shows the form, hides it at once,
''' reads which option is checked and closes it, so the first option is checked when it loads.
''' </summary>
Public NotInheritable Class SafetyChoiceForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents FirstOption As New RadioButton
    Friend WithEvents SecondOption As New RadioButton

    Public Sub New()
        Me.SuspendLayout()
        FirstOption.Location = New Point(12, 12)
        FirstOption.Size = New Size(200, 20)
        FirstOption.Checked = True
        SecondOption.Location = New Point(12, 38)
        SecondOption.Size = New Size(200, 20)
        Me.Controls.Add(FirstOption)
        Me.Controls.Add(SecondOption)
        Me.ClientSize = New Size(224, 70)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
    End Sub

End Class
