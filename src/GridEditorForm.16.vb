Partial Public NotInheritable Class GridEditorForm

    ' The other names under which the pieces and the other forms reach the grid Box2.
    Friend ReadOnly Property MainGrid As DataGridView
        Get
            ' Each getter reads Box2 at the moment of the call and has no setter, so all five
            ' names reach whatever grid Box2 holds then, and no caller can point one of them
            ' elsewhere.
            Return Box2
        End Get
    End Property
    Friend ReadOnly Property ItemsGrid As DataGridView
        Get
            Return Box2
        End Get
    End Property
    Friend ReadOnly Property DataGridView1 As DataGridView
        Get
            Return Box2
        End Get
    End Property
    Friend ReadOnly Property ProspettiDataGridView As DataGridView
        Get
            Return Box2
        End Get
    End Property
    Friend ReadOnly Property PriceGrid As DataGridView
        Get
            Return Box2
        End Get
    End Property

    ' The label that shows the open file's name.
    Friend ReadOnly Property FileNameLabel As Label
        Get
            ' Etichetta3_2 is also returned by TextBox_Percorso, NomeFileContabilita and
            ' FilePathLabel in GridEditorForm.17, so text written through any of these five names
            ' replaces what the others show.
            Return Etichetta3_2
        End Get
    End Property
    Friend ReadOnly Property lblOpZioneCorrente As Label
        Get
            Return Etichetta3_2
        End Get
    End Property

    ' The commands and header boxes that ActivationState switches with the licence state.
    Friend ReadOnly Property EditorItem01 As ToolStripItem
        Get
            ' Toggling Enabled or Visible through an EditorItem name changes the control itself,
            ' so the same change shows wherever that control is reached under its other names.
            Return ExportPDF
        End Get
    End Property
    Friend ReadOnly Property EditorItem02 As ToolStripItem
        Get
            Return ReportPDF
        End Get
    End Property
    Friend ReadOnly Property EditorItem03 As Button
        Get
            ' Thingy8 is also the hidden remove-sub-item button, ToolStripButton37 and
            ' btnRemoveVoce in GridEditorForm.17, so the licence switch reaches that button too.
            Return Thingy8
        End Get
    End Property
    Friend ReadOnly Property EditorItem04 As Button
        Get
            Return PassThePoint
        End Get
    End Property
    Friend ReadOnly Property EditorField01 As TextBox
        Get
            Return CampoCapitolo
        End Get
    End Property
    Friend ReadOnly Property EditorField02 As TextBox
        Get
            Return CampoProgetto
        End Get
    End Property
    Friend ReadOnly Property EditorField03 As TextBox
        Get
            Return CampoDescrizione
        End Get
    End Property
    Friend ReadOnly Property EditorField04 As TextBox
        Get
            Return CampoImmagine
        End Get
    End Property
    Friend ReadOnly Property EditorField05 As TextBox
        Get
            Return CampoNome
        End Get
    End Property
    Friend ReadOnly Property EditorField06 As TextBox
        Get
            Return CampoCodiceBreve
        End Get
    End Property

End Class
