' Fills and searches the Ok tree view from the article catalogue XML in Me.Document. PopulateTree
' takes a dash-separated code and picks the catalogue level from how many segments the code has.
' It then adds that level's descendants under a given parent node: intermediate entries become
' plain nodes keyed by their code, and leaf entries get a tooltip with unit of measure and list
' price. The search handlers reset background colours, highlight the non-root nodes whose text
' contains the search text, keep the Name of the first match in _currentPath and then select a
' node with that key. The other handlers collapse, expand or rebuild the tree, resize it with the
' form, and decrypt an XML document in place with an RSA key.
Imports System.Xml

Partial Public NotInheritable Class ConfigurationForm
    Inherits Form

    ''' <summary>
    ''' Builds children under NodoPadre with XPath queries on Me.Document. StrTv13 chooses the
    ''' depth, and the whole unchanged string is also the CODICE attribute value the queries match.
    ''' Ok is hidden before any node is added and shown again only at the end, so an exception
    ''' thrown partway leaves it hidden.
    ''' </summary>
    Public Sub PopulateTree(ByVal StrTv13 As String, ByVal NodoPadre As TreeNode)
        Ok.Visible = False
        Dim Riga, Codice As String
        Dim Nav As System.Xml.XPath.XPathNavigator
        Nav = Me.Document.CreateNavigator()
        Dim nodeA, nodeB, nodeC, NodeD, NodeE As System.Xml.XPath.XPathNodeIterator
        Dim CodiceA, DescrizioneA, CodiceB, DescrizioneB, CodiceC, DescrizioneC, CodiceD, DescrizioneD, CodiceB2, DescrizioneB2, CodiceC2, DescrizioneC2 As String
        ' Splitting on "-" counts the segments, which picks the element that StrTv13 is matched
        ' against: "10" gives 1 (a Gruppo), "10-02" gives 2 (a Sottocategoria), "10-02-07" gives 3
        ' (a Tipologia), and four segments give a SottoTipologia.
        Dim UserCount As Integer = Split(StrTv13, "-").Count
        Select Case UserCount
            Case 1
                Codice = "@1"
            Case 2
                Codice = "@1-2"
            Case 3
                Codice = "@1-2-3"
            Case 4
                Codice = "@1-2-3-4"
            Case 5
                Codice = "@1-2-3-4-5"
            ' Five segments get a label of their own and six or more get an empty one, but no
            ' branch below handles either, so both fall to the final Case Else and add nothing.
            Case Else
                Codice = String.Empty
        End Select

        Select Case Codice
            Case "@1"
                ' Each Categoria of the group is only read for its code. The category itself gets
                ' no node, and its subcategories go straight under NodoPadre.
                Riga = "/GruppoArticoli/Gruppo[@CODICE='" & StrTv13 & "']/Categoria"
                nodeA = Nav.Select(Riga)
                Dim i As Integer
                For i = 0 To nodeA.Count - 1
                    nodeA.MoveNext()
                    ' Inside each matched element the fields are read by sibling order: the first
                    ' child element is the code and the next is its description. Leaf entries
                    ' continue with the list price and then the unit of measure.
                    nodeA.Current.MoveToChild(XPath.XPathNodeType.Element)
                    CodiceA = nodeA.Current.Value
                    nodeA.Current.MoveToNext()
                    DescrizioneA = nodeA.Current.Value
                    DescrizioneA = CodiceA & " - " & DescrizioneA

                    ' This query filters by category code only, not by group, so it matches
                    ' categories with this code under any Gruppo.
                    Riga = "/GruppoArticoli/Gruppo/Categoria[@CODICE='" & CodiceA & "']/Sottocategoria"
                    nodeB = Nav.Select(Riga)
                    Dim y As Integer
                    ' The bounds are computed once when the loop starts, so nodes added inside it
                    ' do not move them. If earlier categories already put 3 nodes under NodoPadre
                    ' and this one has 2 subcategories, y runs from 3 to 4, the indexes those two
                    ' new nodes receive.
                    For y = NodoPadre.Nodes.Count To NodoPadre.Nodes.Count + nodeB.Count - 1
                        nodeB.MoveNext()
                        nodeB.Current.MoveToChild(XPath.XPathNodeType.Element)
                        CodiceB = nodeB.Current.Value
                        nodeB.Current.MoveToNext()
                        DescrizioneB = nodeB.Current.Value
                        DescrizioneB = CodiceB & " - " & DescrizioneB
                        NodoPadre.Nodes.Add(CodiceB, DescrizioneB)
                        'Livello 3 Tipologia
                        Riga = "/GruppoArticoli/Gruppo/Categoria[@CODICE='" & CodiceA & "']/Sottocategoria[@CODICE='" & CodiceB & "']/Tipologia"
                        ' Each Tipologia of this subcategory adds exactly one child to Nodes(y),
                        ' either a branch or a leaf, which is what lets x index it further down.
                        nodeC = Nav.Select(Riga)
                        Dim x As Integer
                        For x = 0 To nodeC.Count - 1
                            nodeC.MoveNext()
                            nodeC.Current.MoveToChild(XPath.XPathNodeType.Element)
                            CodiceC = nodeC.Current.Value
                            nodeC.Current.MoveToNext()
                            DescrizioneC = nodeC.Current.Value

                            Riga = "/GruppoArticoli/Gruppo/Categoria[@CODICE='" & CodiceA & "']/Sottocategoria[@CODICE='" & CodiceB & "']/Tipologia[@CODICE='" & CodiceC & "']/Tipologia"
                            ' If the query throws, for instance when a code holds an apostrophe
                            ' that ends the quoted literal early, the result of
                            ' /GruppoArticoli/Totale is used instead, and its count decides
                            ' whether the entry is treated as a branch.
                            Try
                                NodeD = Nav.Select(Riga)
                            Catch
                                NodeD = Nav.Select("/GruppoArticoli/Totale")
                            End Try

                            ' A Tipologia with nested Tipologia children becomes a branch; one
                            ' without them becomes a leaf in the Else part below.
                            If NodeD.Count > 0 Then
                                DescrizioneC = CodiceC & " - " & DescrizioneC
                                ' The child nodes are reached by position: Nodes(y), Nodes(x) and
                                ' Nodes(pippo) equal the loop counters, because each iteration adds
                                ' exactly one node at each level and y starts after the nodes that
                                ' the earlier categories added to NodoPadre.
                                NodoPadre.Nodes(y).Nodes.Add(CodiceC, DescrizioneC)

                                Dim pippo As Integer
                                ' Each nested Tipologia adds one node under the Tipologia branch
                                ' just added, so pippo is its index there.
                                For pippo = 0 To NodeD.Count - 1

                                    NodeD.MoveNext()
                                    NodeD.Current.MoveToChild(XPath.XPathNodeType.Element)
                                    CodiceD = NodeD.Current.Value
                                    NodeD.Current.MoveToNext()
                                    DescrizioneD = NodeD.Current.Value

                                    Riga = "/GruppoArticoli/Gruppo/Categoria[@CODICE='" & CodiceA & "']/Sottocategoria[@CODICE='" & CodiceB & "']/Tipologia[@CODICE='" & CodiceC & "']/Tipologia[@CODICE='" & CodiceD & "']/Tipologia"
                                    Try
                                        NodeE = Nav.Select(Riga)
                                    Catch
                                        NodeE = Nav.Select("/GruppoArticoli/Totale")
                                    End Try

                                    ' A nested Tipologia that has Tipologia children of its own
                                    ' becomes a branch holding article leaves; otherwise it is
                                    ' itself a leaf.
                                    If NodeE.Count > 0 Then
                                        DescrizioneD = CodiceD & " - " & DescrizioneD
                                        NodoPadre.Nodes(y).Nodes(x).Nodes.Add(CodiceD, DescrizioneD)

                                        '   Articoli e sottoarticoli
                                        Dim pp As Integer
                                        For pp = 0 To NodeE.Count - 1
                                            NodeE.MoveNext()
                                            NodeE.Current.MoveToChild(XPath.XPathNodeType.Element)
                                            CodiceB2 = NodeE.Current.Value

                                            NodeE.Current.MoveToNext()
                                            DescrizioneB2 = NodeE.Current.Value

                                            NodeE.Current.MoveToNext()
                                            CodiceC2 = NodeE.Current.Value

                                            NodeE.Current.MoveToNext()
                                            DescrizioneC2 = NodeE.Current.Value

                                            DescrizioneB2 = CodiceB2 & " - " & DescrizioneB2
                                            ' The tooltip has two lines separated by a carriage
                                            ' return: the fourth child element as unit of measure
                                            ' and the third as list price. ShowNodeToolTips must
                                            ' be on for the tree to display node tooltips at all.
                                            NodoPadre.Nodes(y).Nodes(x).Nodes(pippo).Nodes.Add(CodiceB2, DescrizioneB2).ToolTipText = "Unità di misura: " & DescrizioneC2 & Chr(13) & "Prezzo di listino: " & CodiceC2
                                            Ok.ShowNodeToolTips = True
                                        Next pp
                                    Else
                                        ' In the leaf case the navigator still sits on the
                                        ' description element, so two more sibling moves reach the
                                        ' price and then the unit.
                                        NodeD.Current.MoveToNext()
                                        CodiceC2 = NodeD.Current.Value
                                        NodeD.Current.MoveToNext()
                                        DescrizioneC2 = NodeD.Current.Value
                                        DescrizioneD = CodiceD & " - " & DescrizioneD
                                        NodoPadre.Nodes(y).Nodes(x).Nodes.Add(CodiceD, DescrizioneD).ToolTipText = "Unità di misura: " & DescrizioneC2 & Chr(13) & "Prezzo di listino: " & CodiceC2
                                        Ok.ShowNodeToolTips = True
                                    End If
                                Next pippo
                            Else
                                ' The same leaf reading one level higher: the Tipologia becomes a
                                ' leaf directly under the subcategory node.
                                nodeC.Current.MoveToNext()
                                CodiceC2 = nodeC.Current.Value
                                nodeC.Current.MoveToNext()
                                DescrizioneC2 = nodeC.Current.Value
                                DescrizioneC = CodiceC & " - " & DescrizioneC
                                NodoPadre.Nodes(y).Nodes.Add(CodiceC, DescrizioneC).ToolTipText = "Unità di misura: " & DescrizioneC2 & Chr(13) & "Prezzo di listino: " & CodiceC2
                                Ok.ShowNodeToolTips = True
                            End If
                        Next x
                    Next y
                Next i

            Case "@1-2"
                ' For a two-segment code, the Tipologia entries of the matching Sottocategoria
                ' become the top nodes under NodoPadre.
                Riga = "/GruppoArticoli/Gruppo/Categoria/Sottocategoria[@CODICE='" & StrTv13 & "']/Tipologia"
                nodeA = Nav.Select(Riga)
                Dim i As Integer
                For i = 0 To nodeA.Count - 1
                    nodeA.MoveNext()
                    nodeA.Current.MoveToChild(XPath.XPathNodeType.Element)
                    CodiceA = nodeA.Current.Value
                    nodeA.Current.MoveToNext()
                    DescrizioneA = nodeA.Current.Value

                    Riga = "/GruppoArticoli/Gruppo/Categoria/Sottocategoria[@CODICE='" & StrTv13 & "']/Tipologia[@CODICE='" & CodiceA & "']/Tipologia"
                    Try
                        nodeB = Nav.Select(Riga)
                    Catch
                        nodeB = Nav.Select("/GruppoArticoli/Totale")
                    End Try

                    If nodeB.Count > 0 Then
                        DescrizioneA = CodiceA & " - " & DescrizioneA
                        NodoPadre.Nodes.Add(CodiceA, DescrizioneA)

                        Dim x As Integer
                        For x = 0 To nodeB.Count - 1
                            nodeB.MoveNext()
                            nodeB.Current.MoveToChild(XPath.XPathNodeType.Element)
                            CodiceB = nodeB.Current.Value
                            nodeB.Current.MoveToNext()
                            DescrizioneB = nodeB.Current.Value

                            Riga = "/GruppoArticoli/Gruppo/Categoria/Sottocategoria[@CODICE='" & StrTv13 & "']/Tipologia[@CODICE='" & CodiceA & "']/Tipologia[@CODICE='" & CodiceB & "']/Tipologia"
                            Try
                                nodeC = Nav.Select(Riga)
                            Catch
                                nodeC = Nav.Select("/GruppoArticoli/Totale")
                            End Try

                            If nodeC.Count > 0 Then
                                DescrizioneB = CodiceB & " - " & DescrizioneB
                                ' Nodes(i) and later Nodes(i).Nodes(x) match the loop counters
                                ' only when NodoPadre has no children before the call, because
                                ' each i adds exactly one node, counting from zero.
                                NodoPadre.Nodes(i).Nodes.Add(CodiceB, DescrizioneB)

                                '   Articoli e sottoarticoli
                                Dim pp As Integer
                                For pp = 0 To nodeC.Count - 1
                                    nodeC.MoveNext()
                                    nodeC.Current.MoveToChild(XPath.XPathNodeType.Element)
                                    CodiceB2 = nodeC.Current.Value

                                    nodeC.Current.MoveToNext()
                                    DescrizioneB2 = nodeC.Current.Value

                                    nodeC.Current.MoveToNext()
                                    CodiceC2 = nodeC.Current.Value

                                    nodeC.Current.MoveToNext()
                                    DescrizioneC2 = nodeC.Current.Value

                                    DescrizioneB2 = CodiceB2 & " - " & DescrizioneB2
                                    ' x is the index of the branch added just above for this
                                    ' nested Tipologia under Nodes(i).
                                    NodoPadre.Nodes(i).Nodes(x).Nodes.Add(CodiceB2, DescrizioneB2).ToolTipText = "Unità di misura: " & DescrizioneC2 & Chr(13) & "Prezzo di listino: " & CodiceC2
                                    Ok.ShowNodeToolTips = True
                                Next pp
                            Else
                                nodeB.Current.MoveToNext()
                                CodiceC2 = nodeB.Current.Value
                                nodeB.Current.MoveToNext()
                                DescrizioneC2 = nodeB.Current.Value
                                DescrizioneB = CodiceB & " - " & DescrizioneB
                                NodoPadre.Nodes(i).Nodes.Add(CodiceB, DescrizioneB).ToolTipText = "Unità di misura: " & DescrizioneC2 & Chr(13) & "Prezzo di listino: " & CodiceC2
                                Ok.ShowNodeToolTips = True
                            End If
                        Next x
                    Else
                        ' Without nested Tipologia the entry becomes a leaf of NodoPadre itself.
                        nodeA.Current.MoveToNext()
                        CodiceC2 = nodeA.Current.Value
                        nodeA.Current.MoveToNext()
                        DescrizioneC2 = nodeA.Current.Value
                        DescrizioneA = CodiceA & " - " & DescrizioneA
                        NodoPadre.Nodes.Add(CodiceA, DescrizioneA).ToolTipText = "Unità di misura: " & DescrizioneC2 & Chr(13) & "Prezzo di listino: " & CodiceC2
                        Ok.ShowNodeToolTips = True
                    End If
                Next i

            Case "@1-2-3"
                ' For a three-segment code, nested Tipologia that have their own Tipologia
                ' children become branches with article leaves, and the rest become leaves.
                Riga = "/GruppoArticoli/Gruppo/Categoria/Sottocategoria/Tipologia[@CODICE='" & StrTv13 & "']/Tipologia"
                Try
                    nodeA = Nav.Select(Riga)
                Catch
                    nodeA = Nav.Select("/GruppoArticoli/Totale")
                End Try

                Dim i As Integer
                For i = 0 To nodeA.Count - 1
                    nodeA.MoveNext()
                    nodeA.Current.MoveToChild(XPath.XPathNodeType.Element)
                    CodiceA = nodeA.Current.Value
                    nodeA.Current.MoveToNext()
                    DescrizioneA = nodeA.Current.Value

                    Riga = "/GruppoArticoli/Gruppo/Categoria/Sottocategoria/Tipologia[@CODICE='" & StrTv13 & "']/Tipologia[@CODICE='" & CodiceA & "']/Tipologia"
                    Try
                        nodeB = Nav.Select(Riga)
                    Catch
                        nodeB = Nav.Select("/GruppoArticoli/Totale")
                    End Try

                    If nodeB.Count > 0 Then
                        DescrizioneA = CodiceA & " - " & DescrizioneA
                        NodoPadre.Nodes.Add(CodiceA, DescrizioneA)

                        '   Articoli e sottoarticoli
                        Dim x As Integer
                        For x = 0 To nodeB.Count - 1
                            nodeB.MoveNext()
                            nodeB.Current.MoveToChild(XPath.XPathNodeType.Element)
                            CodiceB2 = nodeB.Current.Value

                            nodeB.Current.MoveToNext()
                            DescrizioneB2 = nodeB.Current.Value

                            nodeB.Current.MoveToNext()
                            CodiceC2 = nodeB.Current.Value

                            nodeB.Current.MoveToNext()
                            DescrizioneC2 = nodeB.Current.Value

                            DescrizioneB2 = CodiceB2 & " - " & DescrizioneB2
                            ' Article leaves go under Nodes(i), the branch added in this same
                            ' iteration, which again needs NodoPadre to start empty.
                            NodoPadre.Nodes(i).Nodes.Add(CodiceB2, DescrizioneB2).ToolTipText = "Unità di misura: " & DescrizioneC2 & Chr(13) & "Prezzo di listino: " & CodiceC2
                            Ok.ShowNodeToolTips = True
                        Next x
                    Else
                        nodeA.Current.MoveToNext()
                        CodiceC2 = nodeA.Current.Value
                        nodeA.Current.MoveToNext()
                        DescrizioneC2 = nodeA.Current.Value
                        DescrizioneA = CodiceA & " - " & DescrizioneA
                        NodoPadre.Nodes.Add(CodiceA, DescrizioneA).ToolTipText = "Unità di misura: " & DescrizioneC2 & Chr(13) & "Prezzo di listino: " & CodiceC2
                        Ok.ShowNodeToolTips = True
                    End If
                Next i

            Case "@1-2-3-4"
                'Livello 4 sottotipologia
                Riga = "/GruppoArticoli/Gruppo/Categoria/Sottocategoria/Tipologia/SottoTipologia[@CODICE='" & StrTv13 & "']/Tipologia"
                ' Every Tipologia under the matching SottoTipologia becomes a leaf directly under
                ' NodoPadre, and no deeper lookup is made.
                Try
                    nodeA = Nav.Select(Riga)
                Catch
                    nodeA = Nav.Select("/GruppoArticoli/Totale")
                End Try

                Dim i As Integer
                For i = 0 To nodeA.Count - 1
                    nodeA.MoveNext()
                    nodeA.Current.MoveToChild(XPath.XPathNodeType.Element)
                    CodiceB2 = nodeA.Current.Value

                    nodeA.Current.MoveToNext()
                    DescrizioneB2 = nodeA.Current.Value

                    nodeA.Current.MoveToNext()
                    CodiceC2 = nodeA.Current.Value

                    nodeA.Current.MoveToNext()
                    DescrizioneC2 = nodeA.Current.Value

                    DescrizioneB2 = CodiceB2 & " - " & DescrizioneB2
                    NodoPadre.Nodes.Add(CodiceB2, DescrizioneB2).ToolTipText = "Unità di misura: " & DescrizioneC2 & Chr(13) & "Prezzo di listino: " & CodiceC2
                    Ok.ShowNodeToolTips = True
                Next i

            Case Else
                ' Only the query text is assigned; no query runs and no node is added.
                Riga = "/GruppoArticoli/Gruppo[@CODICE='" & StrTv13 & "']/Categoria/Sottocategoria/Tipologia/SottoTipologia"
        End Select
        Ok.Visible = True
    End Sub

    ''' <summary>
    ''' Needs at least one root node, since the first root is selected before the search starts. Old
    ''' highlights are cleared first so only the new matches stay yellow.
    ''' </summary>
    Private Sub OnSearchClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Ok.Visible = False
        Ok.SelectedNode = Ok.Nodes(0)
        ResetNodeColors()
        BeginSearch()

        If Not _currentPath Is Nothing Then
            Dim NodeCercato() As TreeNode

            ' Find with True searches all levels for nodes whose Name equals the stored key. When
            ' several nodes share that code, the first node returned is selected, which need not
            ' be the one whose text matched.
            NodeCercato = Ok.Nodes.Find(_currentPath, True)

            Ok.SelectedNode = NodeCercato(0)
        Else
            MsgBox("Attenzione non ho trovato il testo che cerchi!", , "Renvetro")
        End If
        Ok.Visible = True
    End Sub

    ''' <summary>
    ''' Only descendants of root nodes are reset and root nodes keep their colour, which matches the
    ''' search, since it never tests root nodes either.
    ''' </summary>
    Private Sub ResetNodeColors()
        Dim nodes As TreeNodeCollection = Ok.Nodes
        For Each node As TreeNode In nodes
            Me.ResetNodeColor(node)
        Next node
    End Sub

    Private Sub ResetNodeColor(ByVal node As TreeNode)
        ' Set each node to the default color.
        For Each node2 As TreeNode In node.Nodes
            node2.BackColor = Color.White

            ' Recurse.
            Me.ResetNodeColor(node2)
        Next node2
    End Sub

    Private Sub BeginSearch()
        Dim nodes As TreeNodeCollection = Ok.Nodes
        ' Examine and act on each node. The key of an earlier search's first match is dropped, so
        ' a search that finds nothing says so.
        _currentPath = Nothing
        _awaitingFirstMatch = True
        For Each node As TreeNode In nodes
            ' Recurse to handle child nodes.
            Me.HighlightMatchingNodes(node)
        Next node
    End Sub

    ''' <summary>
    ''' The walk is depth-first with each parent before its children, so _currentPath receives the
    ''' first match in that order.
    ''' </summary>
    Private Sub HighlightMatchingNodes(ByVal node As TreeNode)
        ' Examine and act on each node.
        For Each node2 As TreeNode In node.Nodes
            If SearchCheck.Checked Then
                ' With SearchCheck ticked, the node text is left as it is and only the search text
                ' is uppercased, so a match needs the text to be in uppercase already. Unticked,
                ' both sides are uppercased for a case-insensitive match. InStr returns a 1-based
                ' position or 0, and any nonzero value counts as True. An empty search box returns
                ' 1, so every node is highlighted.
                If InStr(node2.Text, UCase(SearchTextBox.Text)) Then
                    If _awaitingFirstMatch = True Then
                        _awaitingFirstMatch = False
                        _currentPath = node2.Name
                    End If
                    node2.BackColor = Color.Yellow
                End If
            Else
                If InStr(UCase(node2.Text), UCase(SearchTextBox.Text)) Then
                    If _awaitingFirstMatch = True Then
                        _awaitingFirstMatch = False
                        _currentPath = node2.Name
                    End If
                    node2.BackColor = Color.Yellow
                End If
            End If
            ' Recurse to handle child nodes.
            Me.HighlightMatchingNodes(node2)

        Next
        ' This runs at the end of every recursive call, once per node visited, so the tree ends
        ' fully expanded and every highlighted node can be seen.
        Me.Ok.ExpandAll()
    End Sub

    Private Sub OnFormActivated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Brings the form to the front and gives it focus once it is first shown.
        Me.Activate()
    End Sub

    Private Sub OnFilterChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        TreeResize()
    End Sub

    ''' <summary>
    ''' Decrypts the encrypted elements of doc in place, so the caller's document holds the
    ''' plaintext afterwards. The RSA key is registered under keyName, so it is used for the
    ''' encrypted keys that name keyName.
    ''' </summary>
    Public Sub DecryptXmlDocument(ByVal doc As System.Xml.XmlDocument, ByVal key As System.Security.Cryptography.RSA, ByVal keyName As String)
        ' Check the arguments. 
        If doc Is Nothing Then
            Throw New ArgumentNullException("doc")
        End If
        If key Is Nothing Then
            Throw New ArgumentNullException("key")
        End If
        If keyName Is Nothing Then
            Throw New ArgumentNullException("keyName")
        End If

        ' Create a new EncryptedXml object. 
        Dim exml As New System.Security.Cryptography.Xml.EncryptedXml(doc)
        ' Add the key to the 
        ' EncryptedXml object. 
        exml.AddKeyNameMapping(keyName, key)

        ' Decrypt the XML document. 
        exml.DecryptDocument()
    End Sub

    Private Sub OnCollapseAllClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DNo.Click
        'Disabilita il diseno per l'ottimizzazione del refresh
        Ok.Visible = False
        ' Every node of the tree is collapsed, leaving only the root nodes visible.
        Ok.CollapseAll()
        'riabilita il diseno
        Ok.Visible = True
    End Sub

    Private Sub OnExpandAllClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optionsButton.Click
        'Disabilita il diseno per l'ottimizzazione del refresh
        Ok.Visible = False
        Ok.ExpandAll()
        ' Scrolls back to the first root after the expansion; this needs at least one root node.
        Ok.Nodes(0).EnsureVisible()
        Ok.SelectedNode = Ok.Nodes(0)
        'riabilita il diseno
        Ok.Visible = True
    End Sub

    ''' <summary>
    ''' Clears the details text. The tree is rebuilt with the parameterless PopulateTree only when
    ''' the first root has children and the search text has at least two characters; otherwise it is
    ''' left unchanged. Ok.Nodes(0) needs at least one root node.
    ''' </summary>
    Private Sub OnClearSearchClick(ByVal sender As Object, ByVal e As System.EventArgs)
        DetailsTextBox.Text = String.Empty
        If Ok.Nodes(0).Nodes.Count > 0 AndAlso SearchTextBox.Text.Length > 1 Then
            PopulateTree()
        End If
    End Sub
End Class
