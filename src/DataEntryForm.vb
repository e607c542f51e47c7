Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class DataEntryForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These control fields are declared without WithEvents, so a Handles clause cannot bind to
    ''' them; handlers must be attached with AddHandler.
    ''' </summary>
    Private _dataGrid As System.Windows.Forms.DataGridView
    Private _idBox As System.Windows.Forms.TextBox
    Private _nameBox As System.Windows.Forms.TextBox
    Private _addressBox As System.Windows.Forms.TextBox
    Private _phoneBox As System.Windows.Forms.TextBox
    Private _emailBox As System.Windows.Forms.TextBox
    Private _idLabel As System.Windows.Forms.Label
    Private _nameLabel As System.Windows.Forms.Label
    Private _addressLabel As System.Windows.Forms.Label
    Private _phoneLabel As System.Windows.Forms.Label
    Private _emailLabel As System.Windows.Forms.Label
    Private _dateLabel As System.Windows.Forms.Label
    Private _dateBox As System.Windows.Forms.TextBox
    Private _notesLabel As System.Windows.Forms.Label
    Private _statusLabel As System.Windows.Forms.Label
    Private _totalLabel As System.Windows.Forms.Label
    Private _totalBox As System.Windows.Forms.TextBox
    Private _summaryLabel As System.Windows.Forms.Label
    Private _submitButton As System.Windows.Forms.Button
    Private _resultLabel As System.Windows.Forms.Label
    Private _dataColumn01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _dataColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Starts at 0, which is also the first valid grid row index, so it cannot mark "no row
    ''' selected".
    ''' </summary>
    Public CurrentRow As Integer
    ''' <summary>
    ''' Both strings start as Nothing, not an empty string. VB's = treats Nothing as equal to "",
    ''' but calling a method on them before assignment throws.
    ''' </summary>
    Dim _statusText As String, _filterText As String
    Dim _isReady As Boolean = True
    Dim _lastError As String
    Dim _isEditing As Boolean = False
    ''' <summary>
    ''' The mouse coordinates stay 0 until assigned.
    ''' </summary>
    Dim _mouseDownX As Integer, _mouseDownY As Integer, _pageSize As Integer = 10
    Dim _highlightColor As Color = Color.Blue

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run and release the window handle even if disposing
        ' the component container throws.
        Try
            ' Managed components are released only on an explicit Dispose, never from the
            ' finalizer path. The container stays Nothing when no designer component needed one.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
