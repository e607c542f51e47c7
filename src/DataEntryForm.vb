' Holds the designer half of a Windows Forms data-entry window: a DataGridView with a fixed set of
' text columns, text boxes, labels and a save button, plus a few state fields for row tracking,
' editing, mouse position, page size and highlight color. The controls are WithEvents fields, so
' handlers written elsewhere in the class attach through Handles clauses once the fields are
' assigned. The constructor builds the controls, and Dispose releases the component container
' before the base form tears itself down.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class DataEntryForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The designer's controls, under the designer's names. They are declared WithEvents, so the
    ''' pieces join their handlers with Handles clauses.
    ''' </summary>
    Friend WithEvents DgElencoPrezzi As System.Windows.Forms.DataGridView
    Friend WithEvents txtcodart As System.Windows.Forms.TextBox
    Friend WithEvents txtDescrizioneEstesa As System.Windows.Forms.TextBox
    Friend WithEvents txtunmisdes As System.Windows.Forms.TextBox
    Friend WithEvents txtpercentdiscount As System.Windows.Forms.TextBox
    Friend WithEvents txtdescrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcodvocecap As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPrezzoTotale As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Cells in these DataGridViewTextBoxColumn columns are edited through a text box, so the grid
    ''' gives every value here, numeric or not, to the editing code as text.
    ''' </summary>
    Friend WithEvents Campo_CODART As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_SUBCODART As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_TIPART As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_ORDDRFRISORSA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_TIPOLOGIA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_CODVOCECAP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_VOCECAP_SUPER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_CODTARIFFARIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_DESCRIZIONE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_DESCRIZIONEESTESA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_TICOP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_UNMISDES As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents campo_co As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_QUANTITA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_PREZZOBASE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_PREZZOUNITARIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_NOTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_FLAG_PR_CM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_VALORE_QUANTITA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_PREZZO_TOTALE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents campo_importo_manodopera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_FORMULA_TECNICHE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_MISURE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_IMPORTI_SICUREZZA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_DESCR_RIS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_AUX_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_AUX_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Campo_AUX_3 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' CurrentRow is public so other code can read or set it. It starts at 0, which is also a valid
    ''' grid row index, so 0 alone does not mean that no row has been chosen.
    ''' </summary>
    Public CurrentRow As Integer
    Dim _statusText As String, _filterText As String
    ''' <summary>
    ''' The form starts out ready and not in editing mode until other code in the class changes
    ''' these flags.
    ''' </summary>
    Dim _isReady As Boolean = True
    Dim _lastError As String
    Dim _isEditing As Boolean = False
    ''' <summary>
    ''' The mouse coordinates start at 0 and _pageSize starts at 10; none of these fields is
    ''' assigned anywhere else in this file.
    ''' </summary>
    Dim _mouseDownX As Integer, _mouseDownY As Integer, _pageSize As Integer = 10
    Dim _highlightColor As Color = Color.Blue

    ''' <summary>
    ''' InitializeComponent must run first. Until then the WithEvents control fields are Nothing,
    ''' and no Handles handler is attached to any control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose runs even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left alone. The Nothing check covers a form whose container was never created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
