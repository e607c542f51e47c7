' Holds the Windows Forms designer half of a form: a component container, the controls and grid
' columns it declares as WithEvents fields, and private fields for the form's working state, such
' as page numbers, a total and edit flags. Construction calls InitializeComponent and then
' CompleteLayout, in that order. Field initializers have already run by then, so the state fields
' hold their starting values when both calls begin. Dispose releases the component container only
' on an explicit disposal, and it hands on to the base Form in every case.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class AllocationForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The Try/Finally makes sure the base Form still disposes its window and child controls
        ' even if disposing the container throws.
        Try
            ' The flag is True for an explicit Dispose call and False when reached from
            ' finalization, so managed components are touched only in the first case. The Nothing
            ' check covers a form whose container was never created.
            If e AndAlso _components IsNot Nothing Then
                ' Disposing the container disposes every component that was added to it.
                _components.Dispose()
            End If
        Finally
            ' Runs last, so the base class tears down the window only after this class's own
            ' components are gone.
            MyBase.Dispose(e)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The designer's controls, declared WithEvents under the designer's names, so Handles clauses
    ''' can bind to them.
    ''' </summary>
    Friend WithEvents DataEstrattiConto As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new object to one of them unhooks its
    ''' Handles-bound handlers from the old object and hooks them to the new one.
    ''' </summary>
    Friend WithEvents TXTOrdine As System.Windows.Forms.Label
    Friend WithEvents DescrizioneConto As System.Windows.Forms.TextBox
    Friend WithEvents DescrizioneSottoConto As System.Windows.Forms.TextBox
    Friend WithEvents SottoContoCampo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DescrizioneCespite As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Label
    Friend WithEvents InserimentoDal As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' ToolStripMenuItem2, ToolStripMenuItem1 and ToolStripMenuItem are the menu item fields
    ''' declared alongside this context menu.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A single ToolTip component can give text to many controls, with one string for each control.
    ''' </summary>
    Friend WithEvents cespiteCommonToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelSearch As System.Windows.Forms.Panel
    Friend WithEvents ButtonFilter As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DescrizioneBilancio As System.Windows.Forms.Label
    Friend WithEvents TextBoxSottoConto As System.Windows.Forms.TextBox
    Friend WithEvents Ordine As System.Windows.Forms.Label
    Friend WithEvents Conto As System.Windows.Forms.Label
    Friend WithEvents Codice As System.Windows.Forms.Label
    Friend WithEvents DescrizioneCauseScarico As System.Windows.Forms.Label
    Friend WithEvents SottoContoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContoBilancio As System.Windows.Forms.TextBox
    Friend WithEvents OrdineTextBox As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CAP As System.Windows.Forms.Label
    Friend WithEvents Indirizzo As System.Windows.Forms.Label
    Friend WithEvents LocalitaLabel As System.Windows.Forms.Label
    Friend WithEvents DescrizioneLocalita As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCap As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIndirizzo As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLocalita As System.Windows.Forms.Label
    Friend WithEvents ButtonNuovoEstrattoConto As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.TextBox
    Friend WithEvents idEstrattoContoTextBox As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Button
    Friend WithEvents InserimentoAlLabel As System.Windows.Forms.Button
    Friend WithEvents dataFineTextBox As System.Windows.Forms.Button
    Friend WithEvents InserimentoFinoTextBox As System.Windows.Forms.Label
    Friend WithEvents DataLabel As System.Windows.Forms.TextBox
    Friend WithEvents DataTextBox As System.Windows.Forms.Label
    Friend WithEvents idTipoProprietaTextBox As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Button
    Friend WithEvents ButtonSearch As System.Windows.Forms.Button
    Friend WithEvents DescrizioneLabel As System.Windows.Forms.Button
    Friend WithEvents DescrizioneTextBox As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents DescrizioneCausaleTextBox As System.Windows.Forms.Label
    Friend WithEvents ButtonCausaleFind As System.Windows.Forms.Label
    Friend WithEvents idCausaleTextBox As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.TextBox
    Friend WithEvents importoInizialeTextBox As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' From here on the fields are grid column objects rather than controls. They are still
    ''' declared WithEvents, so the same rebinding on assignment applies to them.
    ''' </summary>
    Friend WithEvents idEstrattoConto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataFine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataOrdine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idTipoProprieta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sottoConto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataInserimento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idScorta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idCausale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importoIniziale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importoFinale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idRifCassa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idRifBanca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idRifFornitori As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idRifClienti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idRifAmministratori As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idRifInquilini As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Storico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Origine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataModifica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Completa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idFornitore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idAmministratore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idInquilino As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idCassa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idBanca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idFattura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idRata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Note As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RifFornitore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RifFornitoreFinale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoteFornitore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RifCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RifClienteFinale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoteCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idCollegato As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' This field is Public, so other code can read or set it. As an Integer it starts at 0, which
    ''' is also the index of a first row, so a value of 0 alone does not tell whether a row was
    ''' chosen.
    ''' </summary>
    Public CurrentRowIndex As Integer
    ''' <summary>
    ''' This string and the next one start as Nothing, not as empty strings, until something assigns
    ''' them.
    ''' </summary>
    Private PendingOperation As String
    Private CachedText As String
    ''' <summary>
    ''' Starts True, so a newly built form begins in add mode rather than edit mode.
    ''' </summary>
    Private _isAddMode As Boolean = True
    Private _savedCellText As String
    ''' <summary>
    ''' This dirty flag starts False, like the editing flag below it.
    ''' </summary>
    Private _isDirty As Boolean = False
    ''' <summary>
    ''' The page number and the page count both start at 0 until they are set.
    ''' </summary>
    Private _currentPage As Integer
    Private _pageCount As Integer
    Private _isEditing As Boolean = False
    ''' <summary>
    ''' The running total is a Double and starts at 0.
    ''' </summary>
    Private _totalAmount As Double = 0
    ''' <summary>
    ''' The dictionary is created along with the instance, so it already exists when the constructor
    ''' calls InitializeComponent. Each Integer key can appear only once: Add with an existing key
    ''' throws, while assigning through the indexer overwrites the stored string.
    ''' </summary>
    Private _cache As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' The categories of the last plain price file that LoadXmlDocument read.
    ''' </summary>
    Public Codici As Dictionary(Of String, String)
    ''' <summary>
    ''' Starts False until it is set.
    ''' </summary>
    Private _isLoading As Boolean
    ''' <summary>
    ''' The starting values are 10 for the width and Color.Blue for the color, and they keep these
    ''' values until they are assigned.
    ''' </summary>
    Private _borderWidth As Integer = 10

    Private _borderColor As Color = Color.Blue

    ''' <summary>
    ''' The constructor is public and takes no parameters, so the form can be created with New
    ''' AllocationForm().
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Comes after InitializeComponent, so anything that call sets up is already in place when
        ' this runs.
        CompleteLayout()
    End Sub

End Class
