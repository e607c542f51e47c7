Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Public NotInheritable Class MainForm2
    Inherits System.Windows.Forms.Form

    Public SearchText As String
    Public OpenedState As Integer

    ''' <summary>
    ''' Deletes the current grid row after a Yes/No confirmation. Rows whose CODICE matches the
    ''' third compared constant go through the renumbering branch. Rows matching the first two
    ''' constants are never deleted here.
    ''' </summary>
    Public Sub DeleteSelectedRow()
        Try
            ' Throws if the grid has no current cell. The Catch below then reports it instead of
            ' deleting anything.
            Dim rowIndex As Integer = AppContext.Forms.DataEntryForm.DataGrid.CurrentCell.RowIndex

            ' The same late-bound Strings call is applied to CODICE in every test, so all branches
            ' classify the row the same way.
            If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(rowIndex).Cells("CODICE").Value}, Nothing, Nothing, Nothing) <> StringDecoder.Decode(-413561704) And
               NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(rowIndex).Cells("CODICE").Value}, Nothing, Nothing, Nothing) <> StringDecoder.Decode(-413575853) And
               NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(rowIndex).Cells("CODICE").Value}, Nothing, Nothing, Nothing) <> StringDecoder.Decode(-413579115) Then

                Dim tipo As String
                ' The confirmation text changes with the row kind. Empty codes and codes that
                ' match none of the tested constants get the same wording.
                If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(rowIndex).Cells("CODICE").Value}, Nothing, Nothing, Nothing) = "" Then
                    tipo = StringDecoder.Decode(-413546251)
                ElseIf NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(rowIndex).Cells("CODICE").Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413560918) Then
                    tipo = StringDecoder.Decode(-413546267)
                ElseIf NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(rowIndex).Cells("CODICE").Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413575869) Then
                    tipo = StringDecoder.Decode(-413546261)
                ElseIf NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(rowIndex).Cells("CODICE").Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413593838) Then
                    tipo = StringDecoder.Decode(-413546488)
                Else
                    tipo = StringDecoder.Decode(-413546251)
                End If

                If MsgBox(StringDecoder.Decode(-413546437) & tipo & StringDecoder.Decode(-413546415), MsgBoxStyle.YesNo, StringDecoder.Decode(-413574431)) = MsgBoxResult.Yes Then
                    ' Removes CurrentRow rather than Rows(rowIndex). Both are the same row only
                    ' while the current cell stays on that row.
                    AppContext.Forms.DataEntryForm.DataGrid.Rows.Remove(AppContext.Forms.DataEntryForm.DataGrid.CurrentRow)
                End If

            ElseIf NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(rowIndex).Cells("CODICE").Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413579115) Then

                Dim trovato As Boolean = False
                Dim indice As Integer = rowIndex
                ' The deleted row's number becomes the first value handed out by the renumbering
                ' below. For example, deleting number 4 turns the following 5 and 6 into 4 and 5.
                Dim numero As Integer = CInt(AppContext.Forms.DataEntryForm.DataGrid.Rows(indice).Cells(StringDecoder.Decode(-413574715)).Value)

                ' Scans downward past rows of the -413575869 kind. A row of any other non-empty
                ' kind, or reaching the last grid row, allows the delete. An empty code stops the
                ' scan and refuses it.
                Do While Not trovato
                    ' When the selected row is itself the last row, the loop exits here at once
                    ' with trovato set, so deletion is allowed.
                    If indice = AppContext.Forms.DataEntryForm.DataGrid.RowCount - 1 Then
                        trovato = True
                        Exit Do
                    End If
                    indice += 1
                    If Not NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(indice).Cells("CODICE").Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413575869) Then
                        If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(indice).Cells("CODICE").Value}, Nothing, Nothing, Nothing) = "" Then
                            Exit Do
                        End If
                        trovato = True
                    End If
                Loop

                If trovato Then
                    If MsgBox(StringDecoder.Decode(-413546419), MsgBoxStyle.YesNo, StringDecoder.Decode(-413574431)) = MsgBoxResult.Yes Then
                        AppContext.Forms.DataEntryForm.DataGrid.Rows.Remove(AppContext.Forms.DataEntryForm.DataGrid.Rows(rowIndex))
                        ' Runs after the removal, so index rowIndex now holds the row that
                        ' followed the deleted one. Every later row of the same kind is
                        ' renumbered, up to the end of the grid.
                        For i As Integer = rowIndex To AppContext.Forms.DataEntryForm.DataGrid.Rows.Count - 1
                            If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(i).Cells("CODICE").Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413579115) Then
                                AppContext.Forms.DataEntryForm.DataGrid.Rows(i).Cells(StringDecoder.Decode(-413574715)).Value = numero
                                numero += 1
                            End If
                        Next
                    End If
                Else
                    MsgBox(StringDecoder.Decode(-413545577), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                End If
            End If

        Catch ex As Exception
            ' Every handler reports errors the same way: it shows the message, then writes it with
            ' the form name appended to both logs. Neither exception details nor the exception are
            ' rethrown.
            MessageBox.Show(StringDecoder.Decode(-413545482))
            Dim errore As String = StringDecoder.Decode(-413545482) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.WriteLog(errore, True)
        End Try
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OpenDataViewer(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If AutoSaveEnabled = True Then
                ActivationState.RepositionDataGrid()
            End If

            'Se la finestra è aperta --> è attiva --> aggiorno 
            If Application.OpenForms.OfType(Of GridEditorForm).Any Then
                AppContext.Forms.GridEditorForm.Show()
                AppContext.Forms.GridEditorForm.Activate()
            Else
                MsgBox("Finestra non aperta non può aggiormanre dati", MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))

            End If

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413545727))
            Dim errore As String = StringDecoder.Decode(-413545727) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.WriteLog(errore, True)

        End Try
    End Sub

    Private Sub EditSelectedRecord(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem67.Click
        Try

            If AutoSaveEnabled = True Then
                ActivationState.RepositionDataGrid()
            End If

            ' SearchText is set only by BrowseFile. Until a file has been chosen, and while the
            ' data form is not an MDI child, edits are not written.
            If AppContext.Forms.DataEntryForm.IsMdiChild AndAlso SearchText <> String.Empty Then
                ' Only rows of the renumbered kind are written back to the chosen file.
                If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {AppContext.Forms.DataEntryForm.DataGrid.Rows(AppContext.Forms.DataEntryForm.DataGrid.CurrentCell.RowIndex).Cells("CODICE").Value}, Nothing, Nothing, Nothing) = StringDecoder.Decode(-413579115) Then
                    ActivationState.UpdateXmlFromRow(AppContext.Forms.DataEntryForm.DataGrid.Rows(AppContext.Forms.DataEntryForm.DataGrid.CurrentCell.RowIndex), SearchText, True)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413545646))
            Dim errore As String = StringDecoder.Decode(-413545646) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.WriteLog(errore, True)
        End Try
    End Sub

    Private Sub BrowseFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem68.Click
        Try

            If AutoSaveEnabled = True Then
                ActivationState.RepositionDataGrid()
            End If

            Dim stringa As String = System.Configuration.ConfigurationManager.AppSettings(StringDecoder.Decode(-413573896))

            Dim btn As New OpenFileDialog
            ' Path.Combine throws on a missing setting. If the setting is an absolute path, that
            ' path is returned unchanged.
            btn.InitialDirectory = IO.Path.Combine(Application.StartupPath, stringa)
            btn.Filter = StringDecoder.Decode(-413545837)

            ' Cleared before the dialog so that a cancel leaves SearchText empty and resets both
            ' labels, rather than keeping the previous file.
            SearchText = String.Empty
            If btn.ShowDialog(Me) = DialogResult.OK Then
                SearchText = btn.FileName
            End If
            If SearchText = String.Empty Then
                TXT_DB.Text = StringDecoder.Decode(-413545798)
                TXT_SALV_PREVENTIVO.Text = StringDecoder.Decode(-413549055)
            Else
                TXT_DB.Text = StringDecoder.Decode(-413545779) & Path.GetFileName(SearchText) & "]"
                TXT_SALV_PREVENTIVO.Text = StringDecoder.Decode(-413545962) & Path.GetFileName(SearchText) & "]"
            End If

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413545950))
            Dim errore As String = StringDecoder.Decode(-413545950) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.WriteLog(errore, True)
        End Try
    End Sub

    Private Sub CreateNewChild(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Try
            Dim finestraPrezz As New Form
            Dim finestraEpu As AllocationForm = AppContext.Forms.AllocationForm
            ' MdiParent must be set before Show so the form opens inside this window. Maximizing
            ' after Show applies to the MDI child.
            finestraEpu.MdiParent = Me
            ' Incremented on every call, even when the same AllocationForm instance is shown
            ' again.
            ChildWindowCount += 1
            finestraEpu.Show()
            OpenedState = 0
            finestraEpu.WindowState = FormWindowState.Maximized
            ' For example, a form width of 1024 gives a grid width of 984.
            finestraEpu.MainGrid.Width = Me.Width - 40

            StatusText = StringDecoder.Decode(-413545882)

            Call ActivationState.ApplyActivationState(StatusText)

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413545880))
            Dim errore As String = StringDecoder.Decode(-413545880) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.WriteLog(errore, True)
        End Try
    End Sub

    Private Sub ClearAllRecords(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            ' Reset even when the user later answers No.
            GridEditorForm.ErrorCount = 0

            ' With rows already loaded, the user confirms first. With an empty table, the
            ' computation form opens without asking.
            If GridEditorForm.MainTable.Rows.Count > 0 Then
                If MsgBox("Vuoi associare le lavorazioni selezionate?", MsgBoxStyle.YesNo, StringDecoder.Decode(-413574431)) = MsgBoxResult.Yes Then
                    Dim stop_lavoraz As Boolean = False
                    ' Only the first row with an empty code matters. Without one, nothing is
                    ' opened.
                    For Each row1 As Object In AppContext.Forms.DataEntryForm.DataGrid.Rows
                        If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {row1.Cells("CODICE").Value}, Nothing, Nothing, Nothing) = "" Then
                            stop_lavoraz = True
                            Exit For
                        End If
                    Next
                    If stop_lavoraz = True Then

                        If Application.OpenForms.OfType(Of GridEditorForm).Any Then

                            StatusText = StringDecoder.Decode(-413545882)
                            ActivationState.ApplyActivationState(StatusText)
                            AppContext.Forms.ComputationForm.Show()
                            AppContext.Forms.ComputationForm.Activate()
                            AppContext.Forms.ComputationForm.AutoSize = False
                            ' OpenedState is 1 once the computation form is shown, and 0 after
                            ' CreateNewChild.
                            OpenedState = 1

                        Else

                            MsgBox("Finestra non aperta non può aggiormanre dati", MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                        End If

                    End If
                End If
            Else
                Dim trovata As Boolean = False
                For Each row1 As Object In AppContext.Forms.DataEntryForm.DataGrid.Rows
                    If NewLateBinding.LateGet(Nothing, GetType(Strings), StringDecoder.Decode(-413576178), New Object() {row1.Cells("CODICE").Value}, Nothing, Nothing, Nothing) = "" Then
                        trovata = True
                        Exit For
                    End If
                Next
                If trovata Then

                    If Application.OpenForms.OfType(Of GridEditorForm).Any Then

                        StatusText = StringDecoder.Decode(-413545882)
                        ActivationState.ApplyActivationState(StatusText)
                        AppContext.Forms.ComputationForm.Show()
                        AppContext.Forms.ComputationForm.Activate()
                        AppContext.Forms.ComputationForm.AutoSize = False
                        OpenedState = 1

                    Else

                        MsgBox("Finestra non aperta non può aggiormanre dati", MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                    End If

                End If
            End If

            ' Unlike the other handlers, this one repositions after its work rather than before.
            If AutoSaveEnabled = True Then
                ActivationState.RepositionDataGrid()
            End If

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413547250))
            Dim errore As String = StringDecoder.Decode(-413547250) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.WriteLog(errore, True)
        End Try

    End Sub

    Private Sub CheckAndRemoveEntries(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If AutoSaveEnabled = True Then

                ActivationState.RepositionDataGrid()
            End If

            ' Reloads the table from the current file only when it is empty. If it is still empty,
            ' Rows(-1) below throws and the Catch reports it.
            If CurrentFilePath <> String.Empty AndAlso GridEditorForm.MainTable.Rows.Count = 0 Then
                GridEditorForm.MainTable = ActivationState.LoadItemsFromXml(CurrentFilePath)
            End If

            Dim message As Integer
            ' The value in the last table row sets both the prompt count and which rows
            ' DeleteRowsMatchingLastValue removes.
            Dim lastd As Integer = CInt(GridEditorForm.MainTable.Rows(GridEditorForm.MainTable.Rows.Count - 1)(StringDecoder.Decode(-413593639)))

            ' The prompt ending depends on whether the count exceeds 1. Only the second variant
            ' passes a title.
            If lastd > 1 Then
                message = CInt(MsgBox(StringDecoder.Decode(-413547169) & lastd & StringDecoder.Decode(-413547138), MsgBoxStyle.YesNo))
            Else
                message = CInt(MsgBox(StringDecoder.Decode(-413547169) & lastd & StringDecoder.Decode(-413547167), MsgBoxStyle.YesNo, StringDecoder.Decode(-413574431)))
            End If


            If message = MsgBoxResult.Yes Then

                ActivationState.DeleteRowsMatchingLastValue(GridEditorForm.MainTable)
                ' Dependent state is reset only when the delete emptied the table.
                If GridEditorForm.MainTable.Rows.Count = 0 Then

                    GridEditorForm.IsFilterActive = False
                    StatusText = StringDecoder.Decode(-413568259)
                    ActivationState.ApplyActivationState(StatusText)
                    If GridEditorForm.ArchiveTable.Rows.Count > 0 Then
                        ' A nonzero marker in the first archive row means the archive must also be
                        ' cleared.
                        If GridEditorForm.ArchiveTable.Rows(0).Item(StringDecoder.Decode(-413593639)) <> 0 Then
                            DeleteAllEntries(sender, e)
                        End If
                    End If

                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        GridEditorForm.ChangeTable.Clear()
                    End If

                End If

                ' The grid is reloaded from the file after any confirmed delete, so it reflects
                ' the file rather than the in-memory table.
                If CurrentFilePath <> String.Empty Then
                    ActivationState.LoadGridFromXml(AppContext.Forms.DataEntryForm.DataGrid, CurrentFilePath)
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413547279))
            Dim errore As String = StringDecoder.Decode(-413547279) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.WriteLog(errore, True)

        End Try
    End Sub

    Private Sub ClearAllEntries(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If AutoSaveEnabled = True Then

                ActivationState.RepositionDataGrid()

            End If

            'cancellazione prezziario
            If MsgBox(StringDecoder.Decode(-413547514), MsgBoxStyle.YesNo, StringDecoder.Decode(-413574431)) = MsgBoxResult.Yes Then
                ' Clearing an already empty list only shows a notice. The dependent tables are
                ' left as they are.
                If GridEditorForm.MainTable.Rows.Count > 0 Then
                    GridEditorForm.MainTable.Rows.Clear()

                    If GridEditorForm.ArchiveTable.Rows.Count > 0 Then
                        If GridEditorForm.ArchiveTable.Rows(0).Item(StringDecoder.Decode(-413593639)) <> 0 Then
                            ClearAllRows(sender, e)
                        End If
                    End If

                    If GridEditorForm.ChangeTable.Rows.Count > 0 Then
                        GridEditorForm.ChangeTable.Clear()
                        ' The print flag and default header are reset only when ChangeTable had
                        ' rows.
                        GridEditorForm.IsPrinting = False
                        GridEditorForm.DefaultHeader = StringDecoder.Decode(-413571326)
                    End If

                    If CurrentFilePath <> String.Empty Then
                        ActivationState.LoadGridFromXml(AppContext.Forms.DataEntryForm.DataGrid, CurrentFilePath)
                    End If

                    GridEditorForm.IsSaveEnabled = False
                    GridEditorForm.IsFilterActive = False
                    MsgBox(StringDecoder.Decode(-413546615), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                Else

                    MsgBox(StringDecoder.Decode(-413546543), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
                End If

            End If

            ' Applied even when the user answers No.
            StatusText = StringDecoder.Decode(-413568259)
            ActivationState.ApplyActivationState(StatusText)

        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413546506))
            Dim errore As String = StringDecoder.Decode(-413546506) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(errore)
            ErrorLogger.WriteLog(errore, True)

        End Try

    End Sub

End Class
