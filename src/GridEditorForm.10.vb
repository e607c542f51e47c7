' Event handlers for a grid-based record editor. Clicking grid cells opens an insert form, opens a
' detail panel, or toggles a lookup list filled from XML that is read either plainly or after
' decryption. Picking a lookup item writes its code, description and two extra fields back into
' the current row. Three editor controls each keep their text on Enter and, on Validated, mark the
' main form as changed and run an apply routine only when that text differs. The cell-click,
' delete and move handlers first take a backup when auto-save is on, and the move handler shifts a
' row, or a key row with the rows that follow it, upward while keeping an order cell consistent.
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Security.Cryptography.Xml
Imports System.Security.Cryptography

Partial Public NotInheritable Class GridEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles clicks in the grid and ignores the header row (index -1) and the first column. Which
    ''' action runs depends on the clicked row's value in the cell named by Decode(-413594229),
    ''' compared in lowercase, and on the clicked column's lowercase name. All reads and writes go
    ''' through DAPAAna.
    ''' </summary>
    Private Sub HandleCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Box2.CellClick


        ' The backup is taken before anything below can change the grid.
        If AppContext.Forms.MainForm2.AutoSaveEnabled = True Then
            ActivationState.SaveBackup()
        End If

        If e.RowIndex >= 0 And e.ColumnIndex >= 1 Then

            ' VB's And does not short-circuit, so the row's key cell is read even when RowIndex is
            ' not 1. This branch covers only the second grid row.
            If e.RowIndex = 1 And LCase(Me.DAPAAna.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413561704) Then

                Me.DAPAAna.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Value = DBNull.Value

                ' The insert form opens only for a click in the named column on the last grid row.
                If LCase(Me.DAPAAna.Columns(e.ColumnIndex).Name) = StringDecoder.Decode(-413583877) And e.RowIndex = Me.DAPAAna.Rows.Count - 1 Then

                    ' Editing is allowed when no filter is active, or when a filter is active but
                    ' changes are already pending. Otherwise the user gets a message and the six
                    ' edit controls are disabled.
                    If IsFilterActive = False Or HasPendingChanges = True Then
                        CurrentRowIndex = e.RowIndex
                        ' InsertPanel is hidden before InsertRowForm is shown. Setting WindowState
                        ' to Normal restores that form if it was minimized.
                        Me.InsertPanel.Visible = False
                        AppContext.Forms.InsertRowForm.Show()
                        AppContext.Forms.InsertRowForm.Focus()
                        AppContext.Forms.InsertRowForm.WindowState = FormWindowState.Normal
                    Else
                        MsgBox(StringDecoder.Decode(-413563468), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                        Me.EditControl1.Enabled = False
                        Me.EditControl2.Enabled = False
                        Me.EditControl3.Enabled = False
                        Me.EditControl4.Enabled = False
                        Me.EditControl5.Enabled = False
                        Me.EditControl6.Enabled = False
                    End If

                End If

                ' Inside this branch RowIndex is 1, so the RowIndex > 0 test passes. The detail
                ' panel opens in add mode, the grid is disabled while it is shown, and
                ' CurrentRowIndex is set before RefreshDetails runs.
                If LCase(Me.DAPAAna.Columns(e.ColumnIndex).Name) = StringDecoder.Decode(-413594343) And e.RowIndex > 0 Then
                    If IsFilterActive = False Or HasPendingChanges = True Then
                        Me.DetailPanel.Visible = True
                        Me.DAPAAna.Enabled = False
                        IsAddMode = True
                        CurrentRowIndex = e.RowIndex
                        RefreshDetails()
                    Else
                        MsgBox(StringDecoder.Decode(-413563468), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                        Me.EditControl1.Enabled = False
                        Me.EditControl2.Enabled = False
                        Me.EditControl3.Enabled = False
                        Me.EditControl4.Enabled = False
                        Me.EditControl5.Enabled = False
                        Me.EditControl6.Enabled = False
                    End If

                End If

            Else

                ' Same flow for any other row whose key cell matches Decode(-413575833), except
                ' that the detail panel opens with IsAddMode False.
                If LCase(Me.DAPAAna.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575833) Then

                    Me.DAPAAna.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Value = DBNull.Value
                    If LCase(Me.DAPAAna.Columns(e.ColumnIndex).Name) = StringDecoder.Decode(-413594343) Then
                        If IsFilterActive = False Or HasPendingChanges = True Then
                            Me.DetailPanel.Visible = True
                            Me.DAPAAna.Enabled = False
                            IsAddMode = False
                            CurrentRowIndex = e.RowIndex
                            RefreshDetails()
                        Else
                            MsgBox(StringDecoder.Decode(-413563468), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                            Me.EditControl1.Enabled = False
                            Me.EditControl2.Enabled = False
                            Me.EditControl3.Enabled = False
                            Me.EditControl4.Enabled = False
                            Me.EditControl5.Enabled = False
                            Me.EditControl6.Enabled = False
                        End If

                    End If

                Else

                    ' A click on a selected cell named by Decode(-413574906) commits the pending
                    ' cell edit instead of opening anything.
                    If Me.DAPAAna.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Selected = True Then
                        DAPAAna.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    Else
                        ' The lookup toggle applies only to rows whose key matches
                        ' Decode(-413579115) when the column Decode(-413594132) is clicked. A
                        ' second click while the list is visible hides both the list and the
                        ' combo.
                        If LCase(Me.DAPAAna.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) And LCase(Me.DAPAAna.Columns(e.ColumnIndex).Name) = StringDecoder.Decode(-413594132) Then
                            If Me.LookupList.Visible = False Then
                                ' When the record file's extension matches Decode(-413561452), the
                                ' lookup XML is loaded from the path in the row's
                                ' Decode(-413594413) cell. For any other extension,
                                ' LoadLookupItems decrypts the record file itself and ignores that
                                ' path.
                                If Path.GetExtension(MainForm2.RecordFilePath) = StringDecoder.Decode(-413561452) Then
                                    LoadLookupItems(False, Me.DAPAAna.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594413)).Value.ToString)
                                Else
                                    LoadLookupItems(True, Me.DAPAAna.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594413)).Value.ToString)
                                End If


                                ' The list sits to the right of the two named columns and
                                ' stretches to the grid's right edge at full grid height. Example:
                                ' a grid with Left 10 and Width 600, and columns 80 and 120 wide,
                                ' gives Left 210 and width 400.
                                Me.LookupList.Left = Me.DAPAAna.Left + Me.DAPAAna.Columns(StringDecoder.Decode(-413583877)).Width + Me.DAPAAna.Columns(StringDecoder.Decode(-413594132)).Width
                                Me.LookupList.Top = Me.DAPAAna.Top
                                Me.LookupList.Size = New System.Drawing.Size(Me.DAPAAna.Left + Me.DAPAAna.Width - Me.LookupList.Left, Me.DAPAAna.Height)
                                Me.LookupList.Visible = True
                                Me.LookupList.Focus()

                                ' Preselects the entry whose value matches the current row's code
                                ' and two extra cells, joined in the same key format that
                                ' LoadLookupItems builds.
                                Me.LookupList.SelectedValue = Me.DAPAAna.CurrentRow.Cells(StringDecoder.Decode(-413594132)).Value & StringDecoder.Decode(-413563643) & Me.DAPAAna.CurrentRow.Cells(StringDecoder.Decode(-413594588)).Value & StringDecoder.Decode(-413563643) & Me.DAPAAna.CurrentRow.Cells(StringDecoder.Decode(-413594553)).Value

                                Me.LookupCombo.Visible = True
                                Me.LookupCombo.Width = Me.DAPAAna.Columns(StringDecoder.Decode(-413594132)).Width
                                Me.LookupCombo.Text = Me.DAPAAna.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594132)).Value

                                ' The combo is placed from the rectangle of the cell one row above
                                ' the clicked one, minus the form's Left and Top and a further 8
                                ' pixels, then mapped to screen coordinates. Example: a rectangle
                                ' at (300, 140) with the form at (100, 50) gives (192, 82) before
                                ' PointToScreen.
                                Dim x As Integer = Me.DAPAAna.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex - 1, False).Location.X - Me.Left - 8
                                Dim y As Integer = Me.DAPAAna.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex - 1, False).Location.Y - Me.Top - 8
                                Dim location As Point = New Point
                                location.X = x
                                location.Y = y


                                Me.LookupCombo.Location = Me.DAPAAna.PointToScreen(location)

                            Else
                                Me.LookupList.Visible = False
                                Me.LookupCombo.Visible = False
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the combo's data source from lookup XML. When e is True, the file at
    ''' MainForm2.RecordFilePath is read and decrypted with ProfileValue, and path is ignored. When
    ''' e is False, the XML is loaded from path. Whitespace is preserved and the document has no
    ''' XmlResolver.
    ''' </summary>
    Public Sub LoadLookupItems(ByVal e As Boolean, ByVal path As String)

        Dim doc As New XmlDocument
        Dim dict As New Dictionary(Of String, String)

        Try
            doc.PreserveWhitespace = True
            doc.XmlResolver = Nothing
            If e = True Then
                Dim xmlText As String = Constants.XmlCipher.Decrypt(File.ReadAllText(MainForm2.RecordFilePath), MainForm2.ProfileValue)

                doc.LoadXml(xmlText)
            Else
                doc.Load(path)
            End If

        Catch ex As Exception
            ' A load or decrypt failure is only written to the console, and the method returns
            ' without changing the list.
            Console.WriteLine(ex.Message)
            Exit Sub
        End Try


        ' The document is saved to memory and re-read as a read-only XPathDocument. That reader
        ' parses a DTD if one is present but has no resolver, so external resources are not
        ' fetched.
        Dim ms As New MemoryStream
        doc.Save(ms)

        ' reset the initial position of the stream for reading
        ms.Flush()
        ms.Position = 0

        Dim docNav As XPathDocument = New XPathDocument(XmlReader.Create(ms, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Parse, .XmlResolver = Nothing}))

        Dim ns As XPathNodeIterator

        ' Each node matched by Decode(-413563635) is read as child elements in order: code,
        ' description, then two extras. MoveToNext stays in place when there is no further
        ' sibling. So a node with fewer than four child elements repeats its last child's value in
        ' the remaining fields.
        ns = docNav.CreateNavigator.Select(StringDecoder.Decode(-413563635))
        Dim index As Integer
        For index = 0 To ns.Count - 1
            ns.MoveNext()
            ns.Current.MoveToChild(XPathNodeType.Element)
            Dim code As String = ns.Current.Value
            ns.Current.MoveToNext()
            Dim description As String = ns.Current.Value
            ns.Current.MoveToNext()
            Dim extra1 As String = ns.Current.Value
            ns.Current.MoveToNext()
            Dim extra2 As String = ns.Current.Value

            ' The key joins code and the two extras with the same separator that HandleCellClick
            ' uses to preselect and ApplyLookupSelection splits on. A duplicate key replaces the
            ' earlier entry.
            dict(code + StringDecoder.Decode(-413563643) + extra1 + StringDecoder.Decode(-413563643) + extra2) = code + StringDecoder.Decode(-413561447) + description

        Next

        ' A BindingSource over a dictionary yields KeyValuePair items, and replacing DataSource
        ' discards any earlier list. The display and value members are property names of those
        ' pairs.
        Me.LookupCombo.DataSource = New BindingSource(dict, Nothing)
        Me.LookupCombo.DisplayMember = StringDecoder.Decode(-413575889)
        Me.LookupCombo.ValueMember = StringDecoder.Decode(-413563601)
    End Sub

    ''' <summary>
    ''' Decrypts the EncryptedData elements of doc in place through EncryptedXml. The RSA key is
    ''' registered under keyName so that encrypted keys carrying that name can be unwrapped. A null
    ''' argument throws ArgumentNullException before doc is touched.
    ''' </summary>
    Public Sub DecryptXmlDocument(ByVal doc As XmlDocument, ByVal alg As RSA, ByVal keyName As String)

        If doc Is Nothing Then
            Throw New ArgumentNullException(StringDecoder.Decode(-413563567))
        End If

        If alg Is Nothing Then
            Throw New ArgumentNullException(StringDecoder.Decode(-413563558))
        End If

        If keyName Is Nothing Then
            Throw New ArgumentNullException(StringDecoder.Decode(-413563569))
        End If

        Dim exml As New EncryptedXml(doc)
        exml.AddKeyNameMapping(keyName, alg)

        exml.DecryptDocument()

    End Sub

    ''' <summary>
    ''' Runs when the grid has a current cell or any selected row; VB's Or evaluates both operands.
    ''' If GroupNameTextBox differs from SourcePath, the main form is marked as changed and
    ''' ValidateGroupName runs.
    ''' </summary>
    Private Sub HandleFirstEditorLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CampoDescrizione.Leave
        If DAPAAna.CurrentCell IsNot Nothing Or DAPAAna.SelectedRows.Count > 0 Then
            If Me.GroupNameTextBox.Text <> SourcePath Then
                AppContext.Forms.MainForm2.HasUnsavedChanges = True
                ValidateGroupName()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the DAPA_MOD_01 text in ReportDate. HandleFirstEditorValidate compares against it, so
    ''' only a real edit marks the form as changed.
    ''' </summary>
    Private Sub CaptureFirstEditorText(ByVal sender As Object, ByVal e As System.EventArgs) Handles CampoCapitolo.Enter
        ReportDate = Me.DAPA_MOD_01.Text

    End Sub

    ''' <summary>
    ''' sender is late-bound, so any control wired here turns yellow on entry. Nothing in this file
    ''' resets the colour.
    ''' </summary>
    Private Sub HighlightFirstEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles CampoCapitolo.Enter
        sender.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Enter returns focus to the grid only when a grid cell is current. Otherwise the key is left
    ''' to the editor.
    ''' </summary>
    Private Sub HandleFirstEditorKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CampoCapitolo.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter And DAPAAna.CurrentCell IsNot Nothing Then
            Me.DAPAAna.Focus()
        End If
    End Sub

    ''' <summary>
    ''' ApplyCurrentCode runs only if a grid cell is current and the text differs from the copy
    ''' taken on Enter. Example: entering with "A" and leaving with "A" changes nothing.
    ''' </summary>
    Private Sub HandleFirstEditorValidate(ByVal sender As Object, ByVal e As System.EventArgs) Handles CampoCapitolo.Validated

        If DAPAAna.CurrentCell IsNot Nothing Then
            If Me.DAPA_MOD_01.Text <> ReportDate Then
                AppContext.Forms.MainForm2.HasUnsavedChanges = True
                ApplyCurrentCode()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same capture as the first editor, keeping DART_MOD_01's text in ReportFooter.
    ''' </summary>
    Private Sub CaptureSecondEditorText(ByVal sender As Object, ByVal e As System.EventArgs) Handles CampoProgetto.Enter
        ReportFooter = Me.DART_MOD_01.Text

    End Sub

    Private Sub HighlightSecondEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles CampoProgetto.Enter
        sender.BackColor = Color.Yellow
    End Sub

    Private Sub HandleSecondEditorKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CampoProgetto.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter And DAPAAna.CurrentCell IsNot Nothing Then
            Me.DAPAAna.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs ApplyGroupLabel only for a real change against ReportFooter.
    ''' </summary>
    Private Sub HandleSecondEditorValidate(ByVal sender As Object, ByVal e As System.EventArgs) Handles CampoProgetto.Validated

        If DAPAAna.CurrentCell IsNot Nothing Then
            If Me.DART_MOD_01.Text <> ReportFooter Then
                AppContext.Forms.MainForm2.HasUnsavedChanges = True
                ApplyGroupLabel()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps WEB_MOD_01's text in ExportPath for the comparison in HandleThirdEditorValidate.
    ''' </summary>
    Private Sub CaptureThirdEditorText(ByVal sender As Object, ByVal e As System.EventArgs) Handles CampoNome.Enter
        ExportPath = Me.WEB_MOD_01.Text

    End Sub

    Private Sub HighlightThirdEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles CampoNome.Enter
        sender.BackColor = Color.Yellow
    End Sub

    Private Sub HandleThirdEditorKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CampoNome.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter And DAPAAna.CurrentCell IsNot Nothing Then
            Me.DAPAAna.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs RecalculateRows2 only when WEB_MOD_01 differs from ExportPath.
    ''' </summary>
    Private Sub HandleThirdEditorValidate(ByVal sender As Object, ByVal e As System.EventArgs) Handles CampoNome.Validated

        If DAPAAna.CurrentCell IsNot Nothing Then
            If Me.WEB_MOD_01.Text <> ExportPath Then
                AppContext.Forms.MainForm2.HasUnsavedChanges = True
                RecalculateRows2()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the chosen lookup item to the current grid row. The item's property named by
    ''' Decode(-413563536) is read late-bound and split on the key separator. It must yield at least
    ''' three parts, or the index reads below fail.
    ''' </summary>
    Private Sub ApplyLookupSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTuffo.Click

        Me.LookupList.Visible = False

        Dim itemText As String = CStr(CallByName(Me.LookupList.SelectedItem, StringDecoder.Decode(-413563536), CallType.Get))
        Dim parts() As String
        parts = Split(itemText, StringDecoder.Decode(-413563643))

        Dim code As String
        Dim second As String
        Dim third As String
        code = parts(0)
        second = parts(1)
        third = parts(2)

        Dim description As String

        ' Replace with start 1 and count 1 removes only the first occurrence of code, leaving any
        ' inside the description, and LTrim drops the leading spaces left behind. Example: "A1 Bolt" with
        ' code "A1" gives "Bolt".
        description = LTrim(Replace(CStr(CallByName(Me.LookupList.SelectedItem, StringDecoder.Decode(-413578911), CallType.Get)), code, String.Empty, 1, 1, CompareMethod.Binary))
        ' Code, description and the two extras go to their cells, and the description also becomes
        ' the code cell's tooltip.
        Me.DAPAAna.CurrentRow.Cells(StringDecoder.Decode(-413594132)).Value = code
        Me.DAPAAna.CurrentRow.Cells(StringDecoder.Decode(-413594615)).Value = description
        Me.DAPAAna.CurrentRow.Cells(StringDecoder.Decode(-413594588)).Value = second
        Me.DAPAAna.CurrentRow.Cells(StringDecoder.Decode(-413594553)).Value = third
        Me.DAPAAna.CurrentRow.Cells(StringDecoder.Decode(-413594132)).ToolTipText = description

    End Sub

    ''' <summary>
    ''' Escape hides only the list; the combo stays visible.
    ''' </summary>
    Private Sub HandleLookupKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboTuffo.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.LookupList.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Takes a backup, marks the main form as changed and shows the grid summary. Then it lets the
    ''' main form delete its selected row when no filter is active or when MainForm2.StatusText
    ''' equals Decode(-413563526). The change flag stays set even when deletion is refused.
    ''' </summary>
    Private Sub HandleSaveClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Thingy8.Click
        Try

            If AppContext.Forms.MainForm2.AutoSaveEnabled = True Then
                ActivationState.SaveBackup()
            End If

            AppContext.Forms.MainForm2.HasUnsavedChanges = True
            MsgBox(ActivationState.GetGridSummary(Me.DAPAAna).ToString)

            If IsFilterActive = False Or MainForm2.StatusText = StringDecoder.Decode(-413563526) Then
                AppContext.Forms.MainForm2.DeleteSelectedRow()
            Else
                MsgBox(StringDecoder.Decode(-413563756), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
            End If

        Catch

            ' Any exception shows a message, then the same text with the form's name appended is
            ' written both to the activation log and to ErrorLogger.
            MessageBox.Show(StringDecoder.Decode(-413563734))
            Dim err As String
            err = StringDecoder.Decode(-413563734) + StringDecoder.Decode(-413578877) + Me.Name
            ActivationState.WriteLogEntry(err)
            ErrorLogger.LogError(err, True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the first selected row up one place. The order number in the cell Decode(-413574715)
    ''' is exchanged between the moving row and the row it passes.
    ''' </summary>
    Private Sub HandleMoveRowClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            If Me.DAPAAna.SelectedRows.Count > 0 Then

                If AppContext.Forms.MainForm2.AutoSaveEnabled = True Then
                    ActivationState.SaveBackup()
                End If
                AppContext.Forms.MainForm2.HasUnsavedChanges = True

                ' Single-row move for rows whose key matches Decode(-413575833), made only when
                ' the row above has the same key. Example: rows 4 and 5 hold orders 3 and 4, and
                ' row 5 is selected. It gets order 3 and moves to index 4, and the displaced row,
                ' now at index 5, gets order 4.
                If LCase(Me.DAPAAna.SelectedRows(0).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575833) Then

                    CurrentRowIndex = Me.DAPAAna.SelectedCells(0).RowIndex

                    ' On the first grid row this reads index -1, which raises an exception that
                    ' the Catch block reports.
                    If LCase(Me.DAPAAna.Rows(CurrentRowIndex - 1).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413575833) Then

                        Dim tarr1 As DataGridViewRow = Me.DAPAAna.Rows(Me.DAPAAna.SelectedCells(0).RowIndex)

                        Dim c As Integer = tarr1.Cells(StringDecoder.Decode(-413574715)).Value

                        tarr1.Cells(StringDecoder.Decode(-413574715)).Value = c - 1

                        ' The row must leave the collection before Insert can take the same
                        ' DataGridViewRow again.
                        Me.DAPAAna.Rows.RemoveAt(CurrentRowIndex)

                        Me.DAPAAna.Rows.Insert(CurrentRowIndex - 1, tarr1)

                        Me.DAPAAna.Rows(CurrentRowIndex).Cells(StringDecoder.Decode(-413574715)).Value = c

                        Me.DAPAAna.Rows(CurrentRowIndex).Selected = False

                        Me.DAPAAna.Rows(CurrentRowIndex - 1).Selected = True

                    End If

                End If

                ' Group move for rows whose key matches Decode(-413579115) and whose order is
                ' above 1. The selected row, plus the rows after it up to the next row with that
                ' key, move above the previous row with that key.
                If LCase(Me.DAPAAna.SelectedRows(0).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then

                    If CInt(Me.DAPAAna.SelectedRows(0).Cells(StringDecoder.Decode(-413574715)).Value) > 1 Then

                        CurrentRowIndex = Me.DAPAAna.SelectedCells(0).RowIndex

                        Dim arow As Integer

                        ' arow becomes the nearest earlier row with the same key; if there is
                        ' none, it stays 0.
                        For i As Integer = (CurrentRowIndex - 1) To 0 Step -1

                            If LCase(Me.DAPAAna.Rows(i).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then
                                arow = i
                                Exit For
                            End If

                        Next

                        ' Removing row i and inserting it at an earlier index leaves the next
                        ' unprocessed row at i + 1, so the loop index keeps pace. Example: key
                        ' rows at 2 and 5 (orders 1 and 2), rows 6 and 7 below 5, next key row at
                        ' 8, with row 5 selected. Row 5 takes order 1 and moves to index 2, rows 6
                        ' and 7 go to 3 and 4, and the loop stops at 8.
                        Dim done As Boolean = False
                        Dim cidx As Integer = 0
                        For i As Integer = CurrentRowIndex To Me.DAPAAna.Rows.Count - 1
                            If LCase(Me.DAPAAna.Rows(i).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Then
                                ' The first key row reached is the selected row itself; the second
                                ' one ends the group.
                                If done = True Then
                                    Exit For
                                Else
                                    done = True
                                    Dim tarr1 As DataGridViewRow = Me.DAPAAna.Rows(i)
                                    Dim c As Integer = tarr1.Cells(StringDecoder.Decode(-413574715)).Value
                                    tarr1.Cells(StringDecoder.Decode(-413574715)).Value = c - 1
                                    Me.DAPAAna.Rows.RemoveAt(i)
                                    ' The previous key row is still at arow when it receives order
                                    ' c. The inserts then push it below the whole moved group.
                                    Me.DAPAAna.Rows(arow).Cells(StringDecoder.Decode(-413574715)).Value = c
                                    Me.DAPAAna.Rows.Insert(arow, tarr1)
                                End If
                            Else

                                Dim tarr1 As DataGridViewRow = Me.DAPAAna.Rows(i)
                                Me.DAPAAna.Rows.RemoveAt(i)
                                Me.DAPAAna.Rows.Insert(arow + cidx, tarr1)
                            End If
                            cidx = cidx + 1
                        Next

                        ' Clears the old selection at CurrentRowIndex, and the row of any cell
                        ' still selected, then selects the group's new first row.
                        Me.DAPAAna.Rows(CurrentRowIndex).Selected = False
                        If Me.DAPAAna.SelectedCells.Count > 0 Then
                            Me.DAPAAna.Rows(Me.DAPAAna.SelectedCells(0).RowIndex).Selected = False
                        End If

                        Me.DAPAAna.Rows(arow).Selected = True

                    End If
                End If
            End If
        Catch

            MessageBox.Show(StringDecoder.Decode(-413563734))
            Dim err As String
            err = StringDecoder.Decode(-413563734) + StringDecoder.Decode(-413578877) + Me.Name
            ActivationState.WriteLogEntry(err)
            ErrorLogger.LogError(err, True)
        End Try
    End Sub

End Class
