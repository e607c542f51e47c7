' Grid clicks on this form either commit the grid's "VOCE" rows into GridEditorForm.MainTable,
' replacing that category's existing rows, or open the ESC5 panel to add or edit a description.
' LoadXmlDocument reads either a fixed file, decrypted in place through DecryptXmlDocument with an
' RSA key taken from a second XML file, or a plain XML file whose category nodes rebuild the
' Codici dictionary. The formula handlers turn TxtFormula into an NCalc expression and show a
' rounded result or a circle area in LblRisultato, enabling BtConferma only for usable input. The
' click handlers share CurrentRowIndex, _isAddMode and _isEditing, and the ESC5 panel is opened
' only after the grid is disabled, which also disables the form's buttons through
' SyncControlsEnabled. The remaining handlers turn fields yellow on focus and white on leave, and
' send focus to the grid on Enter.
Imports NCalc
Imports System.Security.Cryptography
Imports System.IO
Imports System.Security.Cryptography.Xml
Imports System.Xml


Partial Public Class AllocationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The autosave runs before any branch, so the stored rows and compounds reflect the grid as it
    ''' was before this click changes anything. The type cell then picks one of three paths: "S"
    ''' rows and row 1, "VOCE" rows, and every other row.
    ''' </summary>
    Private Sub OnGridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataEstrattiConto.CellClick
        MainForm2.IsModified = True
        If MainForm2.AutoSave Then
            SaveGridRows()
            ActivationState.UpdateCompounds()
        End If
        ' Row 0 and column 0 never react to a click; SelectRowOnMouse uses the same row limit.
        If e.RowIndex >= 1 And e.ColumnIndex >= 1 Then
            ' Row 1 takes this branch whatever its type cell holds.
            If UCase(DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = "S" Or e.RowIndex = 1 Then
                DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Value = ""
                ' The commit happens only when the "desestesa" column is clicked in the grid's
                ' last row; any other cell in these rows falls through to the "sudesc" check
                ' below.
                If LCase(DataGridView1.Columns(e.ColumnIndex).Name) = "desestesa" And e.RowIndex = DataGridView1.Rows.Count - 1 Then
                    CurrentRowIndex = e.RowIndex
                    Dim annullo As Integer
                    Dim Ridimensiona As Integer
                    Dim prossima As Integer
                    ' i starts at the row count, so when no earlier row of this category is found
                    ' the delete loop below runs zero times.
                    Dim i As Integer = GridEditorForm.MainTable.Rows.Count
                    'Ho selezionato l'ultimo Rowo affinchè possa aggiungere a monte.
                    Ridimensiona = GridEditorForm.MainTable.Rows.Count
                    ' The search runs only when the table's last row belongs to TxtCategoria, so
                    ' the category's rows are expected to form one block at the end of the table.
                    If Ridimensiona > 0 Then
                        'Ricerco dell'ultima voce inserita
                        If GridEditorForm.MainTable.Rows(Ridimensiona - 1)("Categoria") = TxtCategoria.Text Then
                            For trovata As Integer = 0 To GridEditorForm.MainTable.Rows.Count
                                If GridEditorForm.MainTable.Rows(trovata)("Categoria") = TxtCategoria.Text Then
                                    i = trovata
                                    Exit For
                                End If
                            Next
                        End If
                        ' Each pass deletes the row at index annullo and then steps both annullo
                        ' and Ridimensiona back by one, so the same index is visited again as the
                        ' table shrinks. With 5 rows and i = 3, row 3 is deleted twice and the
                        ' loop stops once annullo equals Ridimensiona at 3. This assumes each
                        ' Delete shrinks Rows by one.
                        For annullo = i To Ridimensiona
                            If Ridimensiona = annullo Then
                                Exit For
                            Else
                                GridEditorForm.MainTable.Rows(annullo).Delete()
                                Ridimensiona -= 1
                                annullo -= 1
                            End If
                        Next
                    End If
                    'e assegno i valori del datagridview al dataTable
                    prossima = GridEditorForm.MainTable.Rows.Count
                    ' Grid rows 0 and 1 are never copied; copying starts at row 2.
                    For row = 2 To DataGridView1.Rows.Count - 1
                        ' This test is case-sensitive and only matches "VOCE" in upper case,
                        ' unlike the UCase tests in the click branches.
                        If DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413594229)).Value.ToString = "VOCE" Then
                            ' A row is copied only when its quantity cell is not Nothing, not
                            ' empty and not zero, so rows left blank or at 0 drop out of the
                            ' table.
                            If DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584056)).Value IsNot Nothing Then
                                If DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584056)).Value.ToString <> "" Then
                                    If DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584056)).Value <> 0 Then
                                        GridEditorForm.MainTable.Rows.Add()
                                        GridEditorForm.MainTable.Rows(prossima).Item("Categoria") = TxtCategoria.Text
                                        ' TxtData.Text is converted with CType outside any Try, so
                                        ' text that does not parse as a date throws out of this
                                        ' handler after the old rows have already been deleted.
                                        GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413593620)) = CType(TxtData.Text, Date)
                                        GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413583929)) = DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413583929)).Value
                                        GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413583926)) = DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413583926)).Value
                                        GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413583890)) = DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413574715)).Value
                                        GridEditorForm.MainTable.Rows(prossima).Item("sudesc") = DataGridView1.Rows(row).Cells("sudesc").Value
                                        ' A Nothing cell is stored as 1, while an empty-string
                                        ' cell assigns nothing and leaves the new row's column at
                                        ' its default.
                                        If DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584025)).Value Is Nothing Then
                                            GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413584025)) = 1
                                        Else
                                            If DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584025)).Value.ToString <> "" Then GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413584025)) = DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584025)).Value
                                        End If
                                        Dim Riferimento As String
                                        ' An empty or Nothing cell is stored as 1.
                                        If Convert.ToString(DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584043)).Value) = "" Then
                                            Riferimento = 1
                                        Else
                                            Riferimento = DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584043)).Value
                                        End If
                                        GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413584043)) = Riferimento
                                        Dim lung As String
                                        ' Same rule as Riferimento: a Nothing or empty cell
                                        ' becomes 1, stored through a String, so "" becomes "1"
                                        ' and 2.5 is kept as the cell's text.
                                        If Convert.ToString(DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584075)).Value) = "" Then
                                            lung = 1
                                        Else
                                            lung = DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584075)).Value
                                        End If
                                        GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413584075)) = lung
                                        Dim lar As String
                                        ' Same default of 1 for an empty or Nothing cell.
                                        If Convert.ToString(DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584091)).Value) = "" Then
                                            lar = 1
                                        Else
                                            lar = DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584091)).Value
                                        End If
                                        GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413584091)) = lar
                                        Dim alt As String
                                        ' Same default of 1 for an empty or Nothing cell.
                                        If Convert.ToString(DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584124)).Value) = "" Then
                                            alt = 1
                                        Else
                                            alt = DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584124)).Value
                                        End If
                                        GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413584124)) = alt
                                        ' Only the quantity copy is guarded. If it fails, the
                                        ' message is logged and the row stays in the table with
                                        ' its other fields already set.
                                        Try
                                            GridEditorForm.MainTable.Rows(prossima).Item(StringDecoder.Decode(-413584056)) = DataGridView1.Rows(row).Cells(StringDecoder.Decode(-413584056)).Value
                                        Catch ex As Exception
                                            ActivationState.WriteLogEntry(ex.Message)
                                        End Try
                                        prossima += 1
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' Once the category is rewritten, the editor's counters are set, this form
                    ' closes, and ItemsForm is brought forward.
                    GridEditorForm.ErrorCount = 1
                    MainForm2.EditMode = 0
                    Me.Close()
                    ItemsForm.Show()
                    ItemsForm.Activate()
                    ItemsForm.AutoSize = False

                End If
                ' A "sudesc" click on an "S" row below row 1 opens ESC5 in add mode. The grid is
                ' disabled first, and CurrentRowIndex tells ESC5Ridimensiona which row the panel
                ' belongs to.
                If DataGridView1.Columns.Count > 0 Then
                    If LCase(DataGridView1.Columns(e.ColumnIndex).Name) = "sudesc" And e.RowIndex > 1 Then
                        ESC5.Visible = True
                        DataGridView1.Enabled = False
                        _isAddMode = True
                        CurrentRowIndex = e.RowIndex

                        ESC5Ridimensiona()
                    End If
                End If
            ElseIf UCase(DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = "VOCE" Then
                DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Value = ""
                If LCase(DataGridView1.Columns(e.ColumnIndex).Name) = "sudesc" Then
                    ESC5.Visible = True
                    DataGridView1.Enabled = False
                    _isAddMode = False
                    CurrentRowIndex = e.RowIndex
                    ESC5Ridimensiona()
                End If
            Else
                ' For other rows, a click while the cell cleared by the branches above is selected
                ' only commits the pending edit.
                If DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413574906)).Selected Then
                    DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    Exit Sub

                End If

                ' For "ANALISI" rows, any column except "dimension" flips word wrap on the row's
                ' "sudesc" cell. _isEditing is one flag for the whole form, so a click on a second
                ' row picks up the toggle state left by the first.
                If Not (UCase(DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = "ANALISI" And LCase(DataGridView1.Columns(e.ColumnIndex).Name) = "dimension") Then
                    If UCase(DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = "ANALISI" Then
                        If _isEditing = False Then
                            DataGridView1.Rows(e.RowIndex).Cells("sudesc").Style.WrapMode = DataGridViewTriState.True
                            _isEditing = True
                        Else
                            DataGridView1.Rows(e.RowIndex).Cells("sudesc").Style.WrapMode = DataGridViewTriState.False
                            _isEditing = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' With serial set, a fixed file in the working directory is loaded and decrypted with an RSA
    ''' key read from a second XML file. Otherwise the file at percorso is read as plain XML, and
    ''' its categories are kept in Codici. An error loading the main document is written to the
    ''' console and thrown again; other load errors are only written to the console, and the
    ''' method goes on with whatever it holds.
    ''' </summary>
    Public Sub LoadXmlDocument(ByVal serial As Boolean, ByVal percorso As String)

        ' Create a new XmlDocument where text nodes will not be split when encrypted.
        Dim xmlDoc As XmlDocument = New XmlDocument()

        ' Load an XML file into the XmlDocument.
        Try
            ' Without a resolver, loading the document cannot fetch external DTDs or entities.
            xmlDoc.PreserveWhitespace = True
            xmlDoc.XmlResolver = Nothing
            If serial Then
                ' The relative path resolves against the process's current directory, not the
                ' executable's folder.
                xmlDoc.Load(".\prezzario.xml")
            Else
                xmlDoc.Load(percorso)
            End If
        Catch e As Exception
            Console.WriteLine(e.Message)
            Throw
        End Try
        If serial Then
            Dim RSAKey As New RSACryptoServiceProvider()
            Dim xmlDocrsa As XmlDocument = New XmlDocument()
            Try
                xmlDocrsa.PreserveWhitespace = True
                xmlDocrsa.XmlResolver = Nothing

                ' If this load fails, the message is only printed and xmlDocrsa stays empty, so
                ' the FromXmlString call below throws inside the Try that rethrows.
                xmlDocrsa.Load(StringDecoder.Decode(-413560371))

            Catch e As Exception
                Console.WriteLine(e.Message)
            End Try

            Dim RSAsm = xmlDocrsa.OuterXml.ToString
            Try
                RSAKey.FromXmlString(RSAsm)
                ' DecryptXmlDocument changes xmlDoc in place, so the code below reads the
                ' decrypted content.
                DecryptXmlDocument(xmlDoc, RSAKey, StringDecoder.Decode(-413580095))
            Catch e As Exception
                Console.WriteLine(e.Message)
                Throw
            Finally
                ' Clear resources associated with the RSA instance.
                RSAKey.Clear()
            End Try

        End If
        ' The document, decrypted or not, is saved to memory and read back as a read-only
        ' XPathDocument. DTD processing is allowed, but without a resolver nothing external is
        ' fetched.
        Dim memoryStream As New MemoryStream
        xmlDoc.Save(memoryStream)
        memoryStream.Flush()
        memoryStream.Position = 0
        Dim xpath_doc As New XPath.XPathDocument(XmlReader.Create(memoryStream, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Parse, .XmlResolver = Nothing}))
        Dim xpathNav As XPath.XPathNavigator
        xpathNav = xpath_doc.CreateNavigator
        Dim nodeIter As XPath.XPathNodeIterator
        Dim percorsoNodi As String

        If serial Then
            percorsoNodi = "/Prezziario/Allegati/Allegato"
        Else
            percorsoNodi = "/Prezziario/Categorie/Categoria"
        End If
        nodeIter = xpathNav.Select(percorsoNodi)
        ' On the serial path the iterator only steps over each Allegato node and the method
        ' returns, so Codici keeps whatever it held before.
        If serial Then
            For i As Integer = 0 To nodeIter.Count - 1
                nodeIter.MoveNext()
            Next

            Exit Sub
        End If
        Dim a, b, c, d As String
        ' A new dictionary replaces the old one, so entries from any earlier load are dropped.
        Codici = New Dictionary(Of String, String)
        For i As Integer = 0 To nodeIter.Count - 1
            nodeIter.MoveNext()
            ' Each node's first child element and the three siblings after it are read in order as
            ' a, b, c and d.
            nodeIter.Current.MoveToChild(XPath.XPathNodeType.Element)
            a = nodeIter.Current.Value
            nodeIter.Current.MoveToNext()
            b = nodeIter.Current.Value
            nodeIter.Current.MoveToNext()
            c = nodeIter.Current.Value
            nodeIter.Current.MoveToNext()
            d = nodeIter.Current.Value
            ' The key is "a - c - d" and the value is a, a carriage return, then b; a = "A1", b =
            ' "B1", c = "C", d = "D" gives key "A1 - C - D". A repeated key makes Add throw, and
            ' nothing here catches it.
            Codici.Add(a & " - " & c & " - " & d, a & Chr(13) & "" & b)
        Next
    End Sub


    ''' <summary>
    ''' After the argument checks, the RSA key is registered under ElementToDecrypt as its key name.
    ''' DecryptDocument then replaces the encrypted elements in doc with their plain content, so the
    ''' caller's own document object ends up decrypted.
    ''' </summary>
    Public Sub DecryptXmlDocument(ByVal doc As XmlDocument, ByVal Key As RSA, ByVal ElementToDecrypt As String)
        ' Check the arguments.  
        If doc Is Nothing Then
            Throw New ArgumentNullException("doc")
        End If
        If Key Is Nothing Then
            Throw New ArgumentNullException("Key")
        End If
        If ElementToDecrypt Is Nothing Then
            Throw New ArgumentNullException("ElementToDecrypt")
        End If


        ' Create a new EncryptedXml object.
        Dim exml As New EncryptedXml(doc)

        ' Add a key-name mapping.
        ' This method can only decrypt documents
        ' that present the specified key name.
        exml.AddKeyNameMapping(ElementToDecrypt, Key)

        ' Decrypt the element.
        exml.DecryptDocument()


    End Sub

    Private Sub OnGridCellNoOp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Selects the clicked row, using the same row limit as the click handler.
    ''' </summary>
    Private Sub SelectRowOnMouse(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataEstrattiConto.CellMouseClick
        If e.RowIndex >= 1 Then
            DataGridView1.Rows(e.RowIndex).Selected = True
        End If
    End Sub


    Private Sub OnGridCellMouseNoOp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

    End Sub

    ''' <summary>
    ''' Yellow while focused, reset to white by ResetBackgroundA on Leave. The late-bound
    ''' sender.backcolor needs Option Strict Off.
    ''' </summary>
    Private Sub HighlightOnEnterA(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneCespite.Enter
        sender.backcolor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Enter sends focus to the grid only when it has a current cell, so an empty grid never takes
    ''' focus this way.
    ''' </summary>
    Private Sub FocusGridOnReturn(ByVal sender As Object, ByVal e As Windows.Forms.KeyEventArgs) Handles DescrizioneCespite.KeyDown
        If e.KeyCode = Keys.Enter And DataGridView1.CurrentCell IsNot Nothing Then
            DataGridView1.Focus()
        End If
    End Sub

    Private Sub HighlightOnEnterB(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Enter
        sender.backcolor = Color.Yellow
    End Sub

    Private Sub FocusGridOnReturnB(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter And DataGridView1.CurrentCell IsNot Nothing Then
            DataGridView1.Focus()
        End If
    End Sub

    Private Sub HighlightOnEnterC(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        sender.backcolor = Color.Yellow
    End Sub

    Private Sub FocusGridOnReturnC(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter And DataGridView1.CurrentCell IsNot Nothing Then
            DataGridView1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The cell controls are redrawn each time the current cell moves; when no cell is current,
    ''' nothing is drawn.
    ''' </summary>
    Private Sub RefreshOnCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataEstrattiConto.CurrentCellChanged
        If DataGridView1.CurrentCell IsNot Nothing Then

            mDrawCellControls()
        End If
    End Sub

    ''' <summary>
    ''' On entering the "sudesc" cell of an "ANALISI" row, its text is cached in _savedCellText
    ''' before any edit and the cell gets its tooltip.
    ''' </summary>
    Private Sub SaveCellAndSetTooltip(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataEstrattiConto.CellEnter

        If LCase(DataGridView1.Columns(e.ColumnIndex).Name) = "sudesc" And UCase(DataGridView1.Rows(e.RowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = "ANALISI" Then

            _savedCellText = DataGridView1.Rows(e.RowIndex).Cells("sudesc").Value
            DataGridView1.Rows(e.RowIndex).Cells("sudesc").ToolTipText = StringDecoder.Decode(-413540329)
        End If
    End Sub

    ''' <summary>
    ''' The buttons follow the grid's Enabled state, so they stay locked while the click handler has
    ''' the grid disabled for ESC5.
    ''' </summary>
    Private Sub SyncControlsEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataEstrattiConto.EnabledChanged
        BtAggiungi.Enabled = DataGridView1.Enabled
        BtStampaEsc.Enabled = DataGridView1.Enabled
        BtModificaART.Enabled = DataGridView1.Enabled
        BtElimina.Enabled = DataGridView1.Enabled
        BtStampaEsc2.Enabled = DataGridView1.Enabled
        BtChiudi.Enabled = DataGridView1.Enabled
    End Sub

    Private Sub PaintBorder(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelSearch.Paint


        ' The border takes ESC5's size, not PanelSearch's own; Using disposes the pen after each
        ' paint.
        Using borderPen As New Pen(_borderColor, _borderWidth)
            e.Graphics.DrawRectangle(borderPen, 0, 0, ESC5.Width, ESC5.Height)
        End Using




    End Sub

    Private Sub OnGridCellContentNoOp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub HighlightOnEnterD(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.Enter
        sender.backcolor = Color.Yellow

    End Sub

    ''' <summary>
    ''' Enter confirms only non-empty formula text, moving focus to BtConferma.
    ''' </summary>
    Private Sub EnableButtonOnReturn(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Label3.KeyDown
        If e.KeyCode = Keys.Enter And TxtFormula.Text <> "" Then
            BtConferma.Enabled = True
            BtConferma.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the text empty changes neither branch, so LblRisultato keeps its previous text.
    ''' ToggleButtonOnText handles the same event and also writes BtConferma.Enabled.
    ''' </summary>
    Private Sub RecalculateOnTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.TextChanged
        sender.backcolor = Color.White
        ' Only an upper-case "X" becomes a multiplication sign, so "3X4" evaluates as 3*4 = 12,
        ' while "3x4" goes to NCalc unchanged.
        Dim replaced As String = Replace(TxtFormula.Text, "X", "*")
        If PendingOperation = StringDecoder.Decode(-413562869) Then
            Try
                If TxtFormula.Text <> "" Then
                    Dim e1 As Expression = New Expression(replaced)
                    ' The evaluated value is rounded to two decimals before the label prefix is
                    ' added; any evaluation error shows "Errore" and disables BtConferma.
                    LblRisultato.Text = StringDecoder.Decode(-413563709) & Math.Round(e1.Evaluate, 2).ToString
                End If
            Catch
                LblRisultato.Text = "Errore"
                BtConferma.Enabled = False
            End Try
        ElseIf PendingOperation = "Cerchio" Then
            Try
                If TxtFormula.Text <> "" Then
                    Dim ProbabileRisultato As Double
                    Dim e1 As Expression = New Expression(replaced)
                    ' The expression gives a diameter, which is halved to a radius. "2X5" gives
                    ' 10, so r = 5, and 25 × 3.14159274 rounds to 78.54.
                    ProbabileRisultato = e1.Evaluate / 2
                    ' The constant is π held at single precision and widened to Double.
                    LblRisultato.Text = "Area Cerchio= " & Math.Round(ProbabileRisultato * ProbabileRisultato * 3.1415927410125732, 2).ToString
                End If
            Catch
                LblRisultato.Text = "Selezione non corretta"

                BtConferma.Enabled = False
            End Try
        End If
    End Sub

    Private Sub ToggleButtonOnText(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.TextChanged


        ' Only emptiness is checked here; a failed evaluation in RecalculateOnTextChanged also
        ' writes BtConferma.Enabled.
        If TxtFormula.Text <> "" Then
            BtConferma.Enabled = True
        Else
            BtConferma.Enabled = False
        End If


    End Sub

    Private Sub NoOpHandlerN(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub NoOpHandlerO(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub NoOpHandlerP(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Undoes the yellow set by HighlightOnEnterA.
    ''' </summary>
    Private Sub ResetBackgroundA(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneCespite.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub NoOpHandlerR(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ResetBackgroundB(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub ResetBackgroundC(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub NoOpHandlerU(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ResetBackgroundD(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.backcolor = Color.White
    End Sub

    Private Sub NoOpHandlerW(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Pairs with HighlightOnEnterE for TextBox7.
    ''' </summary>
    Private Sub ResetBackgroundE(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Leave
        sender.backcolor = Color.White
    End Sub

    Private Sub HighlightOnEnterE(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Enter
        sender.backcolor = Color.Yellow
    End Sub

    Private Sub ResetBackgroundF(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.backcolor = Color.White
    End Sub

    Private Sub NoOpHandlerTa(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


End Class
