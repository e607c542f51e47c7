' Handles edits and row reordering in the price grid dgvElencoPrezzi, and loads an XML
' configuration that may be RSA-encrypted. Cell-end-edit and text-box Leave handlers act on the
' grid only when it has a current cell, and Enter-key handlers send focus back to the grid.
' MoveRowUp and MoveRowDown keep the "Ord" column in step with row positions, and they move whole
' "vm" blocks. Both share Me.CurrentRow as the index of the row being moved. LoadConfiguration
' loads the document, decrypts it through DecryptXml when asked, then parses it again as an
' XPathDocument to query it.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports System.Xml.XPath

Partial Public NotInheritable Class DataEntryForm
  Inherits System.Windows.Forms.Form

#Region "Private Methods"

  ''' <summary>
  ''' Runs after a cell edit ends. Row 0 and column 0 are skipped because both indexes must be at
  ''' least 1. "Tip" is compared in lower case, so "DV" and "dv" match alike.
  ''' </summary>
  Private Sub ValidateCellValue(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgElencoPrezzi.CellEndEdit
    '' controlli che modificano i campi impostati sulla Materia
    If (e.RowIndex >= 1) And (e.ColumnIndex >= 1) Then

      ' "dv" rows, and "cv" rows only when they are row 1, lose their unit price (set to DBNull)
      ' and have a second cell emptied, so they carry no price.
      If LCase(dgvElencoPrezzi.Rows(e.RowIndex).Cells("Tip").Value) = "dv" Or (e.RowIndex = 1 And LCase(dgvElencoPrezzi.Rows(e.RowIndex).Cells("Tip").Value) = "cv") Then
        dgvElencoPrezzi.Rows(e.RowIndex).Cells("Pr.U.").Value = DBNull.Value
        dgvElencoPrezzi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575812)).Value = String.Empty

      ElseIf LCase(dgvElencoPrezzi.Rows(e.RowIndex).Cells("Tip").Value) = StringDecoder.Decode(-413575833) Then
        dgvElencoPrezzi.Rows(e.RowIndex).Cells("Pr.U.").Value = DBNull.Value
        dgvElencoPrezzi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575812)).Value = String.Empty

      ElseIf dgvElencoPrezzi.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413575812)).Selected Then
        ' When that cell is selected, the pending edit is committed to the grid.
        dgvElencoPrezzi.CommitEdit(DataGridViewDataErrorContexts.Commit)

      ElseIf LCase(dgvElencoPrezzi.Rows(e.RowIndex).Cells("Tip").Value) = "vm" And (LCase(dgvElencoPrezzi.Columns(e.ColumnIndex).Name) = "np") Then
      End If
    End If

  End Sub

  ''' <summary>
  ''' When isEncrypted is True, the document path comes from a decoded constant and filePath is
  ''' ignored.
  ''' </summary>
  Public Sub LoadConfiguration(ByVal isEncrypted As Boolean, ByVal filePath As String)
    Dim iterator As XPathNodeIterator
    Dim xmlDoc As New XmlDocument()
    Dim stream As MemoryStream
    Dim rsaKey As RSACryptoServiceProvider
    Dim keyDoc As XmlDocument
    Dim i, j As Integer
    Dim query, code As String

    Try
      xmlDoc.PreserveWhitespace = True
      ' With no resolver, external DTDs and entities referenced by the file are not fetched.
      xmlDoc.XmlResolver = Nothing
      If isEncrypted Then
        xmlDoc.Load(StringDecoder.Decode(-413560402))
      Else
        xmlDoc.Load(filePath)
      End If
    Catch ex As Exception
      ' Load errors are written to the console and rethrown unchanged, so the caller still
      ' receives the original exception.
      Console.WriteLine(ex.Message)
      Throw
    End Try

    If isEncrypted Then
      rsaKey = New RSACryptoServiceProvider()
      keyDoc = New XmlDocument()
      Try
        keyDoc.PreserveWhitespace = True
        keyDoc.XmlResolver = Nothing
        keyDoc.Load(StringDecoder.Decode(-413560371))
      Catch ex As Exception
        Console.WriteLine(ex.Message)
        Throw
      End Try
      Dim keyXml As String = keyDoc.OuterXml.ToString()
      ' The key file holds the RSA key as XML.
      Try
        ' The key is imported from its XML form. The decrypted elements replace the encrypted ones
        ' inside xmlDoc itself.
        rsaKey.FromXmlString(keyXml)
        DecryptXml(xmlDoc, rsaKey, StringDecoder.Decode(-413580095))
      Catch ex As Exception
        Console.WriteLine(ex.Message)
        Throw
      Finally
        ' Clear runs whether decryption succeeds or throws. It releases the key, so rsaKey must
        ' not be used afterwards.
        rsaKey.Clear()
      End Try
    End If

    ' The possibly decrypted document is written to memory and read back as a read-only
    ' XPathDocument. Position must be reset to 0, or the reader would start at the end of the
    ' stream and find no XML.
    stream = New MemoryStream()
    xmlDoc.Save(stream)
    stream.Flush()
    stream.Position = 0
    Dim xpathDoc As New XPathDocument(stream)
    Dim navigator As XPathNavigator = xpathDoc.CreateNavigator()
    If isEncrypted Then
      query = StringDecoder.Decode(-413560333)
    Else
      query = StringDecoder.Decode(-413563635)
    End If
    iterator = navigator.Select(query)

    If isEncrypted Then
      ' In encrypted mode the matched nodes are only stepped over, and none of their values are
      ' read.
      For i = 0 To iterator.Count - 1
        iterator.MoveNext()
      Next
    Else
      Dim field1, field2, field3 As String
      Dim entries As New Dictionary(Of String, String)
      ' Each matched node is expected to have an element child followed by three siblings: code,
      ' field1, field2 and field3. If a sibling is missing, MoveToNext returns False and the
      ' navigator stays put, so that field repeats the previous value.
      For j = 0 To iterator.Count - 1
        iterator.MoveNext()
        iterator.Current.MoveToChild(XPathNodeType.Element)
        code = iterator.Current.Value
        iterator.Current.MoveToNext()
        field1 = iterator.Current.Value
        iterator.Current.MoveToNext()
        field2 = iterator.Current.Value
        iterator.Current.MoveToNext()
        field3 = iterator.Current.Value
        ' The key joins code, field2 and field3 with one separator, and the value joins code and
        ' field1 with another. Dictionary.Add throws ArgumentException when two nodes produce the
        ' same key.
        entries.Add(code & StringDecoder.Decode(-413563643) & field2 & StringDecoder.Decode(-413563643) & field3, code & StringDecoder.Decode(-413561447) & field1)
      Next
    End If
  End Sub

  ''' <summary>
  ''' Checks that all three arguments are present, then maps keyName to the RSA key. EncryptedXml
  ''' uses that mapping to find the key for encrypted keys whose KeyInfo carries that name.
  ''' DecryptDocument then replaces each EncryptedData element in doc in place.
  ''' </summary>
  Public Sub DecryptXml(ByVal doc As XmlDocument, ByVal alg As RSA, ByVal keyName As String)
    If doc Is Nothing Then
      Throw New ArgumentNullException(StringDecoder.Decode(-413560347))
    End If
    If alg Is Nothing Then
      Throw New ArgumentNullException(StringDecoder.Decode(-413560338))
    End If
    If keyName Is Nothing Then
      Throw New ArgumentNullException(StringDecoder.Decode(-413560557))
    End If
    Dim encXml As New EncryptedXml(doc)
    encXml.AddKeyNameMapping(keyName, alg)
    encXml.DecryptDocument()
  End Sub

  ''' <summary>
  ''' UpdateGroupLabel is not called while the grid has no current cell.
  ''' </summary>
  Private Sub CommitCurrentCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescrizioneEstesa.Leave
    If dgvElencoPrezzi.CurrentCell IsNot Nothing Then
      UpdateGroupLabel()
    End If
  End Sub

  Private Sub OnCellMouseClickEmpty(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

  End Sub

  ''' <summary>
  ''' On Enter, focus returns to the grid, but only if it has a current cell. The KeyUp, KeyDown and
  ''' KeyPress variants below do the same.
  ''' </summary>
  Private Sub FocusGridOnEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    If (e.KeyCode = Keys.Enter And dgvElencoPrezzi.CurrentCell IsNot Nothing) Then
      dgvElencoPrezzi.Focus()
    End If
  End Sub

  Private Sub FocusGridOnEnterKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    If (e.KeyCode = Keys.Enter And dgvElencoPrezzi.CurrentCell IsNot Nothing) Then
      dgvElencoPrezzi.Focus()
    End If
  End Sub

  Private Sub RefreshRowOnChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtunmisdes.Leave
    If dgvElencoPrezzi.CurrentCell IsNot Nothing Then
      PropagateTextToRows()
    End If
  End Sub

  Private Sub FocusGridOnEnterKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    If (e.KeyCode = Keys.Enter And dgvElencoPrezzi.CurrentCell IsNot Nothing) Then
      dgvElencoPrezzi.Focus()
    End If
  End Sub

  Private Sub MoveRowUpOnChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpercentdiscount.Leave, txtdescrizione.Leave
    If dgvElencoPrezzi.CurrentCell IsNot Nothing Then
      RecalculateRowPercentages()
    End If
  End Sub

  Private Sub RefreshRowData(ByVal sender As Object, ByVal e As System.EventArgs)
    AppContext.GetInstance().GetController().Refresh()
  End Sub

  ''' <summary>
  ''' Works in two stages. It first swaps a single row of one type with the row above it, and then,
  ''' for a "vm" header, moves its whole block above the previous "vm" block.
  ''' </summary>
  Private Sub MoveRowUp(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim riga As DataGridViewRow
    Dim k As Integer
    Dim Ordinale As Integer
    ' The row's "Ord" drops by one and the row is reinserted one index higher. The row pushed into
    ' its old index takes the old Ord. Example: Ord 4 at index 5 becomes Ord 3 at index 4, and the
    ' former index-4 row, now at 5, gets Ord 4.
    If LCase(dgvElencoPrezzi.CurrentRow.Cells("Tip").Value) = StringDecoder.Decode(-413575833) AndAlso CInt(dgvElencoPrezzi.CurrentRow.Cells("Ord").Value) > 1 Then
      riga = dgvElencoPrezzi.Rows(dgvElencoPrezzi.SelectedCells(0).RowIndex)
      Me.CurrentRow = dgvElencoPrezzi.SelectedCells(0).RowIndex
      Ordinale = CInt(riga.Cells("Ord").Value)
      'Sposto riga al di sopra di una posizione
      riga.Cells("Ord").Value = Ordinale - 1
      dgvElencoPrezzi.Rows.RemoveAt(Me.CurrentRow)
      dgvElencoPrezzi.Rows.Insert(Me.CurrentRow - 1, riga)

      dgvElencoPrezzi.Rows(Me.CurrentRow).Cells("Ord").Value = Ordinale
    End If

    Dim i As Integer
    Dim indicePrecedente As Integer = 0
    If LCase(dgvElencoPrezzi.CurrentRow.Cells("Tip").Value) = "vm" AndAlso CInt(dgvElencoPrezzi.CurrentRow.Cells("Ord").Value) > 1 Then
      Me.CurrentRow = dgvElencoPrezzi.SelectedCells(0).RowIndex

      ' Searches backwards for the previous "vm" header. If there is none, indicePrecedente stays
      ' 0 and the block moves to the top.
      For i = Me.CurrentRow - 1 To 0 Step -1
        If LCase(dgvElencoPrezzi.Rows(i).Cells("Tip").Value) = "vm" Then
          indicePrecedente = i
          Exit For
        End If
      Next

      Dim t As Integer
      t = 0
      ' Removing at k and inserting at a lower index keeps the next row at k+1. Example: vm at 0
      ' (Ord 1), details at 1–2, vm at 3 (Ord 2), a detail at 4 and dv at 5. The header at 3
      ' becomes Ord 1 at index 0, the old header becomes Ord 2, the detail goes to index 1, and dv
      ' goes to index 2, which ends the loop.
      For k = Me.CurrentRow To dgvElencoPrezzi.Rows.Count - 1
        If LCase(dgvElencoPrezzi.Rows(k).Cells("Tip").Value) = "vm" Then
          riga = dgvElencoPrezzi.Rows(k)
          Ordinale = CInt(riga.Cells("Ord").Value)
          riga.Cells("Ord").Value = Ordinale - 1
          'Promuovo la Riga
          dgvElencoPrezzi.Rows.RemoveAt(k)
          dgvElencoPrezzi.Rows(indicePrecedente).Cells("Ord").Value = Ordinale
          dgvElencoPrezzi.Rows.Insert(indicePrecedente, riga)

        ElseIf LCase(dgvElencoPrezzi.Rows(k).Cells("Tip").Value) = "dv" Then
          riga = dgvElencoPrezzi.Rows(k)
          dgvElencoPrezzi.Rows.RemoveAt(k)
          dgvElencoPrezzi.Rows.Insert(indicePrecedente + t, riga)
          Exit For

        Else
          riga = dgvElencoPrezzi.Rows(k)
          dgvElencoPrezzi.Rows.RemoveAt(k)
          dgvElencoPrezzi.Rows.Insert(indicePrecedente + t, riga)

        End If
        t = t + 1
      Next

      ' After the move, the grid's last row gets the "ME" marker and tooltip.
      dgvElencoPrezzi.Rows(dgvElencoPrezzi.Rows.Count - 1).Cells(StringDecoder.Decode(-413583877)).Value = "ME"
      dgvElencoPrezzi.Rows(dgvElencoPrezzi.Rows.Count - 1).Cells(StringDecoder.Decode(-413583877)).ToolTipText = "ME interno"
    End If

  End Sub

  Private Sub MoveRowDown(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim riga As DataGridViewRow
    Dim k As Integer
    Dim Ordinale As Integer
    If LCase(dgvElencoPrezzi.CurrentRow.Cells("Tip").Value) = StringDecoder.Decode(-413575833) Then
      Me.CurrentRow = dgvElencoPrezzi.SelectedCells(0).RowIndex
      ' The swap happens only when the row below has the same type. Rows(CurrentRow + 1) assumes
      ' such a row exists.
      If LCase(dgvElencoPrezzi.Rows(Me.CurrentRow + 1).Cells("Tip").Value) = StringDecoder.Decode(-413575833) Then
        riga = dgvElencoPrezzi.Rows(dgvElencoPrezzi.SelectedCells(0).RowIndex)
        Ordinale = CInt(riga.Cells("Ord").Value)
        'Sposto riga al di sotto di una posizione
        riga.Cells("Ord").Value = Ordinale + 1
        dgvElencoPrezzi.Rows.RemoveAt(Me.CurrentRow)
        dgvElencoPrezzi.Rows.Insert(Me.CurrentRow + 1, riga)

        dgvElencoPrezzi.Rows(Me.CurrentRow).Cells("Ord").Value = Ordinale
      End If
    End If

    If LCase(dgvElencoPrezzi.CurrentRow.Cells("Tip").Value) = "vm" Then
      Dim i, t As Integer
      Dim indiceSuccessivo As Integer = 0
      Me.CurrentRow = dgvElencoPrezzi.SelectedCells(0).RowIndex

      ' Finds the next "vm" header. If none is found, indiceSuccessivo stays 0 and the check below
      ' skips the move.
      For i = Me.CurrentRow + 1 To dgvElencoPrezzi.Rows.Count - 1
        If LCase(dgvElencoPrezzi.Rows(i).Cells("Tip").Value) = "vm" Then
          indiceSuccessivo = i
          Exit For
        End If
      Next

      If indiceSuccessivo > 0 Then
        t = 0
        ' The next header takes Ord - 1 and is inserted at CurrentRow, and the current header
        ' takes the old Ord. The following rows are inserted at CurrentRow + t until a "dv" row
        ' has been moved.
        For k = indiceSuccessivo To dgvElencoPrezzi.Rows.Count - 1
          If LCase(dgvElencoPrezzi.Rows(k).Cells("Tip").Value) = "vm" Then
            riga = dgvElencoPrezzi.Rows(k)
            Ordinale = CInt(riga.Cells("Ord").Value)
            riga.Cells("Ord").Value = Ordinale - 1
            'Promuovo la Riga
            dgvElencoPrezzi.Rows.RemoveAt(k)
            dgvElencoPrezzi.Rows(Me.CurrentRow).Cells("Ord").Value = Ordinale
            dgvElencoPrezzi.Rows.Insert(Me.CurrentRow, riga)

          ElseIf LCase(dgvElencoPrezzi.Rows(k).Cells("Tip").Value) = "dv" Then
            riga = dgvElencoPrezzi.Rows(k)
            dgvElencoPrezzi.Rows.RemoveAt(k)
            dgvElencoPrezzi.Rows.Insert(Me.CurrentRow + t, riga)
            Exit For

          Else
            riga = dgvElencoPrezzi.Rows(k)
            dgvElencoPrezzi.Rows.RemoveAt(k)
            dgvElencoPrezzi.Rows.Insert(Me.CurrentRow + t, riga)

          End If
          t = t + 1
        Next

        dgvElencoPrezzi.Rows(dgvElencoPrezzi.Rows.Count - 1).Cells(StringDecoder.Decode(-413583877)).Value = "ME"
        dgvElencoPrezzi.Rows(dgvElencoPrezzi.Rows.Count - 1).Cells(StringDecoder.Decode(-413583877)).ToolTipText = "ME interno"
      End If
    End If

  End Sub

  Private Sub OnCellClickEmpty(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
  End Sub

  Private Sub OnRowLeaveEmpty(ByVal sender As Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub OnRowsRemovedEmpty(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs)

  End Sub

  Private Sub OnCellContentEmpty(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

  End Sub

  ''' <summary>
  ''' BackColor is set through late binding on an Object sender, so a sender without BackColor fails
  ''' at run time. The other Highlight handlers work the same way.
  ''' </summary>
  Private Sub HighlightReset(ByVal sender As Object, ByVal e As System.EventArgs)
    sender.BackColor = Color.White
  End Sub

  Private Sub OnSelectionChangedEmpty(ByVal sender As Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub HighlightResetOnLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    sender.BackColor = Color.White
  End Sub

  Private Sub HighlightResetOnEnter(sender As Object, e As System.EventArgs)
    sender.BackColor = Color.White
  End Sub

  Private Sub OnRowEnterEmpty(sender As Object, e As EventArgs)

  End Sub

  Private Sub HighlightResetOnChanged(sender As Object, e As EventArgs)
    sender.BackColor = Color.White
  End Sub

  Private Sub OnPaintEmpty(sender As Object, e As EventArgs)

  End Sub

  Private Sub HighlightResetOnClick(sender As Object, e As EventArgs)
    sender.BackColor = Color.White
  End Sub

  Private Sub FocusGridOnEnterKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    If (e.KeyCode = Keys.Enter And dgvElencoPrezzi.CurrentCell IsNot Nothing) Then
      dgvElencoPrezzi.Focus()
    End If
  End Sub

  Private Sub HighlightResetOnValidated(ByVal sender As Object, ByVal e As EventArgs)
    sender.BackColor = Color.White
  End Sub

  Private Sub OnLoadEmpty(ByVal sender As Object, ByVal e As EventArgs)

  End Sub

#End Region

  ''' <summary>
  ''' The label is applied to the rows before percentages are recalculated.
  ''' </summary>
  Private Sub RefreshRowOrder(sender As Object, e As EventArgs) Handles txtcodvocecap.Leave
    If dgvElencoPrezzi.CurrentCell IsNot Nothing Then
      ApplyLabelToRows()
      RecalculateRowPercentages()
    End If
  End Sub

  Private Sub LaunchProcessIfNotRunning(sender As Object, e As EventArgs)
    Try
      ' A new process starts only when no process with this name is running. Any exception,
      ' including a failed start, is swallowed without notice.
      If System.Diagnostics.Process.GetProcessesByName("POWERPNT").Count <= 0 Then
        Dim psi As New ProcessStartInfo
        psi.FileName = StringDecoder.Decode(-413562971)
        System.Diagnostics.Process.Start(psi)
      End If
    Catch
    End Try
  End Sub

End Class
