<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class AllocationForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The Finally block makes sure the base form releases its own resources even if disposing
        ' the component container throws.
        Try
            ' The flag is True only when disposal was requested explicitly, so the container is
            ' touched only then. The Nothing check guards against a container that was never
            ' assigned.
            If e AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' This runs on both the explicit and the non-explicit path, so the base class always
            ' gets to clean up.
            MyBase.Dispose(e)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared without WithEvents, so a Handles clause cannot bind to them. Event
    ''' handlers for these controls must be attached with AddHandler, or the field declarations
    ''' changed.
    ''' </summary>
    Private _dataGrid As System.Windows.Forms.DataGridView
    Private _nameLabel As System.Windows.Forms.Label
    Private _nameTextBox As System.Windows.Forms.TextBox
    Private _codeTextBox As System.Windows.Forms.TextBox
    Private _codeLabel As System.Windows.Forms.Label
    Private _dateTextBox As System.Windows.Forms.TextBox
    Private _dateLabel As System.Windows.Forms.Label
    Private _amountTextBox As System.Windows.Forms.TextBox
    Private _amountLabel As System.Windows.Forms.Label
    Private _noteTextBox As System.Windows.Forms.TextBox
    Private _noteLabel As System.Windows.Forms.Label
    Private _phoneTextBox As System.Windows.Forms.TextBox
    Private _phoneLabel As System.Windows.Forms.Label
    Private _searchButton As System.Windows.Forms.Button
    Private _searchTextBox As System.Windows.Forms.TextBox
    Private _searchLabel As System.Windows.Forms.Label
    Private _statusLabel As System.Windows.Forms.Label
    Private _datePicker As System.Windows.Forms.DateTimePicker
    Private _gridContextMenu As System.Windows.Forms.ContextMenuStrip
    Private _copyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private _clearButton As System.Windows.Forms.Button
    Private _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private _toolTip As System.Windows.Forms.ToolTip
    Private _hintLabel As System.Windows.Forms.Label
    Private _exportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private _topPanel As System.Windows.Forms.Panel
    Private _bottomPanel As System.Windows.Forms.Panel
    Private _formLayout As System.Windows.Forms.TableLayoutPanel
    Private _addressLabel As System.Windows.Forms.Label
    Private _addressTextBox As System.Windows.Forms.TextBox
    Private _cityLabel As System.Windows.Forms.Label
    Private _stateLabel As System.Windows.Forms.Label
    Private _zipLabel As System.Windows.Forms.Label
    Private _countryLabel As System.Windows.Forms.Label
    Private _cityTextBox As System.Windows.Forms.TextBox
    Private _stateTextBox As System.Windows.Forms.TextBox
    Private _countryComboBox As System.Windows.Forms.ComboBox
    Private _detailsLayout As System.Windows.Forms.TableLayoutPanel
    Private _firstNameLabel As System.Windows.Forms.Label
    Private _lastNameLabel As System.Windows.Forms.Label
    Private _emailLabel As System.Windows.Forms.Label
    Private _firstNameTextBox As System.Windows.Forms.TextBox
    Private _lastNameTextBox As System.Windows.Forms.TextBox
    Private _emailTextBox As System.Windows.Forms.TextBox
    Private _websiteLabel As System.Windows.Forms.Label
    Private _notesLabel As System.Windows.Forms.Label
    Private _websiteTextBox As System.Windows.Forms.TextBox
    Private _saveButton As System.Windows.Forms.Button
    Private _cancelButton As System.Windows.Forms.Button
    Private _refreshButton As System.Windows.Forms.Button
    Private _printButton As System.Windows.Forms.Button
    Private _taxLabel As System.Windows.Forms.Label
    Private _taxTextBox As System.Windows.Forms.TextBox
    Private _totalLabel As System.Windows.Forms.Label
    Private _addButton As System.Windows.Forms.Button
    Private _editButton As System.Windows.Forms.Button
    Private _removeButton As System.Windows.Forms.Button
    Private _closeButton As System.Windows.Forms.Button
    Private _balanceLabel As System.Windows.Forms.Label
    Private _discountLabel As System.Windows.Forms.Label
    Private _shippingLabel As System.Windows.Forms.Label
    Private _subtotalLabel As System.Windows.Forms.Label
    Private _orderLabel As System.Windows.Forms.Label
    Private _orderTextBox As System.Windows.Forms.TextBox
    Private _quantityLabel As System.Windows.Forms.Label
    Private _priceLabel As System.Windows.Forms.Label
    Private _quantityTextBox As System.Windows.Forms.TextBox
    Private _browseButton As System.Windows.Forms.Button
    Private _previewButton As System.Windows.Forms.Button
    Private _priceTextBox As System.Windows.Forms.TextBox
    Private _discountTextBox As System.Windows.Forms.TextBox
    Private _shippingTextBox As System.Windows.Forms.TextBox
    Private _balanceTextBox As System.Windows.Forms.TextBox
    Private _actionButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The grid columns are held in separate typed fields, so every column can be reached directly
    ''' by name, not only through the grid's column collection.
    ''' </summary>
    Private _gridColumn01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private _gridColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' This is a public field, so code outside the form can overwrite it with any Integer,
    ''' including negative values.
    ''' </summary>
    Public CurrentRowIndex As Integer
    Private PendingOperation As String
    Private CachedText As String
    ''' <summary>
    ''' The form starts in add mode because this flag is True until something sets it to False.
    ''' </summary>
    Private _isAddMode As Boolean = True
    Private _savedCellText As String
    Private _isDirty As Boolean = False
    ''' <summary>
    ''' Both paging counters start at 0 until assigned.
    ''' </summary>
    Private _currentPage As Integer
    Private _pageCount As Integer
    Private _isEditing As Boolean = False
    Private _totalAmount As Double = 0
    ''' <summary>
    ''' Assigning through the indexer replaces the text stored under an existing key. Calling Add
    ''' with a key that is already present throws an ArgumentException.
    ''' </summary>
    Private _cache As New Dictionary(Of Integer, String)
    Private _isLoading As Boolean
    ''' <summary>
    ''' The border defaults to a width of 10 and, below, the color blue until either value is
    ''' reassigned.
    ''' </summary>
    Private _borderWidth As Integer = 10

    Private _borderColor As Color = Color.Blue

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs. Any code added to this
    ''' constructor must come after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
