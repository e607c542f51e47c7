' Converts rows between DataTable, DataGridView and XML form, and derives identifiers from them.
' Each row carries a type value in a flags column, and every routine here branches on it: one type
' acts as a parent and other types act as children that follow it in row order. ExportTableToXml
' depends on that order, because it groups consecutive rows by a group key and numbers each child
' after the last parent it has seen. The numbering functions scan a grid or table for the largest
' numeric identifier, and GetNextNumber adds one to the largest parent number. Failures in the
' export and copy routines are shown to the user and logged, not rethrown.
Imports System.Data.SqlClient
Imports System.Xml

Partial Module ActivationState
    ' Save the updates table in a new xml file 
    Public Sub ExportTableToXml(ByVal table As System.Data.DataTable, ByVal writer As XmlTextWriter)
        ' The writer must already be at a point where an element may start. The method writes one
        ' root element and closes it at the end; flushing and closing the writer are left to the
        ' caller.
        Try
            writer.WriteStartElement(StringDecoder.Decode(-413563526))
            ' lastId holds the id of the most recent parent-type row so that later child rows can
            ' point back to it. It stays empty until the first parent row.
            Dim lastId As String = String.Empty
            ' elementiCodice remembers the previous row's group key. Because it starts empty, the
            ' first row with a non-empty key always opens a group, while a leading row with an
            ' empty key is written directly under the root.
            Dim elementiCodice As String = String.Empty
            ' nmAr numbers parent rows across the whole table and nmAs numbers child rows since
            ' the last parent-type row, so the numbers written out are positions and not the
            ' stored values.
            Dim nmAr As Integer = 0
            Dim nmAs As Integer = 0
            Dim nAr As String
            Dim capividZoom As String = String.Empty
            ' groupOpen records whether a group element is still open, so that the next key change
            ' and the end of the table each close exactly one element.
            Dim groupOpen As Boolean = False
            For r As Integer = 0 To table.Rows.Count - 1
                Dim id As String = table.Rows(r)(StringDecoder.Decode(-413575812)).ToString
                ' The type value is lowercased before the Select Case, so a case label matches
                ' only if its decoded text equals the lowercased value.
                Dim flags As String = LCase(table.Rows(r)(StringDecoder.Decode(-413594229)).ToString)
                Dim num As String = table.Rows(r)(StringDecoder.Decode(-413574715)).ToString
                Dim capResp As String = table.Rows(r)(StringDecoder.Decode(-413574667)).ToString
                Dim capCom As String = table.Rows(r)(StringDecoder.Decode(-413574662)).ToString
                Dim capRespZoom As String = table.Rows(r)(StringDecoder.Decode(-413579106)).ToString
                Dim capComZoom As String = table.Rows(r)(StringDecoder.Decode(-413583877)).ToString
                Dim capcomresp As String = table.Rows(r)(StringDecoder.Decode(-413594343)).ToString
                Dim capres As String = table.Rows(r)(StringDecoder.Decode(-413594132)).ToString
                Dim capComExtra As String = table.Rows(r)(StringDecoder.Decode(-413574830)).ToString
                Dim val1 As String = table.Rows(r)(StringDecoder.Decode(-413584124)).ToString
                Dim val2 As String = table.Rows(r)(StringDecoder.Decode(-413584091)).ToString
                Dim val3 As String = table.Rows(r)(StringDecoder.Decode(-413584075)).ToString
                Dim val4 As String = table.Rows(r)(StringDecoder.Decode(-413584043)).ToString
                Dim val5 As String = table.Rows(r)(StringDecoder.Decode(-413584037)).ToString
                Dim val6 As String = table.Rows(r)(StringDecoder.Decode(-413584025)).ToString
                Dim inizioAnalisi As String = table.Rows(r)(StringDecoder.Decode(-413575011)).ToString
                Dim analisiSpecifica As String
                If table.Rows(r)(StringDecoder.Decode(-413561748)) Is Nothing Then
                    analisiSpecifica = String.Empty
                Else
                    analisiSpecifica = table.Rows(r)(StringDecoder.Decode(-413561748)).ToString
                End If
                Dim voceSuperCapitolo As String = table.Rows(r)(StringDecoder.Decode(-413574972)).ToString
                Dim unitSigla As String = table.Rows(r)(StringDecoder.Decode(-413594464)).ToString
                Dim unitTesto As String = table.Rows(r)(StringDecoder.Decode(-413594413)).ToString
                Dim unitSiglaEuro As String = table.Rows(r)(StringDecoder.Decode(-413594418)).ToString
                Dim unitTestoEuro As String = table.Rows(r)(StringDecoder.Decode(-413594396)).ToString
                Dim unitPersoSigla As String = table.Rows(r)(StringDecoder.Decode(-413594601)).ToString
                Dim unitPersoTesto As String = table.Rows(r)(StringDecoder.Decode(-413594615)).ToString
                Dim unitPersoSiglaEuro As String = table.Rows(r)(StringDecoder.Decode(-413594588)).ToString
                Dim unitPersoTestoEuro As String = table.Rows(r)(StringDecoder.Decode(-413594553)).ToString
                ' The group key and its companion value are read for every row because the group
                ' header and each parent and child element repeat them.
                nAr = table.Rows(r)(StringDecoder.Decode(-413566562)).ToString
                capividZoom = table.Rows(r)(StringDecoder.Decode(-413566589)).ToString
                ' Only a change from the previous row is detected, so keys A, A, B, A give three
                ' groups; rows sharing a key must be adjacent to end up in one group.
                If elementiCodice <> nAr Then
                    ' The previous group is closed before the next one opens, so groups are
                    ' siblings rather than nested.
                    If groupOpen Then
                        writer.WriteEndElement()
                    End If
                    writer.WriteStartElement(StringDecoder.Decode(-413649711))
                    groupOpen = True
                    writer.WriteStartElement(StringDecoder.Decode(-413575812))
                    writer.WriteString(nAr)
                    writer.WriteEndElement()
                    writer.WriteStartElement(StringDecoder.Decode(-413588986))
                    writer.WriteString(capividZoom)
                    writer.WriteEndElement()
                    elementiCodice = nAr
                End If
                ' Rows whose lowercased type matches none of the four cases write nothing and
                ' leave the counters unchanged, though they can still open a new group above.
                Select Case flags
                    ' Parent-type row: it resets the child counter and becomes the target of later
                    ' child references. Example: types parent, child, child, parent, child give
                    ' parent numbers 1 and 2 and child numbers 1, 2, then 1.
                    Case StringDecoder.Decode(-413579115)
                        lastId = id
                        nmAr = nmAr + 1
                        nmAs = 0
                        writer.WriteStartElement(StringDecoder.Decode(-413579115))
                        writer.WriteStartElement(StringDecoder.Decode(-413583929))
                        writer.WriteString(id)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574715))
                        ' The integer counter is written through an implicit conversion to its
                        ' decimal text.
                        writer.WriteString(nmAr)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574667))
                        writer.WriteString(capResp)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574662))
                        writer.WriteString(capCom)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413579106))
                        writer.WriteString(capRespZoom)
                        writer.WriteEndElement()
                        ' This element wraps two nested children and the unit element below wraps
                        ' four, so the WriteEndElement calls after them must stay matched or every
                        ' later element would nest at the wrong depth.
                        writer.WriteStartElement(StringDecoder.Decode(-413583877))
                        writer.WriteStartElement(StringDecoder.Decode(-413653390))
                        writer.WriteString(capComZoom)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(capcomresp)
                        writer.WriteEndElement()
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594132))
                        writer.WriteString(capres)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574830))
                        writer.WriteString(capComExtra)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413584025))
                        writer.WriteString(val6)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574972))
                        writer.WriteString(voceSuperCapitolo)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594464))
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(unitSigla)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413653407))
                        writer.WriteString(unitTesto)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594396))
                        writer.WriteString(unitTestoEuro)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594418))
                        writer.WriteString(unitSiglaEuro)
                        writer.WriteEndElement()
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594601))
                        writer.WriteString(unitPersoSigla)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594615))
                        writer.WriteString(unitPersoTesto)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594588))
                        writer.WriteString(unitPersoSiglaEuro)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594553))
                        writer.WriteString(unitPersoTestoEuro)
                        writer.WriteEndElement()
                        Dim elemPC As String
                        ' Or evaluates both comparisons. A column value equal to either decoded
                        ' value maps to one fixed output; anything else, including an empty value,
                        ' maps to the other.
                        If table.Rows(r)(StringDecoder.Decode(-413574906)).ToString = StringDecoder.Decode(-413649634) Or table.Rows(r)(StringDecoder.Decode(-413574906)).ToString = StringDecoder.Decode(-413553418) Then
                            elemPC = StringDecoder.Decode(-413561210)
                        Else
                            elemPC = StringDecoder.Decode(-413571326)
                        End If
                        writer.WriteStartElement(StringDecoder.Decode(-413574906))
                        writer.WriteString(elemPC)
                        writer.WriteEndElement()
                        ' Each parent element repeats the group key and companion value that the
                        ' enclosing group header already carries.
                        writer.WriteStartElement(StringDecoder.Decode(-413568228))
                        writer.WriteString(nAr)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413561197))
                        writer.WriteString(capividZoom)
                        writer.WriteEndElement()
                        writer.WriteEndElement()
                    ' Child-type row with full data. It refers to lastId, so a child that comes
                    ' before any parent writes an empty reference.
                    Case StringDecoder.Decode(-413575833)
                        nmAs = nmAs + 1
                        writer.WriteStartElement(StringDecoder.Decode(-413575833))
                        writer.WriteStartElement(StringDecoder.Decode(-413583926))
                        writer.WriteString(id)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413653398))
                        writer.WriteString(lastId)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413583890))
                        ' nmAs restarts at 1 after each parent-type row.
                        writer.WriteString(nmAs)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(capcomresp)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413584124))
                        writer.WriteString(val1)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413584091))
                        writer.WriteString(val2)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413584075))
                        writer.WriteString(val3)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413584043))
                        writer.WriteString(val4)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413584037))
                        writer.WriteString(val5)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413575011))
                        writer.WriteString(inizioAnalisi)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413561748))
                        writer.WriteString(analisiSpecifica)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413568228))
                        writer.WriteString(nAr)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413561197))
                        writer.WriteString(capividZoom)
                        writer.WriteEndElement()
                        writer.WriteEndElement()
                    ' This second child type is written under the same element name as the full
                    ' child row but carries only the parent reference, its counter and a fixed
                    ' decoded text. It shares the child counter, so it shifts the numbers of later
                    ' full child rows.
                    Case StringDecoder.Decode(-413575869)
                        nmAs = nmAs + 1
                        writer.WriteStartElement(StringDecoder.Decode(-413575833))
                        writer.WriteStartElement(StringDecoder.Decode(-413653398))
                        writer.WriteString(lastId)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413583890))
                        writer.WriteString(nmAs)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(StringDecoder.Decode(-413648305))
                        writer.WriteEndElement()
                        writer.WriteEndElement()
                    ' This type is written as a parent element with a fixed id text. It advances
                    ' the parent counter but neither resets the child counter nor changes lastId.
                    ' Example: parent, child, this type, child gives child numbers 1 and 2, and
                    ' both children refer to the first parent.
                    Case StringDecoder.Decode(-413560918)
                        nmAr = nmAr + 1
                        writer.WriteStartElement(StringDecoder.Decode(-413579115))
                        writer.WriteStartElement(StringDecoder.Decode(-413583929))
                        writer.WriteString(StringDecoder.Decode(-413560918))
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413574715))
                        writer.WriteString(nmAr)
                        writer.WriteEndElement()
                        writer.WriteStartElement(StringDecoder.Decode(-413594343))
                        writer.WriteString(capcomresp)
                        writer.WriteEndElement()
                        writer.WriteEndElement()
                End Select
            Next
            ' Closing the last group before the root keeps the document balanced. With an empty
            ' table no group was opened, so only an empty root is written.
            If groupOpen Then
                writer.WriteEndElement()
            End If
            writer.WriteEndElement()
        Catch ex As Exception
            ' The exception is not rethrown, so the caller carries on with whatever part of the
            ' document had already reached the writer.
            MessageBox.Show(StringDecoder.Decode(-413649725))
            Dim mess As String = StringDecoder.Decode(-413649895)
            WriteLogEntry(mess)
            ErrorLogger.LogError(mess, True)
        End Try
    End Sub

    ' Populate the DataTable selected with the Grid data
    Public Sub FillTableFromGrid(ByVal grid As DataGridView, ByVal table As DataTable, ByVal append As Boolean)
        ' Cells are copied by position, so the table's column order must match the grid's cell
        ' order. When columns are created here, they take the grid's column names in that same
        ' order.
        Try
            ' Create columns for DataTable if not exist
            If table.Columns.Count = 0 Then
                For Each coli In grid.Columns
                    table.Columns.Add(coli.Name)
                Next
            End If
            ' Delete all rows of data Table if not extract an update
            If append = False Then table.Clear()
            ' Duplicate the Grid on the DataTable
            Dim nmR As Integer = table.Rows.Count
            ' nmR starts at the current row count, which is zero after Clear. With append set, new
            ' rows go after the kept ones, and nmR indexes each row as it is added.
            Dim n As Integer
            For Each r In grid.Rows
                ' Rows whose lowercased type equals either of two decoded values are left out of
                ' the table; every other row is copied, including one with no type.
                If Not (LCase(r.Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413561704) Or LCase(r.Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575853)) Then
                    table.Rows.Add()
                    For Each c In r.Cells
                        ' If the grid has more cells than the table has columns, an exception is
                        ' raised here. The Catch below turns it into a message and a log entry,
                        ' and the rows added so far stay in the table.
                        table.Rows(nmR)(n) = c.Value
                        n += 1
                    Next
                    ' n is reset after every copied row; skipped rows do not touch it.
                    n = 0
                    nmR += 1
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413649849))
            Dim mess As String = StringDecoder.Decode(-413649010)
            WriteLogEntry(mess)
            ErrorLogger.LogError(mess, True)
        End Try
    End Sub

    ' PopulateDataGridView1 - Copy a datatable into a gridview
    Public Sub FillGridFromTable(ByVal table As DataTable, ByVal grid As System.Windows.Forms.DataGridView)
        ' Create new datagrid to save datatable
        Try
            ' Table rows are appended to the target grid without clearing it. The grid must
            ' already have at least as many columns as the table, in the same order.
            WriteLogEntry(StringDecoder.Decode(-413648927))
            ' The temporary grid is built from clones of the target's columns, so each staging row
            ' has the target's cell layout.
            Dim nuovaGrid As New DataGridView
            ' Create columns for DataGridView
            For Each colo As DataGridViewColumn In grid.Columns
                nuovaGrid.Columns.Add(colo.Clone)
            Next
            ' The shared flag is set for the whole load and cleared both after the loop and in the
            ' Catch, so other code can tell that a load is in progress.
            MainForm2.IsFileOpened = True
            Dim r As Integer
            Dim tot As Integer = 0
            ' The first pass counts parent-type rows only to show a total in the progress label.
            ' The comparison is exact, without the lowercasing used by the export.
            For r = 0 To table.Rows.Count - 1
                If table.Rows(r)(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) Then
                    tot = tot + 1
                End If
            Next
            Dim prog As Integer = 0
            Dim Totale As Integer = table.Rows.Count
            Dim RigaCorrente As Integer = 0
            AppContext.Forms().ProgressForm().ProgressLabel().Text = StringDecoder.Decode(-413657475) + prog.ToString + StringDecoder.Decode(-413542606) + tot.ToString
            AppContext.Forms().ProgressForm().Show()
            ' DoEvents lets the progress window repaint during a long load; it also processes any
            ' other pending input while the loop runs.
            Application.DoEvents()
            AppContext.Forms().ProgressForm().ProgressLabel().Refresh()
            For Each riga In table.Rows
                RigaCorrente = RigaCorrente + 1
                ' Progress counts parent rows. For rows parent, child, child, parent, the label
                ' shows 1 of 2 for the first three rows and 2 of 2 for the last.
                If riga.Item(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) Then
                    prog = prog + 1
                End If
                AppContext.Forms().ProgressForm().ProgressLabel().Text = StringDecoder.Decode(-413657475) + prog.ToString + StringDecoder.Decode(-413542606) + tot.ToString
                Application.DoEvents()
                AppContext.Forms().ProgressForm().ProgressLabel().Refresh()
                ' Add riga to new datagridview
                Dim n As Integer = nuovaGrid.Rows.Add
                Dim rg As DataGridViewRow = nuovaGrid.Rows.Item(n)
                Dim nC As Integer
                With rg
                    For nC = 0 To table.Columns.Count - 1
                        ' Values are copied by column index, so the first table column fills the
                        ' first grid column.
                        .Cells.Item(nC).Value = riga.Item(nC)
                    Next
                End With
                ' Clone the row from the gridview and copy the data from the new data grid view
                Dim rigaCl As DataGridViewRow = rg.Clone
                For iC As Integer = 0 To rg.Cells.Count - 1
                    rigaCl.Cells(iC).Value = rg.Cells(iC).Value
                Next
                ' Removing the staging row stops the temporary grid from growing as the loop runs.
                nuovaGrid.Rows.Remove(rg)
                n = grid.Rows.Add(rigaCl)
                Dim elementType As String = riga.Item(StringDecoder.Decode(-413594229))
            Next
            MainForm2.IsFileOpened = False
            ' The progress window is closed on both the success path and the failure path.
            AppContext.Forms().ProgressForm().Close()
        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413649849))
            Dim mess As String = StringDecoder.Decode(-413649010)
            WriteLogEntry(mess)
            ErrorLogger.LogError(mess, True)
            MainForm2.IsFileOpened = False
            AppContext.Forms().ProgressForm().Close()
        End Try
    End Sub

    ' Funzione per ottenere l'ID massimo usato nella tabella elenco prezzi
    Public Function GetMaxValueForKey(ByVal key As String, ByVal grid As DataGridView) As Object
        ' Returns the largest id, read from the first cell, among rows whose second cell equals
        ' key. The result starts as "0", so no match returns "0".
        Dim max As String
        Dim NewId As Integer = 0
        max = NewId.ToString
        Dim nRow As Integer = grid.RowCount - 1
        For i As Integer = 0 To nRow
            ' Rows with an empty id cell or an empty key cell are skipped.
            If Not (grid.Rows(i).Cells.Item(0).Value Is Nothing) Then
                Dim id As String = grid.Rows(i).Cells.Item(0).Value
                If Not (grid.Rows(i).Cells.Item(1).Value Is Nothing) Then
                    If CStr(grid.Rows(i).Cells.Item(1).Value) = key Then
                        ' Int converts the text to a number, so ids compare numerically: "12"
                        ' beats "4" even though "4" sorts higher as text. A non-numeric id raises
                        ' an exception that nothing here catches.
                        If Int(id) > Int(max) Then
                            max = id
                        End If
                    End If
                End If
            End If
        Next
        ' The winning id comes back as the cell's original text, not as the converted number.
        Return max
    End Function

    ''' <summary>
    ''' Only one source is scanned: the change table if it has rows, otherwise the detail table if
    ''' it has rows, otherwise the price grid. A source that has rows but no parent-type row still
    ''' blocks the others and gives "0".
    ''' </summary>
    Public Function GetLastSequenceNumber() As Object
        Dim value As Integer = 0
        Dim ira, irr, ids As Integer
        Dim na As Integer = GridEditorForm.ChangeTable.Rows.Count - 1
        Dim nr As Integer = GridEditorForm.DetailTable.Rows.Count - 1
        Dim ns As Integer = AppContext.Forms().PriceListForm().PriceGrid().Rows.Count - 1
        If na >= 0 Then
            For ira = na To 0 Step -1
                ' AndAlso skips the numeric conversion for rows that are not parents, so only
                ' parent rows need a numeric id. Example: parent ids 3, 9 and 5 give 9.
                If GridEditorForm.ChangeTable.Rows(ira)(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) AndAlso Int(GridEditorForm.ChangeTable.Rows(ira)(StringDecoder.Decode(-413575812))) > Int(value) Then
                    value = GridEditorForm.ChangeTable.Rows(ira)(StringDecoder.Decode(-413575812))
                End If
            Next
        ElseIf nr >= 0 Then
            For irr = nr To 0 Step -1
                If GridEditorForm.DetailTable.Rows(irr)(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115) AndAlso Int(GridEditorForm.DetailTable.Rows(irr)(StringDecoder.Decode(-413575812))) > Int(value) Then
                    value = GridEditorForm.DetailTable.Rows(irr)(StringDecoder.Decode(-413575812))
                End If
            Next
        Else
            ' With an empty price grid ns is -1 and this loop does not run, so the result is "0".
            For ids = ns To 0 Step -1
                If AppContext.Forms().PriceListForm().PriceGrid().Rows(ids).Cells(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) AndAlso Int(AppContext.Forms().PriceListForm().PriceGrid().Rows(ids).Cells(StringDecoder.Decode(-413575812)).Value) > Int(value) Then
                    value = AppContext.Forms().PriceListForm().PriceGrid().Rows(ids).Cells(StringDecoder.Decode(-413575812)).Value
                End If
            Next
        End If
        ' value is an Integer, so an id stored as text such as "007" comes back as "7".
        Return value.ToString
    End Function

    ' Get the highest ID of the given flag type in the grid
    Public Function GetMaxChildNumber(ByVal flagType As String, ByVal grid As DataGridView) As Object
        ' Unlike GetMaxValueForKey, this reads the type from the second cell and the id from the
        ' third.
        Dim max As String
        Dim NewId As Integer = 0
        max = NewId.ToString
        ' Only the parent type is accepted. Any other flagType returns without scanning.
        If flagType = StringDecoder.Decode(-413579115) Then
            Dim nRow As Integer = grid.RowCount - 1
            For i As Integer = 0 To nRow
                If grid.Rows(i).Cells.Item(1).Value IsNot Nothing Then
                    Dim flag As String = grid.Rows(i).Cells.Item(1).Value
                    If grid.Rows(i).Cells.Item(2).Value IsNot Nothing Then
                        Dim id As String = grid.Rows(i).Cells.Item(2).Value
                        If flag = flagType Then
                            ' The comparison is numeric, so ids "9" and "10" give "10".
                            If Int(id) > Int(max) Then
                                max = id
                            End If
                        End If
                    End If
                End If
            Next
        Else ' se diverso c'è un parametro non corretto
            max = -1
        End If
        ' Because max is a String, the result is the id's original text, "0" when there is no
        ' parent row, or "-1" for any other type.
        Return max
    End Function

    ' Get the ID of the new capitello - Same function of the dataGrid Id
    Public Function GetNextNumber() As Object
        Dim newId As Integer = 0
        Dim max As String
        max = newId.ToString
        ' The text result plus 1 is evaluated as a number, so a largest parent id of "12" gives
        ' "13" and a grid with no parent rows gives "1".
        Return CStr(GetMaxChildNumber(StringDecoder.Decode(-413579115), AppContext.Forms().PriceListForm().PriceGrid()) + 1)
    End Function

    ' Find the id area of the row based on the complete gridview
    Public Function GetRowParentLabel(ByVal rowIndex As Integer, ByVal grid As DataGridView) As Object
        ' find the user selected row and cathegory
        Dim returnValue As String = StringDecoder.Decode(-413571326)
        ' The search starts at the row above the selected one and moves toward the top of the
        ' grid.
        Dim irA As Integer = rowIndex - 1 ' set the cycle to the row before the selected one
        ' The type is compared exactly here and is not lowercased.
        Dim flag As String = grid.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value
        Select Case flag
            ' A parent-type row, or a row of the fourth type, answers with its own cell value,
            ' returned as stored rather than converted to text.
            Case StringDecoder.Decode(-413579115), StringDecoder.Decode(-413560918)
                Return grid.Rows(rowIndex).Cells(StringDecoder.Decode(-413583929)).Value
            ' These three types look for the nearest parent-type row above them. The last of the
            ' three is also one of the two types that FillTableFromGrid leaves out.
            Case StringDecoder.Decode(-413575833), StringDecoder.Decode(-413575869), StringDecoder.Decode(-413575853)
                ' The walk goes down to row 0. A rowIndex of 0 skips the walk entirely.
                While irA >= 0 ' rows before the selected one
                    If grid.Rows(irA).Cells.Item(StringDecoder.Decode(-413594229)).Value = StringDecoder.Decode(-413579115) Then
                        returnValue = grid.Rows(irA).Cells.Item(StringDecoder.Decode(-413575812)).Value
                        ' Setting irA to -1 ends the loop at the first parent found, so the
                        ' nearest parent above wins, not the first one in the grid.
                        irA = -1
                    Else
                        irA -= 1
                    End If
                End While
        End Select
        ' Any other type, or a child with no parent-type row above it, returns the decoded
        ' default.
        Return returnValue
    End Function
End Module
