' Partial designer side of a Windows Forms editor built around the Box2 data grid: it declares the
' form's controls as WithEvents fields, cleans up designer components in Dispose, and holds the
' form's shared and per-instance state. The shared DataTables, flags and strings sit on the type,
' so every open instance of the form uses the same copies. Per-instance fields hold report, path,
' paging, sorting and editing values. The constructor runs InitializeComponent first and then
' SetUpPieceControls, so the second call sees controls already built.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class GridEditorForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the base
        ' form still releases its handle and child controls.
        Try
            ' e is True only for an explicit Dispose call; on finalizer cleanup other managed
            ' objects may already be gone, so the container is skipped. The null check covers
            ' forms whose designer created no container.
            If e AndAlso ComponentContainer IsNot Nothing Then
                ComponentContainer.Dispose()
            End If
        Finally
            ' Receives the same flag, letting the base class choose between full and finalizer
            ' cleanup.
            MyBase.Dispose(e)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private ComponentContainer As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are WithEvents fields. Each stays Nothing until assigned, and assigning a new
    ''' control detaches Handles-bound handlers from the old one and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Box2 As DataGridView
    Friend WithEvents CampoDescrizione As TextBox
    Friend WithEvents CampoCodiceBreve As TextBox
    Friend WithEvents CampoNome As TextBox
    Friend WithEvents CampoImmagine As TextBox
    Friend WithEvents CampoProgetto As TextBox
    Friend WithEvents TrovaDescrizione As Label
    Friend WithEvents Etichetta18 As Label
    Friend WithEvents Etichetta17 As Label
    Friend WithEvents Etichetta16 As Label
    Friend WithEvents Etichetta15 As Label
    Friend WithEvents Etichetta14 As Label
    Friend WithEvents CampoCapitolo As TextBox
    Friend WithEvents Etichetta13 As Label
    Friend WithEvents Etichetta12 As Label
    Friend WithEvents Etichetta26 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BoxReferencePr As TextBox
    Friend WithEvents Etichetta30 As Label
    Friend WithEvents CopiaData As Button
    Friend WithEvents Etichetta29 As Label
    Friend WithEvents Etichetta28 As Label
    Friend WithEvents Etichetta27 As Label
    Friend WithEvents BoxTitoloPr As Label
    Friend WithEvents Etichetta8 As Label
    Friend WithEvents Etichetta7 As Label
    Friend WithEvents AggiungiSott As Button
    Friend WithEvents BoxDitta As TextBox
    Friend WithEvents BoxRadice As TextBox
    Friend WithEvents BoxDamaN As TextBox
    Friend WithEvents BoxDamaP As TextBox
    Friend WithEvents BoxDamaR As TextBox
    Friend WithEvents PnlRiferimenti As Panel
    Friend WithEvents Thingy5 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents BoxDama As TextBox
    Friend WithEvents Snap1_1 As Button
    Friend WithEvents RatioThingy As RadioButton
    Friend WithEvents Snap1_2 As Button
    Friend WithEvents Etichetta5 As Button
    Friend WithEvents Etichetta33 As Button
    Friend WithEvents Etichetta3 As Button
    Friend WithEvents Etichetta2 As Button
    Friend WithEvents GruppoOpzioni As Panel
    Friend WithEvents Thingy1 As Button
    Friend WithEvents Thingy2 As Button
    Friend WithEvents CampoImporto As TextBox
    Friend WithEvents Etichetta4 As Label
    Friend WithEvents GrpMisto As TableLayoutPanel
    Friend WithEvents Etichetta36 As Label
    Friend WithEvents EtichettaRiferimenti As Label
    Friend WithEvents Etichetta9 As Label
    Friend WithEvents DtmDataDef As TextBox
    Friend WithEvents DataSnap As TextBox
    Friend WithEvents Thingy3 As TextBox
    Friend WithEvents Etichetta6 As Label
    Friend WithEvents ComboTuffo As ListBox
    Friend WithEvents IconeProgramma As ContextMenuStrip
    Friend WithEvents ExportPDF As ToolStripMenuItem
    Friend WithEvents ReportPDF As ToolStripMenuItem
    Friend WithEvents ReportExcel As ToolStripMenuItem
    Friend WithEvents Thingy4 As TextBox
    Friend WithEvents Etichetta1 As Label
    Friend WithEvents Etichetta41 As Label
    Friend WithEvents Etichetta38 As Label
    Friend WithEvents Thingy7 As TextBox
    Friend WithEvents Thingy1_1 As Button
    Friend WithEvents Thingy6 As Button
    Friend WithEvents EsportResource As ToolStripMenuItem
    Friend WithEvents StampaA3 As ToolStripMenuItem
    Friend WithEvents Etichetta39 As Label
    Friend WithEvents TipoStampa As TextBox
    Friend WithEvents Tazzanera As DateTimePicker
    Friend WithEvents Thingy8 As Button
    Friend WithEvents PassThePoint As Button
    Friend WithEvents Etichetta37 As Label
    Friend WithEvents GrpDev As TableLayoutPanel
    Friend WithEvents Etichetta32 As Label
    Friend WithEvents Etichetta31 As Label
    Friend WithEvents Etichetta3_1 As Label
    Friend WithEvents ThingyMoon As TextBox
    Friend WithEvents CasellaAggiorna As TextBox
    Friend WithEvents Etichetta3_2 As Label
    Friend WithEvents DataGridUpdateID As TextBox
    Friend WithEvents Etichetta5_1 As Label
    Friend WithEvents DegreeLavoro As ComboBox
    Friend WithEvents SiblingBox1 As ComboBox
    Friend WithEvents CronologiaModifiche As ToolStripMenuItem
    Friend WithEvents StampaA4 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DockSx As Panel
    Friend WithEvents HideSelectionColumn As Button
    Friend WithEvents SelectAllFromCurrentRoot As Button
    Friend WithEvents UnoToolTip As ToolTip
    Friend WithEvents PicturePercentHistoric As PictureBox
    Friend WithEvents PictureFase As PictureBox
    ''' <summary>
    ''' Column fields for the grid are also WithEvents, so handlers elsewhere in the class can bind
    ''' to them by name rather than by column index.
    ''' </summary>
    Friend WithEvents Codice As DataGridViewTextBoxColumn
    Friend WithEvents Nome As DataGridViewTextBoxColumn
    Friend WithEvents Immagine As DataGridViewTextBoxColumn
    Friend WithEvents Capitolo As DataGridViewTextBoxColumn
    Friend WithEvents Paragrafo As DataGridViewTextBoxColumn
    Friend WithEvents UnitaMisura As DataGridViewTextBoxColumn
    Friend WithEvents Indice As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn01 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn02 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn03 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn04 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn05 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn06 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn07 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn08 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn09 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn20 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents TextColumn22 As DataGridViewTextBoxColumn
#Region "Declarations"

    ''' <summary>
    ''' Shared fields belong to the type, not to a form instance. Every GridEditorForm in the
    ''' process reads and writes the same flags, and their values persist after a form closes and
    ''' another opens.
    ''' </summary>
    Public Shared IsReadOnly As Boolean = False
    Public Shared IsAdminMode As Boolean = False
    ''' <summary>
    ''' CurrentRowIndex has no initializer, so it starts at 0, a valid-looking row index, not a "no
    ''' row" marker.
    ''' </summary>
    Public Shared CurrentRowIndex As Integer
    Public Shared ErrorCount As Integer = 0
    ''' <summary>
    ''' The five DataTables are created empty once, at type initialization. Constructing a new form
    ''' does not recreate or clear them, so rows loaded by one instance remain visible to the next.
    ''' </summary>
    Public Shared MainTable As New DataTable()
    Public Shared ColumnTable As New DataTable()
    Public Shared DetailTable As New DataTable()
    Public Shared ChangeTable As New DataTable()
    Public Shared ArchiveTable As New DataTable()
    ''' <summary>
    ''' DefaultHeader and DefaultFooter are initialized by the same Decode call with the same
    ''' argument, so they start equal; changing one does not change the other.
    ''' </summary>
    Public Shared DefaultHeader As String = StringDecoder.Decode(-413571326)
    Public Shared PendingFilter As String = String.Empty
    Public Shared DefaultFooter As String = StringDecoder.Decode(-413571326)
    Public Shared IsFilterActive As Boolean = False
    Public Shared IsSaveEnabled As Boolean = False
    Public Shared IsPrinting As Boolean = False
    Public Shared HasPendingChanges As Boolean = False
    ''' <summary>
    ''' BaseTitle is decoded from a different argument than the header and footer.
    ''' </summary>
    Public Shared BaseTitle As String = StringDecoder.Decode(-413565945)
    ''' <summary>
    ''' Fields from here on are per instance: each open form has its own copy, unlike the shared
    ''' block above.
    ''' </summary>
    Private CalcMode As String
    Private StatusText As String
    ''' <summary>
    ''' IsAddMode is public and starts True, so a new form is in add mode until code sets it
    ''' otherwise.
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
    ''' RowLabels maps integer keys to text. Dictionary.Add throws on a duplicate key, while
    ''' assigning through the indexer replaces the existing label.
    ''' </summary>
    Private RowLabels As New Dictionary(Of Integer, String)()
    Private IsEditing As Boolean = False
    Private EditRowIndex As Integer
    Private PageNumber As Integer
    ''' <summary>
    ''' _pendingRows starts as an empty list rather than Nothing, so it can be enumerated or
    ''' appended to without a null check.
    ''' </summary>
    Private _pendingRows As New List(Of String())()
    Private SortColumnIndex As Integer = 0
    Private TotalRecords As Integer
    ''' <summary>
    ''' BorderWidth and BorderColor start at 10 and Blue until code changes them.
    ''' </summary>
    Private BorderWidth As Integer = 10
    Private BorderColor As Color = Color.Blue
#End Region

    ''' <summary>
    ''' The constructor takes no arguments; everything else is set up through the two calls below.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The call comes after InitializeComponent, so any control field it reads has already been
        ' assigned by the designer code.
        SetUpPieceControls()
    End Sub

End Class
