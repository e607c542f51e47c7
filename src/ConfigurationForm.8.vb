''' <summary>
''' The other names under which the pieces of this form reach the designer's controls, and the
''' members they call that no piece held: the form's Load, the no-argument search PopulateTree()
''' and TreeResize().
''' </summary>
Partial Public NotInheritable Class ConfigurationForm
    Inherits System.Windows.Forms.Form

    ' The structure tree.
    Friend ReadOnly Property ElementsTreeView As TreeView
        Get
            Return TreeViewSpecie
        End Get
    End Property

    Friend ReadOnly Property Ok As TreeView
        Get
            Return TreeViewSpecie
        End Get
    End Property

    Friend ReadOnly Property PriceTree As TreeView
        Get
            Return TreeViewSpecie
        End Get
    End Property

    Friend ReadOnly Property tvw_Capitoli As TreeView
        Get
            Return TreeViewSpecie
        End Get
    End Property

    Friend ReadOnly Property TreeView1 As TreeView
        Get
            Return TreeViewSpecie
        End Get
    End Property

    ' The price-list file combo at the top.
    Friend ReadOnly Property SourceComboBox As ComboBox
        Get
            Return ComboBox1
        End Get
    End Property

    Friend ReadOnly Property PriceListComboBox As ComboBox
        Get
            Return ComboBox1
        End Get
    End Property

    Friend ReadOnly Property Cmb_Strut As ComboBox
        Get
            Return ComboBox1
        End Get
    End Property

    Friend ReadOnly Property com_ent As ComboBox
        Get
            Return ComboBox1
        End Get
    End Property

    ' The group combo.
    Friend ReadOnly Property GroupComboBox As ComboBox
        Get
            Return ComboBox2
        End Get
    End Property

    Friend ReadOnly Property CmbProgetti As ComboBox
        Get
            Return ComboBox2
        End Get
    End Property

    ' The search box: the search runs when Enter is pressed in it.
    Friend ReadOnly Property GetInputBox As TextBox
        Get
            Return _inputBox
        End Get
    End Property

    Friend ReadOnly Property SearchTextBox As TextBox
        Get
            Return _inputBox
        End Get
    End Property

    Friend ReadOnly Property SearchCheck As CheckBox
        Get
            Return CheckBox1
        End Get
    End Property

    Friend ReadOnly Property ContainsCheckBox As CheckBox
        Get
            Return CheckBox1
        End Get
    End Property

    ' The node's detail panel and its fields, row by row as the designer lays them out.
    Friend ReadOnly Property pnl_Voce As Panel
        Get
            Return Panel1
        End Get
    End Property

    Friend ReadOnly Property groupBoxAddNodoVoceEntrata As Panel
        Get
            Return Panel1
        End Get
    End Property

    Friend ReadOnly Property txt_Desc_Capitolo As TextBox
        Get
            Return TextBox16
        End Get
    End Property

    Friend ReadOnly Property txt_Cod_Cap As TextBox
        Get
            Return Label5
        End Get
    End Property

    Friend ReadOnly Property lev2 As TextBox
        Get
            Return Label5
        End Get
    End Property

    Friend ReadOnly Property txt_Desc_Cap As TextBox
        Get
            Return n130
        End Get
    End Property

    Friend ReadOnly Property txt_descr1 As TextBox
        Get
            Return n130
        End Get
    End Property

    Friend ReadOnly Property txt_Cod_SottoCap As TextBox
        Get
            Return Label6
        End Get
    End Property

    Friend ReadOnly Property lev3 As TextBox
        Get
            Return Label6
        End Get
    End Property

    Friend ReadOnly Property txt_Desc_SottoCap As TextBox
        Get
            Return Button4
        End Get
    End Property

    Friend ReadOnly Property txt_descr2 As TextBox
        Get
            Return Button4
        End Get
    End Property

    Friend ReadOnly Property txt_Cod_Voce As TextBox
        Get
            Return Button5
        End Get
    End Property

    Friend ReadOnly Property lev4 As TextBox
        Get
            Return Button5
        End Get
    End Property

    Friend ReadOnly Property txt_Desc_Voce As TextBox
        Get
            Return TextBox2
        End Get
    End Property

    Friend ReadOnly Property txt_descr3 As TextBox
        Get
            Return TextBox2
        End Get
    End Property

    Friend ReadOnly Property txt_Ind_Intermedio As TextBox
        Get
            Return TextBox3
        End Get
    End Property

    Friend ReadOnly Property DetailsTextBox As TextBox
        Get
            Return TextBox3
        End Get
    End Property

    Friend ReadOnly Property txt_Dettaglio As TextBox
        Get
            Return Button7
        End Get
    End Property

    Friend ReadOnly Property txt_prezzoe As TextBox
        Get
            Return Button7
        End Get
    End Property

    Friend ReadOnly Property txt_Valore As TextBox
        Get
            Return Button6
        End Get
    End Property

    Friend ReadOnly Property txt_unimis As TextBox
        Get
            Return Button6
        End Get
    End Property

    ' The panel's five buttons. The designer leaves three off and two on, as a node selection
    ' does: off are btn_Modifica, btn_NewCap and btn_Conferma; on are btn_Salva and btn_Annulla.
    Friend ReadOnly Property btn_Modifica As Button
        Get
            Return Button8
        End Get
    End Property

    Friend ReadOnly Property bt_modifica_record As Button
        Get
            Return Button8
        End Get
    End Property

    Friend ReadOnly Property btn_NewCap As Button
        Get
            Return TextBox1
        End Get
    End Property

    Friend ReadOnly Property bt_aggiungi_nodo As Button
        Get
            Return TextBox1
        End Get
    End Property

    Friend ReadOnly Property btn_Salva As Button
        Get
            Return TextBox4
        End Get
    End Property

    Friend ReadOnly Property bt_mod_nodo As Button
        Get
            Return TextBox4
        End Get
    End Property

    Friend ReadOnly Property btn_Annulla As Button
        Get
            Return Button12
        End Get
    End Property

    Friend ReadOnly Property bt_cancella_nodo As Button
        Get
            Return Button12
        End Get
    End Property

    Friend ReadOnly Property btn_Conferma As Button
        Get
            Return Button13
        End Get
    End Property

    ''' <summary>
    ''' Fills the form when it opens: the list of price-list files, then the structure tree of the
    ''' file chosen in it.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            LoadSourceFiles()
            If ComboBox1.SelectedItem IsNot Nothing Then
                ResetOnComboChange(ComboBox1, System.EventArgs.Empty)
            End If
        Catch ex As Exception
            Dim st As String = ex.Message & vbNewLine & Me.Name
            ActivationState.WriteLogEntry(st)
            ErrorLogger.LogError(st, True)
        End Try
    End Sub

    ''' <summary>
    ''' The price-list search: with the check box ticked, a direct contains() query on the
    ''' lavorazioni (BuildTreeByPath); otherwise the walk of the whole list (BuildTree). Both
    ''' highlight what matches the search box.
    ''' </summary>
    Public Sub PopulateTree()
        If ContainsCheckBox.Checked Then
            BuildTreeByPath()
        Else
            BuildTree()
        End If
    End Sub

    ''' <summary>Fits the tree and the detail panel to the window.</summary>
    Public Sub TreeResize()
        Panel1.Left = Math.Max(TreeViewSpecie.Left, Me.ClientSize.Width - Panel1.Width - 12)
        Panel1.Height = Math.Max(0, Me.ClientSize.Height - Panel1.Top - 12)
        TreeViewSpecie.Width = Math.Max(0, Panel1.Left - TreeViewSpecie.Left - 57)
        TreeViewSpecie.Height = Math.Max(0, Me.ClientSize.Height - TreeViewSpecie.Top - 12)
    End Sub

End Class
