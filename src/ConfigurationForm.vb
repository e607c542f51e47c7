Imports System.Xml
Imports System.Xml.Xpath

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class ConfigurationForm
    Inherits Form

    'Richiesto da Progettazione Windows Form

    Dim _secondaryButton As Button
    Dim _firstLabel As Label
    Dim _secondLabel As Label
    Dim _optionCheckBox As CheckBox
    Dim _navigationTree As TreeView
    Dim _actionButton As Button
    Dim _selectorComboBox As ComboBox
    Dim _browseButton As Button
    Dim _selectorLabel As Label
    Dim _secondComboBox As ComboBox
    Dim _thirdLabel As Label
    Dim _fourthLabel As Label
    Dim _toolTip As System.Windows.Forms.ToolTip
    Dim _fieldTextBox1 As System.Windows.Forms.TextBox
    Dim _fieldTextBox2 As System.Windows.Forms.TextBox
    Dim _fieldTextBox3 As System.Windows.Forms.TextBox
    Dim _fieldTextBox4 As System.Windows.Forms.TextBox
    Dim _fieldTextBox5 As System.Windows.Forms.TextBox
    Dim _fieldTextBox6 As System.Windows.Forms.TextBox
    Dim _fieldTextBox7 As System.Windows.Forms.TextBox
    Dim _commandButton1 As System.Windows.Forms.Button
    Dim _commandButton2 As System.Windows.Forms.Button
    Dim _commandButton3 As System.Windows.Forms.Button
    Dim _valueTextBox1 As System.Windows.Forms.TextBox
    Dim _valueTextBox2 As System.Windows.Forms.TextBox
    Dim _valueLabel1 As System.Windows.Forms.Label
    Dim _valueLabel2 As System.Windows.Forms.Label
    Dim _valueLabel3 As System.Windows.Forms.Label
    Dim _valueLabel4 As System.Windows.Forms.Label
    Dim _valueLabel5 As System.Windows.Forms.Label
    Dim _valueLabel6 As System.Windows.Forms.Label
    Dim _valueLabel7 As System.Windows.Forms.Label
    Dim _valueLabel8 As System.Windows.Forms.Label
    Dim _valueLabel9 As System.Windows.Forms.Label
    Dim _valueLabel10 As System.Windows.Forms.Label
    Dim _confirmButton As System.Windows.Forms.Button
    Dim _cancelButton As System.Windows.Forms.Button
    Dim _detailPanel As System.Windows.Forms.Panel
    Dim _searchTextBox As System.Windows.Forms.TextBox
    Dim _searchButton As System.Windows.Forms.Button

    Private _resultTree As New TreeView
    ''' <summary>
    ''' Document stays Nothing until something assigns it.
    ''' </summary>
    Public Document As System.Xml.XPath.XPathDocument
    Private _isLoaded As Boolean = False
    Private _currentPath As String
    Private _awaitingFirstMatch As Boolean = True
    Private _lastFilePath As String
    Private _editingKey As String


    ''' <summary>
    ''' The control fields stay Nothing until InitializeComponent runs, so no control may be used
    ''' before this call.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta da Progettazione V/B.
        InitializeComponent()

    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its handle and controls even if disposing
        ' the components throws.
        Try
            ' Components are released only on an explicit Dispose call; when disposing is False,
            ' other managed objects may already be finalized and must not be touched.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
