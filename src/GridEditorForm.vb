<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class GridEditorForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose (e True). A finalizer call
            ' passes False and leaves managed components alone.
            If e AndAlso ComponentContainer IsNot Nothing Then
                ComponentContainer.Dispose()
            End If
        Finally
            MyBase.Dispose(e)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private ComponentContainer As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared without New, so each one holds Nothing until it is assigned.
    ''' Code that runs before that must not touch them.
    ''' </summary>
    Private DataGrid As DataGridView
    Private FirstInputBox As TextBox
    Private SecondInputBox As TextBox
    Private ThirdInputBox As TextBox
    Private FourthInputBox As TextBox
    Private FifthInputBox As TextBox
    Private FirstLabel As Label
    Private SecondLabel As Label
    Private ThirdLabel As Label
    Private FourthLabel As Label
    Private FifthLabel As Label
    Private SixthLabel As Label
    Private SixthInputBox As TextBox
    Private SeventhLabel As Label
    Private EighthLabel As Label
    Private NinthLabel As Label
    Private UpperPanel As Panel
    Private UpperInputBox As TextBox
    Private UpperLabel As Label
    Private UpperButton As Button
    Private TenthLabel As Label
    Private EleventhLabel As Label
    Private TwelfthLabel As Label
    Private ThirteenthLabel As Label
    Private FourteenthLabel As Label
    Private FifteenthLabel As Label
    Private SecondButton As Button
    Private SeventhInputBox As TextBox
    Private EighthInputBox As TextBox
    Private NinthInputBox As TextBox
    Private TenthInputBox As TextBox
    Private EleventhInputBox As TextBox
    Private MiddlePanel As Panel
    Private FirstRadio As RadioButton
    Private SecondRadio As RadioButton
    Private TwelfthInputBox As TextBox
    Private ThirdButton As Button
    Private ThirdRadio As RadioButton
    Private FourthButton As Button
    Private FifthButton As Button
    Private SixthButton As Button
    Private SeventhButton As Button
    Private EighthButton As Button
    Private LowerPanel As Panel
    Private NinthButton As Button
    Private TenthButton As Button
    Private ThirteenthInputBox As TextBox
    Private SixteenthLabel As Label
    Private LayoutPanel As TableLayoutPanel
    Private SeventeenthLabel As Label
    Private EighteenthLabel As Label
    Private NineteenthLabel As Label
    Private FourteenthInputBox As TextBox
    Private FifteenthInputBox As TextBox
    Private SixteenthInputBox As TextBox
    Private TwentiethLabel As Label
    Private ItemList As ListBox
    Private ItemContextMenu As ContextMenuStrip
    Private ContextFirstItem As ToolStripMenuItem
    Private ContextSecondItem As ToolStripMenuItem
    Private ContextThirdItem As ToolStripMenuItem
    Private SeventeenthInputBox As TextBox
    Private TwentyFirstLabel As Label
    Private TwentySecondLabel As Label
    Private TwentyThirdLabel As Label
    Private EighteenthInputBox As TextBox
    Private EleventhButton As Button
    Private TwelfthButton As Button
    Private ContextFourthItem As ToolStripMenuItem
    Private ContextFifthItem As ToolStripMenuItem
    Private TwentyFourthLabel As Label
    Private NineteenthInputBox As TextBox
    Private DatePicker As DateTimePicker
    Private ThirteenthButton As Button
    Private FourteenthButton As Button
    Private TwentyFifthLabel As Label
    Private SecondLayoutPanel As TableLayoutPanel
    Private TwentySixthLabel As Label
    Private TwentySeventhLabel As Label
    Private TwentyEighthLabel As Label
    Private TwentiethInputBox As TextBox
    Private TwentyFirstInputBox As TextBox
    Private TwentyNinthLabel As Label
    Private TwentySecondInputBox As TextBox
    Private ThirtiethLabel As Label
    Private FirstComboBox As ComboBox
    Private SecondComboBox As ComboBox
    Private ContextSixthItem As ToolStripMenuItem
    Private ContextSeventhItem As ToolStripMenuItem
    Private ContextEighthItem As ToolStripMenuItem
    Private BottomPanel As Panel
    Private FifteenthButton As Button
    Private SixteenthButton As Button
    Private HintTooltip As ToolTip
    Private FirstPictureBox As PictureBox
    Private SecondPictureBox As PictureBox
    Private GridColumn1 As DataGridViewTextBoxColumn
    Private GridColumn2 As DataGridViewTextBoxColumn
    Private GridColumn3 As DataGridViewTextBoxColumn
    Private GridColumn4 As DataGridViewTextBoxColumn
    Private GridColumn5 As DataGridViewTextBoxColumn
    Private GridColumn6 As DataGridViewTextBoxColumn
    Private GridColumn7 As DataGridViewTextBoxColumn
    Private GridColumn8 As DataGridViewTextBoxColumn

