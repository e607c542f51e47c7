' Stand-in for Microsoft.Reporting.WinForms, written from the program's calls: one named value for a report.
Namespace Microsoft.Reporting.WinForms

    Public NotInheritable Class ReportParameter

        Private ReadOnly _name As String
        Private ReadOnly _value As String

        Public Sub New(ByVal name As String, ByVal value As String)
            _name = name
            _value = value
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        ' Read by ReportViewer.
        Friend ReadOnly Property Value As String
            Get
                Return _value
            End Get
        End Property

    End Class

End Namespace
