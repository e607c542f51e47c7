' Builds a five-level results tree (partner, warehouse, movement, row, detail) by running a chain
' of filter queries through a navigator over the form's Document, each inner query narrowed by the
' keys of the enclosing levels. A node's key and text come from the first two child elements of
' each selected node. A node is shown when its "key | text" contains the search box text, and any
' missing ancestors are inserted above it as plain context nodes. Placement depends on the node
' being filled at each level always being the last child of its parent, because each partner's
' whole subtree is finished before the next partner starts. The search box, case checkbox,
' warehouse and type combos are read on every rebuild, and the total match count goes to the
' result label.
#Region "Imports"


#End Region

Partial Public NotInheritable Class ConfigurationForm
    Inherits Form

#Region "Dichiarazioni"

#End Region


    ''' <summary>
    ''' Runs on every resize of the form and, being Public, can also be called directly. Each call
    ''' discards the whole tree and rebuilds it from the current control values. A selected value in
    ''' WarehouseComboBox and a selected item in TypeComboBox are required, since ToString on
    ''' Nothing raises NullReferenceException.
    ''' </summary>
    Public Sub PopulateTree() Handles Me.SizeChanged

        ' Hides the tree while it is cleared and refilled; it is shown again only after expansion
        ' and selection at the end.
        ResultsTreeView.Visible = False

        Dim navigator As XPath.XPathNavigator
        Dim partnerIterator As XPath.XPathNodeIterator
        Dim warehouseIterator As XPath.XPathNodeIterator
        Dim movementIterator As XPath.XPathNodeIterator
        Dim rowIterator As XPath.XPathNodeIterator
        Dim detailIterator As XPath.XPathNodeIterator
        Dim warehouseFilter As String
        Dim fullWarehouseFilter As String
        Dim query As String
        Dim matchCount As Integer
        Dim partnerKey As String
        Dim partnerText As String
        Dim warehouseKey As String
        Dim warehouseText As String
        Dim movementKey As String
        Dim movementText As String
        Dim rowKey As String
        Dim rowText As String
        Dim detailKey As String
        Dim detailText As String
        Dim counterCode As String
        Dim expiryDate As String
        Dim partnerIndex As Integer
        Dim warehouseIndex As Integer
        Dim movementIndex As Integer
        Dim rowIndex As Integer
        Dim detailIndex As Integer

        ' Index variables that hold the position of the last child at a given depth. Each
        ' placement branch reads Count - 1 right after adding or finding a node so that deeper
        ' nodes can be attached beneath it.
        Dim partnerPos1 As Integer
        Dim partnerPos2 As Integer
        Dim partnerPos3 As Integer
        Dim partnerPos4 As Integer
        Dim partnerPos5 As Integer
        Dim partnerPos6 As Integer
        Dim partnerPos7 As Integer
        Dim partnerPos8 As Integer
        Dim warehousePos1 As Integer
        Dim warehousePos2 As Integer
        Dim warehousePos3 As Integer
        Dim warehousePos4 As Integer
        Dim warehousePos5 As Integer
        Dim warehousePos6 As Integer
        Dim warehousePos7 As Integer
        Dim warehousePos8 As Integer
        Dim warehousePos9 As Integer
        Dim movementPos1 As Integer
        Dim movementPos2 As Integer
        Dim movementPos3 As Integer
        Dim movementPos4 As Integer
        Dim movementPos5 As Integer
        Dim movementPos6 As Integer
        Dim movementPos7 As Integer
        Dim movementPos8 As Integer
        Dim rowPos1 As Integer
        Dim rowPos2 As Integer
        Dim rowPos3 As Integer
        Dim rowPos4 As Integer
        Dim rowPos5 As Integer

        ' Explicit nodes are built only where a tooltip or highlight must be set before the node
        ' is attached. Otherwise Nodes.Add(key, text) is used, which sets Name to the key so that
        ' later Find calls can locate the node.
        Dim partnerNode As TreeNode
        Dim movementNodeA As TreeNode
        Dim movementNodeB As TreeNode
        Dim movementNodeC As TreeNode
        Dim rowNodeA As TreeNode
        Dim rowNodeB As TreeNode
        Dim rowNodeC As TreeNode
        Dim rowNodeD As TreeNode
        Dim detailNode As TreeNode


        navigator = Document.CreateNavigator
        warehouseFilter = String.Empty
        fullWarehouseFilter = String.Empty
        ' A value containing "|" keeps two forms. For "M01|M01A", warehouseFilter becomes "M01"
        ' and is used for the outer partner query, while fullWarehouseFilter keeps "M01|M01A" and
        ' is used for the warehouse-level query.
        warehouseFilter = WarehouseComboBox.SelectedValue.ToString

        ' Without a "|", fullWarehouseFilter stays empty, so the warehouse-level query adds no
        ' warehouse condition and only the partner key restricts it.
        If InStr(warehouseFilter, "|") > 0 Then
            fullWarehouseFilter = warehouseFilter
            warehouseFilter = Split(warehouseFilter, "|")(0)
        End If

        ' Each non-empty filter is wrapped as a substring LIKE condition so that it can be
        ' appended with AND. Empty filters stay empty and are left out of the query entirely.
        If warehouseFilter <> String.Empty Then warehouseFilter = "[magazz] LIKE '%" & warehouseFilter & "%'"
        If fullWarehouseFilter <> String.Empty Then fullWarehouseFilter = "[magazz] LIKE '%" & fullWarehouseFilter & "%'"

        ' Both branches build the same partner query, so the checkbox affects only the text
        ' comparisons further down. The empty-pattern cliente condition is the base, and any
        ' warehouse condition is appended to it.
        If CaseSensitiveCheckBox.Checked Then
            query = "[cliente] LIKE '%%'" & If(warehouseFilter <> String.Empty, " AND " & warehouseFilter, String.Empty)
        Else
            query = "[cliente] LIKE '%%'" & If(warehouseFilter <> String.Empty, " AND " & warehouseFilter, String.Empty)
        End If

        ' Counts every matched node at all five levels, not only partners. For example, one
        ' matching partner and two matching warehouses give a count of 3.
        matchCount = 0
        partnerIterator = navigator.Select(query)

        ResultsTreeView.Nodes.Clear()
        ' The root is keyed "Clienti/Fornitori" and takes its caption from the type combo. Every
        ' result is placed under Nodes(0), which the rest of the method relies on.
        ResultsTreeView.Nodes.Add("Clienti/Fornitori", TypeComboBox.SelectedItem.ToString)

        ' The loop is driven by Count, and MoveNext is called once per pass to step through the
        ' selected nodes in document order.
        For partnerIndex = 0 To partnerIterator.Count - 1
            partnerIterator.MoveNext()
            ' Moves to the first child element for the key, then to its next sibling for the
            ' description. The same two-step read is repeated at every level, and the resulting
            ' text is "key | description".
            partnerIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
            partnerKey = partnerIterator.Current.Value
            partnerIterator.Current.MoveToNext()
            partnerText = partnerIterator.Current.Value
            partnerText = partnerKey & " | " & partnerText
            ' With the checkbox clear, both sides are upper-cased. With it checked, the raw text
            ' is compared with the upper-cased search text, so "ABC1 | x" matches "abc" but "abc1
            ' | x" does not. The 0 argument selects binary comparison. An empty search string
            ' makes InStr return 1 for any non-empty text, so every node matches; "key | text" is
            ' never empty.
            If (InStr(UCase(partnerText), UCase(SearchTextBox.Text), 0) > 0 And CaseSensitiveCheckBox.Checked = False) Or (InStr(partnerText, UCase(SearchTextBox.Text), 0) > 0 And CaseSensitiveCheckBox.Checked = True) Then

                partnerNode = New TreeNode
                partnerNode.Text = partnerText
                partnerNode.Name = partnerKey

                ' Highlighting is applied only during an actual search; with an empty search every
                ' node matches and none is coloured.
                If SearchTextBox.Text <> String.Empty Then
                    partnerNode.BackColor = Color.Yellow
                End If

                ResultsTreeView.Nodes(0).Nodes.Add(partnerNode)
                matchCount = matchCount + 1
            End If

            ' Partner-level matching does not stop the descent, because each partner is still
            ' searched for matching warehouses, movements, rows and details even when its own text
            ' did not match.
            query = "[cliente] LIKE '%" & partnerKey & "%'" & If(fullWarehouseFilter <> String.Empty, " AND " & fullWarehouseFilter, String.Empty)

            warehouseIterator = navigator.Select(query)

            For warehouseIndex = 0 To warehouseIterator.Count - 1
                warehouseIterator.MoveNext()
                warehouseIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
                warehouseKey = warehouseIterator.Current.Value
                warehouseIterator.Current.MoveToNext()
                warehouseText = warehouseIterator.Current.Value

                warehouseText = warehouseKey & " | " & warehouseText

                ' Same containment test as the partner level, applied to "warehouseKey |
                ' warehouseText".
                If (InStr(UCase(warehouseText), UCase(SearchTextBox.Text), 0) > 0 And CaseSensitiveCheckBox.Checked = False) Or (InStr(warehouseText, UCase(SearchTextBox.Text), 0) > 0 And CaseSensitiveCheckBox.Checked = True) Then
                    matchCount = matchCount + 1

                    ' Find with searchAllChildren True looks for a node whose Name equals
                    ' partnerKey anywhere under the root. If none exists, the partner is added
                    ' unhighlighted as context so the matching warehouse has a parent.
                    If ResultsTreeView.Nodes(0).Nodes.Find(partnerKey, True).Length = 0 Then
                        ResultsTreeView.Nodes(0).Nodes.Add(partnerKey, partnerText)
                        partnerPos1 = ResultsTreeView.Nodes(0).Nodes.Count - 1
                        If SearchTextBox.Text <> String.Empty Then
                            ResultsTreeView.Nodes(0).Nodes(partnerPos1).Nodes.Add(warehouseKey, warehouseText).BackColor = Color.Yellow
                        Else
                            ResultsTreeView.Nodes(0).Nodes(partnerPos1).Nodes.Add(warehouseKey, warehouseText)
                        End If
                    Else
                        ' The partner was found, and it must be the one currently being processed.
                        ' It is taken as the last root child because it is the most recently added
                        ' partner.
                        partnerPos2 = ResultsTreeView.Nodes(0).Nodes.Count - 1
                        If SearchTextBox.Text <> String.Empty Then
                            ResultsTreeView.Nodes(0).Nodes(partnerPos2).Nodes.Add(warehouseKey, warehouseText).BackColor = Color.Yellow
                        Else
                            ResultsTreeView.Nodes(0).Nodes(partnerPos2).Nodes.Add(warehouseKey, warehouseText)
                        End If
                    End If

                End If

                ' Movements are looked up for this partner and warehouse pair regardless of
                ' whether either of them matched.
                query = "[cliente] LIKE '%" & partnerKey & "%' AND [magazz] LIKE '%" & warehouseKey & "%'"

                movementIterator = navigator.Select(query)
                For movementIndex = 0 To movementIterator.Count - 1
                    movementIterator.MoveNext()
                    movementIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
                    movementKey = movementIterator.Current.Value
                    movementIterator.Current.MoveToNext()
                    movementText = movementIterator.Current.Value
                    movementText = movementKey & " | " & movementText

                    ' Same containment test, applied to "movementKey | movementText".
                    If (InStr(UCase(movementText), UCase(SearchTextBox.Text), 0) > 0 And CaseSensitiveCheckBox.Checked = False) Or (InStr(movementText, UCase(SearchTextBox.Text), 0) > 0 And CaseSensitiveCheckBox.Checked = True) Then
                        matchCount = matchCount + 1
                        ' Resets the expiry fields on each match; otherwise values left by an
                        ' earlier row or detail would produce a wrong tooltip here.
                        counterCode = String.Empty
                        expiryDate = String.Empty
                        ' Reads optional extra siblings only in this exact order: a kodscnt
                        ' element followed by invardatascadenza. If the first is absent or
                        ' differently named, expiryDate stays empty and the movement gets no
                        ' tooltip.
                        movementIterator.Current.MoveToNext()
                        If LCase(movementIterator.Current.Name) = "kodscnt" Then
                            counterCode = movementIterator.Current.Value
                            movementIterator.Current.MoveToNext()
                            If LCase(movementIterator.Current.Name) = "invardatascadenza" Then
                                expiryDate = movementIterator.Current.Value
                            End If
                        End If

                        ' Ensures that ancestors exist before attaching the movement. With no
                        ' partner node, both the partner and the warehouse are created as context;
                        ' otherwise the last partner is used.
                        If ResultsTreeView.Nodes(0).Nodes.Find(partnerKey, True).Length = 0 Then
                            ResultsTreeView.Nodes(0).Nodes.Add(partnerKey, partnerText)
                            partnerPos3 = ResultsTreeView.Nodes(0).Nodes.Count - 1
                            ResultsTreeView.Nodes(0).Nodes(partnerPos3).Nodes.Add(warehouseKey, warehouseText)
                            warehousePos1 = ResultsTreeView.Nodes(0).Nodes(partnerPos3).Nodes.Count - 1
                            If expiryDate = String.Empty Then
                                If SearchTextBox.Text <> String.Empty Then
                                    ResultsTreeView.Nodes(0).Nodes(partnerPos3).Nodes(warehousePos1).Nodes.Add(movementKey, movementText).BackColor = Color.Yellow
                                Else
                                    ResultsTreeView.Nodes(0).Nodes(partnerPos3).Nodes(warehousePos1).Nodes.Add(movementKey, movementText)
                                End If
                            Else
                                movementNodeA = New TreeNode
                                movementNodeA.Text = movementText
                                movementNodeA.Name = movementKey
                                If SearchTextBox.Text <> String.Empty Then
                                    movementNodeA.BackColor = Color.Yellow
                                End If

                                ' A tooltip is attached only when an expiry date was read. It
                                ' shows the date followed by the counter code, which may be empty.
                                movementNodeA.ToolTipText = "Scad.: " & expiryDate & " / " & counterCode

                                ResultsTreeView.Nodes(0).Nodes(partnerPos3).Nodes(warehousePos1).Nodes.Add(movementNodeA)
                            End If
                        Else
                            partnerPos4 = ResultsTreeView.Nodes(0).Nodes.Count - 1
                            ' Looks under the current partner for this warehouse. When absent, the
                            ' warehouse is added as the partner's last child and the movement goes
                            ' beneath it.
                            If ResultsTreeView.Nodes(0).Nodes(partnerPos4).Nodes.Find(warehouseKey, True).Length = 0 Then
                                ResultsTreeView.Nodes(0).Nodes(partnerPos4).Nodes.Add(warehouseKey, warehouseText)
                                warehousePos2 = ResultsTreeView.Nodes(0).Nodes(partnerPos4).Nodes.Count - 1
                                If expiryDate = String.Empty Then
                                    If SearchTextBox.Text <> String.Empty Then
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos4).Nodes(warehousePos2).Nodes.Add(movementKey, movementText).BackColor = Color.Yellow
                                    Else
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos4).Nodes(warehousePos2).Nodes.Add(movementKey, movementText)
                                    End If
                                Else
                                    movementNodeB = New TreeNode
                                    movementNodeB.Text = movementText
                                    movementNodeB.Name = movementKey
                                    If SearchTextBox.Text <> String.Empty Then
                                        movementNodeB.BackColor = Color.Yellow
                                    End If

                                    movementNodeB.ToolTipText = "Scad.: " & expiryDate & " / " & counterCode

                                    ResultsTreeView.Nodes(0).Nodes(partnerPos4).Nodes(warehousePos2).Nodes.Add(movementNodeB)
                                End If
                            Else
                                ' The warehouse exists, and as the most recently added child of
                                ' the current partner it is the last one.
                                warehousePos3 = ResultsTreeView.Nodes(0).Nodes(partnerPos4).Nodes.Count - 1
                                If expiryDate = String.Empty Then
                                    If SearchTextBox.Text <> String.Empty Then
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos4).Nodes(warehousePos3).Nodes.Add(movementKey, movementText).BackColor = Color.Yellow
                                    Else
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos4).Nodes(warehousePos3).Nodes.Add(movementKey, movementText)
                                    End If
                                Else
                                    movementNodeC = New TreeNode
                                    movementNodeC.Text = movementText
                                    movementNodeC.Name = movementKey
                                    If SearchTextBox.Text <> String.Empty Then
                                        movementNodeC.BackColor = Color.Yellow
                                    End If

                                    movementNodeC.ToolTipText = "Scad.: " & expiryDate & " / " & counterCode

                                    ResultsTreeView.Nodes(0).Nodes(partnerPos4).Nodes(warehousePos3).Nodes.Add(movementNodeC)
                                End If

                            End If
                        End If

                    End If

                    ' Rows are queried by partner, warehouse and movement key, each as a substring
                    ' match.
                    query = "[cliente] LIKE '%" & partnerKey & "%' AND [magazz] LIKE '%" & warehouseKey & "%' AND [nummov] LIKE '%" & movementKey & "%'"

                    rowIterator = navigator.Select(query)
                    For rowIndex = 0 To rowIterator.Count - 1
                        rowIterator.MoveNext()
                        rowIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
                        rowKey = rowIterator.Current.Value
                        rowIterator.Current.MoveToNext()
                        rowText = rowIterator.Current.Value
                        rowText = rowKey & " | " & rowText

                        ' Same containment test and optional kodscnt/invardatascadenza read as the
                        ' movement level, applied to "rowKey | rowText".
                        If (InStr(UCase(rowText), UCase(SearchTextBox.Text), 0) > 0 And CaseSensitiveCheckBox.Checked = False) Or (InStr(rowText, UCase(SearchTextBox.Text), 0) > 0 And CaseSensitiveCheckBox.Checked = True) Then
                            matchCount = matchCount + 1
                            counterCode = String.Empty
                            expiryDate = String.Empty
                            rowIterator.Current.MoveToNext()
                            If LCase(rowIterator.Current.Name) = "kodscnt" Then
                                counterCode = rowIterator.Current.Value
                                rowIterator.Current.MoveToNext()
                                If LCase(rowIterator.Current.Name) = "invardatascadenza" Then
                                    expiryDate = rowIterator.Current.Value
                                End If
                            End If
                            ' Builds any missing chain of partner, warehouse and movement nodes as
                            ' unhighlighted context before the matching row is attached at the
                            ' fourth depth.
                            If ResultsTreeView.Nodes(0).Nodes.Find(partnerKey, True).Length = 0 Then
                                ResultsTreeView.Nodes(0).Nodes.Add(partnerKey, partnerText)
                                partnerPos5 = ResultsTreeView.Nodes(0).Nodes.Count - 1
                                ResultsTreeView.Nodes(0).Nodes(partnerPos5).Nodes.Add(warehouseKey, warehouseText)
                                warehousePos4 = ResultsTreeView.Nodes(0).Nodes(partnerPos5).Nodes.Count - 1
                                ResultsTreeView.Nodes(0).Nodes(partnerPos5).Nodes(warehousePos4).Nodes.Add(movementKey, movementText)
                                movementPos1 = ResultsTreeView.Nodes(0).Nodes(partnerPos5).Nodes(warehousePos4).Nodes.Count - 1
                                If expiryDate = String.Empty Then
                                    If SearchTextBox.Text <> String.Empty Then
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos5).Nodes(warehousePos4).Nodes(movementPos1).Nodes.Add(rowKey, rowText).BackColor = Color.Yellow
                                    Else
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos5).Nodes(warehousePos4).Nodes(movementPos1).Nodes.Add(rowKey, rowText)
                                    End If
                                Else
                                    rowNodeA = New TreeNode
                                    rowNodeA.Text = rowText
                                    rowNodeA.Name = rowKey
                                    If SearchTextBox.Text <> String.Empty Then
                                        rowNodeA.BackColor = Color.Yellow
                                    End If

                                    rowNodeA.ToolTipText = "Scad.: " & expiryDate & " / " & counterCode

                                    ResultsTreeView.Nodes(0).Nodes(partnerPos5).Nodes(warehousePos4).Nodes(movementPos1).Nodes.Add(rowNodeA)
                                End If

                            Else

                                ' Partner present: checks the warehouse next, and if it is missing
                                ' creates both the warehouse and the movement under the last
                                ' partner.
                                partnerPos6 = ResultsTreeView.Nodes(0).Nodes.Count - 1
                                If ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes.Find(warehouseKey, True).Length = 0 Then
                                    ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes.Add(warehouseKey, warehouseText)
                                    warehousePos5 = ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes.Count - 1
                                    ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos5).Nodes.Add(movementKey, movementText)
                                    movementPos2 = ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos5).Nodes.Count - 1
                                    If expiryDate = String.Empty Then
                                        If SearchTextBox.Text <> String.Empty Then
                                            ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos5).Nodes(movementPos2).Nodes.Add(rowKey, rowText).BackColor = Color.Yellow
                                        Else
                                            ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos5).Nodes(movementPos2).Nodes.Add(rowKey, rowText)
                                        End If
                                    Else
                                        rowNodeB = New TreeNode
                                        rowNodeB.Text = rowText
                                        rowNodeB.Name = rowKey
                                        If SearchTextBox.Text <> String.Empty Then
                                            rowNodeB.BackColor = Color.Yellow
                                        End If

                                        rowNodeB.ToolTipText = "Scad.: " & expiryDate & " / " & counterCode

                                        ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos5).Nodes(movementPos2).Nodes.Add(rowNodeB)
                                    End If

                                Else

                                    ' Warehouse present as the last child of the partner: checks
                                    ' the movement under it and creates it if missing.
                                    warehousePos6 = ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes.Count - 1
                                    If ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos6).Nodes.Find(movementKey, True).Length = 0 Then
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos6).Nodes.Add(movementKey, movementText)
                                        movementPos3 = ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos6).Nodes.Count - 1
                                        If expiryDate = String.Empty Then
                                            If SearchTextBox.Text <> String.Empty Then
                                                ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos6).Nodes(movementPos3).Nodes.Add(rowKey, rowText).BackColor = Color.Yellow
                                            Else
                                                ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos6).Nodes(movementPos3).Nodes.Add(rowKey, rowText)
                                            End If
                                        Else
                                            rowNodeC = New TreeNode
                                            rowNodeC.Text = rowText
                                            rowNodeC.Name = rowKey
                                            If SearchTextBox.Text <> String.Empty Then
                                                rowNodeC.BackColor = Color.Yellow
                                            End If

                                            rowNodeC.ToolTipText = "Scad.: " & expiryDate & " / " & counterCode

                                            ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos6).Nodes(movementPos3).Nodes.Add(rowNodeC)
                                        End If

                                    Else

                                        ' The whole ancestor chain exists; the row goes under the
                                        ' last movement of the last warehouse of the last partner.
                                        movementPos4 = ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos6).Nodes.Count - 1
                                        If expiryDate = String.Empty Then
                                            If SearchTextBox.Text <> String.Empty Then
                                                ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos6).Nodes(movementPos4).Nodes.Add(rowKey, rowText).BackColor = Color.Yellow
                                            Else
                                                ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos6).Nodes(movementPos4).Nodes.Add(rowKey, rowText)
                                            End If
                                        Else
                                            rowNodeD = New TreeNode
                                            rowNodeD.Text = rowText
                                            rowNodeD.Name = rowKey
                                            If SearchTextBox.Text <> String.Empty Then
                                                rowNodeD.BackColor = Color.Yellow
                                            End If

                                            rowNodeD.ToolTipText = "Scad.: " & expiryDate & " / " & counterCode

                                            ResultsTreeView.Nodes(0).Nodes(partnerPos6).Nodes(warehousePos6).Nodes(movementPos4).Nodes.Add(rowNodeD)
                                        End If

                                    End If
                                End If

                            End If
                        End If

                        ' The row key is matched against the nummov field as well, in a second
                        ' nummov condition alongside the movement key.
                        query = "[cliente] LIKE '%" & partnerKey & "%' AND [magazz] LIKE '%" & warehouseKey & "%' AND [nummov] LIKE '%" & movementKey & "%' AND [nummov] LIKE '%" & rowKey & "%'"

                        detailIterator = navigator.Select(query)
                        For detailIndex = 0 To detailIterator.Count - 1
                            detailIterator.MoveNext()
                            ' Detail nodes read four child elements in a fixed order: key,
                            ' description, counter code and expiry date. There is no name check
                            ' here, unlike the movement and row levels.
                            detailIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
                            detailKey = detailIterator.Current.Value
                            detailIterator.Current.MoveToNext()
                            detailText = detailIterator.Current.Value
                            ' These assignments overwrite counterCode and expiryDate for every
                            ' detail, matched or not. This is why the upper levels clear both
                            ' values before reading their own.
                            detailIterator.Current.MoveToNext()
                            counterCode = detailIterator.Current.Value
                            detailIterator.Current.MoveToNext()
                            expiryDate = detailIterator.Current.Value
                            detailText = detailKey & " | " & detailText

                            ' Same containment test as the other levels, applied to "detailKey |
                            ' detailText".
                            If (InStr(UCase(detailText), UCase(SearchTextBox.Text), 0) > 0 And CaseSensitiveCheckBox.Checked = False) Or (InStr(detailText, UCase(SearchTextBox.Text), 0) > 0 And CaseSensitiveCheckBox.Checked = True) Then
                                matchCount = matchCount + 1
                                detailNode = New TreeNode
                                detailNode.Text = detailText
                                detailNode.Name = detailKey
                                If SearchTextBox.Text <> String.Empty Then
                                    detailNode.BackColor = Color.Yellow
                                End If

                                ' Every matched detail gets a tooltip, even when the expiry or
                                ' counter value is empty.
                                detailNode.ToolTipText = "Scad.: " & expiryDate & " / " & counterCode

                                ' Walks down partner, warehouse, movement and row. At the first
                                ' missing level it creates that node and every node below it as
                                ' context, then attaches the detail to the newly created row.
                                If ResultsTreeView.Nodes(0).Nodes.Find(partnerKey, True).Length = 0 Then
                                    ResultsTreeView.Nodes(0).Nodes.Add(partnerKey, partnerText)
                                    partnerPos7 = ResultsTreeView.Nodes(0).Nodes.Count - 1
                                    ResultsTreeView.Nodes(0).Nodes(partnerPos7).Nodes.Add(warehouseKey, warehouseText)
                                    warehousePos7 = ResultsTreeView.Nodes(0).Nodes(partnerPos7).Nodes.Count - 1
                                    ResultsTreeView.Nodes(0).Nodes(partnerPos7).Nodes(warehousePos7).Nodes.Add(movementKey, movementText)
                                    movementPos5 = ResultsTreeView.Nodes(0).Nodes(partnerPos7).Nodes(warehousePos7).Nodes.Count - 1
                                    ResultsTreeView.Nodes(0).Nodes(partnerPos7).Nodes(warehousePos7).Nodes(movementPos5).Nodes.Add(rowKey, rowText)
                                    rowPos1 = ResultsTreeView.Nodes(0).Nodes(partnerPos7).Nodes(warehousePos7).Nodes(movementPos5).Nodes.Count - 1
                                    ResultsTreeView.Nodes(0).Nodes(partnerPos7).Nodes(warehousePos7).Nodes(movementPos5).Nodes(rowPos1).Nodes.Add(detailNode)
                                Else
                                    ' Partner present: continues the same check one level down,
                                    ' always using the last child at each depth as the current
                                    ' ancestor.
                                    partnerPos8 = ResultsTreeView.Nodes(0).Nodes.Count - 1
                                    If ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes.Find(warehouseKey, True).Length = 0 Then
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes.Add(warehouseKey, warehouseText)
                                        warehousePos8 = ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes.Count - 1
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos8).Nodes.Add(movementKey, movementText)
                                        movementPos6 = ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos8).Nodes.Count - 1
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos8).Nodes(movementPos6).Nodes.Add(rowKey, rowText)
                                        rowPos2 = ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos8).Nodes(movementPos6).Nodes.Count - 1
                                        ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos8).Nodes(movementPos6).Nodes(rowPos2).Nodes.Add(detailNode)
                                    Else
                                        warehousePos9 = ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes.Count - 1
                                        If ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes.Find(movementKey, True).Length = 0 Then
                                            ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes.Add(movementKey, movementText)
                                            movementPos7 = ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes.Count - 1
                                            ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes(movementPos7).Nodes.Add(rowKey, rowText)
                                            rowPos3 = ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes(movementPos7).Nodes.Count - 1
                                            ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes(movementPos7).Nodes(rowPos3).Nodes.Add(detailNode)
                                        Else
                                            ' Movement present: the detail goes under an existing
                                            ' row when one with this key is found, otherwise under
                                            ' a new row.
                                            movementPos8 = ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes.Count - 1
                                            If ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes(movementPos8).Nodes.Find(rowKey, True).Length = 0 Then
                                                ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes(movementPos8).Nodes.Add(rowKey, rowText)
                                                rowPos4 = ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes(movementPos8).Nodes.Count - 1
                                                ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes(movementPos8).Nodes(rowPos4).Nodes.Add(detailNode)
                                            Else
                                                ' The full chain exists; the detail joins the last
                                                ' row of the current movement.
                                                rowPos5 = ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes(movementPos8).Nodes.Count - 1
                                                ResultsTreeView.Nodes(0).Nodes(partnerPos8).Nodes(warehousePos9).Nodes(movementPos8).Nodes(rowPos5).Nodes.Add(detailNode)
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                        Next

                    Next

                Next

            Next

        Next

        ' The count is shown only while searching; with an empty search every node matches and the
        ' number is not reported.
        If SearchTextBox.Text <> String.Empty Then
            ResultLabel.Text = "Cliente/Fornitore (" + matchCount.ToString + ")"
        Else
            ResultLabel.Text = String.Empty
        End If

        ' When no partner subtree was produced, a single explanatory child is added so the root is
        ' never shown empty. The text upper-cases the search term when the checkbox is checked,
        ' matching how it was compared.
        If ResultsTreeView.Nodes(0).Nodes.Count = 0 Then
            If CaseSensitiveCheckBox.Checked Then
                ResultsTreeView.Nodes(0).Nodes.Add("Ricerca '" & UCase(SearchTextBox.Text) & "' non trovata!").ToolTipText = "Annulla filtro data per cercare tra i vecchi articoli che non hanno lo stesso codice di quelli nuovi"
            Else
                ResultsTreeView.Nodes(0).Nodes.Add("Ricerca '" & SearchTextBox.Text & "' non trovata!").ToolTipText = "Annulla filtro data per cercare tra i vecchi articoli che non hanno lo stesso codice di quelli nuovi"
            End If
        End If

        ' Expands every level so that matches at any depth are visible, then scrolls to and
        ' selects the root before showing the control again.
        ResultsTreeView.ExpandAll()

        ResultsTreeView.Nodes(0).EnsureVisible()
        ResultsTreeView.SelectedNode = ResultsTreeView.Nodes(0)
        ResultsTreeView.Focus()

        ResultsTreeView.Visible = True

    End Sub

End Class
