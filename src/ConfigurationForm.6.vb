' Drives the chapter-structure editor on this form. Choosing a structure in the combo stores a
' path in _lastFilePath and reloads the tree through DecryptElements. Typing in the input box or
' changing the project combo reloads the tree through PopulateTree instead. Clicking a node fills
' the code and description boxes from that node and its ancestors, where each node's Name holds
' its full code, joined to the parent codes by a decoded separator. An edit runs in order:
' BeginNodeEdit saves the current code in _editingKey and locks the tree, then CommitNodeEdit
' saves through ActivationState.SaveXmlEntry and reloads, or CancelNodeEdit relocks the fields
' without saving.
Imports System.Data.OleDb

Partial Public NotInheritable Class ConfigurationForm
    Inherits System.Windows.Forms.Form

#Region "Popola Capitoli"

    ''' <summary>
    ''' Restores the default background, undoing the yellow set by HighlightEmptyCombo when focus
    ''' last left the combo.
    ''' </summary>
    Private Sub ResetComboColor(ByVal e As Object, ByVal s As System.EventArgs) Handles ComboBox1.Enter
        Cmb_Strut.BackColor = Control.DefaultBackColor
    End Sub

    Private Sub CaptureSelectedItem(ByVal e As Object, ByVal s As System.EventArgs)
        ' Reads the property named by the decoded string from the selected item by late binding.
        ' An item without that property, or no selection, makes CallByName throw.
        _lastFilePath = CallByName(Cmb_Strut.SelectedItem, StringDecoder.Decode(-413563536), CallType.Get).ToString

        DecryptElements(False)
    End Sub

    Private Sub HandleEnterKey(ByVal e As Object, ByVal s As KeyEventArgs) Handles _inputBox.KeyDown
        ' KeyValue 13 is Enter. The tree is rebuilt only when at least two characters were typed,
        ' so an empty or one-character box does nothing.
        If s.KeyValue = 13 Then
            If GetInputBox.Text.Length > 1 Then
                PopulateTree()
            End If
        End If
    End Sub

    Private Sub HighlightEmptyCombo(ByVal e As Object, ByVal s As System.EventArgs) Handles ComboBox1.Leave
        ' Needs at least one root node in the tree. The placeholder added in ResetOnComboChange
        ' has no children, so leaving the combo with no structure chosen turns it yellow.
        If tvw_Capitoli.Nodes(0).Nodes.Count = 0 Then
            Cmb_Strut.BackColor = Color.Yellow
        End If
    End Sub

#End Region

    Private Sub ResetOnComboChange(ByVal e As Object, ByVal s As EventArgs) Handles ComboBox1.SelectionChangeCommitted

        ' Both search boxes are cleared first so old text isn't carried over to the new structure.
        txt_Ind_Intermedio.Text = String.Empty
        GetInputBox.Text = String.Empty
        ' An empty SelectedValue means no structure is chosen. The tree is then reduced to one
        ' node keyed and labelled "-", hidden while it is rebuilt, and the path is cleared.
        If Cmb_Strut.SelectedValue.ToString = String.Empty Then
            tvw_Capitoli.Visible = False
            tvw_Capitoli.Nodes.Clear()
            tvw_Capitoli.Nodes.Add("-", "-")
            tvw_Capitoli.Visible = True
            _lastFilePath = String.Empty
        Else
            _lastFilePath = CallByName(Cmb_Strut.SelectedItem, StringDecoder.Decode(-413563536), CallType.Get).ToString
            DecryptElements(False)
        End If
    End Sub

    Private Sub UpdateSearchState(ByVal e As Object, ByVal s As EventArgs) Handles ComboBox2.SelectionChangeCommitted

        ' And, not AndAlso, evaluates both sides. SelectedValue must not be Nothing or ToString
        ' throws. With neither project nor search text the whole tree is reloaded, otherwise
        ' PopulateTree runs.
        If CmbProgetti.SelectedValue.ToString = String.Empty And GetInputBox.Text = String.Empty Then
            DecryptElements(False)
        Else
            PopulateTree()
        End If
    End Sub

    Private Sub OnReservedEvent1(ByVal e As Object, ByVal s As EventArgs)

    End Sub

    Private Sub OnReservedEvent2(ByVal e As Object, ByVal s As EventArgs)

    End Sub

    Private Sub OnReservedEvent3(ByVal e As Object, ByVal s As EventArgs)

    End Sub

