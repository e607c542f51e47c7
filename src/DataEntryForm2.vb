' Partial form holding a note box, five zero-initialised amounts and a results table, with
' InitializeComponent building the controls and Dispose freeing the component container first.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class DataEntryForm2
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    Private NoteTextBox As TextBox

    Private FirstAmount As Double = 0
    Private SecondAmount As Double = 0
    Private ThirdAmount As Double = 0
    Private FourthAmount As Double = 0
    Private FifthAmount As Double = 0
    Private ResultsTable As New DataTable
    ''' <summary>
    ''' Starts as a new, separate Form instance, so it is never Nothing before being reassigned.
    ''' </summary>
    Public OwnerForm As New Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        Try
            ' Components are released only on an explicit dispose, when e is True.
            If e AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Sitting in Finally, base disposal still runs if releasing the components throws.
            MyBase.Dispose(e)
        End Try
    End Sub
End Class
