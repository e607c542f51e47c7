' Stand-in for Microsoft.Reporting.WinForms, written from the program's calls: one named set of rows for a report.
Namespace Microsoft.Reporting.WinForms

    Public NotInheritable Class ReportDataSource

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub

        Public Property Name As String

        ' The rows: the program gives a DataTable or a BindingSource.
        Public Property Value As Object

    End Class

End Namespace
