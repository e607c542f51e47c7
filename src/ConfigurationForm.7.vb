' Manages the node buttons of the item tree in TreeView1. Tree levels 1, 2 and 3+ map to codes
' built from lev2, lev2.lev3 and lev2.lev3.lev4. Adding a node picks the first code for which
' ActivationState.XmlNodeExists returns False for the entity chosen in com_ent. It adds that code
' as a sibling of the selected node, stores it through ActivationState.SaveXmlEntry and, for
' levels 1 and 2, copies the selected node's direct children under it. The other handler unlocks
' the tree and node buttons, disables the edit group box, calls RemoveXmlNodes for the code built
' from the same fields and then calls DecryptElements(False).
Partial Public NotInheritable Class ConfigurationForm
    Inherits Form

#Region "pulsanti Aggiungi Nodo, Modifica Nodo (attivazione), Cancella nodo, Esci"

    'aggiungi articolo
    Private Sub OnAddNodeClick(e As System.Object, [as] As System.EventArgs) Handles TextBox1.Click

        Dim SubCod As String = String.Empty
        Dim codart As String = String.Empty

        ' Every branch reads SelectedNode, so a node must be selected. Its level decides how many
        ' code segments are rebuilt and which description box becomes SubCod.
        If Me.TreeView1.SelectedNode.Level = 1 Then
            If IsNumeric(lev2.Text) Then
                Dim c As Integer = 1
                ' The offset starts at 1 and grows while the candidate exists, so lev2 "3" tries
                ' "4", then "5", and so on. Because of CDbl, "3.0" also gives "4".
                codart = CStr(CDbl(lev2.Text) + c)
                While ActivationState.XmlNodeExists(codart, StringDecoder.Decode(-413574667), Me.com_ent.SelectedValue.ToString)
                    c = c + 1
                    codart = CStr(CDbl(lev2.Text) + c)
                End While
            Else
                codart = lev2.Text + lev2.Text
                Dim i As Integer = 1
                ' A non-numeric code gets a counter suffix instead: lev2 "A" tries "A1", then
                ' "A2", and so on.
                codart = lev2.Text + i.ToString
                While ActivationState.XmlNodeExists(codart, StringDecoder.Decode(-413574667), Me.com_ent.SelectedValue.ToString)
                    i = i + 1
                    codart = lev2.Text + i.ToString
                End While

            End If

            SubCod = txt_descr1.Text

        ElseIf Me.TreeView1.SelectedNode.Level = 2 Then
            If IsNumeric(lev3.Text) Then
                Dim i As Integer = 1
                ' Only the last segment advances: lev2 "3" with lev3 "2" tries "3.3" first.
                codart = lev2.Text & "." & CStr(CDbl(lev3.Text) + i)
                While ActivationState.XmlNodeExists(codart, StringDecoder.Decode(-413574662), Me.com_ent.SelectedValue.ToString)
                    i = i + 1
                    codart = lev2.Text & "." & CStr(CDbl(lev3.Text) + i)
                End While

            Else
                codart = lev2.Text & "." & lev3.Text + lev3.Text
                Dim i As Integer = 1
                codart = lev2.Text & "." & lev3.Text + i.ToString
                While ActivationState.XmlNodeExists(codart, StringDecoder.Decode(-413579115), Me.com_ent.SelectedValue.ToString)
                    i = i + 1
                    codart = lev2.Text & "." & lev3.Text + i.ToString
                End While

            End If

            SubCod = txt_descr2.Text

        ElseIf Me.TreeView1.SelectedNode.Level >= 3 Then

            If IsNumeric(lev4.Text) Then
                Dim i As Integer = 1
                ' Here too only the last segment moves, so "3.2.5" tries "3.2.6" first.
                codart = lev2.Text & "." & lev3.Text & "." & CStr(CDbl(lev4.Text) + i)
                While ActivationState.XmlNodeExists(codart, StringDecoder.Decode(-413579115), Me.com_ent.SelectedValue.ToString)
                    i = i + 1
                    codart = lev2.Text & "." & lev3.Text & "." & CStr(CDbl(lev4.Text) + i)
                End While

            Else
                Dim i As Integer = 1
                codart = lev2.Text & "." & lev3.Text & "." & lev4.Text + i.ToString
                While ActivationState.XmlNodeExists(codart, StringDecoder.Decode(-413579115), Me.com_ent.SelectedValue.ToString)
                    i = i + 1
                    codart = lev2.Text & "." & lev3.Text & "." & lev4.Text + i.ToString
                End While

            End If
            SubCod = txt_descr3.Text

        End If

        Dim descrart As String = codart & " - " & SubCod

        ' The new node is always added to the selected node's parent, so it becomes a sibling of
        ' the selection rather than a child.
        If Me.TreeView1.SelectedNode.Level >= 3 Then

            Dim unive As String = txt_unimis.Text
            Dim prezzoe As String = txt_prezzoe.Text

            Dim tmpNode As TreeNode = Me.TreeView1.SelectedNode.Parent.Nodes.Add(codart, descrart)
            ' At this level the unit and price from txt_unimis and txt_prezzoe go into both the
            ' tooltip and the saved entry.
            tmpNode.ToolTipText = "U.M. : " & unive & " Prezzo : " & prezzoe

            ActivationState.SaveXmlEntry("00", String.Empty, txt_descr1.Text, txt_descr2.Text, codart, txt_descr3.Text, txt_unimis.Text, txt_prezzoe.Text, Me.com_ent.SelectedValue.ToString)


        ElseIf Me.TreeView1.SelectedNode.Level = 2 Then

            Dim tmpNode As TreeNode
            tmpNode = Me.TreeView1.SelectedNode.Parent.Nodes.Add(codart, descrart)
            ActivationState.SaveXmlEntry("00", String.Empty, txt_descr1.Text, txt_descr2.Text, codart, txt_descr3.Text, txt_unimis.Text, txt_prezzoe.Text, Me.com_ent.SelectedValue.ToString)

            Dim nodo As TreeNode
            ' Only direct children are copied. Each child's code has every occurrence of the
            ' selected code removed and the new code put in front, so child "3.2.1" of "3.2"
            ' copied to "3.3" becomes "3.3.1".
            For Each nodo In Me.TreeView1.SelectedNode.Nodes
                codart = tmpNode.Name & Replace(nodo.Name, Me.TreeView1.SelectedNode.Name, String.Empty)
                ' The old "code - " prefix is stripped so that only the plain description is saved
                ' and shown after the new code.
                descrart = LTrim(Replace(nodo.Text, nodo.Name & " - ", String.Empty))
                ' For each copied child, the Double key is saved as the price and the string value
                ' as the unit.
                Dim kv As KeyValuePair(Of Double, String) = ActivationState.ReadCountAndValue(nodo.Name, Me.com_ent.SelectedValue.ToString)
                Dim unive As String = kv.Value
                Dim prezzoe As String = CStr(kv.Key)
                tmpNode.Nodes.Add(codart, codart & " - " & descrart).ToolTipText = nodo.ToolTipText
                ActivationState.SaveXmlEntry("00", String.Empty, txt_descr1.Text, txt_descr2.Text, codart, descrart, unive, prezzoe, Me.com_ent.SelectedValue.ToString)

            Next

        ElseIf Me.TreeView1.SelectedNode.Level = 1 Then

            Dim tmpNode As TreeNode
            tmpNode = Me.TreeView1.SelectedNode.Parent.Nodes.Add(codart, descrart)
            ActivationState.SaveXmlEntry("00", String.Empty, txt_descr1.Text, txt_descr2.Text, codart, txt_descr3.Text, txt_unimis.Text, txt_prezzoe.Text, Me.com_ent.SelectedValue.ToString)

            Dim nodo As TreeNode

            ' In this loop the children are added to the tree only; it makes no SaveXmlEntry call.
            For Each nodo In Me.TreeView1.SelectedNode.Nodes
                ' Only the leading parent code is swapped, so child "1.1" of "1" becomes "2.1".
                codart = tmpNode.Name & Replace(nodo.Name, Me.TreeView1.SelectedNode.Name, String.Empty, 1, 1)
                ' The node text is rebuilt by putting the new child code where the old child code
                ' appeared.
                descrart = Replace(nodo.Text, nodo.Name, tmpNode.Name & Replace(nodo.Name, Me.TreeView1.SelectedNode.Name, String.Empty, 1, 1))
                tmpNode.Nodes.Add(codart, descrart).ToolTipText = nodo.ToolTipText

            Next

        End If
    End Sub

    Private Sub OnSaveNodeClick(e As System.Object, [as] As System.EventArgs) Handles Button12.Click
        ' Clears the highlight on the selected node and gives control back to the tree and the
        ' node buttons.
        Me.TreeView1.SelectedNode.BackColor = Color.White

        Me.TreeView1.Enabled = True

        Me.groupBoxAddNodoVoceEntrata.Enabled = False

        Me.bt_cancella_nodo.Enabled = True
        Me.bt_aggiungi_nodo.Enabled = True
        Me.bt_mod_nodo.Enabled = True

        Me.bt_modifica_record.Enabled = False

        Dim abc As String = String.Empty

        ' The code is built with the same level rule as in the add handler, so the value passed to
        ' RemoveXmlNodes has as many segments as the selected level.
        If Me.TreeView1.SelectedNode.Level = 1 Then

            abc = lev2.Text

        ElseIf Me.TreeView1.SelectedNode.Level = 2 Then

            abc = lev2.Text & "." & lev3.Text

        ElseIf Me.TreeView1.SelectedNode.Level >= 3 Then

            abc = lev2.Text & "." & lev3.Text & "." & lev4.Text

        End If

        ActivationState.RemoveXmlNodes(abc, Me.com_ent.SelectedValue.ToString)
        DecryptElements(False)

    End Sub

    Private Sub OnCloseClick(e As System.Object, [as] As System.EventArgs)

        Me.Close()

    End Sub

#End Region

End Class
