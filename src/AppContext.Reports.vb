''' <summary>
''' The shapes of AppContext that the report screens read their source forms through, beside
''' those of AppContext.Print.vb (GetForms, GetIstance). Each returns the My.Forms
''' default instance, so that every name of a form is the same window.
''' </summary>
Partial Friend Module AppContext

    Partial Friend NotInheritable Class FormGetters

        ''' <summary>The price list: the grid editor (My.Forms.PriceListForm).</summary>
        Public Function GetPriceListForm() As GridEditorForm
            Return My.Forms.PriceListForm
        End Function

    End Class

    Partial Friend NotInheritable Class IstanceAccess

        ''' <summary>The estimate grid that ReportViewerForm2 prints.</summary>
        Public ReadOnly Property FrmComputo As FrmComputo
            Get
                Return My.Forms.FrmComputo
            End Get
        End Property

        ''' <summary>The planning data that ReportViewerForm2 prints.</summary>
        Public ReadOnly Property FrmPianificazione As FrmPianificazione
            Get
                Return My.Forms.FrmPianificazione
            End Get
        End Property

    End Class

    Private ReadOnly _projectForms As New ProjectForms()

    ''' <summary>The certificate and price-list year forms (ReportForm12).</summary>
    Friend ReadOnly Property PrjMdiForm As ProjectForms
        Get
            Return _projectForms
        End Get
    End Property

    ''' <summary>The job screen whose pages ReportForm8 prints.</summary>
    Friend ReadOnly Property Commessa As CommessaForm
        Get
            Return My.Forms.CommessaForm
        End Get
    End Property

    ''' <summary>The project's forms as PrjMdiForm reaches them.</summary>
    Friend NotInheritable Class ProjectForms

        Public ReadOnly Property FormCertificato As FormCertificato
            Get
                Return My.Forms.FormCertificato
            End Get
        End Property

        Public ReadOnly Property FormPrezzari As FormPrezzari
            Get
                Return My.Forms.FormPrezzari
            End Get
        End Property

    End Class

End Module
