' Moves tabular records between XML files and DataTables, and edits a keyed XML file from one grid
' row. LoadTableFromXml fills the shared GridEditorForm.ArchiveTable from record nodes.
' WriteGroupedXml and WriteFlatXml do the reverse, writing rows into an XmlTextWriter the caller
' supplies, either nested by group id or one element per row. UpdateXmlFromRow backs up the target
' file and inserts or overwrites an item under a parent, child and item hierarchy derived from the
' row's key, then may seed a list section from an encrypted template. Each method catches its own
' exceptions, shows a message box and logs a fixed text instead of rethrowing.
Imports System.IO
Imports System.Xml

Partial Module ActivationState


    ''' <summary>
    ''' Reads record nodes from the XML file at filePath and appends one row per node to
    ''' GridEditorForm.ArchiveTable. It returns that same table instance rather than a new one. Any
    ''' failure in the outer block shows a message and logs, and the function then returns Nothing
    ''' because the catch has no Return. Rows added before the failure stay in the shared table.
    ''' </summary>
    Public Function LoadTableFromXml(ByVal filePath As String) As Object
        Try
            Dim doc As New XmlDocument
            ' This is the shared archive table, not a copy, so rows accumulate across calls unless
            ' another part of the program clears it first.
            Dim table As DataTable = GridEditorForm.ArchiveTable

            ' Setting XmlResolver to Nothing stops XmlDocument from resolving external DTDs or
            ' entities while loading.
            doc.XmlResolver = Nothing
            doc.Load(filePath)

            ' Each selected node is one record, and the XPath is evaluated relative to the
            ' document element. An empty result skips the loop and returns the table unchanged.
            Dim nodeList As XmlNodeList = doc.DocumentElement.SelectNodes(StringDecoder.Decode(-413649335))
            Dim index As Integer = 0
            For Each node As XmlNode In nodeList
                ' Each required child is looked up by the same decoded name that is later used as
                ' the column name. A missing child makes SelectSingleNode return Nothing, so
                ' InnerText throws and the whole load aborts in the outer catch. CInt and CDbl
                ' also throw on text that does not parse under the current culture.
                Dim intValue1 As Integer = CInt(node.SelectSingleNode(StringDecoder.Decode(-413581489)).InnerText)
                ' Only the text before the first space is converted, so a value with a time part
                ' after a space is cut to its date portion before CDate parses it.
                Dim dateValue As Date = CDate(node.SelectSingleNode(StringDecoder.Decode(-413581445)).InnerText.Split(" ")(0))
                Dim intValue2 As Integer = CInt(node.SelectSingleNode(StringDecoder.Decode(-413593639)).InnerText)
                Dim intValue3 As Integer = CInt(node.SelectSingleNode(StringDecoder.Decode(-413581679)).InnerText)
                Dim value1 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413581683)).InnerText)
                Dim value2 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413576763)).InnerText)
                Dim value3 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413576731)).InnerText)
                Dim value4 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413576935)).InnerText)

                Dim value5 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413576904)).InnerText)
                Dim value6 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413577500)).InnerText)
                Dim value7 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413576874)).InnerText)
                Dim value8 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413576887)).InnerText)

                Dim value9 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413576858)).InnerText)
                Dim value10 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413577057)).InnerText)
                Dim value11 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413577035)).InnerText)
                Dim value12 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413577046)).InnerText)
                Dim value13 As Double = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413577009)).InnerText)

                Dim extraValue As Double

                ' This last field is optional. When its node is absent or its text does not
                ' convert, the exception is swallowed here and 0 is used, so the record is not
                ' abandoned.
                Try
                    extraValue = CDbl(node.SelectSingleNode(StringDecoder.Decode(-413565749)).InnerText)
                Catch ex As Exception
                    extraValue = 0
                End Try

                ' A blank row is appended and then filled by position index. That position is the
                ' new row only while the table started empty, because index counts from zero for
                ' this call.
                table.Rows.Add()

                table.Rows(index).Item(StringDecoder.Decode(-413581489)) = intValue1
                table.Rows(index).Item(StringDecoder.Decode(-413581445)) = dateValue
                table.Rows(index).Item(StringDecoder.Decode(-413593639)) = intValue2
                table.Rows(index).Item(StringDecoder.Decode(-413581679)) = intValue3

                If value1.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413581683)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413581683)) = value1
                End If

                If value2.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413576763)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413576763)) = value2
                End If

                If value3.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413576731)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413576731)) = value3
                End If

                If value4.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413576935)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413576935)) = value4
                End If

                If value5.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413576904)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413576904)) = value5
                End If

                If value6.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413577500)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413577500)) = value6
                End If

                If value7.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413576874)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413576874)) = value7
                End If

                If value8.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413576887)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413576887)) = value8
                End If

                If value9.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413576858)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413576858)) = value9
                End If

                If value10.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413577057)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413577057)) = value10
                End If

                If value11.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413577035)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413577035)) = value11
                End If

                If value12.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413577046)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413577046)) = value12
                End If

                If value13.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413577009)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413577009)) = value13
                End If

                If extraValue.ToString = String.Empty Then
                    table.Rows(index).Item(StringDecoder.Decode(-413565749)) = 0
                Else
                    table.Rows(index).Item(StringDecoder.Decode(-413565749)) = extraValue
                End If

                ' index advances once per node, so it keeps step with the row just added.
                index = index + 1
            Next

            ' The caller receives the same DataTable object that GridEditorForm.ArchiveTable
            ' refers to.
            Return table
        Catch ex As Exception
            ' The same fixed decoded text is shown, written to the log and passed to
            ' ErrorLogger.yw. The details in ex are not included.
            MessageBox.Show(StringDecoder.Decode(-413650538))

            Dim logMessage As String = StringDecoder.Decode(-413650480)
            WriteLogEntry(logMessage)

            ErrorLogger.yw(logMessage, True)
        End Try
    End Function

    ''' <summary>
    ''' Writes the rows of table into writer as one root element containing group elements, each
    ''' holding the item elements of consecutive rows that share a group id. The caller owns the
    ''' writer. This method neither starts the document nor closes or flushes the writer; it only
    ''' emits the root element and its content.
    ''' </summary>
    Public Sub WriteGroupedXml(ByVal table As DataTable, ByVal writer As XmlTextWriter)

        Try
            writer.WriteStartElement(StringDecoder.Decode(-413654632))
            Dim index As Integer
            ' itemCount numbers items across the whole table and is never reset per group.
            ' previousGroup holds the group id of the prior row and starts at 0, so the first row
            ' with a positive id opens a group.
            Dim itemCount, previousGroup As Integer
            itemCount = 0

            previousGroup = 0
            ' With no rows only an empty root element is written, because the matching end call
            ' sits outside this block.
            If table.Rows.Count > 0 Then
                Dim groupId As String
                Dim value2 As String
                Dim value3 As String
                Dim value4 As String
                Dim itemElement As String
                Dim value6 As String
                Dim value7 As String
                Dim value8 As String
                Dim value9 As String
                Dim value10 As String
                Dim value11 As String
                Dim value12 As String
                Dim value13 As String

                For index = 0 To table.Rows.Count - 1

                    ' Writes diagnostic output to the console for each row: its index and the text
                    ' of one decoded column.
                    Console.WriteLine(index)
                    Console.WriteLine(table.Rows(index)(StringDecoder.Decode(-413594343)).ToString)

                    ' All values are read as text through ToString, so DBNull cells become empty
                    ' strings. The group id must still parse as a number for the CDbl and CInt
                    ' calls below.
                    groupId = table.Rows(index)(StringDecoder.Decode(-413593639)).ToString
                    value2 = table.Rows(index)(StringDecoder.Decode(-413593620)).ToString
                    value3 = table.Rows(index)(StringDecoder.Decode(-413583929)).ToString
                    value4 = table.Rows(index)(StringDecoder.Decode(-413583926)).ToString

                    ' itemElement is given the same decoded name that the If below compares it
                    ' with, so the item branch runs for every row.
                    itemElement = StringDecoder.Decode(-413575833)
                    value6 = table.Rows(index)(StringDecoder.Decode(-413594343)).ToString
                    value7 = table.Rows(index)(StringDecoder.Decode(-413584037)).ToString
                    value8 = table.Rows(index)(StringDecoder.Decode(-413584056)).ToString
                    value9 = table.Rows(index)(StringDecoder.Decode(-413584025)).ToString
                    value10 = table.Rows(index)(StringDecoder.Decode(-413584124)).ToString
                    value11 = table.Rows(index)(StringDecoder.Decode(-413584043)).ToString
                    value12 = table.Rows(index)(StringDecoder.Decode(-413584075)).ToString
                    value13 = table.Rows(index)(StringDecoder.Decode(-413584091)).ToString

                    ' A group element is opened whenever the id differs from the previous row's,
                    ' and the open group is closed first when previousGroup is positive. Rows
                    ' therefore need to be ordered by group id. Ids 1,1,2 give two groups, while
                    ' 1,2,1 give three, with group 1 appearing twice.
                    If CDbl(groupId) <> previousGroup Then
                        If previousGroup > 0 Then
                            writer.WriteEndElement()
                        End If
                        writer.WriteStartElement(StringDecoder.Decode(-413545882))
                    End If

                    If itemElement = StringDecoder.Decode(-413575833) Then

                        ' Three rows in groups 1,1,2 get item numbers 1, 2 and 3, so the number is
                        ' a position in the whole output, not within the group.
                        itemCount += 1

                        writer.WriteStartElement(StringDecoder.Decode(-413575833))

                        writer.WriteStartElement(StringDecoder.Decode(-413593639))
                        writer.WriteString(groupId)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413593620))
                        writer.WriteString(value2)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413583929))
                        writer.WriteString(value3)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413583926))
                        writer.WriteString(value4)
                        writer.WriteEndElement()

                        ' The item number element goes between the fourth column and the
                        ' description column, so the element order differs from the table's column
                        ' order.
                        writer.WriteStartElement(StringDecoder.Decode(-413583890))
                        writer.WriteString(CStr(itemCount))
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(value6)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413584037))
                        writer.WriteString(value7)
                        writer.WriteEndElement()

                        ' value9's element is written before value8's, so these two appear in the
                        ' output in the reverse of the order they were read.
                        writer.WriteStartElement(StringDecoder.Decode(-413584025))
                        writer.WriteString(value9)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413584056))
                        writer.WriteString(value8)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413584124))
                        writer.WriteString(value10)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413584043))
                        writer.WriteString(value11)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413584075))
                        writer.WriteString(value12)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413584091))
                        writer.WriteString(value13)
                        writer.WriteEndElement()

                        writer.WriteEndElement()

                    End If

                    ' The id is stored as an Integer after the row's item is written, ready for
                    ' the change test on the next row.
                    previousGroup = CInt(groupId)
                Next

                ' Closes the last open group and runs once after the loop, however many groups
                ' were opened.
                writer.WriteEndElement()
            End If

            ' Closes the root element opened at the top, also for an empty table.
            writer.WriteEndElement()
        Catch ex As Exception
            ' On failure the writer may be left with open elements, because nothing here closes
            ' them before logging.
            MessageBox.Show(StringDecoder.Decode(-413539632))
            Dim logMessage As String = StringDecoder.Decode(-413650686)
            WriteLogEntry(logMessage)
            ErrorLogger.yw(logMessage, True)
        End Try


    End Sub


    ''' <summary>
    ''' Writes each row of table as one record element under a single root element, with child
    ''' elements named after the columns. The child names and their order are the ones
    ''' LoadTableFromXml reads from a record node. As with WriteGroupedXml, the caller owns the
    ''' writer and closes it.
    ''' </summary>
    Public Sub WriteFlatXml(ByVal table As DataTable, ByVal writer As XmlTextWriter)
        Try
            writer.WriteStartElement(StringDecoder.Decode(-413654646))
            If table.Rows.Count > 0 Then
                Dim index As Integer
                Dim text1 As String
                Dim text2 As String
                Dim text3 As String
                Dim text4 As String
                Dim text5 As String
                Dim amount1 As Double
                Dim amount2 As Double
                Dim amount3 As Double
                Dim amount4 As Double
                Dim amount5 As Double
                Dim amount6 As Double
                Dim amount7 As Double
                Dim amount8 As Double
                Dim amount9 As Double
                Dim amount10 As Double
                Dim amount11 As Double
                Dim amount12 As Double
                Dim extraAmount As Double


                For index = 0 To table.Rows.Count - 1
                    ' The first five columns are copied as text unchanged, including the date
                    ' column, which appears in whatever form the cell's ToString gives under the
                    ' current culture.
                    text1 = table.Rows(index)(StringDecoder.Decode(-413581489)).ToString
                    text2 = table.Rows(index)(StringDecoder.Decode(-413581445)).ToString
                    text3 = table.Rows(index)(StringDecoder.Decode(-413593639)).ToString
                    text4 = table.Rows(index)(StringDecoder.Decode(-413581679)).ToString
                    text5 = table.Rows(index)(StringDecoder.Decode(-413581683)).ToString
                    ' The remaining columns go through CDbl, so an empty or non-numeric cell
                    ' throws and aborts the whole export in the outer catch. A valid value is
                    ' written back in the current culture's number format.
                    amount1 = CDbl(table.Rows(index)(StringDecoder.Decode(-413576763)).ToString)
                    amount2 = CDbl(table.Rows(index)(StringDecoder.Decode(-413576731)).ToString)
                    amount3 = CDbl(table.Rows(index)(StringDecoder.Decode(-413576935)).ToString)
                    amount4 = CDbl(table.Rows(index)(StringDecoder.Decode(-413576904)).ToString)
                    amount5 = CDbl(table.Rows(index)(StringDecoder.Decode(-413577500)).ToString)
                    amount6 = CDbl(table.Rows(index)(StringDecoder.Decode(-413576874)).ToString)
                    amount7 = CDbl(table.Rows(index)(StringDecoder.Decode(-413576887)).ToString)
                    amount8 = CDbl(table.Rows(index)(StringDecoder.Decode(-413576858)).ToString)
                    amount9 = CDbl(table.Rows(index)(StringDecoder.Decode(-413577057)).ToString)
                    amount10 = CDbl(table.Rows(index)(StringDecoder.Decode(-413577035)).ToString)
                    amount11 = CDbl(table.Rows(index)(StringDecoder.Decode(-413577046)).ToString)
                    amount12 = CDbl(table.Rows(index)(StringDecoder.Decode(-413577009)).ToString)
                    Try
                        ' Only this column tolerates being absent or unparsable, falling back to 0
                        ' as LoadTableFromXml does for the same field.
                        extraAmount = CDbl(table.Rows(index)(StringDecoder.Decode(-413565749)).ToString)
                    Catch ex As Exception
                        extraAmount = 0
                    End Try


                    writer.WriteStartElement(StringDecoder.Decode(-413650623))

                    writer.WriteStartElement(StringDecoder.Decode(-413581489))
                    writer.WriteString(text1)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413581445))
                    writer.WriteString(text2)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413593639))
                    writer.WriteString(text3)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413581679))
                    writer.WriteString(text4)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413581683))
                    writer.WriteString(text5)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413576763))
                    ' Passing a Double to WriteString relies on implicit conversion to String,
                    ' which formats the number using the current culture.
                    writer.WriteString(amount1)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413576731))
                    writer.WriteString(amount2)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413576935))
                    writer.WriteString(amount3)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413576904))
                    writer.WriteString(amount4)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413577500))
                    writer.WriteString(amount5)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413576874))
                    writer.WriteString(amount6)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413576887))
                    writer.WriteString(amount7)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413576858))
                    writer.WriteString(amount8)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413577057))
                    writer.WriteString(amount9)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413577035))
                    writer.WriteString(amount10)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413577046))
                    writer.WriteString(amount11)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413577009))
                    writer.WriteString(amount12)
                    writer.WriteEndElement()

                    writer.WriteStartElement(StringDecoder.Decode(-413565749))
                    writer.WriteString(extraAmount)
                    writer.WriteEndElement()

                    ' Closes this row's record element.
                    writer.WriteEndElement()
                Next

            End If

            ' Closes the root, which is written even when the table has no rows.
            writer.WriteEndElement()


        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413650573))
            Dim logMessage As String = StringDecoder.Decode(-413650755)
            WriteLogEntry(logMessage)
            ErrorLogger.yw(logMessage, True)
        End Try

    End Sub


    ''' <summary>
    ''' Writes the item described by one grid row into the XML file at filePath, building parent,
    ''' child and item levels from the row's key. A backup copy is made first and deleted only if
    ''' every step succeeds, so a failure leaves it beside the file. When the file has no list
    ''' section yet, one is seeded from a template, and a confirmation can be shown after an insert.
    ''' </summary>
    Public Sub UpdateXmlFromRow(ByVal row As DataGridViewRow, ByVal filePath As String, ByVal showMessage As Boolean)
        Try
            Dim copyfile As Boolean = False
            ' The backup name is filePath with a decoded suffix appended, and an existing backup
            ' of that name is overwritten.
            Dim copyfilename As String = filePath & StringDecoder.Decode(-413649643)
            If System.IO.File.Exists(filePath) Then
                System.IO.File.Copy(filePath, copyfilename, True)
                copyfile = True
            End If
            ' Every cell is read with Value.ToString, which throws if the named column is absent
            ' or its value is Nothing, and control then goes straight to the catch.
            Dim templatePath As String = row.Cells(StringDecoder.Decode(-413594413)).Value.ToString
            Dim parentText As String = row.Cells(StringDecoder.Decode(-413574667)).Value.ToString
            Dim childText As String = row.Cells(StringDecoder.Decode(-413574662)).Value.ToString
            ' The result is discarded. The call still throws when this cell's value is Nothing,
            ' and the same holds for the three discarded reads further down.
            row.Cells(StringDecoder.Decode(-413579106)).Value.ToString()
            Dim itemKey As String = row.Cells(StringDecoder.Decode(-413583877)).Value.ToString
            ' The key is split on a decoded separator. The parent key is its first segment and the
            ' child key is the first two segments joined again, so segments A, B, C give parent A
            ' and child A, separator, B. A key without the separator makes index 1 out of range
            ' and ends in the catch.
            Dim parentKey As String = Split(itemKey, StringDecoder.Decode(-413575971))(0)
            Dim childKey As String = Split(itemKey, StringDecoder.Decode(-413575971))(0) & StringDecoder.Decode(-413575971) & Split(itemKey, StringDecoder.Decode(-413575971))(1)
            Dim itemValue1 As String = row.Cells(StringDecoder.Decode(-413594343)).Value.ToString
            Dim itemValue2 As String = row.Cells(StringDecoder.Decode(-413594132)).Value.ToString
            Dim itemValue3 As String = row.Cells(StringDecoder.Decode(-413574830)).Value.ToString
            Dim itemValue4 As String = row.Cells(StringDecoder.Decode(-413584025)).Value.ToString
            row.Cells(StringDecoder.Decode(-413594615)).Value.ToString()
            row.Cells(StringDecoder.Decode(-413594588)).Value.ToString()
            row.Cells(StringDecoder.Decode(-413594553)).Value.ToString()
            ' Load throws if the file does not exist or is not well-formed XML, even though the
            ' backup step above simply skipped a missing file.
            Dim xd As XmlDocument = New XmlDocument
            xd.XmlResolver = Nothing
            xd.Load(filePath)
            ' The document is saved into a memory stream and reread as a read-only XPathDocument,
            ' so nav queries a snapshot of the file as loaded. Edits below go to xd, and later
            ' queries through nav do not see them.
            Dim ms As MemoryStream = New MemoryStream
            xd.Save(ms)
            ms.Flush()
            ms.Position = 0
            Dim navDoc As XPath.XPathDocument = New XPath.XPathDocument(ms)
            Dim nav As XPath.XPathNavigator = navDoc.CreateNavigator
            Dim xpathCommesse As String = StringDecoder.Decode(-413650705) & itemKey & StringDecoder.Decode(-413534864)
            Dim commesse As XPath.XPathNodeIterator = nav.Select(xpathCommesse)
            Dim res As Integer = New Integer
            ' Only a single match prompts the user. With no match, or with several, res stays 0
            ' and the item is inserted as new.
            If commesse.Count = 1 Then
                res = MsgBox(StringDecoder.Decode(-413562737) & itemKey & StringDecoder.Decode(-413650887), MsgBoxStyle.YesNoCancel, StringDecoder.Decode(-413568006))
            End If
            ' MsgBox returns 6 for Yes, 7 for No and 2 for Cancel. Case 0 inserts and Case 6
            ' overwrites the existing item. No and Cancel leave this block without changes, and
            ' the template step below still runs.
            Select Case res
                Case 0
                    ' Insertion checks the levels from the top. An existing parent and child get
                    ' only a new item; an existing parent alone gets a new child holding the item;
                    ' otherwise a full parent, child and item subtree is appended under the
                    ' decoded root path.
                    xpathCommesse = StringDecoder.Decode(-413650836) & parentKey & StringDecoder.Decode(-413534864)
                    Dim test As XPath.XPathNodeIterator = nav.Select(xpathCommesse)
                    If test.Count > 0 Then
                        xpathCommesse = StringDecoder.Decode(-413649993) & childKey & StringDecoder.Decode(-413534864)
                        test = nav.Select(xpathCommesse)
                        If test.Count > 0 Then
                            ' AppendChild returns a writer whose output becomes the last children
                            ' of the selected node. The new nodes are committed to xd when the
                            ' writer is closed, which is why Close comes before Save.
                            Dim writer As XmlWriter = xd.SelectSingleNode(StringDecoder.Decode(-413649993) & childKey & StringDecoder.Decode(-413534864)).CreateNavigator.AppendChild
                            ' Item children are written in the order key, itemValue1, itemValue3,
                            ' itemValue4, itemValue2. Case 6 below updates them by these
                            ' positions, so the two must stay in step.
                            writer.WriteStartElement(StringDecoder.Decode(-413579115))
                            writer.WriteStartElement(StringDecoder.Decode(-413583877))
                            writer.WriteString(itemKey)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413594343))
                            writer.WriteString(itemValue1)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413574830))
                            writer.WriteString(itemValue3)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413584025))
                            writer.WriteString(itemValue4)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413594132))
                            writer.WriteString(itemValue2)
                            writer.WriteEndElement()

                            writer.WriteEndElement()
                            writer.Close()

                            xd.Save(filePath)
                        Else
                            ' The new child carries its key, the child text and itemValue2 ahead
                            ' of the nested item, and the first of the two end calls below closes
                            ' that item.
                            Dim writer As XmlWriter = xd.SelectSingleNode(StringDecoder.Decode(-413650836) & parentKey & StringDecoder.Decode(-413534864)).CreateNavigator.AppendChild
                            writer.WriteStartElement(StringDecoder.Decode(-413574662))
                            writer.WriteStartElement(StringDecoder.Decode(-413649977))
                            writer.WriteString(childKey)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413594343))
                            writer.WriteString(childText)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413594132))
                            writer.WriteString(itemValue2)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413579115))
                            writer.WriteStartElement(StringDecoder.Decode(-413583877))
                            writer.WriteString(itemKey)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413594343))
                            writer.WriteString(itemValue1)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413574830))
                            writer.WriteString(itemValue3)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413584025))
                            writer.WriteString(itemValue4)
                            writer.WriteEndElement()

                            writer.WriteStartElement(StringDecoder.Decode(-413594132))
                            writer.WriteString(itemValue2)
                            writer.WriteEndElement()

                            writer.WriteEndElement()
                            writer.WriteEndElement()

                            writer.Close()

                            xd.Save(filePath)
                        End If

                    Else
                        ' The decoded path must match an existing node. Otherwise SelectSingleNode
                        ' returns Nothing and the call throws into the catch.
                        Dim writer As XmlWriter = xd.SelectSingleNode(StringDecoder.Decode(-413574138)).CreateNavigator.AppendChild

                        writer.WriteStartElement(StringDecoder.Decode(-413574667))

                        writer.WriteStartElement(StringDecoder.Decode(-413649929))
                        writer.WriteString(parentKey)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(parentText)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413574662))

                        writer.WriteStartElement(StringDecoder.Decode(-413649977))
                        writer.WriteString(childKey)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(childText)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413594132))
                        writer.WriteString(itemValue2)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413579115))
                        writer.WriteStartElement(StringDecoder.Decode(-413583877))
                        writer.WriteString(itemKey)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(itemValue1)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413574830))
                        writer.WriteString(itemValue3)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413584025))
                        writer.WriteString(itemValue4)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413594132))
                        writer.WriteString(itemValue2)
                        writer.WriteEndElement()

                        ' The three end calls close the item, the child and the parent, in that
                        ' order.
                        writer.WriteEndElement()
                        writer.WriteEndElement()
                        writer.WriteEndElement()

                        writer.Close()

                        xd.Save(filePath)
                    End If


                    ' All three insert branches save before reaching this point, so the
                    ' confirmation follows every Case 0 outcome when showMessage is True.
                    If showMessage = True Then
                        MsgBox(StringDecoder.Decode(-413649946) & filePath, MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                    End If

                Case 6
                    ' The item found by key is updated by child position, skipping child 0, which
                    ' holds the key. An item with fewer than five children throws here, and one in
                    ' another layout receives values in the wrong elements.
                    Dim test As XmlNode = xd.SelectSingleNode(StringDecoder.Decode(-413650705) & itemKey & StringDecoder.Decode(-413534864))
                    ' When no item matches, nothing is changed, but the document is still saved
                    ' below.
                    If test Is Nothing Then

                    Else
                        test.ChildNodes(1).InnerText = itemValue1
                        test.ChildNodes(2).InnerText = itemValue3
                        test.ChildNodes(3).InnerText = itemValue4
                        test.ChildNodes(4).InnerText = itemValue2
                    End If

                    xd.Save(filePath)
            End Select


            ' This list-section query runs against the snapshot taken before any edit above, so it
            ' reflects the file as it was on entry.
            xpathCommesse = StringDecoder.Decode(-413650173)
            Dim voci As XPath.XPathNodeIterator = nav.Select(xpathCommesse)

            ' A template path that does not exist falls back to MainForm2.RecordFilePath. The
            ' fallback is not checked, so if it is missing too the read below throws.
            If Not System.IO.File.Exists(templatePath) Then
                templatePath = MainForm2.RecordFilePath
            End If

            ' The template is consulted only when the target file has no list entries yet, so this
            ' step never replaces or duplicates existing entries.
            If voci.Count = 0 Then
                Dim novoci As String
                Dim xdvoci As New XmlDocument
                ' The template file is stored encrypted. Decrypt turns it into XML text using
                ' ProfileValue before it is parsed.
                novoci = Constants.XmlCipher.Decrypt(IO.File.ReadAllText(templatePath), MainForm2.ProfileValue)
                xdvoci.XmlResolver = Nothing
                xdvoci.LoadXml(novoci)

                ' The same snapshot technique is used, so the template can be queried with the
                ' XPath already applied to the target file.
                Dim msvoci As MemoryStream = New MemoryStream
                xdvoci.Save(msvoci)
                msvoci.Flush()
                msvoci.Position = 0

                Dim navDocvoci As XPath.XPathDocument = New XPath.XPathDocument(msvoci)
                Dim navvoci As XPath.XPathNavigator = navDocvoci.CreateNavigator
                Dim nodi As XPath.XPathNodeIterator = navvoci.Select(xpathCommesse)

                ' When the template has matching nodes, a container element is appended under the
                ' decoded root path, with one entry written per node.
                If nodi.Count > 0 Then
                    Dim writer As XmlWriter = xd.SelectSingleNode(StringDecoder.Decode(-413574138)).CreateNavigator.AppendChild

                    writer.WriteStartElement(StringDecoder.Decode(-413650132))

                    For Each nod As Object In nodi

                        nodi.MoveNext()

                        writer.WriteStartElement(StringDecoder.Decode(-413650087))


                        ' The four values are read by position: the node's first child element,
                        ' then its next three siblings, mapped in that order to four decoded
                        ' names. MoveToNext leaves the navigator in place when there is no further
                        ' sibling, so a node with fewer children repeats its last value.
                        nodi.Current.MoveToChild(XPath.XPathNodeType.Element)

                        writer.WriteStartElement(StringDecoder.Decode(-413594132))

                        writer.WriteString(nodi.Current.Value)

                        writer.WriteEndElement()

                        nodi.Current.MoveToNext()

                        writer.WriteStartElement(StringDecoder.Decode(-413594615))

                        writer.WriteString(nodi.Current.Value)

                        writer.WriteEndElement()

                        nodi.Current.MoveToNext()

                        writer.WriteStartElement(StringDecoder.Decode(-413594588))

                        writer.WriteString(nodi.Current.Value)

                        writer.WriteEndElement()

                        nodi.Current.MoveToNext()

                        writer.WriteStartElement(StringDecoder.Decode(-413594553))

                        writer.WriteString(nodi.Current.Value)

                        writer.WriteEndElement()

                        writer.WriteEndElement()

                    Next

                    ' Closes the container. Closing the writer then commits the new nodes to xd
                    ' before the save.
                    writer.WriteEndElement()

                    writer.Close()

                    writer = Nothing

                End If

                ' The document is saved here even when the template had no matching nodes, which
                ' rewrites the file with the content produced by the earlier steps.
                xd.Save(filePath)

            End If

            ' The backup is removed only on this success path. Any exception skips this step and
            ' keeps the copy.
            If copyfile = True Then
                System.IO.File.Delete(copyfilename)
            End If
        Catch ex As Exception
            ' The message and the log text are fixed decoded strings. The exception itself is not
            ' reported, and an earlier step may already have saved the file.
            MessageBox.Show(StringDecoder.Decode(-413650109))
            Dim logMessage As String = StringDecoder.Decode(-413650303)
            WriteLogEntry(logMessage)
            ErrorLogger.yw(logMessage, True)
        End Try

    End Sub

End Module
