' Declares a sealed Windows Forms window with a results grid of 39 text columns, seven labeled
' text boxes (title, subtitle, name, code, amount, notes, remarks), a date picker and a submit
' button. These fields only declare the controls. Nothing here creates or places them, so each
' field stays Nothing until it is assigned, and using one before then throws
' NullReferenceException. Every field is WithEvents, so assigning a new control to one moves any
' Handles-bound handlers from the old control to the new one.
Partial Public NotInheritable Class ExportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid only shows the column fields declared below once they have been added to its
    ''' Columns collection; declaring a column field does not attach it.
    ''' </summary>
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView

#Region "ControlsDefinitions"

    ''' <summary>
    ''' The order in which fields are declared does not affect layout or tab order. Those come from
    ''' each control's Location and TabIndex.
    ''' </summary>
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SubtitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The value is held as plain text in the Text property, so any number has to be parsed from
    ''' that string, and empty or non-numeric input must be expected.
    ''' </summary>
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents NotesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Because this field is WithEvents, a procedure declared with Handles SubmitButton.Click runs
    ''' when the button is clicked.
    ''' </summary>
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The picker's Value property is a DateTime, and the box always shows some date, so it has no
    ''' empty state unless ShowCheckBox is used.
    ''' </summary>
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Each DataGridViewTextBoxColumn shows and edits its cells as text. The numbered field names
    ''' set no header text or data binding.
    ''' </summary>
    Friend WithEvents GridColumn01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn07 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn08 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is the thirty-ninth and last column field. Adding a column to the grid means declaring
    ''' a new field here and also adding it to the grid's Columns collection.
    ''' </summary>
    Friend WithEvents GridColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region

End Class