#Region "Treeview Capitoli"

    ''' <summary>
    ''' Cliccando un nodo del tree view lo seleziono e la tabella capitoli
    ''' lo aggiorna automatico
    ''' </summary>
    Private Sub ShowNodeDetails(ByVal e As Object, ByVal s As TreeViewEventArgs) Handles TreeViewSpecie.AfterSelect
        ' Any selection first shows the node text and sets the buttons to browse state. The level
        ' checks below then fill the fields.
        txt_Desc_Capitolo.Text = s.Node.Text
        btn_Modifica.Enabled = False
        btn_NewCap.Enabled = False
        btn_Salva.Enabled = True
        btn_Annulla.Enabled = True
        btn_Conferma.Enabled = False

        ' Level 0 is the root. Every field is cleared and all five buttons are disabled,
        ' overriding the states just set.
        If s.Node.Level = 0 Then
            txt_Cod_Cap.Text = String.Empty
            txt_Desc_Cap.Text = String.Empty
            txt_Cod_SottoCap.Text = String.Empty
            txt_Desc_SottoCap.Text = String.Empty
            txt_Desc_Voce.Text = String.Empty
            txt_Cod_Voce.Text = String.Empty
            txt_Dettaglio.Text = String.Empty
            txt_Valore.Text = String.Empty
            btn_Modifica.Enabled = False
            btn_NewCap.Enabled = False
            btn_Salva.Enabled = False
            btn_Annulla.Enabled = False
            btn_Conferma.Enabled = False
        End If

        If s.Node.Level = 1 Then
            txt_Cod_Cap.Text = s.Node.Name
            ' The description is the node text with its code removed and leading spaces trimmed.
            ' For example, Name "01" and Text "01 Walls" give "Walls". Replace removes every
            ' occurrence, so the code also vanishes if it reappears inside the description.
            txt_Desc_Cap.Text = LTrim(Replace(s.Node.Text, s.Node.Name, String.Empty))
            txt_Cod_SottoCap.Text = String.Empty
            txt_Desc_SottoCap.Text = String.Empty
            txt_Desc_Voce.Text = String.Empty
            txt_Cod_Voce.Text = String.Empty
            txt_Dettaglio.Text = String.Empty
            txt_Valore.Text = String.Empty
        End If

        If s.Node.Level = 2 Then
            txt_Cod_Cap.Text = s.Node.Parent.Name
            txt_Desc_Cap.Text = LTrim(Replace(s.Node.Parent.Text, s.Node.Parent.Name, String.Empty))
            ' The sub-code is the node's Name with the chapter code plus separator stripped. For
            ' example, chapter "01" and Name "01", separator, "03" give "03".
            txt_Cod_SottoCap.Text = Replace(s.Node.Name, txt_Cod_Cap.Text & StringDecoder.Decode(-413575971), String.Empty)
            txt_Desc_SottoCap.Text = LTrim(Replace(s.Node.Text, s.Node.Name, String.Empty))
            txt_Desc_Voce.Text = String.Empty
            txt_Cod_Voce.Text = String.Empty
            txt_Dettaglio.Text = String.Empty
            txt_Valore.Text = String.Empty
        End If

        If s.Node.Level = 3 Then
            txt_Cod_Cap.Text = s.Node.Parent.Parent.Name
            txt_Desc_Cap.Text = LTrim(Replace(s.Node.Parent.Parent.Text, s.Node.Parent.Parent.Name, String.Empty))
            txt_Cod_SottoCap.Text = Replace(s.Node.Parent.Name, txt_Cod_Cap.Text & StringDecoder.Decode(-413575971), String.Empty)
            txt_Desc_SottoCap.Text = LTrim(Replace(s.Node.Parent.Text, s.Node.Parent.Name, String.Empty))
            ' The item code strips chapter code, separator, sub-code and separator from the node's
            ' Name, leaving only the last segment.
            txt_Cod_Voce.Text = Replace(s.Node.Name, txt_Cod_Cap.Text & StringDecoder.Decode(-413575971) & txt_Cod_SottoCap.Text & StringDecoder.Decode(-413575971), String.Empty)
            txt_Desc_Voce.Text = LTrim(Replace(s.Node.Text, s.Node.Name.ToString, String.Empty))
            ' The tooltip packs detail and value. The text before the first decoded separator,
            ' split on a second separator, yields the detail as its second piece. The text after
            ' the first separator is the value. A missing piece raises an index error, which the
            ' Try blocks turn into an empty field.
            If s.Node.ToolTipText.ToString <> String.Empty Then
                Try
                    txt_Dettaglio.Text = LTrim(Split(Split(s.Node.ToolTipText.ToString, StringDecoder.Decode(-413535950))(0), StringDecoder.Decode(-413535968))(1))
                Catch ex As Exception
                    txt_Dettaglio.Text = String.Empty
                End Try
                Try
                    txt_Valore.Text = LTrim(Split(s.Node.ToolTipText.ToString, StringDecoder.Decode(-413535950))(1))
                Catch ex As Exception
                    txt_Valore.Text = String.Empty
                End Try
            Else
                txt_Dettaglio.Text = String.Empty
                txt_Valore.Text = String.Empty
            End If
        End If

        ' Fields stay read-only after any selection until BeginNodeEdit enables those of the
        ' selected level.
        txt_Cod_Cap.Enabled = False
        txt_Desc_Cap.Enabled = False
        txt_Cod_SottoCap.Enabled = False
        txt_Desc_SottoCap.Enabled = False
        txt_Desc_Voce.Enabled = False
        txt_Cod_Voce.Enabled = False
        txt_Dettaglio.Enabled = False
        txt_Valore.Enabled = False
        pnl_Voce.Enabled = False

    End Sub

    Private Sub HandleNodeClick(ByVal e As Object, ByVal s As TreeNodeMouseClickEventArgs) Handles TreeViewSpecie.NodeMouseClick
        ' Children are loaded on demand. A node with a tooltip is treated as a leaf, and a node
        ' that already has children is not loaded again, so each branch is fetched once by its
        ' code.
        If s.Node.ToolTipText = String.Empty Then
            If s.Node.Nodes.Count = 0 Then
                PopulateTree(s.Node.Name, s.Node)
            End If
        End If

    End Sub

