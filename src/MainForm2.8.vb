' Opens a price-list Access .mdb for editing inside the main MDI window. OpenDocumentClick first
' asks about unsaved changes, deletes leftover .wmf icon images for the configured project folder,
' empties the shared tables and seeds MainTable with a TABELLA_EXPORT row. It then takes one of
' three paths, chosen by HasUnsavedChanges and the user's answer. Each path lets the user pick an
' .mdb, stores its name and path in the shared fields, writes log files beside it and shows
' GridEditorForm as a maximized MDI child. ShowExitNotice runs when the form is shown and ends the
' application when DialogCancelled is set.
Imports System.IO
Imports System.Data.OleDb
Imports NCalc
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlClient
Imports System.Data.Common

Partial Class MainForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name only, without folder, of the .mdb last picked in one of the open dialogs; shared, so
    ''' other code reads it through the class.
    ''' </summary>
    Public Shared OpenedFileName As String
    ''' <summary>
    ''' Full path of the last picked .mdb; the log path and CurrentFilePath are built by appending
    ''' an extension to it, e.g. C:\dati\listino.mdb gives C:\dati\listino.mdb.log.
    ''' </summary>
    Public Shared OpenedFilePath As String
    ''' <summary>
    ''' The .log path derived from OpenedFilePath, assigned between the log writes so the last write
    ''' uses the same name.
    ''' </summary>
    Public Shared WorkingFilePath As String

    ''' <summary>
    ''' Asks what to do with unsaved changes, clears the previous icon images and tables, then opens
    ''' a price-list .mdb, writes its log files and shows GridEditorForm as a maximized MDI child.
    ''' </summary>
    Private Sub OpenDocumentClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            Dim ApriStandardFileDialog As OpenFileDialog
            Dim ModelloFileDialog As OpenFileDialog
            Dim ApriFileDialog As OpenFileDialog
            Dim SalvaComeFileDialog As SaveFileDialog
            ' Stays 0 unless HasUnsavedChanges is True, which is also the only case where it is
            ' tested below.
            Dim risposta As Integer

            If HasUnsavedChanges = True Then
                risposta = MsgBox("Aprire prezziario esistente?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton1, "Creazione Prezziario")
                If risposta = MsgBoxResult.Cancel Then Exit Sub
            End If

            Dim Path_progetto_conv As String = "_conv"
            ' The project folder is the DefaultProjectFolder app setting under the startup folder;
            ' if it does not exist, no icon files are deleted.
            Dim PathAppoggio2 As String = Path.Combine(Application.StartupPath, System.Configuration.ConfigurationManager.AppSettings("DefaultProjectFolder"))

            If Directory.Exists(PathAppoggio2) Then

                Path_progetto_conv = Path.Combine(PathAppoggio2, "_conv")

                ' Deletes right_icon1.wmf up to right_icon(PartCount+1).wmf inside _conv; with
                ' PartCount = 3 that is right_icon1 to right_icon4, each skipped when absent.
                For AA = 1 To PartCount + 1

                    If File.Exists(Path_progetto_conv.ToString & "\right_icon" & AA & ".wmf") Then
                        File.Delete(Path_progetto_conv.ToString & "\right_icon" & AA & ".wmf")
                    End If

                Next

                ' This targets _conv.wmf beside the _conv folder, not a file inside it;
                ' File.Delete does nothing when that file is missing.
                File.Delete(Path_progetto_conv.ToString & ".wmf")

            End If

            ToolStripStatusLabel1.Text = "Avviato..."

            ' Each clear has its own empty Catch, so a failure on one table is ignored and the
            ' remaining tables are still cleared.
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

            ' Ten values: the TABELLA_EXPORT marker, the current time and eight empty strings;
            ' MainTable needs at least ten columns, otherwise Add throws and the outer Catch
            ' reports the open as failed.
            MainTable.Rows.Add(
            "TABELLA_EXPORT",
            Now,
            String.Empty,
            String.Empty,
            String.Empty,
            String.Empty,
            String.Empty,
            String.Empty,
            String.Empty,
            String.Empty)

            ' The question is asked before the icons and tables are cleared, so choosing Cancel
            ' returns with them untouched.
            If HasUnsavedChanges = True Then


                If risposta = MsgBoxResult.Yes Then

                    ' With a path already set, the grid and that path go to
                    ' ActivationState.LoadGridFromXml and the unsaved flag is then reset.
                    If CurrentFilePath <> String.Empty Then 'esiste prezziario

                        ActivationState.LoadGridFromXml(GridEditorForm.ProspettiDataGridView, CurrentFilePath)
                        HasUnsavedChanges = False

                    Else 'non esiste salvato il prezziario 

                        ' With no path and an empty grid nothing is passed on, and the flow still
                        ' continues to the open dialog.
                        If GridEditorForm.ProspettiDataGridView.Rows.Count > 0 Then 'esistono prospetti

                            SalvaComeFileDialog = New SaveFileDialog

                            SalvaComeFileDialog.InitialDirectory = "C:\"
                            SalvaComeFileDialog.Filter = "Database Files (*.mdb)|*.mdb"

                            ' Cancelling the save dialog leaves HasUnsavedChanges True and
                            ' CurrentFilePath empty, yet the tables are still cleared and the open
                            ' dialog still follows.
                            If SalvaComeFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                                CurrentFilePath = SalvaComeFileDialog.FileName  'leggo percorso in window salva con nome per salvarlo

                                ActivationState.LoadGridFromXml(GridEditorForm.ProspettiDataGridView, CurrentFilePath)
                                HasUnsavedChanges = False
                                GridEditorForm.lblOpZioneCorrente.Text = Path.GetFileName(CurrentFilePath)

                            End If

                        End If

                    End If

                    ' This also removes the TABELLA_EXPORT row added above, so in this branch
                    ' MainTable ends empty; closing the default GridEditorForm instance lets the
                    ' next access below create a new one.
                    MainTable.Rows.Clear()
                    DetailTable.Rows.Clear()
                    GridEditorForm.ArchiveTable.Rows.Clear()

                    GridEditorForm.Close()

                    ModelloFileDialog = New OpenFileDialog()
                    ModelloFileDialog.InitialDirectory = "C:\"
                    ModelloFileDialog.Filter = "Database Files (*.mdb)|*.mdb"
                    ModelloFileDialog.FilterIndex = 0
                    ModelloFileDialog.RestoreDirectory = True

                    If ModelloFileDialog.ShowDialog() = DialogResult.OK Then

                        ' DoEvents lets FormWaiting paint before the log writes and form loading
                        ' that follow.
                        FormWaiting.Show()
                        Application.DoEvents()

                        OpenedFileName = Path.GetFileName(ModelloFileDialog.FileName)
                        OpenedFilePath = ModelloFileDialog.FileName

                        ' Three FileHelper calls in order: the first on the .mdb path itself, the
                        ' next two on the derived .log path.
                        FileHelper.Wf_ScriviLogFile(OpenedFilePath, "STOP ALLE ", "")
                        FileHelper.Wf_ScriviLogFileBLANK(OpenedFilePath & ".log", "opening file:  ", "|"c, OpenedFilePath & ".log", Nothing)
                        WorkingFilePath = OpenedFilePath & ".log" ' leggi nome file che verrà elaborato
                        FileHelper.Wf_ScriviLogFileBLANK(WorkingFilePath, OpenedFilePath)

                        ' The opened path plus .mdb, so C:\dati\listino.mdb becomes
                        ' C:\dati\listino.mdb.mdb.
                        CurrentFilePath = OpenedFilePath & ".mdb" 'inizializzo variabile con file di salvataggio
                        IsFileOpened = True

                        Dim PrgForm As New System.Windows.Forms.Form()

                        ' ChildWindowCount grows by one on every successful open; Maximized is
                        ' applied after Show.
                        With GridEditorForm
                            .MdiParent = Me
                            ChildWindowCount += 1
                            .Show()
                            .WindowState = FormWindowState.Maximized
                        End With

                        ' The grid width follows the main form width minus 40, e.g. 1280 gives
                        ' 1240; the path taken without unsaved changes does not set it.
                        GridEditorForm.ProspettiDataGridView.Width = Me.Width - 40
                        FormWaiting.Close()
                    End If

                ElseIf risposta = MsgBoxResult.No Then  'non salvo il file aperto su cui vado a lavorare, apro solo il file da esaminare

                    ' Confirming drops the pending changes by clearing the flag; choosing Cancel
                    ' leaves the flag set and the tables as cleared and seeded above.
                    If MsgBox("Verranno eliminate le modifiche apportate al Prezziario" & vbCrLf & " Proseguire comunque ?", MsgBoxStyle.OkCancel, "Creazione Prezziario") = MsgBoxResult.Ok Then

                        HasUnsavedChanges = False

                        MainTable.Rows.Clear()
                        DetailTable.Rows.Clear()
                        GridEditorForm.ArchiveTable.Rows.Clear()

                        GridEditorForm.Close()

                        ApriFileDialog = New OpenFileDialog()
                        ApriFileDialog.InitialDirectory = "C:\"
                        ApriFileDialog.Filter = "Database Files (*.mdb)|*.mdb"
                        ApriFileDialog.FilterIndex = 0
                        ApriFileDialog.RestoreDirectory = True

                        If ApriFileDialog.ShowDialog() = DialogResult.OK Then

                            FormWaiting.Show()
                            Application.DoEvents()

                            OpenedFileName = Path.GetFileName(ApriFileDialog.FileName)
                            OpenedFilePath = ApriFileDialog.FileName

                            FileHelper.Wf_ScriviLogFile(OpenedFilePath, "STOP ALLE ", "")
                            FileHelper.Wf_ScriviLogFileBLANK(OpenedFilePath & ".log", "opening file:  ", "|"c, OpenedFilePath & ".log", Nothing)
                            WorkingFilePath = OpenedFilePath & ".log" ' leggi nome file che verrà elaborato
                            FileHelper.Wf_ScriviLogFileBLANK(WorkingFilePath, OpenedFilePath)

                            CurrentFilePath = OpenedFilePath & ".mdb" 'inizializzo variabile con file di salvataggio
                            IsFileOpened = True

                            Dim PrgForm As New System.Windows.Forms.Form()

                            With GridEditorForm
                                .MdiParent = Me
                                ChildWindowCount += 1
                                .Show()
                                .WindowState = FormWindowState.Maximized
                            End With

                            GridEditorForm.ProspettiDataGridView.Width = Me.Width - 40

                            FormWaiting.Close()

                        End If

                    End If

                ElseIf risposta = MsgBoxResult.Cancel Then
                    Exit Sub
                End If

            Else

                ' Without unsaved changes the dialog opens in the startup folder and the seeded
                ' MainTable row is kept.
                ApriStandardFileDialog = New OpenFileDialog()
                ApriStandardFileDialog.InitialDirectory = Application.StartupPath
                ApriStandardFileDialog.Filter = "Database Files (*.mdb)|*.mdb"
                ApriStandardFileDialog.FilterIndex = 0
                ApriStandardFileDialog.RestoreDirectory = True    'questa non la avevo e l'open file (modello) non si inizializzava nella cartella mdb_ in cui lavoro

                If ApriStandardFileDialog.ShowDialog() = DialogResult.OK Then

                    'verifica esistenza form appmanager
                    If Application.OpenForms.OfType(Of GridEditorForm)().Any() Then
                        ' chiudi appmanager
                        GridEditorForm.Close()
                    End If

                    FormWaiting.Show()
                    Application.DoEvents()

                    OpenedFileName = Path.GetFileName(ApriStandardFileDialog.FileName)
                    OpenedFilePath = ApriStandardFileDialog.FileName

                    FileHelper.Wf_ScriviLogFile(OpenedFilePath, "STOP ALLE ", "")
                    FileHelper.Wf_ScriviLogFileBLANK(OpenedFilePath & ".log", "opening file:  ", "|"c, OpenedFilePath & ".log", Nothing)
                    WorkingFilePath = OpenedFilePath & ".log" ' leggi nome file che verrà elaborato
                    FileHelper.Wf_ScriviLogFileBLANK(WorkingFilePath, OpenedFilePath)

                    CurrentFilePath = OpenedFilePath & ".mdb" 'inizializzo variabile con file di salvataggio
                    IsFileOpened = True

                    Dim PrgForm As New System.Windows.Forms.Form()

                    With GridEditorForm
                        .MdiParent = Me
                        ChildWindowCount += 1
                        .Show()
                        .WindowState = FormWindowState.Maximized
                    End With

                    FormWaiting.Close()

                End If


            End If

        Catch ex As Exception

            ' Any exception from the steps above ends here: the user gets a generic message, the
            ' waiting form is closed and the text with this form's name goes to both logs.
            MessageBox.Show("errore in apertura / creazione nuovo modello")

            FormWaiting.Close()

            Dim oServicesDD = "errore in apertura / creazione nuovo modello" & vbCrLf & Me.Name
            ActivationState.WriteLogEntry(oServicesDD)
            ErrorLogger.Wf_ScriviLog(oServicesDD, True)

            'errore, modello non aperto, non ho aperto il FORM modello, non devo creare la form
            GridEditorForm.IsReadOnly = False
            ' IsFileOpened returns to False even if an earlier step had already set it True before
            ' the failure.
            IsFileOpened = False

            Exit Sub

        End Try

    End Sub


    ''' <summary>
    ''' Runs on the Shown event; when DialogCancelled is set it shows the licence notice and ends
    ''' the whole application.
    ''' </summary>
    Private Sub ShowExitNotice(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        If DialogCancelled Then
            MsgBox("verifica licenza e di sistema e-mail support@vendor.example" & System.Environment.NewLine & "Maximum del Modello creabile in un'unica volta raggiunta.", MsgBoxStyle.MsgBoxSetForeground, "licenza e-mail support@vendor.example")
            Application.Exit()
        End If

    End Sub

End Class
