Imports System.Reflection

' The tests run one at a time: the forms are the program's default instances, one per thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestCollectionOrderer("Prezziario.Tests.ByClassName", "Prezziario.Tests")>

' xunit runs the test classes in a random order; one fixed order makes every run repeatable.
Public Class ByClassName
    Implements ITestCollectionOrderer

    Public Function OrderTestCollections(collections As IEnumerable(Of Abstractions.ITestCollection)) As IEnumerable(Of Abstractions.ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return collections.OrderBy(Function(c) c.DisplayName, StringComparer.Ordinal)
    End Function

End Class

' Answers the message boxes that a job shows while a test drives it, and keeps their texts for the
' test to check. Create it on the test's thread before the job runs; its timer ticks inside the
' message box's own loop.
Friend Class MessageBoxes
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 100}
    Private ReadOnly _reply As DialogResult

    Public Sub New(Optional reply As DialogResult = DialogResult.OK)
        _reply = reply
        AddHandler _timer.Tick, AddressOf Answer
        _timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.Tag Is Nothing Then
                f.Tag = Texts
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                ' Mono's message box returns its form's result; closing it from a timer hangs its
                ' loop, hiding it ends the loop.
                GetType(Form).GetField("dialog_result", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, _reply)
                Dim box As Form = f
                f.BeginInvoke(New MethodInvoker(AddressOf box.Hide))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub

End Class
