' The shapes of AppContext that the print panel, its options dialog and the report screens use:
' Registry().MainMenuForm() (the print panel) and the views of the dialog's "Cambia ..." paths,
' GetForms().GetEntryEditForm()/GetOptionsForm(), and GetIstance. Each returns a My.Forms default
' instance. The classes are Partial, so other areas add their own members
' (GetForms().GetPriceListForm(), GetIstance.FrmComputo, ...) in their own piece.
Partial Friend Module AppContext

    Private ReadOnly _istance As New IstanceAccess()

    ''' <summary>The forms as ReportViewerForm2 reaches them (GetIstance.X).</summary>
    Friend ReadOnly Property GetIstance As IstanceAccess
        Get
            Return _istance
        End Get
    End Property

    ' GetForms() itself is in AppContext.Calc.vb.
    Partial Friend NotInheritable Class FormGetters

        ''' <summary>The options dialog whose boxes the reports read.</summary>
        Public Function GetEntryEditForm() As EntryEditForm
            Return My.Forms.EntryEditForm
        End Function

        ''' <summary>The print panel's options dialog (My.Forms.OptionsForm, the same instance).</summary>
        Public Function GetOptionsForm() As EntryEditForm
            Return My.Forms.OptionsForm
        End Function

    End Class

    Partial Friend NotInheritable Class IstanceAccess

        ''' <summary>
        ''' ReportViewerForm2 hides it and reads YearComboBox ("x.N") and PreviewLabel from it, as
        ''' the other reports do from EntryEditForm.
        ''' </summary>
        Public ReadOnly Property GestioneOpere As EntryEditForm
            Get
                Return My.Forms.EntryEditForm
            End Get
        End Property

    End Class

    Partial Friend NotInheritable Class AppRegistry

        ''' <summary>
        ''' The print panel: EntryEditForm's Next shows MainMenuForm()._childForm, the view the
        ''' panel's last button chose; MainMenuForm is the only class with _childForm.
        ''' </summary>
        Public Function MainMenuForm() As MainMenuForm
            Return My.Forms.MainMenuForm
        End Function

        ' The views of EntryEditForm's "Cambia ..." paths. Those paths run only for view names the
        ' panel never sets, so the callers need just a Form. Weak: the paths that read the column
        ' ("x.N") get the reports that read YearComboBox, the date-range paths (czr, czt) the
        ' reports that read ChildComboBox/ParentComboBox, and the rest the reports no panel
        ' button reaches.

        Public Function czn() As Form
            Return My.Forms.ReportViewerForm
        End Function

        Public Function czq() As Form
            Return My.Forms.ReportForm6
        End Function

        Public Function czr() As Form
            Return My.Forms.ReportForm3
        End Function

        Public Function czs() As Form
            Return My.Forms.ReportForm11
        End Function

        Public Function czt() As Form
            Return My.Forms.ReportForm14
        End Function

        Public Function czu() As Form
            Return My.Forms.ReportForm16
        End Function

        Public Function czv() As Form
            Return My.Forms.ReportViewerForm5
        End Function

    End Class

End Module
