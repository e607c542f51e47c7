' Stand-in for Microsoft.Reporting.WinForms, written from the program's calls: a report run in the program itself.
Imports System.Collections.ObjectModel

Namespace Microsoft.Reporting.WinForms

    Public NotInheritable Class LocalReport
        Inherits Report

        Private ReadOnly _dataSources As New Collection(Of ReportDataSource)
        Private _reportPath As String = String.Empty
        Private _reportEmbeddedResource As String = String.Empty

        ' The report definition comes from one place: setting the file path drops the embedded
        ' resource name, and the other way round.
        Public Property ReportPath As String
            Get
                Return _reportPath
            End Get
            Set(ByVal value As String)
                _reportPath = If(value, String.Empty)
                If _reportPath.Length > 0 Then _reportEmbeddedResource = String.Empty
            End Set
        End Property

        Public Property ReportEmbeddedResource As String
            Get
                Return _reportEmbeddedResource
            End Get
            Set(ByVal value As String)
                _reportEmbeddedResource = If(value, String.Empty)
                If _reportEmbeddedResource.Length > 0 Then _reportPath = String.Empty
            End Set
        End Property

        Public Property EnableExternalImages As Boolean

        Public ReadOnly Property DataSources As Collection(Of ReportDataSource)
            Get
                Return _dataSources
            End Get
        End Property

    End Class

End Namespace