#End Region

    Private Sub OnReservedEvent4(ByVal e As Object, ByVal s As EventArgs)

    End Sub

    Private Sub OnReservedEvent5(ByVal e As Object, ByVal s As EventArgs)

    End Sub

    Private Sub OnReservedEvent6(ByVal e As Object, ByVal s As EventArgs)

    End Sub

    Private Sub OnReservedEvent7(ByVal e As Object, ByVal s As EventArgs)

    End Sub

    Private Sub OnReservedEvent8(ByVal e As Object, ByVal s As EventArgs)

    End Sub

    Private Sub OnReservedEvent9(ByVal e As Object, ByVal s As EventArgs)

    End Sub

    Private Sub CommitNodeEdit(ByVal e As Object, ByVal s As EventArgs) Handles Button13.Click
        ' Ends the edit opened by BeginNodeEdit, clearing the aqua highlight and re-enabling the
        ' tree.
        tvw_Capitoli.SelectedNode.BackColor = Color.White
        tvw_Capitoli.Enabled = True
        btn_Modifica.Enabled = False
        btn_NewCap.Enabled = True
        btn_Salva.Enabled = True
        btn_Annulla.Enabled = True
        btn_Conferma.Enabled = False

        ' Rebuilds the full code from the possibly edited fields at the node's level. At level 0
        ' it stays empty.
        Dim codice As String = String.Empty
        If tvw_Capitoli.SelectedNode.Level = 1 Then
            codice = txt_Cod_Cap.Text
        ElseIf tvw_Capitoli.SelectedNode.Level = 2 Then
            codice = txt_Cod_Cap.Text & StringDecoder.Decode(-413575971) & txt_Cod_SottoCap.Text
        ElseIf tvw_Capitoli.SelectedNode.Level >= 3 Then
            codice = txt_Cod_Cap.Text & StringDecoder.Decode(-413575971) & txt_Cod_SottoCap.Text & StringDecoder.Decode(-413575971) & txt_Cod_Voce.Text
        End If

        ' If the rebuilt code differs from the one saved in _editingKey, the old key is passed
        ' along with the new code. Otherwise an empty string takes its place.
        If _editingKey <> codice Then
            ActivationState.SaveXmlEntry(StringDecoder.Decode(-413535960), _editingKey, txt_Desc_Cap.Text, txt_Desc_SottoCap.Text, codice, txt_Desc_Voce.Text, txt_Valore.Text, txt_Dettaglio.Text, Cmb_Strut.SelectedValue.ToString)
        Else
            ActivationState.SaveXmlEntry(StringDecoder.Decode(-413535960), String.Empty, txt_Desc_Cap.Text, txt_Desc_SottoCap.Text, codice, txt_Desc_Voce.Text, txt_Valore.Text, txt_Dettaglio.Text, Cmb_Strut.SelectedValue.ToString)
        End If

        ' Reloading replaces the tree, so the saved values show and the selection made before the
        ' edit is lost.
        DecryptElements(False)
    End Sub

    Private Sub BeginNodeEdit(ByVal e As Object, ByVal s As EventArgs) Handles TextBox4.Click
        ' Needs a selected node, or SelectedNode is Nothing. Disabling the tree keeps the
        ' selection fixed until CommitNodeEdit or CancelNodeEdit re-enables it.
        tvw_Capitoli.SelectedNode.BackColor = Color.Aqua
        tvw_Capitoli.Enabled = False
        btn_Modifica.Enabled = True
        btn_NewCap.Enabled = True
        btn_Salva.Enabled = False
        btn_Annulla.Enabled = False
        btn_Conferma.Enabled = True

        ' At each level, _editingKey takes the node's current full code in the same form
        ' CommitNodeEdit rebuilds. Only that level's fields are enabled, and those of deeper
        ' levels are cleared.
        If tvw_Capitoli.SelectedNode.Level = 1 Then
            _editingKey = txt_Cod_Cap.Text
            txt_Cod_SottoCap.Text = String.Empty
            txt_Desc_SottoCap.Text = String.Empty
            txt_Desc_Voce.Text = String.Empty
            txt_Cod_Voce.Text = String.Empty
            txt_Dettaglio.Text = String.Empty
            txt_Valore.Text = String.Empty
            txt_Cod_Cap.Enabled = True
            txt_Desc_Cap.Enabled = True
            txt_Cod_SottoCap.Enabled = False
            txt_Desc_SottoCap.Enabled = False
            txt_Desc_Voce.Enabled = False
            txt_Cod_Voce.Enabled = False
            txt_Dettaglio.Enabled = False
            txt_Valore.Enabled = False
            pnl_Voce.Enabled = False
        End If

        If tvw_Capitoli.SelectedNode.Level = 2 Then
            _editingKey = txt_Cod_Cap.Text & StringDecoder.Decode(-413575971) & txt_Cod_SottoCap.Text
            txt_Desc_Voce.Text = String.Empty
            txt_Cod_Voce.Text = String.Empty
            txt_Dettaglio.Text = String.Empty
            txt_Valore.Text = String.Empty
            txt_Cod_Cap.Enabled = False
            txt_Desc_Cap.Enabled = False
            txt_Cod_SottoCap.Enabled = True
            txt_Desc_SottoCap.Enabled = True
            txt_Desc_Voce.Enabled = False
            txt_Cod_Voce.Enabled = False
            txt_Dettaglio.Enabled = False
            txt_Valore.Enabled = False
            pnl_Voce.Enabled = False
        End If

        ' At level 3 nothing is cleared, since the item's own detail and value stay editable along
        ' with its panel.
        If tvw_Capitoli.SelectedNode.Level = 3 Then
            _editingKey = txt_Cod_Cap.Text & StringDecoder.Decode(-413575971) & txt_Cod_SottoCap.Text & StringDecoder.Decode(-413575971) & txt_Cod_Voce.Text
            txt_Cod_Cap.Enabled = False
            txt_Desc_Cap.Enabled = False
            txt_Cod_SottoCap.Enabled = False
            txt_Desc_SottoCap.Enabled = False
            txt_Desc_Voce.Enabled = True
            txt_Cod_Voce.Enabled = True
            txt_Dettaglio.Enabled = True
            txt_Valore.Enabled = True
            pnl_Voce.Enabled = True
        End If
    End Sub

    Private Sub CancelNodeEdit(ByVal e As Object, ByVal s As EventArgs) Handles Button8.Click
        ' Leaves without saving or reloading. Typed text stays in the boxes but is locked again,
        ' and the tree keeps its old text.
        tvw_Capitoli.SelectedNode.BackColor = Color.White
        tvw_Capitoli.Enabled = True
        btn_Modifica.Enabled = False
        btn_NewCap.Enabled = False
        btn_Salva.Enabled = True
        btn_Annulla.Enabled = True
        btn_Conferma.Enabled = False
        txt_Cod_Cap.Enabled = False
        txt_Desc_Cap.Enabled = False
        txt_Cod_SottoCap.Enabled = False
        txt_Desc_SottoCap.Enabled = False
        txt_Desc_Voce.Enabled = False
        txt_Cod_Voce.Enabled = False
        txt_Dettaglio.Enabled = False
        txt_Valore.Enabled = False
        pnl_Voce.Enabled = False
    End Sub

    Private Sub OnReservedEvent10(ByVal e As Object, ByVal s As EventArgs) Handles Me.Validated

    End Sub

End Class
