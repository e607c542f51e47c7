''' <summary>
''' The other names under which the pieces of this form reach the designer's controls, and the
''' loading of the price list chosen in the main window.
''' </summary>
Partial Public NotInheritable Class DataEntryForm
    Inherits System.Windows.Forms.Form

    ''' <summary>The price-list grid, as the main window's row commands reach it.</summary>
    Public ReadOnly Property DataGrid As DataGridView
        Get
            Return DgElencoPrezzi
        End Get
    End Property

    Friend ReadOnly Property PriceGrid As DataGridView
        Get
            Return DgElencoPrezzi
        End Get
    End Property

    Friend ReadOnly Property prz As DataGridView
        Get
            Return DgElencoPrezzi
        End Get
    End Property

    Friend ReadOnly Property dgvElencoPrezzi As DataGridView
        Get
            Return DgElencoPrezzi
        End Get
    End Property

    Friend ReadOnly Property RecordsGrid As DataGridView
        Get
            Return DgElencoPrezzi
        End Get
    End Property

    ' The six boxes above the grid, in the designer's tab order, under the names of .4 and .3.
    ' Both pieces do the same work on them: the code box gets the +100 rule (Cap, CodeTextBox),
    ' the notes box is copied to the chapter (SuppNote, NotesTextBox), the numeric box turns
    ' non-numeric input into 0 (FattC, PriceTextBox), the percentage box strips "%" and counts
    ' non-numeric input as 100 (ModPag, DiscountTextBox), and the last box writes the column whose
    ' tooltip is its label's text (UnimisN, UnitTextBox).

    Friend ReadOnly Property NumArt As TextBox
        Get
            Return txtcodart
        End Get
    End Property

    Friend ReadOnly Property Cap As TextBox
        Get
            Return txtDescrizioneEstesa
        End Get
    End Property

    Friend ReadOnly Property CodeTextBox As TextBox
        Get
            Return txtDescrizioneEstesa
        End Get
    End Property

    Friend ReadOnly Property SuppNote As TextBox
        Get
            Return txtunmisdes
        End Get
    End Property

    Friend ReadOnly Property NotesTextBox As TextBox
        Get
            Return txtunmisdes
        End Get
    End Property

    Friend ReadOnly Property FattC As TextBox
        Get
            Return txtpercentdiscount
        End Get
    End Property

    Friend ReadOnly Property PriceTextBox As TextBox
        Get
            Return txtpercentdiscount
        End Get
    End Property

    Friend ReadOnly Property ModPag As TextBox
        Get
            Return txtdescrizione
        End Get
    End Property

    Friend ReadOnly Property DiscountTextBox As TextBox
        Get
            Return txtdescrizione
        End Get
    End Property

    Friend ReadOnly Property UnimisN As TextBox
        Get
            Return txtcodvocecap
        End Get
    End Property

    Friend ReadOnly Property UnitTextBox As TextBox
        Get
            Return txtcodvocecap
        End Get
    End Property

    ' The row detail also fills three values that the designer gives no box and that no code reads
    ' back; they are kept here, off the form.
    Friend ReadOnly FlagTextBox As New TextBox
    Friend ReadOnly DescriptionTextBox As New TextBox
    Friend ReadOnly ReferenceTextBox As New TextBox

    ''' <summary>The total under the grid.</summary>
    Friend ReadOnly Property TotalLabel As TextBox
        Get
            Return txtPrezzoTotale
        End Get
    End Property

    Friend ReadOnly Property FooterTextBox As TextBox
        Get
            Return txtPrezzoTotale
        End Get
    End Property

    Friend ReadOnly Property FooterLabel As Label
        Get
            Return Label11
        End Get
    End Property

    ''' <summary>The two bold labels at the top right, which the layout keeps at the right edge.</summary>
    Friend ReadOnly Property TopRightButton As Label
        Get
            Return Label5
        End Get
    End Property

    Friend ReadOnly Property TopLeftButton As Label
        Get
            Return Label3
        End Get
    End Property

    ''' <summary>
    ''' Loads a price-list XML file into the grid, with all its notes and sub-items, through the
    ''' program's own loader.
    ''' </summary>
    Public Sub LoadPriceList(ByVal filePath As String)
        ActivationState.LoadGridFromXml(DgElencoPrezzi, filePath, False)
    End Sub

    ''' <summary>
    ''' The main window's OpenFile stores the chosen file in SelectedFilePath and then shows this
    ''' form as its MDI child; the file is loaded when the form first loads.
    ''' </summary>
    Private Sub LoadSelectedFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim opener As MainForm2 = TryCast(Me.MdiParent, MainForm2)
        If opener IsNot Nothing AndAlso opener.SelectedFilePath <> String.Empty Then
            LoadPriceList(opener.SelectedFilePath)
        End If
    End Sub

    ''' <summary>
    ''' The article number box is copied to every row of the current chapter when the user leaves
    ''' it, as .5 does for the other boxes.
    ''' </summary>
    Private Sub PropagateArticleNumber(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcodart.Leave
        If DgElencoPrezzi.CurrentCell IsNot Nothing Then
            PropagateCellValue()
        End If
    End Sub

End Class
