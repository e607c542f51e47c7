' Loads an XML document, optionally runs it through DecryptXmlDocument with an RSA key read from a
' second XML document, and fills ElementsTreeView with a hierarchy built from it. With True, the
' method reads a fixed location and builds the tree from flat records whose keys carry their
' parent's path. With False, it reads _lastFilePath and builds up to five levels below the root by
' running a new XPath query for each node it finds. In both cases the XmlDocument is copied
' through a MemoryStream into the read-only XPathDocument kept in Document, and all queries run
' against that. The False path also collects codes into GroupComboBox, and any exception reaching
' the outer handler shows a message and is written to two logs.
Imports System.Xml
Imports System.Xml.XPath
Imports System.Security.Cryptography
Imports System.IO

Partial Public NotInheritable Class ConfigurationForm
    Inherits Form

    ''' <summary>
    ''' e selects both the source and the expected layout, and each call clears and rebuilds
    ''' ElementsTreeView from scratch.
    ''' </summary>
    Public Sub DecryptElements(ByVal e As Boolean)
        Dim navigator As XPathNavigator, nodes As XPathNodeIterator, itemNodes As XPathNodeIterator, groupNodes As XPathNodeIterator, subNodes As XPathNodeIterator, detailNodes As XPathNodeIterator
        ' xp holds either a built XPath expression or a node's display text. In the True branch,
        ' xp0 is the key of the last record that was not a sub-entry and xp1 is its parent key; in
        ' the False branch, xp0 is a group label.
        Dim xp, xp0, xp1 As String
        Dim i, ib As Integer
        Dim val As String
        Dim waid As String
        Dim chiave, chiaveDesc As String
        ' In the False branch, d1 is the group code, d2 and d3 are the item code and text, and d4
        ' and d5 are the sub-entry code and text; d4 is overwritten again at the detail level.
        Dim d1, d2, d3, d4, d5 As String
        Try
            Dim xd1 As XmlDocument = New XmlDocument()
            Try
                xd1.PreserveWhitespace = True
                ' With no resolver, external DTDs and entities referenced by the file are not
                ' fetched during Load.
                xd1.XmlResolver = Nothing
                If e = True Then
                    xd1.Load(StringDecoder.Decode(-413560402))
                Else
                    xd1.Load(_lastFilePath)
                End If
            Catch exc As Exception
                ' A load failure is only printed here and does not stop the method, so the
                ' following steps run against whatever xd1 holds.
                Console.WriteLine(exc.Message)
            End Try

            If (e) Then
                Dim Key As New RSACryptoServiceProvider()
                Dim xmlDoc As XmlDocument = New XmlDocument()

                Try
                    xmlDoc.PreserveWhitespace = True
                    xmlDoc.XmlResolver = Nothing
                    xmlDoc.Load(StringDecoder.Decode(-413560371))
                Catch exc As Exception
                    ' As above, a failure is only printed, and the key parse below, which
                    ' rethrows, decides whether the method goes on.
                    Console.WriteLine(exc.Message)
                End Try

                Dim xmlKey As String = xmlDoc.OuterXml.ToString()
                ' FromXmlString throws on a malformed key document. That error, like a decryption
                ' error, is passed on to the outer handler after the key is cleared.
                Try
                    Key.FromXmlString(xmlKey)
                    DecryptXmlDocument(xd1, Key, StringDecoder.Decode(-413580095))
                Catch exc As Exception
                    Console.WriteLine(exc.Message)
                    Throw
                Finally
                    ' Clear runs on success and failure alike, releasing the RSA key once
                    ' decryption no longer needs it.
                    Key.Clear()
                End Try

            End If

            ' Saving to memory and rewinding to position 0 lets the XPathDocument read the
            ' document, in the state the decryption step left it, from its first byte; without the
            ' rewind, reading would start at the end of the stream.
            Dim ms1 As New MemoryStream()
            xd1.Save(ms1)
            ms1.Flush()
            ms1.Position = 0

            ' Document is replaced on every call, so every Select below, including the per-level
            ' queries of the False branch, runs against this snapshot rather than xd1.
            Document = New XPathDocument(ms1)
            navigator = Document.CreateNavigator()
            If e = True Then
                nodes = navigator.Select(StringDecoder.Decode(-413560333))
            Else
                nodes = navigator.Select(StringDecoder.Decode(-413533894))
            End If

            ' The tree restarts with a single root whose text is read late-bound from a property
            ' of the selected SourceComboBox item, and every other node is added beneath Nodes(0).
            ElementsTreeView.Nodes.Clear()
            ElementsTreeView.Nodes.Add(StringDecoder.Decode(-413539791), CallByName(SourceComboBox.SelectedItem, StringDecoder.Decode(-413578911), CallType.Get).ToString)
            ' These hold the last values seen and carry over between records; xp0 in particular
            ' links a sub-entry to the record processed before it.
            xp0 = String.Empty
            waid = String.Empty
            val = String.Empty
            chiave = String.Empty
            chiaveDesc = String.Empty
            xp1 = String.Empty
            If e = True Then
                i = 0
                ' Count is taken without moving the iterator, so the loop makes exactly Count
                ' MoveNext calls, one per record.
                While (i <= nodes.Count - 1)
                    nodes.MoveNext()
                    ' Each record is read by position: the first child element is stepped over and
                    ' the second decides the case, while later siblings are checked by name and a
                    ' field whose name does not match is left empty.
                    nodes.Current.MoveToChild(XPathNodeType.Element)
                    nodes.Current.MoveToNext()
                    ' A record whose second child has this name is a sub-entry of the preceding
                    ' normal record. It is placed under the node keyed xp0, with its own key being
                    ' xp0, the separator and waid.
                    If nodes.Current.Name = StringDecoder.Decode(-413535817) Then
                        waid = nodes.Current.InnerXml
                        ' Find searches the root's whole subtree for key xp0, and fv(0) takes the
                        ' first match. If no earlier record created that key, fv is empty and
                        ' fv(0) throws into the outer handler.
                        Dim fv() As TreeNode = ElementsTreeView.Nodes(0).Nodes.Find(xp0, True)
                        nodes.Current.MoveToNext()
                        If nodes.Current.Name = StringDecoder.Decode(-413593750) Then
                            val = nodes.Current.InnerXml
                        Else
                            val = String.Empty
                        End If
                        nodes.Current.MoveToNext()
                        If nodes.Current.Name = StringDecoder.Decode(-413535835) Then
                            chiave = nodes.Current.InnerXml
                        Else
                            chiave = String.Empty
                        End If
                        nodes.Current.MoveToNext()
                        If nodes.Current.Name = StringDecoder.Decode(-413535826) Then
                            chiaveDesc = nodes.Current.InnerXml
                        Else
                            chiaveDesc = String.Empty
                        End If
                        ' Every node text below the root is a code and a value joined by this same
                        ' decoded string.
                        xp = waid + StringDecoder.Decode(-413561447) + val
                        'riepilogo
                        Dim oNode As System.Windows.Forms.TreeNode = fv(0).Nodes.Add(xp0 + StringDecoder.Decode(-413575971) + waid, xp)
                        ' The tooltip shows chiaveDesc and chiave between fixed decoded strings;
                        ' setting ShowNodeToolTips is what makes the control display it.
                        oNode.ToolTipText = StringDecoder.Decode(-413534118) + chiaveDesc + StringDecoder.Decode(-413534094) + chiave
                        ElementsTreeView.ShowNodeToolTips = True
                    Else
                        ' For any other record, xp0 is a full key whose parts are joined by the
                        ' separator used in Split below, and its parent is the node whose key is
                        ' that path minus its last part.
                        xp0 = nodes.Current.InnerXml
                        nodes.Current.MoveToNext()
                        If nodes.Current.Name = StringDecoder.Decode(-413593750) Then
                            val = nodes.Current.InnerXml
                        Else
                            val = String.Empty
                        End If
                        nodes.Current.MoveToNext()
                        If nodes.Current.Name = StringDecoder.Decode(-413535835) Then
                            chiave = nodes.Current.InnerXml
                        Else
                            chiave = String.Empty
                        End If
                        nodes.Current.MoveToNext()
                        If nodes.Current.Name = StringDecoder.Decode(-413535826) Then
                            chiaveDesc = nodes.Current.InnerXml
                        Else
                            chiaveDesc = String.Empty
                        End If
                        xp = xp0 + StringDecoder.Decode(-413561447) + val
                        ' Example: for a key made of parts A, B and C, ia is 3, and the loop
                        ' appends A, then B, and exits when ib reaches 3, so xp1 is A and B
                        ' joined, the parent's key. A key without the separator gives ia 1 and
                        ' goes straight under the root.
                        Dim ia As Integer = Split(xp0, StringDecoder.Decode(-413575971)).Count
                        If ia >= 2 Then
                            xp1 = String.Empty
                            ib = 0
                            For Each zz As String In Split(xp0, StringDecoder.Decode(-413575971))
                                ib = ib + 1
                                If ib >= ia Then
                                    Exit For
                                End If
                                If xp1 = String.Empty Then
                                    xp1 = zz
                                Else
                                    xp1 = xp1 + StringDecoder.Decode(-413575971) + zz
                                End If
                            Next
                            Dim fv() As TreeNode = ElementsTreeView.Nodes(0).Nodes.Find(xp1, True)
                            ' When a parent with key xp1 exists anywhere in the tree the entry
                            ' becomes its child; otherwise the entry is placed directly under the
                            ' root.
                            If fv.Length > 0 Then
                                'inserisci il record uno sotto l'altro(usato per ricerca)
                                If chiaveDesc <> String.Empty Then
                                    Dim oNode As System.Windows.Forms.TreeNode = fv(0).Nodes.Add(xp0, xp)
                                    oNode.ToolTipText = StringDecoder.Decode(-413534118) + chiaveDesc + StringDecoder.Decode(-413534094) + chiave
                                    ElementsTreeView.ShowNodeToolTips = True
                                Else
                                    fv(0).Nodes.Add(xp0, xp)
                                End If

                            Else
                                ElementsTreeView.Nodes(0).Nodes.Add(xp0, xp)
                            End If
                        Else
                            ElementsTreeView.Nodes(0).Nodes.Add(xp0, xp)
                        End If
                    End If
                    i += 1
                End While
            Else
                ' list feeds GroupComboBox. Its first entry has an empty key, and each code found
                ' at the first two levels is added with itself as the shown text.
                Dim list As New Dictionary(Of String, String)
                list.Add(String.Empty, StringDecoder.Decode(-413533860))
                Dim cifra As String
                i = 0
                While nodes.MoveNext()
                    ' i advances only for a node with children. Nodes(i) below relies on the
                    ' i-th child of the root being the one added in this step, and the same holds
                    ' for ii, is1 and is2 at the deeper levels.
                    If nodes.Current.HasChildren Then
                        nodes.Current.MoveToChild(XPathNodeType.Element)
                        ' cifra, the first child's value, is both the top-level node key and the
                        ' prefix of every XPath expression built for the levels beneath it.
                        cifra = nodes.Current.Value
                        ' Dictionary.Add throws on a duplicate key and the empty Catch discards
                        ' that, so each code appears once, keeping its first occurrence; the same
                        ' holds for d1 below.
                        Try
                            list.Add(cifra, cifra)
                        Catch
                        End Try
                        nodes.Current.MoveToNext()
                        val = nodes.Current.Value
                        val = cifra + StringDecoder.Decode(-413561447) + val
                        'gruppo+lav o art
                        ElementsTreeView.Nodes(0).Nodes.Add(cifra, val)

                        'elenco dei gruppi interni
                        xp = StringDecoder.Decode(-413533888) + cifra + StringDecoder.Decode(-413533847)
                        ' cifra is concatenated into the expression, so only groups under the
                        ' current top-level entry are returned.
                        groupNodes = navigator.Select(xp)
                        Dim ii As Integer = 0
                        Dim ia As Integer = groupNodes.Count - 1
                        While (ii <= ia)
                            groupNodes.MoveNext()
                            groupNodes.Current.MoveToChild(XPathNodeType.Element)
                            d1 = groupNodes.Current.Value
                            Try
                                list.Add(d1, d1)
                            Catch

                            End Try
                            groupNodes.Current.MoveToNext()
                            xp0 = groupNodes.Current.Value
                            ' The group node goes under Nodes(i), the top-level node added in this
                            ' same pass.
                            xp0 = d1 + StringDecoder.Decode(-413561447) + xp0
                            'gruppo+lav o art
                            ElementsTreeView.Nodes(0).Nodes(i).Nodes.Add(d1, xp0)

                            'elenco dei lavori/articoli
                            xp = StringDecoder.Decode(-413533888) + cifra + StringDecoder.Decode(-413534056) + d1 + StringDecoder.Decode(-413534017)
                            ' Including both cifra and d1 in the expression narrows the items to
                            ' the current group.
                            itemNodes = navigator.Select(xp)
                            Dim is1 As Integer = 0
                            Dim ia1 As Integer = itemNodes.Count - 1
                            While (is1 <= ia1)
                                itemNodes.MoveNext()
                                ' Only items with child elements are read; their first two
                                ' children give the code d2 and the text d3.
                                If itemNodes.Current.HasChildren Then
                                    itemNodes.Current.MoveToChild(XPathNodeType.Element)
                                    d2 = itemNodes.Current.Value
                                    itemNodes.Current.MoveToNext()
                                    d3 = itemNodes.Current.Value
                                    xp = StringDecoder.Decode(-413533888) + cifra + StringDecoder.Decode(-413534056) + d1 + StringDecoder.Decode(-413534035) + d2 + StringDecoder.Decode(-413534017)
                                    'controllo se vi sono rip
                                    Try
                                        ' Select throws when the concatenated expression does not
                                        ' compile, and the catch then runs a fixed decoded
                                        ' expression instead, so the item is still handled.
                                        subNodes = navigator.Select(xp)
                                    Catch
                                        subNodes = navigator.Select(StringDecoder.Decode(-413533990))
                                    End Try
                                    ' The result decides the item's form. With sub-entries, the
                                    ' item becomes a branch whose children are built below;
                                    ' otherwise its own later siblings supply chiave and
                                    ' chiaveDesc for its tooltip.
                                    If subNodes.Count > 0 Then
                                        'ci sono rip
                                        d3 = d2 + StringDecoder.Decode(-413561447) + d3
                                        'nodo dei rip
                                        ElementsTreeView.Nodes(0).Nodes(i).Nodes(ii).Nodes.Add(d2, d3)
                                        'elenco rip
                                        Dim is2 As Integer = 0
                                        ' Sub-entry nodes go under Nodes(is1) of the current
                                        ' group, which is meant to be the item node created just
                                        ' above.
                                        Dim ia2 As Integer = subNodes.Count - 1
                                        While (is2 <= ia2)
                                            subNodes.MoveNext()
                                            subNodes.Current.MoveToChild(XPathNodeType.Element)
                                            d4 = subNodes.Current.Value
                                            'cerco nel rip
                                            subNodes.Current.MoveToNext()
                                            d5 = subNodes.Current.Value
                                            xp = StringDecoder.Decode(-413533888) + cifra + StringDecoder.Decode(-413534056) + d1 + StringDecoder.Decode(-413534035) + d2 + StringDecoder.Decode(-413534035) + d4 + StringDecoder.Decode(-413534017)
                                            'controllo se vi sono rip
                                            Try
                                                detailNodes = navigator.Select(xp)
                                            Catch
                                                detailNodes = navigator.Select(StringDecoder.Decode(-413533990))
                                            End Try

                                            ' A sub-entry with detail nodes becomes a branch; one
                                            ' without them is a leaf whose third and fourth
                                            ' children are read as chiave and chiaveDesc.
                                            If detailNodes.Count > 0 Then
                                                'ci sono rip
                                                d5 = d4 + StringDecoder.Decode(-413561447) + d5
                                                'nodo articolo
                                                ElementsTreeView.Nodes(0).Nodes(i).Nodes(ii).Nodes(is1).Nodes.Add(d4, d5)
                                                'elenco dei rip
                                                Dim id As Integer = 0
                                                Dim it As Integer = detailNodes.Count - 1
                                                While (id <= it)
                                                    detailNodes.MoveNext()
                                                    detailNodes.Current.MoveToChild(XPathNodeType.Element)
                                                    ' d4 is reused for each detail's own code, since the
                                                    ' sub-entry's node already exists. Details are read
                                                    ' by position as code, value, chiave and chiaveDesc,
                                                    ' with no name check.
                                                    d4 = detailNodes.Current.Value
                                                    detailNodes.Current.MoveToNext()
                                                    val = detailNodes.Current.Value
                                                    detailNodes.Current.MoveToNext()
                                                    chiave = detailNodes.Current.Value
                                                    detailNodes.Current.MoveToNext()
                                                    chiaveDesc = detailNodes.Current.Value
                                                    val = d4 + StringDecoder.Decode(-413561447) + val
                                                    'nodo descrizione
                                                    Dim oNode As System.Windows.Forms.TreeNode = ElementsTreeView.Nodes(0).Nodes(i).Nodes(ii).Nodes(is1).Nodes(is2).Nodes.Add(d4, val)
                                                    oNode.ToolTipText = StringDecoder.Decode(-413534118) + chiaveDesc + StringDecoder.Decode(-413534094) + chiave
                                                    ElementsTreeView.ShowNodeToolTips = True
                                                    id += 1
                                                End While
                                            Else
                                                ' The sub-entry's navigator still sits on its second
                                                ' child, so the next two siblings are taken as
                                                ' chiave and chiaveDesc without a name check, unlike
                                                ' the item case below.
                                                subNodes.Current.MoveToNext()
                                                chiave = subNodes.Current.Value
                                                subNodes.Current.MoveToNext()
                                                chiaveDesc = subNodes.Current.Value
                                                d5 = d4 + StringDecoder.Decode(-413561447) + d5
                                                Dim oNode As System.Windows.Forms.TreeNode = ElementsTreeView.Nodes(0).Nodes(i).Nodes(ii).Nodes(is1).Nodes.Add(d4, d5)
                                                oNode.ToolTipText = StringDecoder.Decode(-413534118) + chiaveDesc + StringDecoder.Decode(-413534094) + chiave
                                                ElementsTreeView.ShowNodeToolTips = True
                                            End If
                                            is2 += 1
                                        End While
                                    Else
                                        'cerco nell'articolo
                                        itemNodes.Current.MoveToNext()
                                        ' Both fields are reset so an item lacking them does not
                                        ' inherit the previous item's values. Element names are
                                        ' compared lowercased, and chiaveDesc is read only if the
                                        ' sibling before it matched the chiave name.
                                        chiave = String.Empty : chiaveDesc = String.Empty
                                        If LCase(itemNodes.Current.Name) = StringDecoder.Decode(-413574830) Then
                                            chiave = itemNodes.Current.Value
                                            itemNodes.Current.MoveToNext()
                                            If LCase(itemNodes.Current.Name) = StringDecoder.Decode(-413584025) Then
                                                chiaveDesc = itemNodes.Current.Value
                                            End If
                                        End If
                                        d3 = d2 + StringDecoder.Decode(-413561447) + d3
                                        ' Only items with a description get a tooltip.
                                        If chiaveDesc = String.Empty Then
                                            'manca il commento
                                            ElementsTreeView.Nodes(0).Nodes(i).Nodes(ii).Nodes.Add(d2, d3)
                                        Else
                                            Dim oNode As System.Windows.Forms.TreeNode = ElementsTreeView.Nodes(0).Nodes(i).Nodes(ii).Nodes.Add(d2, d3)
                                            oNode.ToolTipText = StringDecoder.Decode(-413534118) + chiaveDesc + StringDecoder.Decode(-413534094) + chiave
                                        End If
                                        ElementsTreeView.ShowNodeToolTips = True
                                    End If
                                End If
                                is1 += 1
                            End While
                            ii += 1
                        End While
                        i += 1
                    End If
                End While
                ' A BindingSource over the dictionary exposes its entries as key/value pairs, and
                ' DisplayMember and ValueMember name which part of each pair the combo shows and
                ' returns.
                GroupComboBox.DataSource = New BindingSource(list, Nothing)
                GroupComboBox.DisplayMember = StringDecoder.Decode(-413575889)
                GroupComboBox.ValueMember = StringDecoder.Decode(-413563601)
            End If
            ' The tree stays hidden while it is expanded and its top-level nodes are reworked, and
            ' is shown again only after the root is scrolled into view and selected.
            ElementsTreeView.Visible = False
            ElementsTreeView.ExpandAll()
            For Each elemento As Object In ElementsTreeView.Nodes(0).Nodes
                ' A method named by a decoded string is called late-bound on each top-level node
                ' after ExpandAll, so it acts on the fully expanded tree.
                CallByName(elemento, StringDecoder.Decode(-413534110), CallType.Method)
            Next
            ElementsTreeView.Nodes(0).EnsureVisible()
            ElementsTreeView.SelectedNode = ElementsTreeView.Nodes(0)
            ElementsTreeView.Visible = True
        Catch e0 As Exception
            ' Any failure reaching here, including a rethrown key or decryption error, leaves the
            ' tree as it stood at that point. The user sees a fixed message, and the same text
            ' with the form's Name appended goes to both logs.
            MessageBox.Show(StringDecoder.Decode(-413535779))
            Dim st As String = StringDecoder.Decode(-413535779) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(st)
            ErrorLogger.LogError(st, True)
        End Try
    End Sub
End Class
