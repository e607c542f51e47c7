' Stand-in for Microsoft.Reporting.WinForms, written from the program's calls: shows a report's inputs plainly.
Imports System.Collections
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    ' There is no report renderer here. RefreshReport shows what the report was given: one tab
    ' with the report definition and the parameters, then one grid per data source.
    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly _localReport As New LocalReport()
        Private ReadOnly _pages As New TabControl()

        Public Sub New()
            _pages.Dock = DockStyle.Fill
            Controls.Add(_pages)
        End Sub

        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return _localReport
            End Get
        End Property

        ''' <summary>
        ''' The library's viewer processes the report definition and renders its pages. This one
        ''' only disposes the old tabs, rebuilds them and ignores the definition's contents.
        ''' </summary>
        Public Sub RefreshReport()
            _pages.SuspendLayout()
            While _pages.TabPages.Count > 0
                Dim old As TabPage = _pages.TabPages(0)
                _pages.TabPages.RemoveAt(0)
                old.Dispose()
            End While

            Dim summary As DataGridView = NewGrid()
            summary.Columns.Add("Item", "Item")
            summary.Columns.Add("Value", "Value")
            If _localReport.ReportPath.Length > 0 Then
                summary.Rows.Add("Report path", _localReport.ReportPath)
            Else
                summary.Rows.Add("Embedded report", _localReport.ReportEmbeddedResource)
            End If
            summary.Rows.Add("External images", If(_localReport.EnableExternalImages, "Yes", "No"))
            For Each parameter As ReportParameter In _localReport.Parameters
                summary.Rows.Add("Parameter " & parameter.Name, parameter.Value)
            Next
            _pages.TabPages.Add(NewPage("Report", summary))

            ' Every data source gets its own tab, whether or not the report uses its name. The
            ' library binds only the sources named in the report definition.
            For Each source As ReportDataSource In _localReport.DataSources
                Dim rows As Object = Bindable(source.Value)
                Dim grid As DataGridView = NewGrid()
                grid.DataSource = rows
                Dim count As Integer = RowCount(rows)
                summary.Rows.Add("Data source " & source.Name, count & " rows")
                _pages.TabPages.Add(NewPage(source.Name & " (" & count & ")", grid))
            Next
            _pages.ResumeLayout()
        End Sub

        Private Shared Function NewGrid() As DataGridView
            Dim grid As New DataGridView()
            grid.Dock = DockStyle.Fill
            grid.ReadOnly = True
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            Return grid
        End Function

        Private Shared Function NewPage(ByVal text As String, ByVal content As Control) As TabPage
            Dim page As New TabPage(text)
            page.Controls.Add(content)
            Return page
        End Function

        ' A DataTable, a BindingSource or any list binds as it is; other sequences are copied
        ' into a list so the grid can show them.
        Private Shared Function Bindable(ByVal value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is IList OrElse TypeOf value Is IListSource Then Return value
            If TypeOf value Is IEnumerable AndAlso Not TypeOf value Is String Then
                Dim items As New ArrayList()
                For Each item As Object In DirectCast(value, IEnumerable)
                    items.Add(item)
                Next
                Return items
            End If
            Return New ArrayList From {value}
        End Function

        Private Shared Function RowCount(ByVal rows As Object) As Integer
            If TypeOf rows Is IListSource Then Return DirectCast(rows, IListSource).GetList().Count
            If TypeOf rows Is IList Then Return DirectCast(rows, IList).Count
            Return 0
        End Function

    End Class

End Namespace
