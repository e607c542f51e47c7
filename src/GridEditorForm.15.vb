' Holds handlers for grid, tooltip-popup and resize events of the form; all but one are empty, and
' the action handler passes its request on to BeginEdit.
Partial Public NotInheritable Class GridEditorForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleGridRowEvent(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs)
    End Sub

    Private Sub HandlePopupEvent(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles UnoToolTip.Popup
    End Sub


    Private Sub HandleFormEvent(sender As Object, e As EventArgs) Handles Me.ResizeBegin
    End Sub

    Private Sub HandleActionRequested(sender As Object, e As System.EventArgs)
        ' Keeps the original sender but passes Nothing as BeginEdit's second argument instead of
        ' e.
        Call Me.BeginEdit(sender, Nothing)
    End Sub

    Private Sub HandleSecondaryEvent(sender As Object, e As EventArgs)
    End Sub


End Class
