' Handles the main MDI window's menu and toolbar commands. These attach a file to the grid
' editor's selected row, reopen a data file from one of five text boxes, close child forms, open
' help files and a web target, and hand off to an external updater. Most handlers reach other
' forms through My.Forms default instances and share state such as CurrentFilePath, IsFileOpened,
' ChildWindowCount and the MainTable, DetailTable and GridEditorForm tables. Each open handler
' closes the editor-related forms and clears those tables before loading a new path, then backs
' the file up before the editor is shown.
Imports System.Configuration
Imports System.IO

Partial Public NotInheritable Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Baseline text for the five path boxes: an open handler that finds no file stays silent when
    ''' the box still holds this value, and otherwise restores the box to it.
    ''' </summary>
    Public OriginalTitle As String
    ''' <summary>
    ''' Shared across instances; ApplyUpdate inserts it into the update confirmation prompt.
    ''' </summary>
    Public Shared UpdateVersion As String
    ''' <summary>
    ''' Folder name combined with the startup path by ApplyUpdate, which creates that folder before
    ''' it reads the update list.
    ''' </summary>
    Public Shared BackupFolder As String

    ''' <summary>
    ''' Inserts a new row above the grid editor's current row and links a chosen file to it. This
    ''' runs only when the current row's type column matches one of three accepted values.
    ''' </summary>
    Private Sub AttachFile(sender As System.Object, e As System.EventArgs) Handles mnCSAssociaNoRis.Click

        Try
            ' Without a current cell there is no row to anchor the insert, so the click does
            ' nothing.
            If Not IsNothing(My.Forms.GridEditorForm.DataGridView1.CurrentCell) Then
                Dim rowindex As Integer = My.Forms.GridEditorForm.DataGridView1.CurrentCell.RowIndex

                ' UCase makes the match case-insensitive; a row whose type matches none of the
                ' three values is ignored without a message.
                If UCase(My.Forms.GridEditorForm.DataGridView1.Rows(rowindex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) _
                    Or UCase(My.Forms.GridEditorForm.DataGridView1.Rows(rowindex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413560918) _
                    Or UCase(My.Forms.GridEditorForm.DataGridView1.Rows(rowindex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413593838) Then

                    Dim ofd As New OpenFileDialog
                    ofd.InitialDirectory = StringDecoder.Decode(-413575971)
                    ofd.Filter = StringDecoder.Decode(-413540558)

                    ' Cancelling the dialog leaves the grid and the unsaved-changes flag
                    ' untouched.
                    If (ofd.ShowDialog(Me) = DialogResult.OK) Then
                        Dim destfilename As String = ofd.FileName

                        ' The autosave runs before the grid changes, so it captures the state just
                        ' before this insert, and the flag is then raised for the edit that
                        ' follows.
                        If AutoSaveEnabled Then
                            ActivationState.AutoSave()
                        End If
                        HasUnsavedChanges = True

                        ' Exactly 27 cells. Index 1 holds the same decoded value as the third
                        ' accepted type above, index 19 holds another decoded value, and every
                        ' other cell is empty.
                        Dim newRow As String() = {String.Empty, StringDecoder.Decode(-413593838), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, StringDecoder.Decode(-413571326), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty}
                        ' Insert places the new row at rowindex and pushes the selected row down
                        ' one place, so from here Rows(rowindex) is the new row, not the original
                        ' one.
                        My.Forms.GridEditorForm.DataGridView1.Rows.Insert(rowindex, newRow)

                        If File.Exists(destfilename) Then
                            ' The copy gets a fresh GUID name that keeps the source extension, so
                            ' two attachments named the same cannot collide. For example,
                            ' C:\docs\plan.pdf becomes <startup>\<configured folder>\<guid>.pdf.
                            Dim newPath As String = Guid.NewGuid().ToString()
                            Dim targetFolder As String = Path.Combine(Application.StartupPath, ConfigurationManager.AppSettings(StringDecoder.Decode(-413540533)))
                            newPath += Path.GetExtension(destfilename)
                            newPath = Path.Combine(targetFolder, newPath)

                            ' If the configured folder does not exist, the copy throws and the
                            ' Catch reports it, but the row inserted above stays in the grid and
                            ' the unsaved flag stays set.
                            File.Copy(destfilename, newPath)

                            ' The path column is filled only when the chosen file exists;
                            ' otherwise it stays empty.
                            My.Forms.GridEditorForm.DataGridView1.Rows(rowindex).Cells(StringDecoder.Decode(-413594615)).Value = newPath
                        End If

                        ' Set whether or not a copy was made, so every row inserted here carries
                        ' this marker value.
                        My.Forms.GridEditorForm.DataGridView1.Rows(rowindex).Cells(StringDecoder.Decode(-413594343)).Value = StringDecoder.Decode(-413540508)

                    End If
                End If
            End If

        Catch ex As Exception
            ' The same text is shown to the user and, with a separator and the form name appended,
            ' written to both the activation log and ErrorLogger.
            MessageBox.Show(StringDecoder.Decode(-413540730))
            Dim message As String = StringDecoder.Decode(-413540730) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(message)
            ErrorLogger.LogError(message, True)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the editor form and brings it to the front. Activate matters when the form is already
    ''' open, since Show alone does not raise an existing window.
    ''' </summary>
    Private Sub ShowEditor(sender As System.Object, e As System.EventArgs)
        Try
            My.Forms.EditorForm.Show()
            My.Forms.EditorForm.Activate()
        Catch ex As Exception
            MessageBox.Show(StringDecoder.Decode(-413563734))
            Dim message As String = StringDecoder.Decode(-413563734) & StringDecoder.Decode(-413578877) & Me.Name
            ActivationState.WriteLogEntry(message)
            ErrorLogger.LogError(message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reopens the grid editor on the path typed in TitleBox. The forms that depend on the current
    ''' data are closed first and all four tables are emptied, so nothing from the previous file
    ''' survives into the new session.
    ''' </summary>
    Private Sub OpenFromTitleBox(sender As System.Object, e As System.EventArgs) Handles MenuItem43.Click
        If Application.OpenForms.OfType(Of GridEditorForm).Any Then
            My.Forms.GridEditorForm.Close()
        End If

        If Application.OpenForms.OfType(Of MainMenuForm).Any Then
            My.Forms.MainMenuForm.Close()
        End If

        If Application.OpenForms.OfType(Of PriceCalculatorForm2).Any Then
            My.Forms.PriceCalculatorForm2.Close()
        End If
        ' Each table is cleared in its own empty Try, so a table that is Nothing or cannot be
        ' cleared is skipped without stopping the others or the open below.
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

        ' CurrentFilePath is assigned before the existence check, so it keeps the typed path even
        ' when no file is opened.
        CurrentFilePath = Me.TitleBox.Text
        If IO.File.Exists(CurrentFilePath) Then
            IsFileOpened = True
            ' The timestamped backup is taken before the editor window exists, so it copies the
            ' file before any edit in this session.
            ActivationState.BackupFileWithTimestamp(CurrentFilePath)
            ' The editor was closed above, so this My.Forms access yields a new instance rather
            ' than the disposed one.
            Dim al As GridEditorForm = My.Forms.GridEditorForm
            al.MdiParent = Me
            ' Counts the editor as an MDI child of this window; each successful open adds one.
            ChildWindowCount += 1
            al.Show()
        Else
            ' A missing file only triggers a warning when the user changed the box; a box still
            ' showing OriginalTitle does nothing.
            If CurrentFilePath <> OriginalTitle Then
                MessageBox.Show(StringDecoder.Decode(-413540653), StringDecoder.Decode(-413578585))
                Me.TitleBox.Text = OriginalTitle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as OpenFromTitleBox, but the path comes from SearchBox and a missing file
    ''' resets SearchBox.
    ''' </summary>
    Private Sub OpenFromSearchBox(sender As System.Object, e As System.EventArgs) Handles MenuItem44.Click
        If Application.OpenForms.OfType(Of GridEditorForm).Any Then
            My.Forms.GridEditorForm.Close()
        End If

        If Application.OpenForms.OfType(Of MainMenuForm).Any Then
            My.Forms.MainMenuForm.Close()
        End If

        If Application.OpenForms.OfType(Of PriceCalculatorForm2).Any Then
            My.Forms.PriceCalculatorForm2.Close()
        End If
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

        CurrentFilePath = Me.SearchBox.Text
        If IO.File.Exists(CurrentFilePath) Then
            IsFileOpened = True
            ActivationState.BackupFileWithTimestamp(CurrentFilePath)
            Dim al As GridEditorForm = My.Forms.GridEditorForm
            al.MdiParent = Me
            ChildWindowCount += 1
            al.Show()
        Else
            If CurrentFilePath <> OriginalTitle Then
                MessageBox.Show(StringDecoder.Decode(-413540653), StringDecoder.Decode(-413578585))
                Me.SearchBox.Text = OriginalTitle
            End If
        End If
    End Sub

    Private Sub HandleToolStripClick(sender As System.Object, e As ToolStripItemClickedEventArgs)
    End Sub

    ''' <summary>
    ''' Forces an immediate repaint of this window and its child controls.
    ''' </summary>
    Private Sub RefreshView(sender As Object, e As System.EventArgs)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Closes one layer per click. An open AllocationForm is closed first, and the grid editor
    ''' stays open but is re-enabled. Only a click with no AllocationForm open closes the grid
    ''' editor itself.
    ''' </summary>
    Private Sub CloseChildForms(sender As Object, e As EventArgs) Handles MenuItem48.Click, ToolbarButton.Click
        If Application.OpenForms.OfType(Of MainMenuForm).Any Then
            My.Forms.MainMenuForm.Close()
        End If

        If Application.OpenForms.OfType(Of AllocationForm).Any Then
            My.Forms.AllocationForm.Close()
            My.Forms.GridEditorForm.Enabled = True
            ' Clearing this back to 0 records that the allocation window is no longer open.
            OpenedState = 0
        Else
            If Application.OpenForms.OfType(Of GridEditorForm).Any Then
                My.Forms.GridEditorForm.Close()
                ' Runs only after the grid editor closes, passing a fixed decoded argument to
                ' reset the activation state.
                ActivationState.ApplyActivationState(StringDecoder.Decode(-413568089))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as OpenFromTitleBox, but the path comes from NameBox and a missing file resets
    ''' NameBox.
    ''' </summary>
    Private Sub OpenFromNameBox(sender As System.Object, e As System.EventArgs) Handles MenuItem45.Click
        If Application.OpenForms.OfType(Of GridEditorForm).Any Then
            My.Forms.GridEditorForm.Close()
        End If

        If Application.OpenForms.OfType(Of MainMenuForm).Any Then
            My.Forms.MainMenuForm.Close()
        End If

        If Application.OpenForms.OfType(Of PriceCalculatorForm2).Any Then
            My.Forms.PriceCalculatorForm2.Close()
        End If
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

        CurrentFilePath = Me.NameBox.Text
        If IO.File.Exists(CurrentFilePath) Then
            IsFileOpened = True
            ActivationState.BackupFileWithTimestamp(CurrentFilePath)
            Dim al As GridEditorForm = My.Forms.GridEditorForm
            al.MdiParent = Me
            ChildWindowCount += 1
            al.Show()
        Else
            If CurrentFilePath <> OriginalTitle Then
                MessageBox.Show(StringDecoder.Decode(-413540653), StringDecoder.Decode(-413578585))
                Me.NameBox.Text = OriginalTitle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as OpenFromTitleBox, but the path comes from PathBox and a missing file resets
    ''' PathBox.
    ''' </summary>
    Private Sub OpenFromPathBox(sender As System.Object, e As System.EventArgs) Handles MenuItem46.Click
        If Application.OpenForms.OfType(Of GridEditorForm).Any Then
            My.Forms.GridEditorForm.Close()
        End If

        If Application.OpenForms.OfType(Of MainMenuForm).Any Then
            My.Forms.MainMenuForm.Close()
        End If

        If Application.OpenForms.OfType(Of PriceCalculatorForm2).Any Then
            My.Forms.PriceCalculatorForm2.Close()
        End If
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

        CurrentFilePath = Me.PathBox.Text
        If IO.File.Exists(CurrentFilePath) Then
            IsFileOpened = True
            ActivationState.BackupFileWithTimestamp(CurrentFilePath)
            Dim al As GridEditorForm = My.Forms.GridEditorForm
            al.MdiParent = Me
            ChildWindowCount += 1
            al.Show()
        Else
            If CurrentFilePath <> OriginalTitle Then
                MessageBox.Show(StringDecoder.Decode(-413540653), StringDecoder.Decode(-413578585))
                Me.PathBox.Text = OriginalTitle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as OpenFromTitleBox, but the path comes from CodeBox and a missing file resets
    ''' CodeBox.
    ''' </summary>
    Private Sub OpenFromCodeBox(sender As System.Object, e As System.EventArgs) Handles MenuItem47.Click
        If Application.OpenForms.OfType(Of GridEditorForm).Any Then
            My.Forms.GridEditorForm.Close()
        End If

        If Application.OpenForms.OfType(Of MainMenuForm).Any Then
            My.Forms.MainMenuForm.Close()
        End If

        If Application.OpenForms.OfType(Of PriceCalculatorForm2).Any Then
            My.Forms.PriceCalculatorForm2.Close()
        End If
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

        CurrentFilePath = Me.CodeBox.Text
        If IO.File.Exists(CurrentFilePath) Then
            IsFileOpened = True
            ActivationState.BackupFileWithTimestamp(CurrentFilePath)
            Dim al As GridEditorForm = My.Forms.GridEditorForm
            al.MdiParent = Me
            ChildWindowCount += 1
            al.Show()
        Else
            If CurrentFilePath <> OriginalTitle Then
                MessageBox.Show(StringDecoder.Decode(-413540653), StringDecoder.Decode(-413578585))
                Me.CodeBox.Text = OriginalTitle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hands the decoded target to the shell, which opens it with its registered handler.
    ''' </summary>
    Private Sub OpenWebsite(sender As System.Object, e As System.EventArgs)
        System.Diagnostics.Process.Start(StringDecoder.Decode(-413540633))
    End Sub

    Private Sub ShowOptionsForm(sender As System.Object, e As System.EventArgs)
        My.Forms.OptionsForm.Show()
    End Sub

    ''' <summary>
    ''' Each OpenHelpFile handler joins DefaultTemplate with its own decoded file name and opens the
    ''' result through the shell. A missing file is skipped silently, with no message.
    ''' </summary>
    Private Sub OpenHelpFile01(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413540840))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub OpenHelpFile02(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413540854))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub OpenHelpFile03(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413540831))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub OpenHelpFile04(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413540800))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub OpenHelpFile05(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413540767))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub OpenHelpFile06(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413541991))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub OpenHelpFile07(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413541965))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub OpenHelpFile08(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413541935))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub OpenHelpFile09(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413541950))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub OpenHelpFile10(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413541894))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub OpenHelpFile11(sender As System.Object, e As System.EventArgs)
        Dim PathFile As String = Path.Combine(DefaultTemplate, StringDecoder.Decode(-413542122))
        If File.Exists(PathFile) Then
            Process.Start(PathFile)
        End If
    End Sub

    Private Sub ShowPreview(sender As System.Object, e As System.EventArgs)
        My.Forms.PreviewForm.Show()
    End Sub

    ''' <summary>
    ''' Opens the license dialog modally, but only while the grid editor has no active filter; with
    ''' a filter on, an informational box is shown instead.
    ''' </summary>
    Private Sub ShowLicenseDialog(sender As System.Object, e As System.EventArgs) Handles MenuItem04.Click
        If GridEditorForm.IsFilterActive Then
            MsgBox(StringDecoder.Decode(-413542143), MsgBoxStyle.OkOnly, StringDecoder.Decode(-413574431))
        Else
            My.Forms.LicenseForm.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Hands control to an external updater after several checks: a connection, the user's Yes, an
    ''' existing updater, a non-empty and existing update list, and a known code on every list line.
    ''' Failing any check leaves the application running.
    ''' </summary>
    Public Sub ApplyUpdate(sender As System.Object, e As System.EventArgs)
        Try
            If ActivationState.CheckConnection() Then
                Dim updateListPath As String

                ' Only Yes continues; No and Cancel share an empty case and simply return.
                Select Case MsgBox(StringDecoder.Decode(-413542076) & UpdateVersion & StringDecoder.Decode(-413542251), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.MsgBoxSetForeground, StringDecoder.Decode(-413542188))
                    Case MsgBoxResult.Cancel, MsgBoxResult.No

                    Case MsgBoxResult.Yes
                        ' Without the updater executable, nothing is written or started.
                        Dim updaterPath As String = ActivationState.GetUpdaterPath()
                        If Not File.Exists(updaterPath) Then
                            ActivationState.WriteLogEntry(StringDecoder.Decode(-413542156))
                            MsgBox(StringDecoder.Decode(-413542166) & System.Environment.NewLine & StringDecoder.Decode(-413542318), MsgBoxStyle.Exclamation, StringDecoder.Decode(-413542156))
                            Exit Sub
                        End If

                        ' An empty path means no update list is available; that case is logged and
                        ' reported in the Else branch further down.
                        updateListPath = ActivationState.GetUpdateListPath()
                        If updateListPath <> String.Empty Then
                            Dim line As String
                            Dim code As String
                            Dim folder As String

                            If File.Exists(updateListPath) Then
                                ActivationState.WriteLogEntry(StringDecoder.Decode(-413542287) & updateListPath)
                                ' The backup folder is created before any validation, so it can
                                ' exist even when the update is later refused.
                                folder = Path.Combine(Application.StartupPath, BackupFolder)
                                If Not File.Exists(folder) Then
                                    Directory.CreateDirectory(folder)
                                End If

                                ' Lines are read until Peek reports end of stream. A line without
                                ' '|' makes index 1 out of range, and that exception ends the
                                ' whole update in the outer Catch.
                                Using reader As New StreamReader(updateListPath)
                                    While reader.Peek() >= 0
                                        line = reader.ReadLine()
                                        ' The code is the text before the first '|'; for "A12|x",
                                        ' code is "A12".
                                        code = line.Split("|"c)(0)
                                        line.Split("|"c)(1).Replace(StringDecoder.Decode(-413578877), String.Empty)

                                        ' Every code must be known to LookupCode. The first
                                        ' unknown one aborts before the marker file is written or
                                        ' the updater is started.
                                        If ActivationState.LookupCode(code) <> String.Empty Then
                                            ActivationState.WriteLogEntry(StringDecoder.Decode(-413541495) & code)
                                        Else
                                            MessageBox.Show(StringDecoder.Decode(-413541465))
                                            Exit Sub
                                        End If
                                    End While
                                    reader.Close()
                                End Using
                            Else
                                ActivationState.WriteLogEntry(StringDecoder.Decode(-413541394) & updateListPath & StringDecoder.Decode(-413541579))
                                Exit Sub
                            End If

                            MessageBox.Show(StringDecoder.Decode(-413541594), StringDecoder.Decode(-413541530))
                            ' The marker file in the startup folder receives this executable's
                            ' full path. The StreamWriter replaces any earlier content.
                            Dim markerPath As String = Path.Combine(Application.StartupPath, StringDecoder.Decode(-413541742))
                            Dim writer As New StreamWriter(markerPath)
                            writer.Write(Application.ExecutablePath)
                            writer.Close()

                            Dim startInfo As New ProcessStartInfo()
                            ' Shell execution is needed for the Verb setting to apply when
                            ' starting the updater.
                            startInfo.UseShellExecute = True
                            startInfo.FileName = updaterPath
                            startInfo.WindowStyle = ProcessWindowStyle.Normal
                            startInfo.Verb = StringDecoder.Decode(-413541708)
                            ' The path is wrapped in quotes so a path with spaces reaches the
                            ' updater as one argument.
                            startInfo.Arguments = """" & updateListPath & """"
                            ActivationState.WriteLogEntry(StringDecoder.Decode(-413541704))
                            Process.Start(startInfo)
                            ActivationState.WriteLogEntry(StringDecoder.Decode(-413541683))
                            ' Exit runs only after Process.Start returns. If the start throws, the
                            ' Catch reports it and the application stays open.
                            Application.Exit()
                        Else
                            ActivationState.WriteLogEntry(StringDecoder.Decode(-413541658))
                            MsgBox(StringDecoder.Decode(-413541819), MsgBoxStyle.Exclamation, StringDecoder.Decode(-413543022))
                        End If
                End Select
            Else
                MessageBox.Show(StringDecoder.Decode(-413542986), StringDecoder.Decode(-413542917))
            End If

        Catch ex As Exception
            ' Any exception here, including a failed updater start or a malformed list line, shows
            ' a fixed message and logs only ex.Message.
            MessageBox.Show(StringDecoder.Decode(-413543138))
            ActivationState.WriteLogEntry(ex.Message)
        End Try

    End Sub
End Class
