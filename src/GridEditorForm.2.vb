' Runs when the grid editor form closes: it may merge the grid's rows back into shared tables or
' save them under a chosen path, then clears the main form's tables and puts the current file
' first in a five-entry recent-files list kept as XML. Most state lives on MainForm2. LoadedFlag
' gates both closing handlers, HasUnsavedChanges decides whether the user is asked, and
' CurrentFilePath carries the file being closed. LabelTable mirrors the recent-files list shown in
' labels Path1 to Path5. FormClosing does all the data work, and FormClosed only updates the
' status text.
Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Math
Imports System.Xml
Imports System.Data.SqlClient

Partial Public NotInheritable Class GridEditorForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Twenty-two text columns of the grid; WithEvents lets Handles clauses attach to their events.
    ''' </summary>
    Friend WithEvents GridColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "START-EVENTI CONTABILITA"

    ''' <summary>
    ''' On a click on the form's surface, removes the control stored under a fixed key if one is
    ''' present. Controls.Find with True also searches nested containers, while RemoveByKey acts on
    ''' the form's own collection only.
    ''' </summary>
    Private Sub RemoveStaleControl(sender As Object, e As System.EventArgs) Handles Me.Click
        If Me.Controls.Find(StringDecoder.Decode(-413568078), True).Length > 0 Then
            Me.Controls.RemoveByKey(StringDecoder.Decode(-413568078))
        End If
    End Sub

    Private Sub HandleDragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop

    End Sub

    ''' <summary>
    ''' After the form has closed, and only while MainForm2.LoadedFlag is false, stores a fixed
    ''' status text and passes it to ActivationState.ApplyActivationState.
    ''' </summary>
    Private Sub HandleFormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Not CBool(My.Forms.MainForm2.LoadedFlag) Then
            MainForm2.StatusText = StringDecoder.Decode(-413568089)
            ActivationState.ApplyActivationState(MainForm2.StatusText)
        End If

    End Sub

    ''' <summary>
    ''' Does nothing while MainForm2.LoadedFlag is true. Otherwise it may prompt to keep the edits,
    ''' merge or save the grid, clear the shared tables, and then record CurrentFilePath in the
    ''' recent-files configuration. Setting e.Cancel keeps the form open.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not CBool(My.Forms.MainForm2.LoadedFlag) Then
            Dim msg As Integer, nodoRoot As XmlNode, i As Integer, x As Integer, SaveFileDialog1 As SaveFileDialog, wPath1 As String, wPath2 As String, wPath3 As String, wPath4 As String, wPath5 As String
            Dim iRow As Integer
            ' The Yes/No prompt appears only when the main form reports unsaved changes and the
            ' grid holds at least one row; in every other case the flag is simply reset below.
            If My.Forms.MainForm2.HasUnsavedChanges Then

                If Tb1.Rows.Count > 0 Then


                    msg = MsgBox(StringDecoder.Decode(-413568085), MsgBoxStyle.YesNo, StringDecoder.Decode(-413568006))
                    If msg = vbYes Then
                        ' A non-empty CurrentFilePath means the data already has a file, so the
                        ' edits are merged into ChangeTable; an empty path sends the user through
                        ' a save dialog instead.
                        If MainForm2.CurrentFilePath <> String.Empty Then

                            If HasPendingChanges AndAlso Tb1.Rows.Count > 0 Then

                                '<CANCELLAZIONE DELLE VOCI PRESENTI SOLO DI NOME FILE EXCEL IN USO>
                                For iRow = ChangeTable.Rows.Count - 1 To 0 Step -1
                                    ' Walks backwards so that deleting a row cannot shift the
                                    ' index of a row not yet visited. Only rows whose file-name
                                    ' column equals NomeFileExcel.Text are deleted. Example: rows
                                    ' for files X, Y, X, with X shown, leave only the Y row.
                                    If ChangeTable.Rows(iRow)(StringDecoder.Decode(-413568228)) = _
                                        NomeFileExcel.Text Then

                                        ChangeTable.Rows(iRow).Delete()

                                    End If
                                Next
                                ' Keeps the FilterSelector value as a string before the grid is
                                ' rebuilt.
                                PendingFilter = CStr(FilterSelector.Value)

                                '<AGGIUNTA VOCI>
                                ActivationState.FillTableFromGrid(Tb1, ChangeTable, True)

                                ' The grid is emptied only after FillTableFromGrid has copied its
                                ' rows into ChangeTable, so these steps must keep this order.
                                ' HasPendingChanges is cleared because the grid no longer holds
                                ' edits.
                                Tb1.Rows.Clear()
                                HasPendingChanges = False

                                ' Refills the grid from DetailTable, then hands the grid and
                                ' CurrentFilePath to LoadGridFromXml.
                                ActivationState.FillGridFromTable(DetailTable, Tb1)
                                RimanenzeExcel.Text = StringDecoder.Decode(-413568626)
                                NomeFileExcel.Visible = False
                                ActivationState.LoadGridFromXml(Tb1, MainForm2.CurrentFilePath)

                                My.Forms.MainForm2.HasUnsavedChanges = False
                            End If

                            ' Runs for every Yes answer that has a path, including right after the
                            ' merge above.
                            ActivationState.LoadGridFromXml(Tb1, MainForm2.CurrentFilePath)

                        Else
                            'SALVATAGGIO DEL PREZZARIO 
                            If Tb1.Rows.Count > 0 Then
                                SaveFileDialog1 = New SaveFileDialog
                                SaveFileDialog1.InitialDirectory = StringDecoder.Decode(-413575971)
                                SaveFileDialog1.Filter = StringDecoder.Decode(-413575995)
                                ' If the dialog is cancelled, closing is cancelled and nothing
                                ' is written or cleared.
                                If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                                    ' The chosen file becomes CurrentFilePath, which the
                                    ' recent-files step below then records.
                                    MainForm2.CurrentFilePath = SaveFileDialog1.FileName
                                    ActivationState.LoadGridFromXml(Tb1, MainForm2.CurrentFilePath)
                                    NomeFileContabilita.Text = MainForm2.CurrentFilePath

                                Else
                                    e.Cancel = True
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' Reached after a Yes answer whose save was not cancelled: both shared
                        ' tables of MainForm2 are emptied.
                        MainForm2.MainTable.Rows.Clear()
                        MainForm2.DetailTable.Rows.Clear()

                    ElseIf msg = vbNo Then

                        '<svuoto le variaibli senza salvare contabilita>
                        MainForm2.MainTable.Rows.Clear()
                        ' A No answer empties the same tables without merging or saving anything.
                        MainForm2.DetailTable.Rows.Clear()

                    End If

                End If

                ' Reset even when the grid was empty and no question was asked, so later checks of
                ' HasUnsavedChanges see nothing pending.
                My.Forms.MainForm2.HasUnsavedChanges = False

            End If

            ' Any exception from clearing MainTable is swallowed so that closing still reaches the
            ' recent-files step.
            Try
                MainTable.Rows.Clear()
            Catch ex As Exception
            End Try

            If MainForm2.CurrentFilePath <> String.Empty Then

                ' Set to True when any LabelTable row already holds CurrentFilePath; the loop does
                ' not stop early. When the path is found, the configuration file is left
                ' untouched.
                Dim Trovato As Boolean = False

                '<CONTROLLERA SE ESISTE IL NOME DEL FILE IN USO NELLE RECENT FILES>
                For Each IrowTb As Object In My.Forms.MainForm2.LabelTable.Rows
                    If MainForm2.CurrentFilePath = IrowTb.Item(StringDecoder.Decode(-413568246)) Then
                        Trovato = True
                    End If
                Next

                '<VERIFICA EXISTE AGGIUNTA DEL NOME NEL FILE>
                If Not Trovato Then

                    '<azzera file di configurazione>
                    Dim w As New XmlTextWriter(My.Forms.MainForm2.LabelsConfigPath, System.Text.Encoding.UTF8)
                    ' The writer has already replaced the previous content of LabelsConfigPath.
                    ' The declaration is written as standalone, and the output is indented by two
                    ' spaces.
                    w.WriteStartDocument(True)
                    w.Formatting = Formatting.Indented
                    w.Indentation = 2
                    ' Root element; WriteEndDocument closes it further down.
                    w.WriteStartElement(StringDecoder.Decode(-413568200))
                    ' costruisci il file con i files recenti
                    If My.Forms.MainForm2.LabelTable.Rows.Count > 0 Then
                        x = 0
                        ' Shifts every row down one place, adding a single extra row on the first
                        ' pass, where x equals the count. Example: A, B, C becomes A, A, B, C, and
                        ' row 0 is then overwritten with the current path, giving P, A, B, C.
                        For i = My.Forms.MainForm2.LabelTable.Rows.Count - 1 To 0 Step -1
                            x = i + 1
                            If x = My.Forms.MainForm2.LabelTable.Rows.Count Then
                                My.Forms.MainForm2.LabelTable.Rows.Add()
                            End If
                            My.Forms.MainForm2.LabelTable.Rows(x)(StringDecoder.Decode(-413568246)) = My.Forms.MainForm2.LabelTable.Rows(i)(StringDecoder.Decode(-413568246))
                        Next
                    End If
                    ' With an empty table the path is added as the only row, and the next line
                    ' writes the same value again.
                    If My.Forms.MainForm2.LabelTable.Rows.Count = 0 Then My.Forms.MainForm2.LabelTable.Rows.Add(MainForm2.CurrentFilePath)
                    My.Forms.MainForm2.LabelTable.Rows(0)(StringDecoder.Decode(-413568246)) = MainForm2.CurrentFilePath

                    ' aggiunge le 5 righe con il nome dei files e salva il file di configurazione 
                    wPath1 = MainForm2.CurrentFilePath
                    ' Slots two to five start empty. Each one takes the path from LabelTable rows
                    ' 1 to 4 only if that file still exists, and rows after index 4 are never
                    ' written. Example: P, A, B, C with B gone from disk gives P, A, empty, C,
                    ' empty.
                    wPath2 = String.Empty
                    wPath3 = String.Empty
                    wPath4 = String.Empty
                    wPath5 = String.Empty
                    If My.Forms.MainForm2.LabelTable.Rows.Count > 1 Then
                        wPath2 = CStr(My.Forms.MainForm2.LabelTable.Rows(1)(StringDecoder.Decode(-413568246)))
                        If Not IO.File.Exists(wPath2) Then wPath2 = String.Empty
                    End If
                    If My.Forms.MainForm2.LabelTable.Rows.Count > 2 Then
                        wPath3 = CStr(My.Forms.MainForm2.LabelTable.Rows(2)(StringDecoder.Decode(-413568246)))
                        If Not IO.File.Exists(wPath3) Then wPath3 = String.Empty
                    End If
                    If My.Forms.MainForm2.LabelTable.Rows.Count > 3 Then
                        wPath4 = CStr(My.Forms.MainForm2.LabelTable.Rows(3)(StringDecoder.Decode(-413568246)))
                        If Not IO.File.Exists(wPath4) Then wPath4 = String.Empty
                    End If
                    If My.Forms.MainForm2.LabelTable.Rows.Count > 4 Then
                        wPath5 = CStr(My.Forms.MainForm2.LabelTable.Rows(4)(StringDecoder.Decode(-413568246)))
                        If Not IO.File.Exists(wPath5) Then wPath5 = String.Empty
                    End If
                    ' All five child elements are written in a fixed order, empty ones included,
                    ' so the reader below finds each of them.
                    w.WriteStartElement(StringDecoder.Decode(-413568171))
                    w.WriteString(wPath1)
                    w.WriteEndElement()
                    w.WriteStartElement(StringDecoder.Decode(-413568166))
                    w.WriteString(wPath2)
                    w.WriteEndElement()
                    w.WriteStartElement(StringDecoder.Decode(-413568181))
                    w.WriteString(wPath3)
                    w.WriteEndElement()
                    w.WriteStartElement(StringDecoder.Decode(-413568136))
                    w.WriteString(wPath4)
                    w.WriteEndElement()
                    w.WriteStartElement(StringDecoder.Decode(-413568151))
                    w.WriteString(wPath5)
                    w.WriteEndElement()
                    ' WriteEndDocument closes the open root element, and Close flushes and
                    ' releases the file before it is read back.
                    w.WriteEndDocument()
                    w.Close()

                    ' Reads back the file just written and refreshes the recent-file labels. Path1
                    ' is always filled in, while Path2 to Path5 are hidden when empty or equal to
                    ' OriginalTitle. When the file lists entries, LabelTable is refilled with each
                    ' path shown.
                    Try
                        Dim wDocCfg As New XmlDocument
                        If IO.File.Exists(My.Forms.MainForm2.LabelsConfigPath) Then
                            wDocCfg.Load(My.Forms.MainForm2.LabelsConfigPath)
                            nodoRoot = wDocCfg.DocumentElement
                            Dim nodo As XmlNode
                            Dim nodeList As XmlNodeList = nodoRoot.SelectNodes(StringDecoder.Decode(-413568354))
                            ' LabelTable is cleared only when the query matches at least one node,
                            ' so a file of another shape leaves the current rows in place.
                            If nodeList.Count > 0 Then My.Forms.MainForm2.LabelTable.Rows.Clear()
                            For Each nodo In nodeList
                                My.Forms.MainForm2.Path1.Text = nodo.SelectSingleNode(StringDecoder.Decode(-413568171)).InnerText
                                My.Forms.MainForm2.Path1.Visible = True
                                My.Forms.MainForm2.LabelTable.Rows.Add(My.Forms.MainForm2.Path1.Text)
                                ' And evaluates both sides. If an element is missing,
                                ' SelectSingleNode returns Nothing, reading InnerText throws, and
                                ' control passes to the Catch below.
                                If nodo.SelectSingleNode(StringDecoder.Decode(-413568166)).InnerText <> String.Empty And _
                                nodo.SelectSingleNode(StringDecoder.Decode(-413568166)).InnerText <> My.Forms.MainForm2.OriginalTitle Then
                                    My.Forms.MainForm2.Path2.Text = nodo.SelectSingleNode(StringDecoder.Decode(-413568166)).InnerText
                                    My.Forms.MainForm2.Path2.Visible = True
                                    My.Forms.MainForm2.LabelTable.Rows.Add(My.Forms.MainForm2.Path2.Text)
                                Else
                                    My.Forms.MainForm2.Path2.Visible = False
                                End If
                                If nodo.SelectSingleNode(StringDecoder.Decode(-413568181)).InnerText <> String.Empty And _
                                nodo.SelectSingleNode(StringDecoder.Decode(-413568181)).InnerText <> My.Forms.MainForm2.OriginalTitle Then
                                    My.Forms.MainForm2.Path3.Text = nodo.SelectSingleNode(StringDecoder.Decode(-413568181)).InnerText
                                    My.Forms.MainForm2.Path3.Visible = True
                                    My.Forms.MainForm2.LabelTable.Rows.Add(My.Forms.MainForm2.Path3.Text)
                                Else
                                    My.Forms.MainForm2.Path3.Visible = False
                                End If
                                If nodo.SelectSingleNode(StringDecoder.Decode(-413568136)).InnerText <> String.Empty And _
                                nodo.SelectSingleNode(StringDecoder.Decode(-413568136)).InnerText <> My.Forms.MainForm2.OriginalTitle Then
                                    My.Forms.MainForm2.Path4.Text = nodo.SelectSingleNode(StringDecoder.Decode(-413568136)).InnerText
                                    My.Forms.MainForm2.Path4.Visible = True
                                    My.Forms.MainForm2.LabelTable.Rows.Add(My.Forms.MainForm2.Path4.Text)
                                Else
                                    My.Forms.MainForm2.Path4.Visible = False
                                End If
                                If nodo.SelectSingleNode(StringDecoder.Decode(-413568151)).InnerText <> String.Empty And _
                                nodo.SelectSingleNode(StringDecoder.Decode(-413568151)).InnerText <> My.Forms.MainForm2.OriginalTitle Then
                                    My.Forms.MainForm2.Path5.Text = nodo.SelectSingleNode(StringDecoder.Decode(-413568151)).InnerText
                                    My.Forms.MainForm2.Path5.Visible = True
                                    My.Forms.MainForm2.LabelTable.Rows.Add(My.Forms.MainForm2.Path5.Text)
                                Else
                                    My.Forms.MainForm2.Path5.Visible = False
                                End If
                            Next
                        Else
                            ' With no configuration file on disk, no recent-file label is shown.
                            My.Forms.MainForm2.Path1.Visible = False
                            My.Forms.MainForm2.Path2.Visible = False
                            My.Forms.MainForm2.Path3.Visible = False
                            My.Forms.MainForm2.Path4.Visible = False
                            My.Forms.MainForm2.Path5.Visible = False

                        End If
                    Catch ex As Exception
                        ' Any failure while reading back hides all five labels, so none of them
                        ' shows stale text.
                        My.Forms.MainForm2.Path1.Visible = False
                        My.Forms.MainForm2.Path2.Visible = False
                        My.Forms.MainForm2.Path3.Visible = False
                        My.Forms.MainForm2.Path4.Visible = False
                        My.Forms.MainForm2.Path5.Visible = False
                        ' The message joins two fixed texts with this form's Name and goes to both
                        ' the ActivationState log and ErrorLogger.
                        Dim stringa As String = StringDecoder.Decode(-413568374) + StringDecoder.Decode(-413578877) + Me.Name
                        ActivationState.WriteLogEntry(stringa)
                        ErrorLogger.ScriviRigaLog(stringa, True)
                    End Try
                End If

                ' Cleared only here, after the recent-files update, so the closed file no longer
                ' counts as current.
                MainForm2.CurrentFilePath = String.Empty
            End If
        End If
    End Sub

#End Region

End Class
