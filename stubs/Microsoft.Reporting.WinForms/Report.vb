' Stand-in for Microsoft.Reporting.WinForms, written from the program's calls: the parameters a report is given.
Imports System
Imports System.Collections.Generic

Namespace Microsoft.Reporting.WinForms

    Public MustInherit Class Report

        Private ReadOnly _parameters As New List(Of ReportParameter)

        Friend Sub New()
        End Sub

        ' Takes any name (there is no report definition to check it against); a name given again
        ' replaces its earlier value.
        Public Sub SetParameters(ByVal parameter As ReportParameter)
            If parameter Is Nothing Then Throw New ArgumentNullException("parameter")
            Dim index As Integer = _parameters.FindIndex(Function(p) p.Name = parameter.Name)
            If index >= 0 Then
                _parameters(index) = parameter
            Else
                _parameters.Add(parameter)
            End If
        End Sub

        ' In the order they were first set; read by ReportViewer.
        Friend ReadOnly Property Parameters As IList(Of ReportParameter)
            Get
                Return _parameters.AsReadOnly()
            End Get
        End Property

    End Class

End Namespace
