' Fills PriceTree from the XML price list held in Document, keeping only branches whose "id -
' description" label contains the text in GetInputBox, and fills PriceListComboBox with the
' price-list files found on disk. BuildTree walks the levels listino, lavorazione, lavoro, materia
' and item through nested XPath selects on LAVORAZIONI elements, filtering each level by the ids
' of the levels above it. BuildTreeByPath instead starts from id_listino attribute values that
' hold pipe-separated paths and adds one tree level per path part. Both builders clear the tree,
' read GetInputBox and ContainsCheckBox, and label the root from PriceListComboBox.SelectedItem,
' so a selection must exist, for instance after LoadSourceFiles has bound the files, before either
' runs.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Configuration
Imports System.Xml
Imports System.ServiceModel
Imports Microsoft.Reporting.WinForms

Partial Public NotInheritable Class ConfigurationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds PriceTree level by level: the outer loop walks the elements picked by query, and
    ''' each inner loop selects the LAVORAZIONI elements that carry every id collected so far as
    ''' attributes. At every level the first child element gives the id and its next sibling the
    ''' description, joined as "id - description". A node is added only when its own label, or a
    ''' label below it, contains the search text; matching nodes are yellow and ancestors created on
    ''' their behalf keep the default color.
    ''' </summary>
    Sub BuildTree()
        ' Hidden while nodes are cleared and added, and shown again only at the end of the method
        ' once the whole tree is built.
        PriceTree.Visible = False
        Dim idLavorazione, idLavoro, descLavoro, listino As String
        Dim materiaIterator As XPath.XPathNodeIterator
        Dim descLavorazione As String
        Dim query As String = String.Empty
        Dim lastListino As Integer
        Dim materieIterator As XPath.XPathNodeIterator
        Dim descListino As String
        ' One navigator over Document serves every Select below; each Select returns its own
        ' iterator, so the nested loops keep separate positions.
        Dim navigator As XPath.XPathNavigator = Document.CreateNavigator
        ' The top level is read from ARTICOLI elements only when ContainsCheckBox is unchecked.
        If Not ContainsCheckBox.Checked Then
            query = "ARTICOLI"
        End If

        Dim listiniIterator As XPath.XPathNodeIterator = navigator.Select(query)
        PriceTree.Nodes.Clear()
        Dim descMateria As String
        ' The root has key "Prezziario" and shows SelectedItem.ToString; with the dictionary
        ' binding made in LoadSourceFiles the item is a KeyValuePair, so the text reads like
        ' "[fullPath, Prezziario_completo_A]".
        PriceTree.Nodes.Add("Prezziario", PriceListComboBox.SelectedItem.ToString)
        ' Count is taken once and MoveNext is called once per pass, so each pass sees the next
        ' element in document order; Current is then stepped to its first child element, which
        ' holds the listino id.
        For listinoIndex = 0 To listiniIterator.Count - 1
            listiniIterator.MoveNext()
            listiniIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
            listino = listiniIterator.Current.Value
            ' The next sibling holds the description; listino "01" with description "Edili" gives
            ' the label "01 - Edili".
            listiniIterator.Current.MoveToNext()
            descListino = listiniIterator.Current.Value
            descListino = listino + " - " + descListino

            ' UCase on both sides makes the match case-insensitive; InStr returns 1 when the
            ' search text is empty, so an empty box matches and highlights every non-empty label.
            If InStr(UCase(descListino), UCase(GetInputBox.Text)) > 0 Then
                PriceTree.Nodes(0).Nodes.Add(listino, descListino).BackColor = Color.Yellow
            End If
            ' Ids are placed inside single-quoted XPath literals; the attribute filter keeps only
            ' the LAVORAZIONI elements that belong to this listino.
            query = "LAVORAZIONI[@id_listino='" + listino + "']"
            Dim lavorazioniIterator As XPath.XPathNodeIterator = navigator.Select(query)
            ' The listino node may not exist yet because its own label did not match; it is
            ' created plain here only when one of its lavorazioni matches.
            For lavorazioneIndex = 0 To lavorazioniIterator.Count - 1
                lavorazioniIterator.MoveNext()
                ' The lavorazione id and description come from the first two child elements, the
                ' same layout as the listino level.
                lavorazioniIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
                idLavorazione = lavorazioniIterator.Current.Value
                lavorazioniIterator.Current.MoveToNext()
                descLavorazione = lavorazioniIterator.Current.Value

                descLavorazione = idLavorazione + " - " + descLavorazione

                If InStr(UCase(descLavorazione), UCase(GetInputBox.Text)) > 0 Then
                    ' Find with searchAllChildren True looks through the whole subtree under the
                    ' root by node Name, which is the id passed as key.
                    If PriceTree.Nodes(0).Nodes.Find(listino, True).Length = 0 Then

                        PriceTree.Nodes(0).Nodes.Add(listino, descListino)
                        PriceTree.Nodes(0).LastNode.Nodes.Add(idLavorazione, descLavorazione).BackColor = Color.Yellow
                    Else
                        ' Listini are handled in order and each is added at most while it is the
                        ' current one, so an existing listino node is the root's last child and
                        ' Count - 1 picks it without a lookup.
                        Dim lastIndex As Integer = PriceTree.Nodes(0).Nodes.Count - 1
                        PriceTree.Nodes(0).Nodes(lastIndex).Nodes.Add(idLavorazione, descLavorazione).BackColor = Color.Yellow
                    End If
                End If


                ' Adding the id_lavorazione filter narrows to the elements of this lavorazione;
                ' each yields one lavoro id and description from its first two child elements.
                query = "LAVORAZIONI[@id_listino='" + listino + "'][@id_lavorazione='" + idLavorazione + "']"
                Dim lavoriIterator As XPath.XPathNodeIterator = navigator.Select(query)
                For lavoroIndex = 0 To lavoriIterator.Count - 1
                    lavoriIterator.MoveNext()
                    lavoriIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
                    idLavoro = lavoriIterator.Current.Value

                    If idLavoro = "CW.04.B30.000.003" Then
                    End If

                    lavoriIterator.Current.MoveToNext()
                    descLavoro = lavoriIterator.Current.Value
                    descLavoro = idLavoro + " - " + descLavoro
                    ' A matching lavoro needs its listino and lavorazione above it: all three are
                    ' created when the listino is missing, the lavorazione and lavoro when the
                    ' lavorazione is missing under the last listino, otherwise the lavoro goes
                    ' under the last lavorazione.
                    If InStr(UCase(descLavoro), UCase(GetInputBox.Text)) > 0 Then
                        If PriceTree.Nodes(0).Nodes.Find(listino, True).Length = 0 Then
                            PriceTree.Nodes(0).Nodes.Add(listino, descListino) 'listino intero livello 1
                            PriceTree.Nodes(0).LastNode.Nodes.Add(idLavorazione, descLavorazione) 'lavorazione livello 2
                            PriceTree.Nodes(0).LastNode.LastNode.Nodes.Add(idLavoro, descLavoro).BackColor = Color.Yellow
                        Else
                            Dim listinoPos As Integer = PriceTree.Nodes(0).Nodes.Count - 1

                            If PriceTree.Nodes(0).Nodes(listinoPos).Nodes.Find(idLavorazione, True).Length = 0 Then
                                PriceTree.Nodes(0).Nodes(listinoPos).Nodes.Add(idLavorazione, descLavorazione)
                                Dim lavorazionePos As Integer = PriceTree.Nodes(0).Nodes(listinoPos).Nodes.Count - 1
                                PriceTree.Nodes(0).Nodes(listinoPos).Nodes(lavorazionePos).Nodes.Add(idLavoro, descLavoro).BackColor = Color.Yellow
                            Else 'il nodo lavoro già c'è
                                Dim lastLavorazione As Integer = PriceTree.Nodes(0).Nodes(listinoPos).Nodes.Count - 1
                                PriceTree.Nodes(0).Nodes(listinoPos).Nodes(lastLavorazione).Nodes.Add(idLavoro, descLavoro).BackColor = Color.Yellow
                            End If

                        End If
                    End If


                    ' The materia level exists only when this query finds elements; if Select
                    ' throws, for instance because an id holds an apostrophe that ends the quoted
                    ' literal early, the fixed fallback expression is selected instead.
                    query = "LAVORAZIONI[@id_listino='" + listino + "'][@id_lavorazione='" + idLavorazione + "'][@id_lavoro='" + idLavoro + "']"
                    Try
                        materieIterator = navigator.Select(query)
                    Catch
                        materieIterator = navigator.Select("idoneo non lo è")
                    End Try

                    ' Only lavori with at least one selected element go on to the materia level; a
                    ' matching lavoro label is placed under its listino and lavorazione with the
                    ' same create-or-reuse-last logic used above.
                    If materieIterator.Count > 0 Then
                        If InStr(UCase(descLavoro), UCase(GetInputBox.Text)) > 0 Then
                            If PriceTree.Nodes(0).Nodes.Find(listino, True).Length = 0 Then
                                PriceTree.Nodes(0).Nodes.Add(listino, descListino)
                                PriceTree.Nodes(0).LastNode.Nodes.Add(idLavorazione, descLavorazione)
                                PriceTree.Nodes(0).LastNode.LastNode.Nodes.Add(idLavoro, descLavoro).BackColor = Color.Yellow
                            Else
                                Dim lavoroListino As Integer = PriceTree.Nodes(0).Nodes.Count - 1
                                ' Find over the last listino's subtree decides whether the
                                ' lavorazione must be created before the lavoro is added beneath
                                ' it.
                                If PriceTree.Nodes(0).Nodes(lavoroListino).Nodes.Find(idLavorazione, True).Length = 0 Then
                                    PriceTree.Nodes(0).Nodes(lavoroListino).Nodes.Add(idLavorazione, descLavorazione)
                                    PriceTree.Nodes(0).Nodes(lavoroListino).LastNode.Nodes.Add(idLavoro, descLavoro).BackColor = Color.Yellow
                                Else
                                    Dim lavoroLavorazione As Integer = PriceTree.Nodes(0).Nodes(lavoroListino).Nodes.Count - 1
                                    PriceTree.Nodes(0).Nodes(lavoroListino).Nodes(lavoroLavorazione).Nodes.Add(idLavoro, descLavoro).BackColor = Color.Yellow
                                End If
                            End If
                        End If
                        ' Each selected element yields one materia id from its first child element
                        ' and a description from the next sibling.
                        For materiaIndex = 0 To materieIterator.Count - 1
                            materieIterator.MoveNext()
                            materieIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
                            Dim idMateria As String = materieIterator.Current.Value
                            materieIterator.Current.MoveToNext()
                            descMateria = materieIterator.Current.Value

                            ' With all four ids as filters this query selects the items of one
                            ' materia; the same Try fallback covers a Select that throws.
                            query = "LAVORAZIONI[@id_listino='" + listino + "'][@id_lavorazione='" + idLavorazione + "'][@id_lavoro='" + idLavoro + "'][@id_materia='" + idMateria + "']"
                            Try
                                materiaIterator = navigator.Select(query)
                            Catch
                                materiaIterator = navigator.Select("idoneo non lo è")
                            End Try

                            ' The materia label is prefixed with its id only inside this branch,
                            ' so descMateria is "id - description" both for the materia match and
                            ' for the path built for the items below.
                            If materiaIterator.Count > 0 Then
                                descMateria = idMateria + " - " + descMateria
                                If InStr(UCase(descMateria), UCase(GetInputBox.Text)) > 0 Then
                                    ' Four cases: no listino yet, so the whole path is created; no
                                    ' lavorazione under the last listino; no lavoro under the last
                                    ' lavorazione; or the lavoro exists and the materia goes under
                                    ' it. Only the materia node is yellow.
                                    If PriceTree.Nodes(0).Nodes.Find(listino, True).Length = 0 Then
                                        PriceTree.Nodes(0).Nodes.Add(listino, descListino)
                                        PriceTree.Nodes(0).LastNode.Nodes.Add(idLavorazione, descLavorazione)
                                        PriceTree.Nodes(0).LastNode.LastNode.Nodes.Add(idLavoro, descLavoro)
                                        PriceTree.Nodes(0).LastNode.LastNode.LastNode.Nodes.Add(idMateria, descMateria).BackColor = Color.Yellow
                                    Else
                                        lastListino = PriceTree.Nodes(0).Nodes.Count - 1
                                        If PriceTree.Nodes(0).Nodes(lastListino).Nodes.Find(idLavorazione, True).Length = 0 Then
                                            PriceTree.Nodes(0).Nodes(lastListino).Nodes.Add(idLavorazione, descLavorazione)
                                            PriceTree.Nodes(0).Nodes(lastListino).LastNode.Nodes.Add(idLavoro, descLavoro)
                                            PriceTree.Nodes(0).Nodes(lastListino).LastNode.LastNode.Nodes.Add(idMateria, descMateria).BackColor = Color.Yellow
                                        Else

                                            Dim materiaLavorazione As Integer = PriceTree.Nodes(0).Nodes(lastListino).Nodes.Count - 1
                                            If PriceTree.Nodes(0).Nodes(lastListino).Nodes(materiaLavorazione).Nodes.Find(idLavoro, True).Length = 0 Then
                                                PriceTree.Nodes(0).Nodes(lastListino).Nodes(materiaLavorazione).Nodes.Add(idLavoro, descLavoro)
                                                PriceTree.Nodes(0).Nodes(lastListino).Nodes(materiaLavorazione).LastNode.Nodes.Add(idMateria, descMateria).BackColor = Color.Yellow
                                            Else
                                                Dim materiaLavoro As Integer = PriceTree.Nodes(0).Nodes(lastListino).Nodes(materiaLavorazione).Nodes.Count - 1
                                                PriceTree.Nodes(0).Nodes(lastListino).Nodes(materiaLavorazione).Nodes(materiaLavoro).Nodes.Add(idMateria, descMateria).BackColor = Color.Yellow
                                            End If
                                        End If
                                    End If

                                End If
                                ' Each item element is read as four consecutive child elements:
                                ' id, description, riga and date/time, the last two used only for
                                ' the tooltip.
                                For itemIndex = 0 To materiaIterator.Count - 1
                                    materiaIterator.MoveNext()
                                    materiaIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
                                    Dim idItem As String = materiaIterator.Current.Value
                                    materiaIterator.Current.MoveToNext()
                                    Dim descItem As String = materiaIterator.Current.Value
                                    materiaIterator.Current.MoveToNext()
                                    Dim riga As String = materiaIterator.Current.Value
                                    materiaIterator.Current.MoveToNext()
                                    Dim dataOra As String = materiaIterator.Current.Value
                                    ' Only the "id - description" label is searched; riga and
                                    ' date/time take no part in the match.
                                    descItem = idItem + " - " + descItem

                                    If InStr(UCase(descItem), UCase(GetInputBox.Text)) > 0 Then
                                        ' The node is built by hand so it can carry a tooltip
                                        ' before being attached, which Nodes.Add with key and text
                                        ' does not set.
                                        Dim itemNode As New TreeNode
                                        itemNode.Text = descItem
                                        itemNode.Name = idItem
                                        itemNode.BackColor = Color.Yellow
                                        itemNode.ToolTipText = "Data e ora: " + dataOra + " Riga: " + riga
                                        ' The item goes under its materia. Each node of its path is the
                                        ' last one added at its level; one that did not match is added here.
                                        Dim pathKeys() As String = {listino, idLavorazione, idLavoro, idMateria}
                                        Dim pathTexts() As String = {descListino, descLavorazione, descLavoro, descMateria}
                                        Dim parentNode As TreeNode = PriceTree.Nodes(0)
                                        ' For example, when the lavoro matched above and is still
                                        ' the last node at its level, levels 0 to 2 are reused and
                                        ' only the materia node is added before the item; a
                                        ' materia that matched is reused too.
                                        For level = 0 To 3
                                            If parentNode.LastNode Is Nothing OrElse parentNode.LastNode.Name <> pathKeys(level) Then parentNode.Nodes.Add(pathKeys(level), pathTexts(level))
                                            parentNode = parentNode.LastNode
                                        Next
                                        parentNode.Nodes.Add(itemNode)
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
            Next
        Next

        ' Select gives the tree focus; making it visible last shows the finished tree in one step.
        PriceTree.Select()
        PriceTree.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the tree from result nodes whose value is a pipe-separated path, e.g. id_listino =
    ''' "A|B|C". Each level's key is the path prefix up to that part, so this gives listino "A",
    ''' lavorazione "A|B" and lavoro "A|B|C"; these prefixes are both node Names and the attribute
    ''' values in the follow-up queries. Each level is found by Name under its parent, so parts must
    ''' be handled in order within a path, which the partIndex loop from 0 upward keeps.
    ''' </summary>
    Sub BuildTreeByPath()

        Dim listinoKey, lavorazioneKey, lavoroKey As String

        Dim resultIterator As XPath.XPathNodeIterator
        Dim materieIterator As XPath.XPathNodeIterator
        Dim dettagliIterator As XPath.XPathNodeIterator
        Dim query As String
        Dim materiaKey As String
        Dim partIndex As Integer

        Dim infoValue As String
        Dim rigaValue As String
        Dim navigator As XPath.XPathNavigator = Document.CreateNavigator

        ' ContainsCheckBox boolean per vedere che devi fare select diretto

        If ContainsCheckBox.Checked Then

            ' contains() looks for the upper-cased search text in "id_lavorazione -
            ' desc_lavorazione", and the query returns the id_listino attributes of those
            ' elements. The text is split into concat pieces at each apostrophe, since an XPath
            ' 1.0 literal cannot hold its own quote: L'ARTE becomes concat('','L',"'",'ARTE').
            ' contains() is case-sensitive, so only the search text is upper-cased here.
            query = "//LAVORAZIONI[contains(concat(id_lavorazione, ' - ',desc_lavorazione),concat('','" + Replace(UCase(GetInputBox.Text), "'", "',""'"",'") + "'))]/@id_listino"
        Else
            query = "//LAVORAZIONI[(concat(id_lavorazione, ' - ',desc_lavorazione)='" + GetInputBox.Text + "')]/@id_listino"
            query = "ARTICOLI"
        End If

        resultIterator = navigator.Select(query)

        PriceTree.Nodes.Clear()
        PriceTree.Nodes.Add("Prezziario", PriceListComboBox.SelectedItem.ToString + ": scelta una lavorazione")
        ' infoValue starts empty and is reassigned before every tooltip that uses it.
        infoValue = String.Empty
        For resultIndex = 0 To resultIterator.Count - 1
            resultIterator.MoveNext()
            ' Only attribute nodes named id_listino are processed; any other node the query
            ' returns, such as ARTICOLI elements, is skipped by this Name check.
            If resultIterator.Current.Name = "id_listino" Then
                ' partCount is the number of path parts; a value without "|" gives one part, so
                ' only the listino level is built. Each part index has its own If block below, and
                ' parts past the fifth match none of them.
                Dim partCount As Integer = Split(resultIterator.Current.Value, "|").Count
                For partIndex = 0 To partCount - 1
                    If partIndex = 0 Then
                        ' Level 0: the listino node is created once; a later result with the same
                        ' listino finds it and skips the query.
                        listinoKey = Split(resultIterator.Current.Value, "|")(partIndex)
                        If PriceTree.Nodes(0).Nodes.Find(listinoKey, True).Length = 0 Then
                            'prende tutte le lavorazioni per quel listino

                            query = "LAVORAZIONI[@id_listino='" + listinoKey + "']/*"
                            Dim listinoIterator As XPath.XPathNodeIterator = navigator.Select(query)
                            listinoIterator.MoveNext()
                            listinoIterator.MoveNext()
                            Dim listinoText As String = listinoKey + " - " + listinoIterator.Current.Value
                            ' Same highlight rule as BuildTree: the "key - description" label must
                            ' contain the upper-cased search text.
                            If InStr(UCase(listinoText), UCase(GetInputBox.Text)) > 0 Then
                                PriceTree.Nodes(0).Nodes.Add(listinoKey, listinoText).BackColor = Color.Yellow
                            Else
                                PriceTree.Nodes(0).Nodes.Add(listinoKey, listinoText)
                            End If
                        End If
                    End If

                    If partIndex = 1 Then
                        listinoKey = Split(resultIterator.Current.Value, "|")(0)
                        ' The lavorazione key carries the listino prefix, e.g. "A|B", and is
                        ' compared with id_lavorazione as a whole.
                        lavorazioneKey = listinoKey + "|" + Split(resultIterator.Current.Value, "|")(1)
                        If PriceTree.Nodes(0).Nodes.Find(lavorazioneKey, True).Length = 0 Then
                            query = "LAVORAZIONI[@id_listino='" + listinoKey + "'][@id_lavorazione='" + lavorazioneKey + "']/*"
                            Dim lavorazioneIterator As XPath.XPathNodeIterator = navigator.Select(query)
                            lavorazioneIterator.MoveNext()
                            lavorazioneIterator.MoveNext()
                            Dim lavorazioneText As String = lavorazioneKey + " - " + lavorazioneIterator.Current.Value
                            If InStr(UCase(lavorazioneText), UCase(GetInputBox.Text)) > 0 Then
                                ' Nodes(key) returns the child whose Name equals listinoKey; that
                                ' node exists because part 0 of the same path ran first.
                                PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes.Add(lavorazioneKey, lavorazioneText).BackColor = Color.Yellow
                            Else
                                PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes.Add(lavorazioneKey, lavorazioneText)
                            End If

                        End If
                    End If

                    If partIndex = 2 Then
                        listinoKey = Split(resultIterator.Current.Value, "|")(0)
                        lavorazioneKey = listinoKey + "|" + Split(resultIterator.Current.Value, "|")(1)
                        ' lavoroKey extends the prefix with the third part, e.g. "A|B|C".
                        lavoroKey = lavorazioneKey + "|" + Split(resultIterator.Current.Value, "|")(partIndex)
                        If PriceTree.Nodes(0).Nodes.Find(lavoroKey, True).Length = 0 Then
                            query = "LAVORAZIONI[@id_listino='" + listinoKey + "'][@id_lavorazione='" + lavorazioneKey + "'][@id_lavoro='" + lavoroKey + "']/*"
                            Dim lavoroIterator As XPath.XPathNodeIterator = navigator.Select(query)
                            lavoroIterator.MoveNext()
                            lavoroIterator.MoveNext()
                            Dim lavoroText As String = lavoroKey + " - " + lavoroIterator.Current.Value
                            ' A third MoveNext goes to the next child element; when it is named
                            ' SCHEDA_PDF, its value goes into rigaValue and the sibling after it
                            ' into infoValue.
                            lavoroIterator.MoveNext()

                            If lavoroIterator.Current.Name = "SCHEDA_PDF" Then
                                rigaValue = lavoroIterator.Current.Value
                                lavoroIterator.Current.MoveToNext()
                                infoValue = lavoroIterator.Current.Value

                                ' Both branches give the lavoro the tooltip; only a matching label
                                ' adds the yellow background.
                                If InStr(UCase(lavoroText), UCase(GetInputBox.Text)) > 0 Then

                                    Dim lavoroNode As New TreeNode
                                    lavoroNode.Text = lavoroText
                                    lavoroNode.Name = lavoroKey
                                    lavoroNode.BackColor = Color.Yellow
                                    lavoroNode.ToolTipText = "SCHEDA_PDF: " + infoValue + " Riga: " + rigaValue

                                    PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes.Add(lavoroNode)

                                Else
                                    PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes.Add(lavoroKey, lavoroText).ToolTipText = "SCHEDA_PDF: " + infoValue + " Riga: " + rigaValue
                                End If
                                ' Exit For ends the partIndex loop, so for this result no deeper
                                ' parts and no materia children are added.
                                Exit For

                            Else
                                ' Without a SCHEDA_PDF element the lavoro gets no tooltip and may
                                ' receive materie below it.
                                If InStr(UCase(lavoroText), UCase(GetInputBox.Text)) > 0 Then
                                    PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes.Add(lavoroKey, lavoroText).BackColor = Color.Yellow
                                Else
                                    PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes.Add(lavoroKey, lavoroText)
                                End If
                            End If

                            ' When the path stops at the lavoro, all its materie are listed under
                            ' it; each selected element gives key, description, riga and info from
                            ' four consecutive child elements.
                            If partIndex = partCount - 1 Then
                                'lavoro figlio
                                query = "LAVORAZIONI[@id_listino='" + listinoKey + "'][@id_lavorazione='" + lavorazioneKey + "'][@id_lavoro='" + lavoroKey + "']"
                                materieIterator = navigator.Select(query)

                                'qua mi dovrebbe prendere tutte le materie
                                For materiaIndex = 0 To materieIterator.Count - 1
                                    materieIterator.MoveNext()
                                    materieIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
                                    materiaKey = materieIterator.Current.Value
                                    materieIterator.Current.MoveToNext()
                                    Dim materiaText As String = materiaKey + " - " + materieIterator.Current.Value
                                    materieIterator.Current.MoveToNext()
                                    rigaValue = materieIterator.Current.Value
                                    materieIterator.Current.MoveToNext()
                                    infoValue = materieIterator.Current.Value

                                    ' The lavoro node is reached through its three keys; every
                                    ' materia gets a tooltip and no highlight.
                                    PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes(lavoroKey.ToString).Nodes.Add(materiaKey, materiaText).ToolTipText = "SCHEDA_PDF: " + infoValue + " Riga: " + rigaValue
                                Next
                            End If
                        End If
                    End If

                    If partIndex = 3 Then
                        listinoKey = Split(resultIterator.Current.Value, "|")(0)
                        lavorazioneKey = listinoKey + "|" + Split(resultIterator.Current.Value, "|")(1)
                        lavoroKey = lavorazioneKey + "|" + Split(resultIterator.Current.Value, "|")(2)
                        materiaKey = lavoroKey + "|" + Split(resultIterator.Current.Value, "|")(partIndex)
                        ' Level 3 repeats the lavoro logic one level down: a SCHEDA_PDF element
                        ' makes the materia a leaf and ends the loop, otherwise, when the path
                        ' ends here, its detail rows are listed under it.
                        If PriceTree.Nodes(0).Nodes.Find(materiaKey, True).Length = 0 Then
                            query = "LAVORAZIONI[@id_listino='" + listinoKey + "'][@id_lavorazione='" + lavorazioneKey + "'][@id_lavoro='" + lavoroKey + "'][@id_materia='" + materiaKey + "']/*"
                            materieIterator = navigator.Select(query)
                            materieIterator.MoveNext()
                            materieIterator.MoveNext()
                            Dim materiaText As String = materiaKey + " - " + materieIterator.Current.Value
                            materieIterator.MoveNext()

                            If materieIterator.Current.Name = "SCHEDA_PDF" Then
                                rigaValue = materieIterator.Current.Value
                                materieIterator.Current.MoveToNext()
                                infoValue = materieIterator.Current.Value
                                If InStr(UCase(materiaText), UCase(GetInputBox.Text)) > 0 Then

                                    With PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes(lavoroKey.ToString).Nodes.Add(materiaKey, materiaText)
                                        .BackColor = Color.Yellow
                                        .ToolTipText = "SCHEDA_PDF: " + infoValue + " Riga: " + rigaValue
                                    End With

                                Else
                                    PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes(lavoroKey.ToString).Nodes.Add(materiaKey, materiaText).ToolTipText = "SCHEDA_PDF: " + infoValue + " Riga: " + rigaValue

                                End If
                                Exit For

                            Else
                                If InStr(UCase(materiaText), UCase(GetInputBox.Text)) > 0 Then
                                    PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes(lavoroKey.ToString).Nodes.Add(materiaKey, materiaText).BackColor = Color.Yellow
                                Else
                                    PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes(lavoroKey.ToString).Nodes.Add(materiaKey, materiaText)
                                End If

                            End If
                            ' Details are added only when this result created the materia, because
                            ' the whole block sits under the Find check on materiaKey; they use
                            ' the same four-child layout as the materie above.
                            If partIndex = partCount - 1 Then
                                query = "LAVORAZIONI[@id_listino='" + listinoKey + "'][@id_lavorazione='" + lavorazioneKey + "'][@id_lavoro='" + lavoroKey + "'][@id_materia='" + materiaKey + "']"
                                dettagliIterator = navigator.Select(query)
                                For dettaglioIndex = 0 To dettagliIterator.Count - 1
                                    dettagliIterator.MoveNext()
                                    dettagliIterator.Current.MoveToChild(XPath.XPathNodeType.Element)
                                    Dim dettaglioKey As String = dettagliIterator.Current.Value
                                    dettagliIterator.Current.MoveToNext()
                                    Dim dettaglioText As String = dettaglioKey + " - " + dettagliIterator.Current.Value
                                    dettagliIterator.Current.MoveToNext()
                                    rigaValue = dettagliIterator.Current.Value
                                    dettagliIterator.Current.MoveToNext()
                                    infoValue = dettagliIterator.Current.Value

                                    PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes(lavoroKey.ToString).Nodes(materiaKey.ToString).Nodes.Add(dettaglioKey, dettaglioText).ToolTipText = "SCHEDA_PDF: " + infoValue + " Riga: " + rigaValue

                                Next
                            End If
                        End If

                    End If

                    ' Level 4 has no existence check: once reached, the detail named by the
                    ' five-part path is added and highlighted under the materia from part 3.
                    If partIndex = 4 Then

                        listinoKey = Split(resultIterator.Current.Value, "|")(0)
                        lavorazioneKey = listinoKey + "|" + Split(resultIterator.Current.Value, "|")(1)
                        lavoroKey = lavorazioneKey + "|" + Split(resultIterator.Current.Value, "|")(2)
                        materiaKey = lavoroKey + "|" + Split(resultIterator.Current.Value, "|")(3)
                        Dim dettaglioKey As String = materiaKey + "|" + Split(resultIterator.Current.Value, "|")(partIndex)
                        ' This query also filters the ddl attribute by the five-part key; the
                        ' second child gives the description, then Current steps twice along its
                        ' siblings for riga and info.
                        query = "LAVORAZIONI[@id_listino='" + listinoKey + "'][@id_lavorazione='" + lavorazioneKey + "'][@id_lavoro='" + lavoroKey + "'][@id_materia='" + materiaKey + "' ][@ddl='" + dettaglioKey + "']/*"
                        dettagliIterator = navigator.Select(query)
                        dettagliIterator.MoveNext()
                        dettagliIterator.MoveNext()
                        Dim dettaglioText As String = dettaglioKey + " - " + dettagliIterator.Current.Value
                        dettagliIterator.Current.MoveToNext()
                        rigaValue = dettagliIterator.Current.Value
                        dettagliIterator.Current.MoveToNext()
                        infoValue = dettagliIterator.Current.Value
                        With PriceTree.Nodes(0).Nodes(listinoKey.ToString).Nodes(lavorazioneKey.ToString).Nodes(lavoroKey.ToString).Nodes(materiaKey.ToString).Nodes.Add(dettaglioKey, dettaglioText)
                            .ToolTipText = "SCHEDA_PDF: " + infoValue + " Riga: " + rigaValue
                            .BackColor = Color.Yellow
                        End With
                    End If

                Next
            End If



        Next



        ' ExpandAll opens every level so matches are visible without clicking; Select then gives
        ' the tree focus.
        PriceTree.ExpandAll()

        PriceTree.Select()

    End Sub

    ''' <summary>
    ''' popola la combobox del prezziario scelto
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadSourceFiles()
        Dim fileIndex As Integer
        Dim files As Dictionary(Of String, String)
        Dim paths() As String
        Dim filePath As String

        ' The folder comes from the percorso_xml app setting; a missing key yields Nothing, which
        ' Path.Combine rejects with an exception, and an absolute folder replaces StartupPath
        ' because Combine returns a rooted second argument as it is.
        Dim xmlFolder = ConfigurationManager.AppSettings("percorso_xml")

        files = New Dictionary(Of String, String)
        ' Only files named Prezziario_completo_*.xml directly in that folder are listed; GetFiles
        ' throws when the folder does not exist.
        paths = IO.Directory.GetFiles(System.IO.Path.Combine(Application.StartupPath, xmlFolder), "Prezziario_completo_*.xml")
        For fileIndex = 0 To paths.Length - 1
            filePath = paths(fileIndex)
            Dim fileName = IO.Path.GetFileNameWithoutExtension(filePath)

            ' The full path is the key, so entries are unique; the value is the file name without
            ' extension, e.g. Prezziario_completo_A.
            files.Add(filePath.ToString, fileName)

        Next
        ' With no files the combo is left as it was, so an earlier binding stays and an unbound
        ' combo stays empty, leaving SelectedItem Nothing for the tree builders.
        If files.Count > 0 Then

            ' The BindingSource exposes the dictionary as KeyValuePair items. The combo displays
            ' the full path, and SelectedValue gives that path, which the node commands open.
            PriceListComboBox.DataSource = New BindingSource(files, Nothing)
            PriceListComboBox.DisplayMember = "Key"
            PriceListComboBox.ValueMember = "Key"

        End If
    End Sub


End Class
