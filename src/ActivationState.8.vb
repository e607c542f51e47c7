' Keeps an XML file of coded entries and also offers table, pricing and logging helpers. Codes are
' split on a decoded separator, and the number of parts picks the level: one part is a chapter,
' two a section, three or more an item. Each XML method loads the file into an XmlDocument with
' resolution off, copies it into a read-only XPathDocument for queries, makes its edits on the
' XmlDocument and saves them back to the same path. The editing methods copy the file to a backup
' first and delete that copy only after the work succeeds. Failures are shown to the user, written
' by WriteLogEntry and passed to ErrorLogger.
Imports System.Xml
Imports System.Data.OleDb
Imports System.IO
Imports System.Xml.XPath
Imports System.Security.Cryptography
Imports System.Text
Imports System.Security
Imports Microsoft.Reporting.WinForms
Imports System.Configuration

Partial Module ActivationState
    ''' <summary>
    ''' Returns True when at least one node for the code exists at the level chosen by nodeType. A
    ''' nodeType matching none of the three decoded values uses the same query as the first case.
    ''' Nothing here catches errors, so a missing or malformed file raises to the caller.
    ''' </summary>
    Public Function XmlNodeExists(ByVal code As String, ByVal nodeType As String, ByVal filePath As String) As Boolean
        Dim found As Boolean = False
        Dim doc As New XmlDocument
        ' With no resolver, loading does not fetch external resources such as DTDs that the file
        ' refers to.
        doc.XmlResolver = Nothing
        doc.Load(filePath)
        Dim query As String
        Dim ms As New System.IO.MemoryStream
        ' Saving into memory and rewinding to position 0 lets the XPathDocument read the same
        ' content. If the stream were left at its end, that read would find nothing to parse.
        doc.Save(ms)
        ms.Flush()
        ms.Position = 0
        Dim xpathDoc As New XPath.XPathDocument(ms)
        Dim nav As XPath.XPathNavigator = xpathDoc.CreateNavigator()

        ' Every query is built as a level-specific decoded prefix, then the raw code, then a
        ' shared decoded closing suffix. The code text goes into the expression exactly as given.
        If nodeType = StringDecoder.Decode(-413579115) Then
            query = StringDecoder.Decode(-413650705) + code + StringDecoder.Decode(-413534864)
        ElseIf nodeType = StringDecoder.Decode(-413574662) Then
            query = StringDecoder.Decode(-413649993) + code + StringDecoder.Decode(-413534864)
        ElseIf nodeType = StringDecoder.Decode(-413574667) Then
            query = StringDecoder.Decode(-413650836) + code + StringDecoder.Decode(-413534864)
        Else
            query = StringDecoder.Decode(-413650705) + code + StringDecoder.Decode(-413534864)
        End If

        ' Count covers the whole selection, so duplicate entries still give True.
        If nav.Select(query).Count > 0 Then
            found = True
        End If

        Return found
    End Function

    ''' <summary>
    ''' Returns (count, value). When nothing matches, the pair is (0, empty). When something
    ''' matches, count starts at 1 and value at empty, and each can then be overwritten from
    ''' neighbouring nodes.
    ''' </summary>
    Public Function ReadCountAndValue(ByVal code As String, ByVal filePath As String) As KeyValuePair(Of Double, String)
        Dim count As Double = 0.0
        Dim value As String = String.Empty
        Dim doc As New XmlDocument
        doc.XmlResolver = Nothing
        doc.Load(filePath)
        Dim ms As New System.IO.MemoryStream
        doc.Save(ms)
        ms.Flush()
        ms.Position = 0
        Dim xpathDoc As New XPath.XPathDocument(ms)
        Dim nav As XPath.XPathNavigator = xpathDoc.CreateNavigator()

        Dim query As String

        ' This query uses a different closing suffix from the existence checks, so it selects
        ' another node relative to the code's entry.
        query = StringDecoder.Decode(-413650705) + code + StringDecoder.Decode(-413534730)

        Dim iterator As XPath.XPathNodeIterator

        iterator = nav.Select(query)
        If iterator.Count > 0 Then
            count = 1.0
            value = String.Empty
            ' After MoveNext the iterator sits on the first match. Each pass then moves that
            ' current navigator to its next sibling before checking the sibling's name.
            iterator.MoveNext()

            Dim found As Integer = 0
            Dim index As Integer
            ' The loop runs at most as many passes as the query matched and stops early once both
            ' names have been seen. With a single match, only one sibling is examined.
            For index = 0 To (iterator.Count - 1)
                If found = 2 Then
                    Exit For
                End If
                iterator.Current.MoveToNext()

                ' The element name is lowercased before it is compared with the decoded name.
                If LCase(iterator.Current.Name) = StringDecoder.Decode(-413574830) Then
                    value = iterator.Current.Value
                    found = found + 1
                End If
                If LCase(iterator.Current.Name) = StringDecoder.Decode(-413584025) Then
                    ' CDbl follows the current culture and throws on text that is not a number.
                    ' That exception is not caught here.
                    count = CDbl(iterator.Current.Value)
                    found = found + 1
                End If

            Next

        End If
        Return (New KeyValuePair(Of Double, String)(count, value))

    End Function

    ''' <summary>
    ''' Updates or creates an entry according to the depth of newCode. For items, a missing entry is
    ''' created together with any chapter or section it needs. For sections and chapters, an
    ''' existing code only has its text changed. A rename happens only when mode equals a decoded
    ''' value and oldCode is not empty.
    ''' </summary>
    Public Sub SaveXmlEntry(ByVal mode As String, ByVal oldCode As String, ByVal chapterText As String, ByVal sectionText As String, ByVal newCode As String, ByVal itemText As String, ByVal itemValue As String, ByVal itemCount As String, ByVal filePath As String)
        Try

            Dim backupCreated As Boolean = False
            ' The backup sits beside the file under a decoded suffix and overwrites any earlier
            ' backup.
            Dim destpath As String = filePath + StringDecoder.Decode(-413649643)
            If File.Exists(filePath) Then
                System.IO.File.Copy(filePath, destpath, True)
                backupCreated = True
            End If

            ' Split is called again for each test and branch. A code with the separator twice or
            ' more is an item.
            If Split(newCode, StringDecoder.Decode(-413575971)).Count >= 3 Then
                ' For parts A, B, C joined by the separator, chapterCode is A and sectionCode is
                ' A, the separator, then B. Parts after the second take no part in finding the
                ' parents.
                Dim chapterCode As String = Split(newCode, StringDecoder.Decode(-413575971))(0)
                Dim sectionCode As String = Split(newCode, StringDecoder.Decode(-413575971))(0) + StringDecoder.Decode(-413575971) + Split(newCode, StringDecoder.Decode(-413575971))(1)
                ' Notes elements created by this method are always written empty.
                Dim notes As String = String.Empty

                Dim doc As New XmlDocument
                doc.XmlResolver = Nothing
                doc.Load(filePath)
                Dim ms As New System.IO.MemoryStream
                doc.Save(ms)
                ms.Flush()
                ms.Position = 0
                Dim xpathDoc As New XPath.XPathDocument(ms)
                ' nav is a snapshot taken before any edit, so queries on it never see changes made
                ' to doc in this call.
                Dim nav As XPath.XPathNavigator = xpathDoc.CreateNavigator()
                Dim query As String = StringDecoder.Decode(-413650705) + newCode + StringDecoder.Decode(-413534864)
                Dim selqual As XPath.XPathNodeIterator = nav.Select(query)
                ' A rename from a non-empty old code to a code that already exists is refused with
                ' a message, and nothing is written. An empty old code updates the item that has
                ' the new code, if there is one.
                If selqual.Count = 1 And oldCode <> newCode And oldCode <> String.Empty Then
                    MsgBox(StringDecoder.Decode(-413562737) + newCode + StringDecoder.Decode(-413650185), vbExclamation, StringDecoder.Decode(-413650425))
                Else
                    Dim oldNode As XmlNode
                    ' A rename edits the node that holds the old code. Otherwise the node with the
                    ' new code is updated, if it exists.
                    If oldCode <> newCode And oldCode <> String.Empty Then
                        oldNode = doc.SelectSingleNode(StringDecoder.Decode(-413650705) + oldCode + StringDecoder.Decode(-413534864))
                    Else
                        oldNode = doc.SelectSingleNode(StringDecoder.Decode(-413650705) + newCode + StringDecoder.Decode(-413534864))
                    End If

                    If Not oldNode Is Nothing Then
                        ' Children are addressed by position: code, text, value, count. This is
                        ' the order in which this method writes new items, so nodes with another
                        ' layout would have the wrong fields changed.
                        If oldCode <> newCode Then oldNode.ChildNodes(0).InnerText = newCode
                        oldNode.ChildNodes(1).InnerText = itemText
                        oldNode.ChildNodes(2).InnerText = itemValue
                        oldNode.ChildNodes(3).InnerText = itemCount
                    Else

                        ' With no node to update, the method climbs the hierarchy. It appends
                        ' under the section if the section exists, under the chapter if only the
                        ' chapter exists, and otherwise builds a whole new chapter.
                        query = StringDecoder.Decode(-413650836) + chapterCode + StringDecoder.Decode(-413534864)
                        selqual = nav.Select(query)

                        If selqual.Count > 0 Then
                            query = StringDecoder.Decode(-413649993) + sectionCode + StringDecoder.Decode(-413534864)
                            selqual = nav.Select(query)

                            If selqual.Count > 0 Then
                                ' The writer appends the new item as the last child of the
                                ' existing section. Its five children are written in the
                                ' positional order that updates depend on.
                                Dim writer = doc.SelectSingleNode(StringDecoder.Decode(-413649993) + sectionCode + StringDecoder.Decode(-413534864)).CreateNavigator().AppendChild()
                                writer.WriteStartElement(StringDecoder.Decode(-413579115))
                                writer.WriteStartElement(StringDecoder.Decode(-413583877))
                                writer.WriteString(newCode)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413594343))
                                writer.WriteString(itemText)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413574830))
                                writer.WriteString(itemValue)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413584025))
                                writer.WriteString(itemCount)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413594132))
                                writer.WriteString(notes)
                                writer.WriteEndElement()
                                writer.WriteEndElement()
                                ' Closing the writer puts the written nodes into doc, so it has to
                                ' happen before the save.
                                writer.Close()
                                doc.Save(filePath)
                            Else
                                ' The section is new here. It is written with its code, text and
                                ' empty notes, then the item nested inside it.
                                Dim writer = doc.SelectSingleNode(StringDecoder.Decode(-413650836) + chapterCode + StringDecoder.Decode(-413534864)).CreateNavigator().AppendChild()
                                writer.WriteStartElement(StringDecoder.Decode(-413574662))
                                writer.WriteStartElement(StringDecoder.Decode(-413649977))
                                writer.WriteString(sectionCode)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413594343))
                                writer.WriteString(sectionText)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413594132))
                                writer.WriteString(notes)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413579115))
                                writer.WriteStartElement(StringDecoder.Decode(-413583877))
                                writer.WriteString(newCode)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413594343))
                                writer.WriteString(itemText)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413574830))
                                writer.WriteString(itemValue)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413584025))
                                writer.WriteString(itemCount)
                                writer.WriteEndElement()
                                writer.WriteStartElement(StringDecoder.Decode(-413594132))
                                writer.WriteString(notes)
                                writer.WriteEndElement()
                                writer.WriteEndElement()
                                writer.WriteEndElement()
                                writer.Close()
                                doc.Save(filePath)
                            End If
                        Else
                            ' The chapter is new here. It is appended under a fixed decoded path,
                            ' with the section and item nested inside it, which is why three
                            ' end-element calls close it.
                            Dim writer = doc.SelectSingleNode(StringDecoder.Decode(-413574138)).CreateNavigator().AppendChild()
                            writer.WriteStartElement(StringDecoder.Decode(-413574667))
                            writer.WriteStartElement(StringDecoder.Decode(-413649929))
                            writer.WriteString(chapterCode)
                            writer.WriteEndElement()
                            writer.WriteStartElement(StringDecoder.Decode(-413594343))
                            writer.WriteString(chapterText)
                            writer.WriteEndElement()
                            writer.WriteStartElement(StringDecoder.Decode(-413574662))
                            writer.WriteStartElement(StringDecoder.Decode(-413649977))
                            writer.WriteString(sectionCode)
                            writer.WriteEndElement()
                            writer.WriteStartElement(StringDecoder.Decode(-413594343))
                            writer.WriteString(sectionText)
                            writer.WriteEndElement()
                            writer.WriteStartElement(StringDecoder.Decode(-413594132))
                            writer.WriteString(notes)
                            writer.WriteEndElement()
                            writer.WriteStartElement(StringDecoder.Decode(-413579115))
                            writer.WriteStartElement(StringDecoder.Decode(-413583877))
                            writer.WriteString(newCode)
                            writer.WriteEndElement()
                            writer.WriteStartElement(StringDecoder.Decode(-413594343))
                            writer.WriteString(itemText)
                            writer.WriteEndElement()
                            writer.WriteStartElement(StringDecoder.Decode(-413574830))
                            writer.WriteString(itemValue)
                            writer.WriteEndElement()
                            writer.WriteStartElement(StringDecoder.Decode(-413584025))
                            writer.WriteString(itemCount)
                            writer.WriteEndElement()
                            writer.WriteStartElement(StringDecoder.Decode(-413594132))
                            writer.WriteString(notes)
                            writer.WriteEndElement()
                            writer.WriteEndElement()
                            writer.WriteEndElement()
                            writer.WriteEndElement()
                            writer.Close()
                            doc.Save(filePath)
                        End If
                    End If
                    ' For the update path this is the only save. In the create paths it writes the
                    ' same content a second time.
                    doc.Save(filePath)

                End If

            ElseIf Split(newCode, StringDecoder.Decode(-413575971)).Count = 2 Then '------------ sezione ------------

                Dim sectionCode As String = Split(newCode, StringDecoder.Decode(-413575971))(0) + StringDecoder.Decode(-413575971) + Split(newCode, StringDecoder.Decode(-413575971))(1)
                Dim doc As New XmlDocument
                doc.XmlResolver = Nothing
                doc.Load(filePath)
                Dim ms As New System.IO.MemoryStream
                doc.Save(ms)
                ms.Flush()
                ms.Position = 0
                Dim xpathDoc As New XPath.XPathDocument(ms)
                Dim nav As XPath.XPathNavigator = xpathDoc.CreateNavigator()
                Dim query As String = StringDecoder.Decode(-413649993) + sectionCode + StringDecoder.Decode(-413534864)
                Dim iterator As XPath.XPathNodeIterator = nav.Select(query)
                ' An existing section with this code only has its text, the second child,
                ' replaced.
                If iterator.Count > 0 Then
                    Dim oldNode As XmlNode = doc.SelectSingleNode(StringDecoder.Decode(-413649993) + sectionCode + StringDecoder.Decode(-413534864))

                    If Not oldNode Is Nothing Then
                        oldNode.ChildNodes(1).InnerText = sectionText
                    End If
                    doc.Save(filePath)
                ElseIf mode = StringDecoder.Decode(-413535960) And oldCode <> String.Empty Then
                    query = StringDecoder.Decode(-413649993) + oldCode + StringDecoder.Decode(-413534864)
                    iterator = nav.Select(query)
                    If iterator.Count > 0 Then
                        ' This second suffix selects values below the old section, and each value
                        ' is used as an item code.
                        query = StringDecoder.Decode(-413649993) + oldCode + StringDecoder.Decode(-413650370)
                        iterator = nav.Select(query)
                        If iterator.Count > 0 Then
                            Dim articleNode As XmlNode
                            For cl As Integer = 0 To iterator.Count - 1
                                iterator.MoveNext()
                                articleNode = doc.SelectSingleNode(StringDecoder.Decode(-413650705) + iterator.Current.Value + StringDecoder.Decode(-413534864))
                                If Not articleNode Is Nothing Then
                                    ' An item's new code is the new section code, the separator,
                                    ' and the old code with "oldCode plus separator" removed. For
                                    ' example, section A,1 renamed to A,2 turns item A,1,7 into
                                    ' A,2,7.
                                    articleNode.ChildNodes(0).InnerText = sectionCode + StringDecoder.Decode(-413575971) + Replace(iterator.Current.Value, oldCode & StringDecoder.Decode(-413575971), String.Empty)
                                End If
                            Next
                        End If

                        ' The section itself is renamed only after all its items are rewritten.
                        ' Its code and text are its first two children.
                        Dim oldNode As XmlNode = doc.SelectSingleNode(StringDecoder.Decode(-413649993) + oldCode + StringDecoder.Decode(-413534864))
                        If Not oldNode Is Nothing Then
                            oldNode.ChildNodes(0).InnerText = sectionCode
                            oldNode.ChildNodes(1).InnerText = sectionText
                        End If
                        doc.Save(filePath)

                    End If
                End If

            ElseIf Split(newCode, StringDecoder.Decode(-413575971)).Count = 1 Then

                ' The chapter level follows the section logic, but the rename rewrites codes two
                ' levels down.
                Dim chapterCode As String = Split(newCode, StringDecoder.Decode(-413575971))(0)

                Dim doc As New XmlDocument
                doc.XmlResolver = Nothing
                doc.Load(filePath)
                Dim ms As New System.IO.MemoryStream
                doc.Save(ms)
                ms.Flush()
                ms.Position = 0
                Dim xpathDoc As New XPath.XPathDocument(ms)
                Dim nav As XPath.XPathNavigator = xpathDoc.CreateNavigator()
                Dim query As String = StringDecoder.Decode(-413650836) + chapterCode + StringDecoder.Decode(-413534864)
                Dim sections As XPath.XPathNodeIterator = nav.Select(query)
                Dim articles As XPath.XPathNodeIterator
                ' An existing chapter with this code only has its text replaced.
                If sections.Count > 0 Then
                    Dim oldNode As XmlNode = doc.SelectSingleNode(StringDecoder.Decode(-413650836) + chapterCode + StringDecoder.Decode(-413534864))

                    If Not oldNode Is Nothing Then
                        oldNode.ChildNodes(1).InnerText = chapterText
                    End If
                    doc.Save(filePath)

                ElseIf mode = StringDecoder.Decode(-413535960) And oldCode <> String.Empty Then
                    query = StringDecoder.Decode(-413650836) + oldCode + StringDecoder.Decode(-413534864)
                    sections = nav.Select(query)
                    If sections.Count > 0 Then
                        ' This decoded suffix lists the section codes under the old chapter. The
                        ' item codes under each section are then read from the unchanged snapshot.
                        query = StringDecoder.Decode(-413650836) + oldCode + StringDecoder.Decode(-413650347)
                        sections = nav.Select(query)
                        If sections.Count > 0 Then

                            For cl As Integer = 0 To sections.Count - 1
                                sections.MoveNext()
                                query = StringDecoder.Decode(-413649993) + sections.Current.Value + StringDecoder.Decode(-413650370)
                                articles = nav.Select(query)
                                If articles.Count > 0 Then
                                    For ct As Integer = 0 To articles.Count - 1
                                        articles.MoveNext()
                                        Dim articleNode As XmlNode
                                        articleNode = doc.SelectSingleNode(StringDecoder.Decode(-413650705) + articles.Current.Value + StringDecoder.Decode(-413534864))
                                        If Not articleNode Is Nothing Then
                                            ' The new code keeps every part after the first and
                                            ' swaps the first for chapterCode. For example, item
                                            ' 1,2,3 under chapter 1 renamed to 9 becomes 9,2,3.
                                            Dim newLocalita As String = chapterCode
                                            Dim i As Integer = 0
                                            For Each el As String In Split(articles.Current.Value, StringDecoder.Decode(-413575971))
                                                If i <> 0 Then newLocalita += StringDecoder.Decode(-413575971) + el
                                                i += 1
                                            Next
                                            articleNode.ChildNodes(0).InnerText = newLocalita
                                        End If
                                    Next

                                End If
                                Dim sectionNode As XmlNode
                                ' Each section is renamed by the same first-part swap once its
                                ' items have been rewritten.
                                sectionNode = doc.SelectSingleNode(StringDecoder.Decode(-413649993) + sections.Current.Value + StringDecoder.Decode(-413534864))
                                If Not sectionNode Is Nothing Then
                                    Dim newSectionName As String = chapterCode
                                    Dim i As Integer = 0
                                    For Each el As String In Split(sections.Current.Value, StringDecoder.Decode(-413575971))
                                        If i <> 0 Then newSectionName += StringDecoder.Decode(-413575971) + el
                                        i += 1
                                    Next
                                    sectionNode.ChildNodes(0).InnerText = newSectionName
                                End If
                            Next

                        End If
                        ' The chapter node is updated last, because the lookups above still use
                        ' its old code.
                        Dim oldNode As XmlNode = doc.SelectSingleNode(StringDecoder.Decode(-413650836) + oldCode + StringDecoder.Decode(-413534864))
                        If Not oldNode Is Nothing Then
                            oldNode.ChildNodes(0).InnerText = chapterCode
                            oldNode.ChildNodes(1).InnerText = chapterText
                        End If
                        doc.Save(filePath)
                    End If
                End If

            End If
            ' The backup is removed only when the work finished without an exception. After a
            ' failure it remains next to the file.
            If backupCreated Then
                System.IO.File.Delete(destpath)
            End If

        Catch ex As Exception
            ' The messages shown and logged are decoded constants and do not include the
            ' exception's text.
            MessageBox.Show(StringDecoder.Decode(-413650109))
            Dim errorMessage As String = StringDecoder.Decode(-413650303)
            WriteLogEntry(errorMessage)
            ErrorLogger.LogError(errorMessage, True)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the entry for a code at the level given by its number of separator-split parts. It
    ''' then removes every node matched by a second decoded query, backing the file up first as
    ''' SaveXmlEntry does.
    ''' </summary>
    Public Sub RemoveXmlNodes(ByVal code As String, ByVal filePath As String)
        Try
            Dim destpath As String = filePath + StringDecoder.Decode(-413649643)
            Dim travasa As Boolean = False
            If File.Exists(filePath) Then
                System.IO.File.Copy(filePath, destpath, True)
                travasa = True
            End If

            Dim doc As New XmlDocument
            doc.XmlResolver = Nothing
            doc.Load(filePath)
            Dim ms As New System.IO.MemoryStream
            doc.Save(ms)
            ms.Flush()
            ms.Position = 0
            Dim xpathDoc As New XPath.XPathDocument(ms)
            Dim nav As XPath.XPathNavigator = xpathDoc.CreateNavigator()

            Dim con As String = Nothing

            ' Split always returns at least one part, so one of the three queries is always
            ' chosen.
            If Split(code, StringDecoder.Decode(-413575971)).Count >= 3 Then
                con = StringDecoder.Decode(-413650705) + code + StringDecoder.Decode(-413534864)
            ElseIf Split(code, StringDecoder.Decode(-413575971)).Count = 2 Then
                con = StringDecoder.Decode(-413649993) + code + StringDecoder.Decode(-413534864)
            ElseIf Split(code, StringDecoder.Decode(-413575971)).Count = 1 Then
                con = StringDecoder.Decode(-413650836) + code + StringDecoder.Decode(-413534864)
            End If

            Dim selqual As XPath.XPathNodeIterator
            selqual = nav.Select(con)
            Dim oldNode As XmlNode
            ' RemoveAll clears the first match's children and attributes but leaves the empty
            ' element in its parent.
            If selqual.Count >= 1 Then
                oldNode = doc.SelectSingleNode(con)
                oldNode.RemoveAll()
                doc.Save(filePath)
            End If


            ' This sweep runs even when the code matched nothing. Each matched node is detached
            ' from its parent, and the file is saved after every removal.
            Dim nodes As XmlNodeList = doc.SelectNodes(StringDecoder.Decode(-413650354))
            For cont As Integer = 0 To nodes.Count - 1
                oldNode = nodes(cont)
                oldNode.ParentNode.RemoveChild(oldNode)
                doc.Save(filePath)
            Next

            If travasa Then
                File.Delete(destpath)
            End If

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413650329))
            Dim errorMessage As String = StringDecoder.Decode(-413643356)
            WriteLogEntry(errorMessage)
            ErrorLogger.LogError(errorMessage, True)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new UTF-8 file holding only a declaration and one empty root element. It refuses
    ''' with a message if the path already exists, so existing content is never overwritten.
    ''' </summary>
    Public Sub CreateXmlFile(ByVal filePath As String)
        Try
            If File.Exists(filePath) Then
                MsgBox(StringDecoder.Decode(-413643499) + filePath, MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
            Else
                ' create the XmlTextWriter 
                Dim wrt As New XmlTextWriter(filePath, System.Text.Encoding.UTF8)
                ' open the current document
                wrt.WriteStartDocument(True)
                ' Indentation applies to the output written after this point, at two spaces per
                ' level.
                wrt.Formatting = Formatting.Indented
                wrt.Indentation = 2


                ' Writing the start and end tags together gives an empty root element, so the file
                ' is well formed before anything else is added.
                wrt.WriteStartElement(StringDecoder.Decode(-413594464))
                wrt.WriteEndElement()

                wrt.WriteEndDocument()
                wrt.Close()
                MsgBox(StringDecoder.Decode(-413643473) + filePath + StringDecoder.Decode(-413643431), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
            End If

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413546772))
            Dim errorMessage As String = StringDecoder.Decode(-413643395)
            WriteLogEntry(errorMessage)
            ErrorLogger.LogError(errorMessage, True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row whose value in a decoded column equals that column's value in the last
    ''' row, then shows a message. The message appears even when the table is empty.
    ''' </summary>
    Public Sub DeleteRowsMatchingLastValue(ByVal table As DataTable)
        Try

            If table.Rows.Count > 0 Then
                ' The last row's value is converted to Integer and is the value compared in the
                ' loop below.
                Dim ordinal As Integer = CInt(table.Rows(table.Rows.Count - 1)(StringDecoder.Decode(-413593639)))
                ' Going backwards matters because Delete removes rows that were only added, not
                ' accepted. Walking backwards keeps those removals from shifting rows not yet
                ' visited. For values 1, 2, 2, the rows at indexes 2 and 1 are deleted.
                For cont As Integer = table.Rows.Count - 1 To 0 Step -1
                    If table.Rows(cont)(StringDecoder.Decode(-413593639)) = ordinal Then
                        table.Rows(cont).Delete()
                    End If
                Next
            End If
            MsgBox(StringDecoder.Decode(-413643615), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413643569))
            Dim errorMessage As String = StringDecoder.Decode(-413643763)
            WriteLogEntry(errorMessage)
            ErrorLogger.LogError(errorMessage, True)
        End Try
    End Sub

    ''' <summary>
    ''' Computes a price from encrypted settings. It returns basePrice unchanged when no category
    ''' matches or the numbers cannot be parsed. When the settings cannot be loaded, it returns
    ''' basePrice with a decoded prefix.
    ''' </summary>
    Public Function CalculatePrice(ByVal code As String, ByVal categoryCode As String, ByVal basePrice As String, ByVal share As String) As Object
        Dim result As String
        Dim node As XmlElement
        Dim settings As New XmlDocument

        Dim loaded As Boolean = False

        result = basePrice

        Try
            ' The settings file is read from MainForm2.RecordFilePath and decrypted with
            ' MainForm2.ProfileValue. The result is XML text passed to LoadXml, not a path.
            Dim AppPath As String = Constants.XmlCipher.Decrypt(File.ReadAllText(MainForm2.RecordFilePath), MainForm2.ProfileValue)

            settings.LoadXml(AppPath)

            loaded = True

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413574123) + ex.Message)
        End Try

        If loaded Then
            ' Every node whose category field equals categoryCode recomputes the result, so the
            ' last match wins.
            For Each node In settings.DocumentElement.SelectNodes(StringDecoder.Decode(-413559140))
                If node.SelectSingleNode(StringDecoder.Decode(-413535151)).InnerText = categoryCode Then

                    Dim v As String = node.SelectSingleNode(StringDecoder.Decode(-413643661)).InnerText

                    ' When share equals one decoded value, the node's percentage is replaced by a
                    ' decoded constant.
                    If share = StringDecoder.Decode(-413561210) Then
                        v = StringDecoder.Decode(-413571326)
                    End If
                    Dim perList As String = node.SelectSingleNode(StringDecoder.Decode(-413642859)).InnerText
                    Dim spgen As Double
                    Try

                        ' With basePrice 100, v 10, share 0.5 and perList 0.8: spgen is 110, spcop
                        ' is 55, spquan is 55, and the result is 55 × 0.8 + 55 = 99.
                        spgen = CDbl(basePrice) * ((100 + CDbl(v)) / 100)
                        Dim spcop As Double = spgen * CDbl(share)
                        Dim spquan As Double = spgen * (CDbl(1) - CDbl(share))
                        result = ((spcop * CDbl(perList)) + spquan).ToString()
                    Catch
                        ' Any conversion failure restores the base price for this node without an
                        ' error message.
                        result = basePrice
                    End Try
                End If
            Next
        Else
            ' The decoded prefix marks that the price was not calculated because the settings
            ' failed to load.
            result = StringDecoder.Decode(-413576004) + basePrice
        End If
        Return result
    End Function

    ''' <summary>
    ''' Does the same job as DeleteRowsMatchingLastValue, walking forwards over a decoded column. It
    ''' adjusts the index when a deletion shrinks the collection.
    ''' </summary>
    Public Sub DeleteRowsMatchingLastValueForward(ByVal table As DataTable)
        Try
            Dim dimension As Integer = table.Rows.Count
            If dimension > 0 Then
                Dim ordinal As Integer = CInt(table.Rows(dimension - 1)(StringDecoder.Decode(-413581489)))
                For cont As Integer = 0 To dimension - 1
                    ' The For bound is fixed at the starting row count, so this guard skips
                    ' indexes beyond the reduced count.
                    If cont < dimension Then
                        If table.Rows(cont)(StringDecoder.Decode(-413581489)) = ordinal Then
                            table.Rows(cont).Delete()
                            ' The count drops only when Delete physically removed a row that was
                            ' merely added. Decrementing cont then re-checks the row that moved
                            ' into this index. Rows that are only marked deleted stay in place,
                            ' and the loop moves on.
                            If table.Rows.Count < dimension Then
                                dimension -= 1
                                cont -= 1
                            End If
                        End If
                    End If
                Next
            End If
            MsgBox(StringDecoder.Decode(-413642872), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413547783))
            Dim errorMessage As String = StringDecoder.Decode(-413642804)
            WriteLogEntry(errorMessage)
            ErrorLogger.LogError(errorMessage, True)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a timestamped line to a daily log file, creating the folder and the file when
    ''' needed. It also records the file's path in MainForm2.LogFilePath.
    ''' </summary>
    Public Sub WriteLogEntry(ByVal message As String)
        Try
            ' The folder name comes from an app setting and is resolved against the application's
            ' startup directory.
            Dim logFolder As String = System.Configuration.ConfigurationManager.AppSettings(StringDecoder.Decode(-413642957))
            Dim logDir As String = System.IO.Path.Combine(Application.StartupPath, logFolder)
            If Not System.IO.Directory.Exists(logDir) Then
                System.IO.Directory.CreateDirectory(logDir)
            End If

            Dim fileName = System.IO.Path.GetFileName(StringDecoder.Decode(-413642975))
            ' If the base name contains the separator, a decoded suffix and today's date go
            ' between its first and second parts, and any further parts are dropped. Otherwise
            ' they are appended at the end.
            If InStr(fileName, StringDecoder.Decode(-413575971)) Then
                fileName = Split(fileName, StringDecoder.Decode(-413575971))(0).ToString + StringDecoder.Decode(-413551917) + Format(Today, StringDecoder.Decode(-413647125)) + StringDecoder.Decode(-413575971) + Split(fileName, StringDecoder.Decode(-413575971))(1).ToString
            Else
                fileName = fileName + StringDecoder.Decode(-413551917) + Format(Today, StringDecoder.Decode(-413647125))
            End If

            Dim logFile As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(logDir), fileName)
            ' The file is created empty and its handle released at once, so the StreamWriter below
            ' can open it.
            If Not System.IO.File.Exists(logFile) Then
                Dim aa As IO.FileStream = System.IO.File.Create(logFile)
                aa.Dispose()
            End If
            MainForm2.LogFilePath = logFile
            Dim objWriter As New System.IO.StreamWriter(logFile, True)
            ' The StreamWriter opens in append mode, so earlier entries for the same day are kept.
            objWriter.WriteLine(Now & StringDecoder.Decode(-413561447) & message)
            objWriter.Close()
        Catch ex As Exception
            ' Failures are sent only to ErrorLogger, so a failed log write does not call this
            ' method again.
            Dim errorMessage As String = StringDecoder.Decode(-413642921)
            ErrorLogger.LogError(errorMessage, True)
        End Try
    End Sub
End Module
