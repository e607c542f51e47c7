' Serialises the program's in-memory tables into one XML file, and first fills in computed values.
' ScaleRowValues walks an ordered table of header and item rows, carrying each header's factor
' forward and multiplying it into the item rows below that header. ExportToXml later writes that
' same table, including the computed result column, as the first section of the file. It then
' appends the rows of MainForm2's history table, a settings block built from the first row of
' MainForm2's detail table, and three tables from GridEditorForm, all through one shared
' XmlTextWriter. Before writing, any existing file is copied aside so that a failed export can put
' the old file back.
Imports System.IO
Imports System.Xml

Partial Module ActivationState

    ''' <summary>
    ''' Fills the result column of each item row with its base value times the factor of the nearest
    ''' header row above it, so row order matters: the factor changes only when the next header row
    ''' is reached. Example: a header row with factor 3, followed by item rows with base values 4
    ''' and 2, gives results "12" and "6". The rows are changed in place in the table passed in.
    ''' </summary>
    Public Sub ScaleRowValues(ByRef table As DataTable)
        ' Any failure, such as a cell that cannot be converted to Double, is logged and ends the
        ' whole pass: rows already processed keep their new results and later rows are left
        ' untouched.
        Try
            ' Holds the current header's factor as text, which is converted back to Double at each
            ' multiplication; it starts empty, so an item row met before any header row fails
            ' conversion and ends the pass through the catch.
            Dim factor As String = String.Empty
            ' Rows are visited in table order, and the header-to-item grouping depends on that
            ' order.
            For Each row As Object In table.Rows
                ' The row type is compared as stored, without the lower-casing that ExportToXml
                ' applies before matching the same column.
                If row(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) Then
                    ' CDbl parses the factor cell, and assigning the result to the String variable
                    ' turns it back into text until the next multiplication.
                    factor = CDbl(row(StringDecoder.Decode(-413584025)))
                Else
                    ' Rows of any other type are skipped and leave the carried factor unchanged.
                    If row(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413575833) Then
                        ' The product is stored as text in the result column, which ExportToXml
                        ' later writes out for item rows.
                        row(StringDecoder.Decode(-413575011)) = (CDbl(row(StringDecoder.Decode(-413584037))) * factor).ToString
                    End If
                End If
            Next
        Catch ex As Exception
            ' The error is only logged, so the caller gets no signal that the pass stopped early.
            WriteLogEntry(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites filePath as indented UTF-8 XML from several tables in a fixed order: the header and
    ''' item rows of table, the history rows, the detail settings block, then the three
    ''' GridEditorForm tables. On any exception the user is told, the error is logged, and the copy
    ''' of the previous file, if one existed, is put back. On success that copy is deleted.
    ''' </summary>
    Public Sub ExportToXml(ByVal table As DataTable, ByVal filePath As String)

        ' Settings are read from the detail row. A column that holds DBNull leaves its variable at
        ' the type default (0 for numbers, Nothing for text), and that default is what gets
        ' written.
        Dim pageZeroFlag, universalFlag, pageLength As Integer
        Dim pageWidth, pageXLength, leftMargin, textMargin, rightMargin As Double
        Dim update1, update2, update3, note1, note2, pageZeroText, universalText As String
        Dim universalStartPage, documentStartPage, subjectStartPage, articleStartPage As Integer

        ' Declared outside the Try so that the catch block can close a writer opened before the
        ' failure.
        Dim writer As XmlTextWriter = Nothing
        Dim detailRow As DataRow
        Dim rowIndex As Integer
        Dim headerIndex, itemIndex As Integer
        Dim rowType As String
        ' Tracks whether a copy of the old file exists and still needs handling; the final cleanup
        ' deletes the copy only while this is True.
        Dim backupCreated As Boolean = False
        ' The copy sits beside the target under the same name plus a fixed suffix, so every export
        ' reuses and overwrites one backup path.
        Dim backupPath As String = filePath & StringDecoder.Decode(-413649643)
        Try

            'Se esiste gia un file xml, lo copio per non perderlo ed evitare che venga
            'cancellato in caso di errori
            If File.Exists(filePath) Then
                ' Overwrite is True, so a copy left behind by an earlier run does not block the
                ' new one. The copy must be made before the writer is created, because opening the
                ' writer on filePath truncates the existing file.
                File.Copy(filePath, backupPath, True)
                backupCreated = True
            End If

            ' From here on the original contents of filePath are gone, and only the copy can
            ' restore them.
            writer = New XmlTextWriter(filePath, System.Text.Encoding.UTF8)
            ' Passing True writes standalone="yes" in the XML declaration.
            writer.WriteStartDocument(True)
            'default dell'indenting
            writer.Formatting = Formatting.Indented
            'indentazione a 2 caratteri di spazio
            writer.Indentation = 2
            ' The root element opened here is never closed explicitly; XmlTextWriter.Close
            ' completes any elements still open when the writer is closed.
            writer.WriteStartElement(StringDecoder.Decode(-413568259))

            ' Holds the code of the most recent real header row. Item rows write it as their
            ' parent reference, so it must be set before the items that follow a header are
            ' reached.
            Dim currentHeaderCode As String = String.Empty
            ' Both counters restart with each export: headerIndex counts every header-style
            ' element written, and itemIndex counts items since the last real header row.
            headerIndex = 0
            itemIndex = 0

            For rowIndex = 0 To table.Rows.Count - 1
                ' Each cell is read with ToString, so a DBNull cell becomes an empty string rather
                ' than raising an error. A column missing from the table does raise, which aborts
                ' the export and triggers the restore.
                Dim code As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413575812)).ToString
                ' Lower-cased before matching, so the case values below are compared against the
                ' lower-case form of the stored type.
                rowType = LCase(table.Rows(rowIndex).Item(StringDecoder.Decode(-413594229)).ToString)
                table.Rows(rowIndex).Item(StringDecoder.Decode(-413574715)).ToString()
                Dim headerField1 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413574667)).ToString
                Dim headerField2 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413574662)).ToString
                Dim headerField3 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413579106)).ToString
                Dim groupValue As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413583877)).ToString
                Dim descriptionText As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413594343)).ToString
                Dim headerField4 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413594132)).ToString
                Dim headerField5 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413574830)).ToString
                Dim itemField1 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413584124)).ToString
                Dim itemField2 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413584091)).ToString
                Dim itemField3 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413584075)).ToString
                Dim itemField4 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413584043)).ToString
                Dim baseValueText As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413584037)).ToString
                ' Factor and result are the same columns that ScaleRowValues reads and fills, so
                ' running it before the export decides what result text appears here.
                Dim factorText As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413584025)).ToString
                Dim resultText As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413575011)).ToString
                Dim extraText As String
                If table.Rows(rowIndex).Item(StringDecoder.Decode(-413561748)) Is Nothing Then
                    extraText = String.Empty
                Else
                    extraText = table.Rows(rowIndex).Item(StringDecoder.Decode(-413561748)).ToString
                End If
                Dim headerField6 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413574972)).ToString
                Dim subValue1 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413594464)).ToString
                Dim subValue2 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413594413)).ToString
                Dim subValue3 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413594418)).ToString
                Dim subValue4 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413594396)).ToString
                Dim headerField7 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413594601)).ToString
                Dim noteText As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413594615)).ToString
                Dim headerField8 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413594588)).ToString
                Dim headerField9 As String = table.Rows(rowIndex).Item(StringDecoder.Decode(-413594553)).ToString
                ' Rows whose type matches none of the five cases are read but produce no element,
                ' and they leave both counters unchanged.
                Select Case rowType
                    ' A real header row, which becomes the parent for the item rows after it.
                    ' Example: rows header A, item, item, header B, item give header indices 1 and
                    ' 2 and item indices 1, 2 and then 1, and the last item names B as its parent.
                    Case StringDecoder.Decode(-413579115)
                        currentHeaderCode = code
                        headerIndex += 1
                        ' Resetting only here means item numbering restarts at real header rows,
                        ' not at the two other header-style cases further down.
                        itemIndex = 0
                        ' Most child element names reuse the column keys their values come from,
                        ' while the code is written under an element name of its own.
                        writer.WriteStartElement(StringDecoder.Decode(-413579115))
                        writer.WriteStartElement(StringDecoder.Decode(-413583929))
                        writer.WriteString(code)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574715))
                        ' headerIndex is an Integer and reaches WriteString through VB's implicit
                        ' conversion to text.
                        writer.WriteString(headerIndex)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574667))
                        writer.WriteString(headerField1)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574662))
                        writer.WriteString(headerField2)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413579106))
                        writer.WriteString(headerField3)
                        writer.WriteEndElement()
                        ' The group value and the description are nested inside one wrapper
                        ' element instead of being written as direct children of the header.
                        writer.WriteStartElement(StringDecoder.Decode(-413583877))
                        writer.WriteStartElement(StringDecoder.Decode(-413653390))
                        writer.WriteString(groupValue)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(descriptionText)
                        writer.WriteEndElement()
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594132))
                        writer.WriteString(headerField4)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574830))
                        writer.WriteString(headerField5)
                        writer.WriteEndElement()
                        ' The factor is written on the header, while its products appear on the
                        ' item rows through the result column.
                        writer.WriteStartElement(StringDecoder.Decode(-413584025))
                        writer.WriteString(factorText)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574972))
                        writer.WriteString(headerField6)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594464))
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(subValue1)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413653407))
                        writer.WriteString(subValue2)
                        writer.WriteEndElement()
                        ' The fourth sub-value is written before the third, so the order inside
                        ' this wrapper differs from the order the columns are read above; swapping
                        ' them changes the file layout.
                        writer.WriteStartElement(StringDecoder.Decode(-413594396))
                        writer.WriteString(subValue4)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594418))
                        writer.WriteString(subValue3)
                        writer.WriteEndElement()
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594601))
                        writer.WriteString(headerField7)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594615))
                        writer.WriteString(noteText)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594588))
                        writer.WriteString(headerField8)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594553))
                        writer.WriteString(headerField9)
                        writer.WriteEndElement()
                        ' The flag column is mapped to one of two fixed outputs: either of two
                        ' accepted input values gives the first, and anything else, including an
                        ' empty cell, gives the second.
                        Dim flagValue As String
                        If table.Rows(rowIndex).Item(StringDecoder.Decode(-413574906)).ToString = StringDecoder.Decode(-413649634) Or _
                           table.Rows(rowIndex).Item(StringDecoder.Decode(-413574906)).ToString = StringDecoder.Decode(-413553418) Then
                            flagValue = StringDecoder.Decode(-413561210)
                        Else
                            flagValue = StringDecoder.Decode(-413571326)
                        End If
                        writer.WriteStartElement(StringDecoder.Decode(-413574906))
                        writer.WriteString(flagValue)
                        writer.WriteEndElement()

                        ' Closes the header element. The items that follow are written as siblings
                        ' rather than children, and are tied to their header only through the
                        ' parent-code element.
                        writer.WriteEndElement()
                    Case StringDecoder.Decode(-413575833)

                        ' Counted before writing, so the first item under a header gets index 1.
                        itemIndex += 1

                        writer.WriteStartElement(StringDecoder.Decode(-413575833))
                        writer.WriteStartElement(StringDecoder.Decode(-413583926))
                        writer.WriteString(code)
                        writer.WriteEndElement()

                        ' The parent reference comes from the latest real header row; an item that
                        ' appears before any header writes an empty parent code.
                        writer.WriteStartElement(StringDecoder.Decode(-413653398))
                        writer.WriteString(currentHeaderCode)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413583890))
                        writer.WriteString(itemIndex)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(descriptionText)
                        writer.WriteEndElement()


                        writer.WriteStartElement(StringDecoder.Decode(-413584124))
                        writer.WriteString(itemField1)
                        writer.WriteEndElement()


                        writer.WriteStartElement(StringDecoder.Decode(-413584091))
                        writer.WriteString(itemField2)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413584075))
                        writer.WriteString(itemField3)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413584043))
                        writer.WriteString(itemField4)
                        writer.WriteEndElement()

                        writer.WriteStartElement(StringDecoder.Decode(-413584037))
                        writer.WriteString(baseValueText)
                        writer.WriteEndElement()


                        writer.WriteStartElement(StringDecoder.Decode(-413575011))
                        writer.WriteString(resultText)
                        writer.WriteEndElement()
                        ' When the cell held no value the element is still written, with empty
                        ' content.
                        writer.WriteStartElement(StringDecoder.Decode(-413561748))
                        writer.WriteString(extraText)
                        writer.WriteEndElement()


                        writer.WriteEndElement()
                    ' A third row type produces an element with the item name but no code of its
                    ' own. It carries the parent code, the next item index and a fixed description
                    ' instead of row data.
                    Case StringDecoder.Decode(-413575869)

                        itemIndex += 1
                        writer.WriteStartElement(StringDecoder.Decode(-413575833))
                        writer.WriteStartElement(StringDecoder.Decode(-413653398))
                        writer.WriteString(currentHeaderCode)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413583890))
                        writer.WriteString(itemIndex)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(StringDecoder.Decode(-413648305))
                        writer.WriteEndElement()
                        writer.WriteEndElement()
                    ' This case and the next write header-style elements whose code is the row
                    ' type itself. They advance headerIndex but neither reset itemIndex nor change
                    ' currentHeaderCode, so later items keep numbering on and point at the
                    ' previous real header.
                    Case StringDecoder.Decode(-413560918)
                        headerIndex += 1
                        writer.WriteStartElement(StringDecoder.Decode(-413579115))
                        writer.WriteStartElement(StringDecoder.Decode(-413583929))
                        writer.WriteString(StringDecoder.Decode(-413560918))
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574715))
                        writer.WriteString(headerIndex)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        ' Takes its text from the description column, whereas the next case uses
                        ' the note column.
                        writer.WriteString(descriptionText)

                        writer.WriteEndElement()
                        writer.WriteEndElement()
                    Case StringDecoder.Decode(-413593838)
                        headerIndex += 1
                        writer.WriteStartElement(StringDecoder.Decode(-413579115))
                        writer.WriteStartElement(StringDecoder.Decode(-413583929))
                        writer.WriteString(StringDecoder.Decode(-413593838))
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574715))
                        writer.WriteString(headerIndex)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(noteText)

                        writer.WriteEndElement()
                        writer.WriteEndElement()

                End Select

            Next
            ' The history section follows all rows of table, with one element for each kept row of
            ' MainForm2's main table.
            For Each historyRow As Object In MainForm2.MainTable.Rows
                ' Rows whose key column equals one fixed value are left out of the file.
                If historyRow(StringDecoder.Decode(-413588862)) <> StringDecoder.Decode(-413552072) Then
                    Dim entryKey As String
                    Dim entryDate As Date
                    Dim entryValue1, entryValue2, entryValue3, entryValue4, entryValue5, entryValue6, entryValue7, entryValue8 As String
                    If MainForm2.MainTable.Rows.Count > 0 Then
                        ' Cells are assigned without ToString, so a DBNull or unconvertible value
                        ' here throws InvalidCastException, which aborts the export and restores
                        ' the previous file.
                        entryKey = historyRow(StringDecoder.Decode(-413588862))
                        entryDate = historyRow(StringDecoder.Decode(-413588986))
                        entryValue1 = historyRow(StringDecoder.Decode(-413588802))
                        entryValue2 = historyRow(StringDecoder.Decode(-413588819))
                        entryValue3 = historyRow(StringDecoder.Decode(-413588769))
                        entryValue4 = historyRow(StringDecoder.Decode(-413588785))
                        entryValue5 = historyRow(StringDecoder.Decode(-413588739))
                        entryValue6 = historyRow(StringDecoder.Decode(-413588765))
                        entryValue7 = historyRow(StringDecoder.Decode(-413588970))
                        entryValue8 = historyRow(StringDecoder.Decode(-413588981))
                    Else
                        entryKey = String.Empty
                        entryDate = Now
                        entryValue1 = String.Empty
                        entryValue2 = String.Empty
                        entryValue3 = String.Empty
                        entryValue4 = String.Empty
                        entryValue5 = String.Empty
                        entryValue6 = String.Empty
                        entryValue7 = String.Empty
                        entryValue8 = String.Empty
                    End If
                    ' The child element names match the source column keys one for one.
                    writer.WriteStartElement(StringDecoder.Decode(-413649652))
                    writer.WriteStartElement(StringDecoder.Decode(-413588862))
                    writer.WriteString(entryKey)
                    writer.WriteEndElement()
                    writer.WriteStartElement(StringDecoder.Decode(-413588986))
                    ' The Date is turned into text by VB's implicit conversion, so its format
                    ' follows the current culture.
                    writer.WriteString(entryDate)
                    writer.WriteEndElement()
                    writer.WriteStartElement(StringDecoder.Decode(-413588802))
                    writer.WriteString(entryValue1)
                    writer.WriteEndElement()
                    writer.WriteStartElement(StringDecoder.Decode(-413588819))
                    writer.WriteString(entryValue2)
                    writer.WriteEndElement()
                    writer.WriteStartElement(StringDecoder.Decode(-413588769))
                    writer.WriteString(entryValue3)
                    writer.WriteEndElement()
                    writer.WriteStartElement(StringDecoder.Decode(-413588785))
                    writer.WriteString(entryValue4)
                    writer.WriteEndElement()
                    writer.WriteStartElement(StringDecoder.Decode(-413588739))
                    writer.WriteString(entryValue5)
                    writer.WriteEndElement()
                    writer.WriteStartElement(StringDecoder.Decode(-413588765))
                    writer.WriteString(entryValue6)
                    writer.WriteEndElement()
                    writer.WriteStartElement(StringDecoder.Decode(-413588970))
                    writer.WriteString(entryValue7)
                    writer.WriteEndElement()
                    writer.WriteStartElement(StringDecoder.Decode(-413588981))
                    writer.WriteString(entryValue8)
                    writer.WriteEndElement()
                    writer.WriteEndElement()
                End If
            Next
            ' The settings block is written only when the detail table has rows, and only its
            ' first row is used; with no rows the block is absent from the file.
            If MainForm2.DetailTable.Rows.Count > 0 Then
                ''S - 3.02.00 - Scrivo i valori in XML
                detailRow = MainForm2.DetailTable.Rows(0)
                ' Each value is copied only when its cell is not DBNull. Values are late-bound and
                ' converted to the variable's type, so a cell that cannot convert throws and
                ' aborts the export.
                If Not detailRow.Item(StringDecoder.Decode(-413557212)) Is DBNull.Value Then pageLength = detailRow.Item(StringDecoder.Decode(-413557212))
                If Not detailRow.Item(StringDecoder.Decode(-413557161)) Is DBNull.Value Then pageWidth = detailRow.Item(StringDecoder.Decode(-413557161))
                If Not detailRow.Item(StringDecoder.Decode(-413577500)) Is DBNull.Value Then pageXLength = detailRow.Item(StringDecoder.Decode(-413577500))
                If Not detailRow.Item(StringDecoder.Decode(-413557178)) Is DBNull.Value Then leftMargin = detailRow.Item(StringDecoder.Decode(-413557178))
                If Not detailRow.Item(StringDecoder.Decode(-413557134)) Is DBNull.Value Then textMargin = detailRow.Item(StringDecoder.Decode(-413557134))
                If Not detailRow.Item(StringDecoder.Decode(-413557140)) Is DBNull.Value Then rightMargin = detailRow.Item(StringDecoder.Decode(-413557140))
                If Not detailRow.Item(StringDecoder.Decode(-413564807)) Is DBNull.Value Then update1 = detailRow.Item(StringDecoder.Decode(-413564807))
                If Not detailRow.Item(StringDecoder.Decode(-413564821)) Is DBNull.Value Then update2 = detailRow.Item(StringDecoder.Decode(-413564821))
                If Not detailRow.Item(StringDecoder.Decode(-413564025)) Is DBNull.Value Then update3 = detailRow.Item(StringDecoder.Decode(-413564025))
                If Not detailRow.Item(StringDecoder.Decode(-413588765)) Is DBNull.Value Then note1 = detailRow.Item(StringDecoder.Decode(-413588765))
                If Not detailRow.Item(StringDecoder.Decode(-413563984)) Is DBNull.Value Then note2 = detailRow.Item(StringDecoder.Decode(-413563984))
                ' A cell equal to 1 gives 1, any other non-null value gives 0, and DBNull leaves
                ' the default 0, so the written flag is always 0 or 1.
                If Not detailRow.Item(StringDecoder.Decode(-413558370)) Is DBNull.Value Then
                    If detailRow.Item(StringDecoder.Decode(-413558370)) = 1 Then
                        pageZeroFlag = 1
                    Else
                        pageZeroFlag = 0
                    End If
                End If
                If Not detailRow.Item(StringDecoder.Decode(-413558390)) Is DBNull.Value Then pageZeroText = detailRow.Item(StringDecoder.Decode(-413558390))
                If Not detailRow.Item(StringDecoder.Decode(-413558367)) Is DBNull.Value Then
                    If detailRow.Item(StringDecoder.Decode(-413558367)) = 1 Then
                        universalFlag = 1
                    Else
                        universalFlag = 0
                    End If
                End If
                If Not detailRow.Item(StringDecoder.Decode(-413558307)) Is DBNull.Value Then universalText = detailRow.Item(StringDecoder.Decode(-413558307))
                If Not detailRow.Item(StringDecoder.Decode(-413558328)) Is DBNull.Value Then universalStartPage = detailRow.Item(StringDecoder.Decode(-413558328))
                If Not detailRow.Item(StringDecoder.Decode(-413558304)) Is DBNull.Value Then documentStartPage = detailRow.Item(StringDecoder.Decode(-413558304))
                If Not detailRow.Item(StringDecoder.Decode(-413558498)) Is DBNull.Value Then subjectStartPage = detailRow.Item(StringDecoder.Decode(-413558498))
                If Not detailRow.Item(StringDecoder.Decode(-413558475)) Is DBNull.Value Then articleStartPage = detailRow.Item(StringDecoder.Decode(-413558475))

                ' Numeric settings reach WriteString by implicit conversion to text, so Double
                ' values use the current culture's decimal separator.
                writer.WriteStartElement(StringDecoder.Decode(-413564852))
                writer.WriteStartElement(StringDecoder.Decode(-413557212))
                writer.WriteString(pageLength)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413557161))
                writer.WriteString(pageWidth)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413577500))
                writer.WriteString(pageXLength)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413557178))
                writer.WriteString(leftMargin)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413557134))
                writer.WriteString(textMargin)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413557140))
                writer.WriteString(rightMargin)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413564807))
                writer.WriteString(update1)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413564821))
                writer.WriteString(update2)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413564025))
                writer.WriteString(update3)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413588765))
                writer.WriteString(note1)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413563984))
                writer.WriteString(note2)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413558370))
                writer.WriteString(pageZeroFlag)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413558390))
                writer.WriteString(pageZeroText)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413558367))
                writer.WriteString(universalFlag)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413558307))
                writer.WriteString(universalText)
                writer.WriteEndElement()

                writer.WriteStartElement(StringDecoder.Decode(-413558328))
                writer.WriteString(universalStartPage)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413558304))
                writer.WriteString(documentStartPage)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413558498))
                writer.WriteString(subjectStartPage)
                writer.WriteEndElement()
                writer.WriteStartElement(StringDecoder.Decode(-413558475))
                writer.WriteString(articleStartPage)
                writer.WriteEndElement()

                writer.WriteEndElement()
            End If
            ''E - 3.02.00

            If Not AppContext.GetInstance().GetSession().ColumnModeActive Then
                ' The session's column mode decides which grid table forms the grouped section.
                WriteGroupedXml(GridEditorForm.MainTable, writer)
            Else
                WriteGroupedXml(GridEditorForm.ColumnTable, writer)
                ' Column mode is switched off after this one export, so the next export goes back
                ' to the main table unless the flag is set again.
                AppContext.GetInstance().GetSession().ColumnModeActive = False
            End If
            ' The remaining sections share the same open writer, so the order of these calls is
            ' the order of the sections in the file.
            ExportTableToXml(GridEditorForm.ChangeTable, writer)


            WriteFlatXml(GridEditorForm.ArchiveTable, writer)

            ' Closing flushes the file and ends the open root element. Only if this succeeds does
            ' control skip the catch, so that the cleanup below deletes the backup.
            writer.Close()

        Catch ex As Exception

            ' The user sees a fixed message, while a fixed text and the full exception go to the
            ' log and to the error logger.
            MessageBox.Show(StringDecoder.Decode(-413649604))
            Dim message As String = StringDecoder.Decode(-413649548)
            WriteLogEntry(message)
            WriteLogEntry(ex.ToString)
            ErrorLogger.WriteError(message, True)

            'se esisteva un file precedente lo ripristino lasciando quello
            'precedentemente esistente

            Try
                ' Closed in its own Try so that a failure while closing cannot stop the restore
                ' that follows. Closing also releases the file handle, so the file can then be
                ' overwritten.
                If writer IsNot Nothing Then writer.Close()
            Catch ex1 As Exception
                WriteLogEntry(ex1.ToString)
            End Try

            Try
                If backupCreated = True Then
                    ' The partial file is overwritten by the copy, then the copy is removed and
                    ' the flag cleared, so the final cleanup has nothing left to do.
                    File.Copy(backupPath, filePath, True)
                    File.Delete(backupPath)
                    backupCreated = False
                    MessageBox.Show(StringDecoder.Decode(-413649732))
                End If
            Catch ex1 As Exception
                ' The backup is kept so the previous file is not lost.
                backupCreated = False
                WriteLogEntry(ex1.ToString)
            End Try

        End Try

        ' Runs after both success and a handled failure. It deletes the copy only when one was
        ' made and was neither restored nor deliberately kept. Errors while deleting are ignored,
        ' which leaves the copy on disk.
        Try
            If backupCreated = True Then
                File.Delete(backupPath)
            End If
        Catch ex As Exception

        End Try

    End Sub

End Module
