' Hosts the grid editor as a maximized MDI child and handles the menu commands that start, open,
' save and close its documents. Shared tables and the current path are cleared on each reset.
' Temporary XML files named TEMP_Tabella1.xml through TEMP_Tabella(PartCount+1).xml are deleted
' before a new or opened document. The New and Open handlers ask about unsaved changes before
' replacing the editor. Each time the editor is replaced, the old default instance is closed and
' My.Forms hands back a fresh one, which is attached to this form.
Imports System.IO

Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    Friend WithEvents newMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FineToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Read by New and Open to decide whether to ask before discarding; these handlers only ever
    ''' set it back to False, after a save or after the user declines to save.
    ''' </summary>
    Public HasUnsavedChanges As Boolean
    ''' <summary>
    ''' Upper bound of the temporary-file cleanup loops. With PartCount = 3, the loop checks
    ''' TEMP_Tabella1.xml to TEMP_Tabella4.xml.
    ''' </summary>
    Public PartCount As Int32
    ''' <summary>
    ''' Shared fields are reachable from other forms without a reference to this instance; this flag
    ''' is set to True whenever Open gets a file and is never reset here.
    ''' </summary>
    Public Shared IsFileOpened As Boolean
    Public Shared CurrentFilePath As String
    ''' <summary>
    ''' New and Open add a row of ten values to this table, so its schema needs at least ten columns
    ''' that accept a string, a date and eight empty strings.
    ''' </summary>
    Public Shared MainTable As New DataTable
    Public Shared DetailTable As New DataTable
    ''' <summary>
    ''' Incremented each time the editor is shown; nothing here decrements it.
    ''' </summary>
    Private ChildWindowCount As Int32

    ''' <summary>
    ''' Starts an empty document: clears tables and temporary files, optionally saves pending work,
    ''' then shows a fresh editor and seeds the header row.
    ''' </summary>
    Private Sub HandleNewClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click, Button02.Click

        If Application.OpenForms().OfType(Of GridEditorForm)().Any Then
            My.Forms.GridEditorForm.Close()
        End If

        Try

            ' Blanked before the save prompt below, so the save branch goes through the Save
            ' dialog rather than the previous path.
            CurrentFilePath = String.Empty

            'svuoto tutte le tabelle
            Try
                ' Each clear has its own empty Catch, so an exception from one table is swallowed
                ' and the remaining clears still run.
                MainTable.Rows.Clear()
            Catch
            End Try

            Try
                DetailTable.Rows.Clear()
            Catch
            End Try

            Try
                GridEditorForm.MainTable.Rows.Clear()
            Catch
            End Try

            Try
                GridEditorForm.ArchiveTable.Rows.Clear()
            Catch
            End Try

            Dim index As Int32
            Dim tempPrefix As String
            tempPrefix = "TEMP_"

            Dim saveDialog As SaveFileDialog
            Dim answer As Integer
            Dim filesFolder As String
            Dim folderSetting As String
            ' If the Files key is absent, folderSetting is Nothing and Path.Combine throws
            ' ArgumentNullException, which the outer Catch here turns into the error message and
            ' log entries.
            folderSetting = System.Configuration.ConfigurationManager.AppSettings("Files")
            filesFolder = System.IO.Path.Combine(Application.StartupPath, folderSetting)

            If System.IO.Directory.Exists(filesFolder) Then
                tempPrefix = System.IO.Path.Combine(filesFolder, "TEMP_")
                ' The range runs one past PartCount, so PartCount = 0 still checks
                ' TEMP_Tabella1.xml.
                For index = 1 To PartCount + 1
                    If (System.IO.File.Exists(tempPrefix.ToString() & "Tabella" & index & ".xml")) Then
                        System.IO.File.Delete(tempPrefix.ToString() & "Tabella" & index & ".xml")
                    End If
                Next
                ' File.Delete does not throw for a missing file, so this runs whether or not
                ' TEMP_.xml exists.
                System.IO.File.Delete(tempPrefix.ToString() & ".xml")
            End If

            ' The prompt appears only when an editor is still listed among open forms and changes
            ' are pending; otherwise the Else branch reopens the editor directly.
            If (Application.OpenForms().OfType(Of GridEditorForm)().Any) And (HasUnsavedChanges = True) Then
                answer = MsgBox(StringDecoder.Decode(-413551921), MsgBoxStyle.YesNoCancel, StringDecoder.Decode(-413568006))
                If (answer = MsgBoxResult.Yes) Then


                    ' With a known path, the grid and that path go straight to
                    ' ActivationState.LoadGridFromXml without a dialog.
                    If CurrentFilePath <> String.Empty Then
                        ActivationState.LoadGridFromXml(My.Forms.GridEditorForm.MainGrid, CurrentFilePath)
                    Else
                        ' An empty grid skips the dialog and the write, and the flow goes on to
                        ' reopen the editor.
                        If My.Forms.GridEditorForm.MainGrid.Rows.Count > 0 Then
                            saveDialog = New SaveFileDialog

                            saveDialog.InitialDirectory = StringDecoder.Decode(-413575971)
                            saveDialog.Filter = StringDecoder.Decode(-413575995)

                            ' A cancelled dialog leaves the editor open with its unsaved work.
                            If saveDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                CurrentFilePath = saveDialog.FileName
                                ActivationState.LoadGridFromXml(My.Forms.GridEditorForm.MainGrid, CurrentFilePath)
                                My.Forms.GridEditorForm.FileNameLabel.Text = Path.GetFileName(CurrentFilePath)
                            Else
                                Exit Sub
                            End If
                        End If
                    End If

                    HasUnsavedChanges = False
                    If Application.OpenForms().OfType(Of GridEditorForm)().Any Then
                        My.Forms.GridEditorForm.Close()
                    End If

                    ' The previous default instance was closed, so My.Forms creates a new editor
                    ' here; it becomes an MDI child before Show so it opens inside this window.
                    Dim blankForm As New Form
                    Dim editorForm = My.Forms.GridEditorForm
                    editorForm.MdiParent = Me
                    ChildWindowCount += 1
                    editorForm.Show()
                    editorForm.WindowState = FormWindowState.Maximized


                ElseIf answer = MsgBoxResult.No Then
                    ' No discards the pending work and goes on to replace the editor without
                    ' writing anything.
                    HasUnsavedChanges = False
                    If Application.OpenForms().OfType(Of GridEditorForm)().Any Then
                        My.Forms.GridEditorForm.Close()
                    End If

                    Dim blankForm As New Form
                    Dim editorForm = My.Forms.GridEditorForm
                    editorForm.MdiParent = Me
                    ChildWindowCount += 1
                    editorForm.Show()
                    editorForm.WindowState = FormWindowState.Maximized

                ElseIf answer = MsgBoxResult.Cancel Then

                End If
            Else
                If Application.OpenForms().OfType(Of GridEditorForm)().Any Then
                    My.Forms.GridEditorForm.Close()
                End If
                Dim blankForm As New Form
                Dim editorForm = My.Forms.GridEditorForm
                editorForm.MdiParent = Me
                ChildWindowCount += 1
                editorForm.Show()
                editorForm.WindowState = FormWindowState.Maximized
            End If

            ' Runs on every path that reaches here, including Cancel, so the cleared table always
            ' gets one header row holding the text and the current time.
            MainTable.Rows.Add("Prezziario", Now(), String.Empty, String.Empty, String.Empty, _
                        String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

        Catch
            ' The same decoded message is shown and then joined with a second decoded part and the
            ' form name for both the activation log and ErrorLogger.
            MessageBox.Show(StringDecoder.Decode(-413552042))

            Dim errorMessage As String = StringDecoder.Decode(-413552042) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(errorMessage)
            ErrorLogger.Log(errorMessage, True)

        End Try

    End Sub

    ''' <summary>
    ''' Opens an existing document: confirms or saves pending work, clears temporary files and
    ''' tables, then lets the user pick a file, backs it up and shows a fresh editor.
    ''' </summary>
    Private Sub HandleOpenClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click, Button03.Click
        Dim index As Int32

        Dim tempPrefix As String
        tempPrefix = "TEMP_"

        Dim openDialog As OpenFileDialog
        Dim saveDialog As SaveFileDialog

        Dim folderSetting As String
        folderSetting = System.Configuration.ConfigurationManager.AppSettings("Files")
        Dim filesFolder As String
        filesFolder = System.IO.Path.Combine(Application.StartupPath, folderSetting)

        Dim answer As Integer

        ' The question comes before temporary files and tables are cleared, so Cancel leaves them.
        If HasUnsavedChanges = True Then
            ' answer stays 0 when there are no unsaved changes; it is only consulted inside the
            ' HasUnsavedChanges branch below.
            answer = MsgBox(StringDecoder.Decode(-413545074), MsgBoxStyle.YesNoCancel, StringDecoder.Decode(-413568006))
            If answer = MsgBoxResult.Cancel Then Exit Sub
        End If

        ' Unlike in New, this cleanup is not inside a Try, so a failure here propagates out of the
        ' handler.
        If System.IO.Directory.Exists(filesFolder) Then
            tempPrefix = System.IO.Path.Combine(filesFolder, "TEMP_")
            For index = 1 To PartCount + 1
                If (System.IO.File.Exists(tempPrefix.ToString() & "Tabella" & index & ".xml")) Then
                    System.IO.File.Delete(tempPrefix.ToString() & "Tabella" & index & ".xml")
                End If
            Next
            System.IO.File.Delete(tempPrefix.ToString() & ".xml")
        End If

        StatusLabel.Text = StringDecoder.Decode(-413552021)

        'svuoto tutte le tabelle
        Try
            MainTable.Rows.Clear()
        Catch
        End Try

        Try
            DetailTable.Rows.Clear()
        Catch
        End Try

        Try
            GridEditorForm.MainTable.Rows.Clear()
        Catch
        End Try

        Try
            GridEditorForm.ArchiveTable.Rows.Clear()
        Catch
        End Try

        ' The header row is added here and then removed again by the clears in the Yes and No
        ' branches.
        MainTable.Rows.Add("Prezziario", Now(), String.Empty, String.Empty, String.Empty, _
                    String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

        ' Still True here, because nothing since the prompt has cleared it.
        If HasUnsavedChanges = True Then

            If (answer = MsgBoxResult.Yes) Then


                ' Writes to the current path when one exists, then clears the flag so a later
                ' prompt is not raised for the same work.
                If CurrentFilePath <> String.Empty Then
                    ActivationState.LoadGridFromXml(My.Forms.GridEditorForm.MainGrid, CurrentFilePath)
                    HasUnsavedChanges = False
                Else
                    If My.Forms.GridEditorForm.MainGrid.Rows.Count > 0 Then
                        saveDialog = New SaveFileDialog

                        saveDialog.InitialDirectory = StringDecoder.Decode(-413575971)
                        saveDialog.Filter = StringDecoder.Decode(-413575995)

                        ' Cancelling this Save dialog does not stop the open: the tables are still
                        ' cleared and the Open dialog still appears, with the flag left True.
                        If saveDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            CurrentFilePath = saveDialog.FileName
                            ActivationState.LoadGridFromXml(My.Forms.GridEditorForm.MainGrid, CurrentFilePath)
                            HasUnsavedChanges = False
                            My.Forms.GridEditorForm.FileNameLabel.Text = Path.GetFileName(CurrentFilePath)
                        End If
                    End If
                End If

                'svuoto tutte le tabelle
                MainTable.Rows.Clear()

                DetailTable.Rows.Clear()

                GridEditorForm.ArchiveTable.Rows.Clear()

                ' The editor is closed before the Open dialog, so cancelling that dialog leaves no
                ' editor shown and the tables empty.
                My.Forms.GridEditorForm.Close()
                openDialog = New OpenFileDialog
                openDialog.InitialDirectory = StringDecoder.Decode(-413575971)
                openDialog.Filter = StringDecoder.Decode(-413575995)

                ' Only a confirmed choice updates CurrentFilePath and IsFileOpened.
                If openDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    CurrentFilePath = openDialog.FileName
                    IsFileOpened = True

                    ' Called with the chosen path before the new editor is shown.
                    ActivationState.BackupFileWithTimestamp(CurrentFilePath)

                    Dim blankForm As New Form
                    Dim editorForm = My.Forms.GridEditorForm
                    editorForm.MdiParent = Me
                    ChildWindowCount += 1
                    editorForm.Show()
                    editorForm.WindowState = FormWindowState.Maximized
                    ' Sizes the grid 40 pixels narrower than this form; a 1024-pixel-wide form
                    ' gives a 984-pixel grid. Only the two unsaved-changes branches do this.
                    My.Forms.GridEditorForm.MainGrid.Width = Me.Width - 40

                End If
            ElseIf answer = MsgBoxResult.No Then


                ' A second OK/Cancel confirmation; Cancel leaves the editor open and the flag
                ' True, although the tables were already cleared above.
                If (MsgBox(StringDecoder.Decode(-413545024), MsgBoxStyle.OkCancel, StringDecoder.Decode(-413568006)) = MsgBoxResult.Ok) Then
                    HasUnsavedChanges = False

                    'svuoto tutte le tabelle
                    MainTable.Rows.Clear()

                    DetailTable.Rows.Clear()

                    GridEditorForm.ArchiveTable.Rows.Clear()

                    My.Forms.GridEditorForm.Close()

                    openDialog = New OpenFileDialog
                    openDialog.InitialDirectory = StringDecoder.Decode(-413575971)
                    openDialog.Filter = StringDecoder.Decode(-413575995)

                    If openDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                        CurrentFilePath = openDialog.FileName
                        IsFileOpened = True

                        ActivationState.BackupFileWithTimestamp(CurrentFilePath)

                        Dim blankForm As New Form
                        Dim editorForm = My.Forms.GridEditorForm
                        editorForm.MdiParent = Me
                        ChildWindowCount += 1
                        editorForm.Show()
                        editorForm.WindowState = FormWindowState.Maximized
                        My.Forms.GridEditorForm.MainGrid.Width = Me.Width - 40

                    End If
                End If

            ElseIf answer = MsgBoxResult.Cancel Then
                Exit Sub
            End If

        Else
            ' With nothing pending, the dialog comes first and the editor is closed only after a
            ' file is picked, so cancelling keeps the current editor open.
            openDialog = New OpenFileDialog
            openDialog.InitialDirectory = StringDecoder.Decode(-413575971)
            openDialog.Filter = StringDecoder.Decode(-413575995)

            If openDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                If Application.OpenForms().OfType(Of GridEditorForm)().Any Then
                    My.Forms.GridEditorForm.Close()
                End If

                CurrentFilePath = openDialog.FileName
                IsFileOpened = True

                ActivationState.BackupFileWithTimestamp(CurrentFilePath)

                Dim blankForm As New Form
                Dim editorForm = My.Forms.GridEditorForm

                editorForm.MdiParent = Me
                ChildWindowCount += 1
                editorForm.Show()
                editorForm.WindowState = FormWindowState.Maximized
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves only when an editor is open and its HasPendingChanges is False, and only when the grid
    ''' has rows; otherwise the click does nothing.
    ''' </summary>
    Private Sub HandleSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Try

            Dim saveDialog As New SaveFileDialog
            If (Application.OpenForms().OfType(Of GridEditorForm)().Any) And (GridEditorForm.HasPendingChanges = False) Then
                If My.Forms.GridEditorForm.MainGrid.Rows.Count > 0 Then
                    ' Unlike New and Open, this dialog starts in the user's Documents folder.
                    saveDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    saveDialog.Filter = StringDecoder.Decode(-413575995)

                    If saveDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        CurrentFilePath = saveDialog.FileName
                        ActivationState.LoadGridFromXml(My.Forms.GridEditorForm.MainGrid, CurrentFilePath)
                        HasUnsavedChanges = False
                        My.Forms.GridEditorForm.FileNameLabel.Text = Path.GetFileName(CurrentFilePath)
                    End If
                End If
            End If

        Catch
            MessageBox.Show(StringDecoder.Decode(-413545194))

            Dim errorMessage As String = StringDecoder.Decode(-413545194) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(errorMessage)
            ErrorLogger.Log(errorMessage, True)

        End Try
    End Sub

    ''' <summary>
    ''' Clears all four tables the same way as New, then closes the form, which raises FormClosing
    ''' and its temporary-file cleanup.
    ''' </summary>
    Private Sub HandleExitClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FineToolStripMenuItem1.Click
        'svuoto tutte le tabelle

        Try
            MainTable.Rows.Clear()
        Catch
        End Try

        Try
            DetailTable.Rows.Clear()
        Catch
        End Try

        Try
            GridEditorForm.MainTable.Rows.Clear()
        Catch
        End Try

        Try
            GridEditorForm.ArchiveTable.Rows.Clear()
        Catch
        End Try
        Me.Close()
    End Sub

    Private Sub HandleEmptyAction1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub HandleEmptyAction2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub HandleEmptyAction3(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Mirrors the menu item's Checked state onto the tool bar's visibility.
    ''' </summary>
    Private Sub HandleFirstPanelToggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        ToolBar.Visible = MenuItem19.Checked
    End Sub

    ''' <summary>
    ''' Mirrors the menu item's Checked state onto the status bar's visibility.
    ''' </summary>
    Private Sub HandleSecondPanelToggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        StatusBar.Visible = MenuItem20.Checked
    End Sub

#Region "Finestre degli Applicativi"

    Private Sub HandleCascadeClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem06.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub

    Private Sub HandleTileVerticalClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem79.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub

    Private Sub HandleTileHorizontalClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem08.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
    End Sub

    Private Sub HandleArrangeIconsClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.ArrangeIcons)
    End Sub

    Private Sub HandleCloseAllClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim childForm As System.Windows.Forms.Form
        ' MdiChildren returns an array, so closing children inside the loop does not change the
        ' sequence being enumerated.
        For Each childForm In Me.MdiChildren
            childForm.Close()

        Next

        'svuoto tutte le tabelle
        Try
            ' After the children are closed, the same four-table reset as in New and Exit runs,
            ' each clear guarded on its own.
            MainTable.Rows.Clear()
        Catch
        End Try

        Try
            DetailTable.Rows.Clear()
        Catch
        End Try

        Try
            GridEditorForm.MainTable.Rows.Clear()
        Catch
        End Try

        Try
            GridEditorForm.ArchiveTable.Rows.Clear()
        Catch
        End Try
    End Sub

#End Region
#Region "Messaggi all'Avvio ed al'Uscita dell'Utente"

    ''' <summary>
    ''' Deletes the temporary XML files using the bare TEMP_ prefix. That prefix resolves against
    ''' the current working directory, not the Files folder used by New and Open.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim tempPrefix As String
        tempPrefix = "TEMP_"
        Dim index As Int32
        ' The same PartCount + 1 bound as the other cleanup loops.
        For index = 1 To PartCount + 1
            If (System.IO.File.Exists(tempPrefix.ToString() & "Tabella" & index & ".xml")) Then
                System.IO.File.Delete(tempPrefix.ToString() & "Tabella" & index & ".xml")
            End If
        Next
        System.IO.File.Delete(tempPrefix.ToString() & ".xml")
        ' The shutdown log entry is wrapped in its own Try, so a logging failure does not surface
        ' while the form closes.
        Try
            ErrorLogger.Log(StringDecoder.Decode(-413545155), False)
        Catch

        End Try

    End Sub
#End Region

End Class
