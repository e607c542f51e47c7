Imports System.Reflection

' How the tests drive the program's own handlers behind the licence check.
Friend Module Drive

    ''' <summary>Runs a form's event handler as its event would; sender is the form unless given.</summary>
    Sub Raise(target As Object, handler As String, Optional e As EventArgs = Nothing, Optional sender As Object = Nothing)
        Dim m As MethodInfo = target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Try
            m.Invoke(target, New Object() {If(sender, target), If(e, EventArgs.Empty)})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>Clicks a menu item that the licence state switches off, then gives it back its state.</summary>
    Sub ClickGated(item As ToolStripItem)
        Dim wasEnabled As Boolean = item.Enabled
        item.Enabled = True
        Try
            item.PerformClick()
        Finally
            item.Enabled = wasEnabled
        End Try
    End Sub

End Module