#Region "Declarations"

    ''' <summary>
    ''' Shared fields belong to the class, not to one window. Every GridEditorForm instance reads
    ''' and changes the same values, and the values outlive a closed window.
    ''' </summary>
    Public Shared IsReadOnly As Boolean = False
    Public Shared IsAdminMode As Boolean = False
    ''' <summary>
    ''' No initializer is given, so this starts at 0 until it is set.
    ''' </summary>
    Public Shared CurrentRowIndex As Integer
    Public Shared ErrorCount As Integer = 0
    ''' <summary>
    ''' Each table is created once for the whole application and shared by all instances. Clearing
    ''' or replacing one affects every open editor.
    ''' </summary>
    Public Shared MainTable As New DataTable()
    Public Shared ColumnTable As New DataTable()
    Public Shared DetailTable As New DataTable()
    Public Shared ChangeTable As New DataTable()
    Public Shared ArchiveTable As New DataTable()
    Public Shared DefaultHeader As String = StringDecoder.Decode(-413571326)
    Public Shared PendingFilter As String = String.Empty
    ''' <summary>
    ''' Uses the same decoder argument as DefaultHeader.
    ''' </summary>
    Public Shared DefaultFooter As String = StringDecoder.Decode(-413571326)
    ''' <summary>
    ''' These flags start False and are not reset per window. A window opened later sees whatever
    ''' the previous one left.
    ''' </summary>
    Public Shared IsFilterActive As Boolean = False
    Public Shared IsSaveEnabled As Boolean = False
    Public Shared IsPrinting As Boolean = False
    Public Shared HasPendingChanges As Boolean = False
    Public Shared BaseTitle As String = StringDecoder.Decode(-413565945)
    ''' <summary>
    ''' From here on the fields are per window. Strings without an initializer stay Nothing until
    ''' assigned, so check them before use.
    ''' </summary>
    Private CalcMode As String
    Private StatusText As String
    ''' <summary>
    ''' Public and set to True for every new instance until something changes it.
    ''' </summary>
    Public IsAddMode As Boolean = True
    Private ReportTitle As String
    Private ReportDate As String
    Private ReportFooter As String
    Private SourcePath As String
    Private TargetPath As String
    Private BackupPath As String
    Private ExportPath As String
    ''' <summary>
    ''' Created at declaration, so this is empty rather than Nothing when a window opens.
    ''' </summary>
    Private RowLabels As New Dictionary(Of Integer, String)()
    Private IsEditing As Boolean = False
    Private EditRowIndex As Integer
    Private PageNumber As Integer
    Private _pendingRows As New List(Of String())()
    ''' <summary>
    ''' Index 0 refers to the first grid column.
    ''' </summary>
    Private SortColumnIndex As Integer = 0
    Private TotalRecords As Integer
    ''' <summary>
    ''' Defaults for the border drawn with BorderColor. The width is 10 units until changed.
    ''' </summary>
    Private BorderWidth As Integer = 10
    Private BorderColor As Color = Color.Blue
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
