' Holds the menu handlers of the main MDI form for a price-list and estimate editor. They create a
' job file, insert grid rows, open a file into a child form, show import dialogs, and move
' between, add and delete pages. Page state lives in shared members of GridEditorForm:
' DefaultHeader is the current page number, and ChangeTable holds the rows of every page, keyed by
' a page column. The central grid shows one page at a time; FillTableFromGrid copies it out and
' FillGridFromTable fills it back in. Most handlers first call ActivationState.CheckFileLock when
' AutoSaveEnabled is True. Each handler except DoNothing shows a message on failure and logs the
' same text through WriteLogEntry and ErrorLogger.LogError.
Imports System.Configuration

Partial Public NotInheritable Class MainForm2
    Inherits Form

    ''' <summary>
    ''' Set only when OpenFile's dialog returns OK, so a cancelled dialog leaves the previous path
    ''' in place.
    ''' </summary>
    Public SelectedFilePath As String
    ''' <summary>
    ''' Shared, so all instances see one value; AddNewRecord sets it from GetLastSequenceNumber, and
    ''' nothing in this file reads it.
    ''' </summary>
    Public Shared NextRecordNumber As Integer
    ''' <summary>
    ''' Shared flag that AddNewRecord sets to True, while ShowCurrentRecords and DeleteCurrentRecord
    ''' set it back to False, so it tells which of these page actions ran last.
    ''' </summary>
    Public Shared IsAddingRecord As Boolean

    ''' <summary>
    ''' Asks for a job name, checks it against the characters the file system forbids in names, and
    ''' creates a .psm file for it in the folder given by the PercorsoCommesse app setting.
    ''' </summary>
    Private Sub PromptAndSaveAs(sender As System.Object, e As System.EventArgs)

        Try

            If AutoSaveEnabled = True Then
                ActivationState.CheckFileLock()
            End If

            ' InputBox returns an empty string both on Cancel and on an empty entry, so either one
            ' skips file creation entirely.
            Dim commessa = InputBox("inserisci il nome della commessa", "Inserisci commessa", String.Empty)

            If commessa <> String.Empty Then

                Dim fileNameOK = True

                Dim invalidChars() As Char
                invalidChars = System.IO.Path.GetInvalidFileNameChars()
                Dim invalidChar As Char

                ' InStr is 1-based and returns 0 when the character is absent, so any value above
                ' 0 means a match. For example, "A/B" contains '/', which sets fileNameOK to False
                ' and stops the scan at the first hit.
                For Each invalidChar In invalidChars
                    If InStr(commessa, invalidChar) > 0 Then
                        fileNameOK = False
                        Exit For
                    End If
                Next


                If fileNameOK = True Then
                    ' GetFileNameWithoutExtension drops any extension the user typed before ".psm"
                    ' is appended, so "Lavoro.txt" becomes "Lavoro.psm" in the configured folder.
                    ActivationState.CreateXmlFile(System.IO.Path.Combine(ConfigurationManager.AppSettings("PercorsoCommesse"), System.IO.Path.GetFileNameWithoutExtension(commessa)) & ".psm")
                Else
                    ' A name with a forbidden character creates no file; the user only gets this
                    ' message box.
                    MsgBox("Il nome " & commessa, , "Attenzione")
                End If

            End If

        Catch ex As Exception
            ' Same pattern as every handler here: the text shown to the user is written to both
            ' logs, with the form's Name appended on a new line.
            MessageBox.Show("Errore durante la creazione della commessa")
            Dim messaggio As String = "Errore durante la creazione della commessa" & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try


    End Sub


    ''' <summary>
    ''' Inserts a blank row above the current row, but only when the current row's level cell,
    ''' compared in upper case, equals one of three decoded values.
    ''' </summary>
    Private Sub InsertNewRow(sender As System.Object, e As System.EventArgs)

        Try

            If AutoSaveEnabled = True Then
                ActivationState.CheckFileLock()
            End If

            ' With no current cell, for example on an empty grid, the handler does nothing.
            If Not IsNothing(AppContext.Instance.CentralForm.Grid.CurrentCell) Then

                Dim rowIndex As Integer

                ' Holds 27 values that Rows.Insert places into the new row's cells in column
                ' order; index 1 and index 19 get decoded values and all the others are empty.
                Dim riga() As String = {String.Empty, StringDecoder.Decode(-413560918), String.Empty, String.Empty, String.Empty, _
                                        String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, _
                                        String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, _
                                        String.Empty, String.Empty, String.Empty, String.Empty, StringDecoder.Decode(-413571326), _
                                        String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, _
                                        String.Empty, String.Empty}

                rowIndex = AppContext.Instance.CentralForm.Grid.CurrentCell.RowIndex

                ' UCase makes the comparison ignore the case of the cell text; the three Or terms
                ' are all evaluated, since Or does not short-circuit.
                If CBool(UCase(AppContext.Instance.CentralForm.Grid.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413579115) Or _
                       UCase(AppContext.Instance.CentralForm.Grid.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413560918) Or _
                       UCase(AppContext.Instance.CentralForm.Grid.Rows(rowIndex).Cells(StringDecoder.Decode(-413594229)).Value) = StringDecoder.Decode(-413593838)) Then

                    ' Inserting at rowIndex pushes the old row down one place, so on the next line
                    ' Rows(rowIndex) is the new blank row.
                    AppContext.Instance.CentralForm.Grid.Rows.Insert(rowIndex, riga)
                    AppContext.Instance.CentralForm.Grid.CurrentCell = AppContext.Instance.CentralForm.Grid.Rows(rowIndex).Cells(StringDecoder.Decode(-413594343))
                    ' BeginEdit(True) opens the chosen cell for typing with its content selected.
                    AppContext.Instance.CentralForm.Grid.BeginEdit(True)

                End If


            End If

        Catch ex As Exception
            MessageBox.Show("Errore durante l'inserimento della riga dello stesso livello")
            Dim messaggio As String = "Errore durante l'inserimento della riga dello stesso livello" & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try

    End Sub


    ''' <summary>
    ''' Runs only while a GridEditorForm is open; the dialog's start folder and file filter come
    ''' from decoded strings.
    ''' </summary>
    Private Sub OpenFile(sender As System.Object, e As System.EventArgs) Handles MenuItem23.Click
        Try


            If Application.OpenForms.OfType(Of GridEditorForm)().Any() Then


                If AutoSaveEnabled = True Then
                    ActivationState.CheckFileLock()
                End If

                Dim opnFileDialog As New OpenFileDialog
                opnFileDialog.InitialDirectory = StringDecoder.Decode(-413575971)
                opnFileDialog.Filter = StringDecoder.Decode(-413575995)

                If opnFileDialog.ShowDialog(Me) = DialogResult.OK Then
                    SelectedFilePath = opnFileDialog.FileName
                    Dim nuovoForm As Form = New Form
                    Dim forminput As DataEntryForm = AppContext.Instance.DataEntry
                    ' Making the data entry form an MDI child keeps it inside this form, so the
                    ' LayoutMdi call below can arrange it.
                    forminput.MdiParent = Me
                    ' The chosen file goes to LoadPriceList only if the form is already showing at
                    ' this point, which is checked before Show is called.
                    If forminput.Visible Then forminput.LoadPriceList(SelectedFilePath)
                    ' ChildWindowCount goes up by one for every file chosen with OK.
                    ChildWindowCount += 1
                    forminput.Show()
                    ' Tiles all open MDI children side by side.
                    LayoutMdi(MdiLayout.TileVertical)
                End If


            End If

        Catch ex As Exception
            MessageBox.Show("Errore nell' apertura del file XP")
            Dim messaggio As String = "Errore nell' apertura del file XP" & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try

    End Sub

    ''' <summary>
    ''' Picks the window to show from MainTable. If it has rows, the Allocation form opens maximized
    ''' as a child and OpenedState is 0; otherwise the PriceListImport form is shown and OpenedState
    ''' is 1.
    ''' </summary>
    Private Sub NewWindow(sender As System.Object, e As System.EventArgs)
        Try
            If AutoSaveEnabled = True Then
                ActivationState.CheckFileLock()
            End If

            If GridEditorForm.MainTable.Rows.Count > 0 Then

                Dim finestra As Form = New Form
                Dim nuovoForm As AllocationForm = AppContext.Instance.Allocation
                nuovoForm.MdiParent = Me
                ChildWindowCount += 1
                nuovoForm.Show()
                OpenedState = 0
                nuovoForm.WindowState = FormWindowState.Maximized
                ' Sizes the data view grid to the main form's width less 40 pixels.
                AppContext.Instance.DataView.MainGrid.Width = Me.Width - 40
            Else

                AppContext.Instance.PriceListImport.Show()
                AppContext.Instance.PriceListImport.Activate()
                AppContext.Instance.PriceListImport.AutoSize = False
                OpenedState = 1
            End If

            ' Runs after either branch, so the status text and activation state are updated
            ' whichever form was shown.
            StatusText = "Ricerca prezziario"
            ActivationState.ApplyActivationState(StatusText)

        Catch ex As Exception
            MessageBox.Show("Errore nell' invocazione del form ricerca Rapida")
            Dim messaggio As String = "Errore nell' invocazione del form ricerca Rapida" & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads which option is checked on the NewPriceList form and opens the matching import dialog,
    ''' blocking it when the lock value on the last ArchiveTable row does not fit that option.
    ''' </summary>
    Private Sub ShowSelectedView(sender As System.Object, e As System.EventArgs)
        Try

            If AutoSaveEnabled = True Then
                ActivationState.CheckFileLock()
            End If

            ' Show followed by Visible = False loads the form without leaving it on screen; it
            ' becomes visible again only when neither option is checked.
            AppContext.Instance.NewPriceList.Show()
            AppContext.Instance.NewPriceList.Visible = False


            AppContext.Instance.NewPriceList.Activate()

            ' The price-list path needs the lock value 0 and the estimate path needs 1. For
            ' example, a last row holding 1 blocks the price-list dialog but lets the estimate
            ' dialog open. An empty ArchiveTable skips the check.
            If AppContext.Instance.NewPriceList.PriceListOption.Checked = True Then
                If GridEditorForm.ArchiveTable.Rows.Count > 0 Then
                    ' Only the last row of ArchiveTable is consulted; earlier rows are ignored.
                    If GridEditorForm.ArchiveTable.Rows(GridEditorForm.ArchiveTable.Rows.Count - 1).Item(StringDecoder.Decode(-413581679)) <> 0 Then
                        MsgBox("Il prezziario in uso non preventivo e' bloccato, permette solo la modifica delle pagine" _
                               , , "Attenzione")
                    Else
                        If Application.OpenForms.OfType(Of GridEditorForm)().Any() Then
                            AppContext.Instance.PriceListImportDialog.Show()
                            AppContext.Instance.PriceListImportDialog.Activate()
                        Else
                            MsgBox("Prego aprire la Scheda di elaborazione e cliccare Crea a" _
                                   , , "Attenzione")
                        End If
                    End If
                Else

                    If Application.OpenForms.OfType(Of GridEditorForm)().Any() Then
                        AppContext.Instance.PriceListImportDialog.Show()
                        AppContext.Instance.PriceListImportDialog.Activate()
                    Else
                        MsgBox("Prego aprire la Scheda di elaborazione e cliccare Crea a" _
                               , , "Attenzione")
                    End If
                End If


            ElseIf AppContext.Instance.NewPriceList.EstimateOption.Checked = True Then
                If GridEditorForm.ArchiveTable.Rows.Count > 0 Then
                    ' Here the value goes through CInt before the comparison, so a value that
                    ' cannot be converted throws and lands in the Catch.
                    If CInt(GridEditorForm.ArchiveTable.Rows(GridEditorForm.ArchiveTable.Rows.Count - 1).Item(StringDecoder.Decode(-413581679))) <> 1 Then
                        MsgBox("Il prezziario in uso non preventivo e' bloccato, permette solo la modifica delle pagine" _
                               , , "Attenzione")
                    Else
                        If Application.OpenForms.OfType(Of GridEditorForm)().Any() Then
                            AppContext.Instance.EstimateImportDialog.Show()
                            AppContext.Instance.EstimateImportDialog.Activate()
                        Else
                            MsgBox("Prego aprire la Scheda di elaborazione e cliccare Crea a" _
                                   , , "Attenzione")
                        End If
                    End If
                Else
                    If Application.OpenForms.OfType(Of GridEditorForm)().Any() Then
                        AppContext.Instance.EstimateImportDialog.Show()
                        AppContext.Instance.EstimateImportDialog.Activate()
                    Else
                        MsgBox("Prego aprire la Scheda di elaborazione e cliccare Crea a" _
                               , , "Attenzione")
                    End If
                End If

            Else
                ' When neither option is checked, the user is told to choose and the hidden form
                ' is shown again.
                MsgBox("Scegli uno dei due tipi di prezziario", , "Attenzione")
                AppContext.Instance.NewPriceList.Visible = True
            End If

        Catch ex As Exception
            MessageBox.Show("Errore nella creazione del prezziario")
            Dim messaggio As String = "Errore nella creazione del prezziario" & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the grid into DetailTable, then rebuilds the grid from the ChangeTable rows whose page
    ''' column equals DefaultHeader, and refreshes the header labels and date.
    ''' </summary>
    Private Sub ShowCurrentRecords(sender As System.Object, e As System.EventArgs)
        Try
            IsAddingRecord = False


            If AutoSaveEnabled = True Then
                ActivationState.CheckFileLock()
            End If

            ' HasPendingChanges is True before the copy, and SaveFile only acts when it is False,
            ' so SaveFile does nothing after this until other code clears the flag.
            GridEditorForm.HasPendingChanges = True
            ' Must run before Rows.Clear on the next line, or the edits on the page being left
            ' would be lost.
            ActivationState.FillTableFromGrid(AppContext.Instance.CentralForm.Grid, GridEditorForm.DetailTable, False)
            AppContext.Instance.CentralForm.Grid.Rows.Clear()
            Dim table As New DataTable
            ' Clone copies the schema without any rows; ChangeTable's columns are added by hand
            ' only when the clone has none.
            table = GridEditorForm.ChangeTable.Clone

            'APRE IL DATATBASE DEL PREZZIARIO
            If table.Columns.Count = 0 Then
                For Each column As Object In GridEditorForm.ChangeTable.Columns
                    table.Columns.Add(column)
                Next
            End If
            Dim riga As Integer = 0
            Dim colonna As Integer

            ' riga counts the rows added so far, so table.Rows(riga) is always the row just added,
            ' and its cells are rewritten by index. For example, with DefaultHeader 3 and page-3
            ' rows at positions 5 and 9 of ChangeTable, those rows become rows 0 and 1.
            For Each rowPrezziario As Object In GridEditorForm.ChangeTable.Rows
                If rowPrezziario.Item(StringDecoder.Decode(-413568228)) = GridEditorForm.DefaultHeader Then
                    table.Rows.Add(rowPrezziario.ItemArray)
                    For Each ItemArray As Object In rowPrezziario.ItemArray
                        table.Rows(riga)(colonna) = ItemArray
                        colonna += 1
                    Next
                    colonna = 0
                    riga += 1
                End If
            Next
            ' The grid now holds only the rows of page DefaultHeader; if no rows match, it stays
            ' empty.
            ActivationState.FillGridFromTable(table, AppContext.Instance.CentralForm.Grid)
            AppContext.Instance.CentralForm.DescriptionLabel.Text = StringDecoder.Decode(-413548372)
            AppContext.Instance.CentralForm.PageNumberLabel.Visible = True
            AppContext.Instance.CentralForm.PageNumberLabel.Text = GridEditorForm.DefaultHeader
            ' The date shown comes from GridEditorForm.PendingFilter, not from the page rows.
            AppContext.Instance.CentralForm.DatePicker.Value = GridEditorForm.PendingFilter
            ' Widths are read after the label text is set, so PageNumberLabel sits 2 pixels right
            ' of DescriptionLabel and DatePicker sits 10 pixels right of PageNumberLabel.
            AppContext.Instance.CentralForm.PageNumberLabel.Left = AppContext.Instance.CentralForm.DescriptionLabel.Left + AppContext.Instance.CentralForm.DescriptionLabel.Width + 2
            AppContext.Instance.CentralForm.DatePicker.Left = AppContext.Instance.CentralForm.PageNumberLabel.Left + AppContext.Instance.CentralForm.PageNumberLabel.Width + 10
            StatusText = StringDecoder.Decode(-413563526)
            ActivationState.ApplyActivationState(StatusText)
        Catch ex As Exception
            MessageBox.Show("Errore nel caricamento dell'ultimo prezziario")
            Dim messaggio As String = "Errore nel caricamento dell'ultimo prezziario" & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try
    End Sub

    ''' <summary>
    ''' Like ShowCurrentRecords, but loads page DefaultHeader + 1, moves DefaultHeader on to it,
    ''' blanks the header fields and sets the date to today.
    ''' </summary>
    Private Sub AddNewRecord(sender As System.Object, e As System.EventArgs)
        Try


            IsAddingRecord = True

            If AutoSaveEnabled = True Then
                ActivationState.CheckFileLock()
            End If

            ' The flag is False while the grid is copied into DetailTable and True afterwards, the
            ' reverse of the order in ShowCurrentRecords. FillTableFromGrid therefore sees a
            ' different value here.
            GridEditorForm.HasPendingChanges = False

            ActivationState.FillTableFromGrid(AppContext.Instance.CentralForm.Grid, GridEditorForm.DetailTable, False)

            GridEditorForm.HasPendingChanges = True
            AppContext.Instance.CentralForm.Grid.Rows.Clear()
            NextRecordNumber = ActivationState.GetLastSequenceNumber()
            Dim table As New DataTable
            table = GridEditorForm.ChangeTable.Clone

            'APRE IL DATATBASE DEL PREZZIARIO
            If table.Columns.Count = 0 Then
                For Each column As Object In GridEditorForm.ChangeTable.Columns
                    table.Columns.Add(column)
                Next
            End If
            Dim riga As Integer = 0
            Dim colonna As Integer

            For Each rowPrezziario As Object In GridEditorForm.ChangeTable.Rows
                ' Compared against DefaultHeader + 1 before the increment below. For example, with
                ' DefaultHeader 2, the page-3 rows are copied and DefaultHeader then becomes 3. A
                ' page with no rows yet leaves the grid empty.
                If rowPrezziario.Item(StringDecoder.Decode(-413568228)) = GridEditorForm.DefaultHeader + 1 Then
                    table.Rows.Add(rowPrezziario.ItemArray)
                    For Each ItemArray As Object In rowPrezziario.ItemArray
                        table.Rows(riga)(colonna) = ItemArray
                        colonna += 1
                    Next
                    colonna = 0
                    riga += 1
                End If
            Next
            ' Must follow the loop; incrementing first would make the filter look for page
            ' DefaultHeader + 2.
            GridEditorForm.DefaultHeader += 1
            ActivationState.FillGridFromTable(table, AppContext.Instance.CentralForm.Grid)
            AppContext.Instance.CentralForm.DescriptionLabel.Text = StringDecoder.Decode(-413548372)
            AppContext.Instance.CentralForm.PageNumberLabel.Visible = True
            AppContext.Instance.CentralForm.PageNumberLabel.Text = GridEditorForm.DefaultHeader
            ' A new page starts with empty header text fields, the price-off indicator shown, the
            ' price-on indicator hidden and the state button disabled.
            AppContext.Instance.CentralForm.Section3Text.Text = String.Empty
            AppContext.Instance.CentralForm.Section4Text.Text = String.Empty
            AppContext.Instance.CentralForm.PhaseText.Text = String.Empty
            AppContext.Instance.CentralForm.SubPhaseText.Text = String.Empty
            AppContext.Instance.CentralForm.UserText.Text = String.Empty
            AppContext.Instance.CentralForm.CurrencyText.Text = String.Empty
            AppContext.Instance.CentralForm.RateText.Text = String.Empty
            AppContext.Instance.CentralForm.PriceOffIndicator.Visible = True
            AppContext.Instance.CentralForm.PriceOnIndicator.Visible = False
            AppContext.Instance.CentralForm.ChangeStateButton.Enabled = False
            AppContext.Instance.CentralForm.DatePicker.Value = Today
            AppContext.Instance.CentralForm.PageNumberLabel.Left = AppContext.Instance.CentralForm.DescriptionLabel.Left + AppContext.Instance.CentralForm.DescriptionLabel.Width + 2
            AppContext.Instance.CentralForm.DatePicker.Left = AppContext.Instance.CentralForm.PageNumberLabel.Left + AppContext.Instance.CentralForm.PageNumberLabel.Width + 10
            StatusText = StringDecoder.Decode(-413563526)
            ActivationState.ApplyActivationState(StatusText)
        Catch ex As Exception
            MessageBox.Show("Errore durante la creazione del nuovo preventivo")
            Dim messaggio As String = "Errore durante la creazione del nuovo preventivo" & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while a GridEditorForm is open and HasPendingChanges is False. With a known
    ''' CurrentFilePath, it passes the grid and that path to LoadGridFromXml. Otherwise, if the grid
    ''' has rows, it asks for a path first.
    ''' </summary>
    Private Sub SaveFile(sender As System.Object, e As System.EventArgs)
        Try

            If Application.OpenForms.OfType(Of GridEditorForm)().Any() = True And GridEditorForm.HasPendingChanges = False Then

                If CurrentFilePath <> String.Empty Then
                    ActivationState.LoadGridFromXml(AppContext.Instance.CentralForm.Grid, CurrentFilePath)
                ElseIf AppContext.Instance.CentralForm.Grid.Rows.Count > 0 Then
                    Dim savefiledialog As New SaveFileDialog
                    savefiledialog.InitialDirectory = StringDecoder.Decode(-413575971)
                    savefiledialog.Filter = StringDecoder.Decode(-413575995)

                    If savefiledialog.ShowDialog(Me) = DialogResult.OK Then
                        ' CurrentFilePath is set only on OK, so cancelling leaves it empty and the
                        ' next call asks again.
                        CurrentFilePath = savefiledialog.FileName
                        ActivationState.LoadGridFromXml(AppContext.Instance.CentralForm.Grid, CurrentFilePath)
                        ' GetFileName keeps the extension and drops the folder for the label.
                        AppContext.Instance.CentralForm.FileNameLabel.Text = System.IO.Path.GetFileName(CurrentFilePath)
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Errore nel salvataggio del prezziario")
            Dim messaggio As String = "Errore nel salvataggio del prezziario" & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try
    End Sub


    ''' <summary>
    ''' Has no body, so an event wired to it has no effect.
    ''' </summary>
    Private Sub DoNothing(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes every ChangeTable row of page DefaultHeader and reloads
    ''' the grid through LoadGridFromXml when a file path is known.
    ''' </summary>
    Private Sub DeleteCurrentRecord(sender As System.Object, e As System.EventArgs)
        Try

            IsAddingRecord = False

            If AutoSaveEnabled = True Then
                ActivationState.CheckFileLock()
            End If

            If GridEditorForm.DefaultHeader > 0 Then
                If MsgBox(StringDecoder.Decode(-413547630) & Environment.NewLine & StringDecoder.Decode(-413547610) & GridEditorForm.DefaultHeader.ToString _
                          & StringDecoder.Decode(-413562616), vbYesNo, "Attenzione") = vbYes Then

                        ' Runs from the last index down, because Delete on a newly added row
                        ' removes it from the collection at once; counting upward would skip the
                        ' row that shifts into the freed index.
                        For i As Integer = GridEditorForm.ChangeTable.Rows.Count - 1 To 0 Step -1
                            If GridEditorForm.ChangeTable.Rows(i).Item(StringDecoder.Decode(-413568228)) = GridEditorForm.DefaultHeader Then
                                GridEditorForm.ChangeTable.Rows(i).Delete()
                            End If
                        Next


                        MsgBox("La pagina " & GridEditorForm.DefaultHeader.ToString & " e' stata eliminata dal database interno dell' applicazione (ma non e' stata eliminata dal tuo Prezziario: devi prima salvare)", MsgBoxStyle.Information, "Attenzione")
                        ' The page number goes down once the page rows are deleted. The check above
                        ' keeps it at 1 or more before this line, so it never drops below 0. At 0
                        ' IsPrinting is cleared.
                        GridEditorForm.DefaultHeader -= 1
                        If GridEditorForm.DefaultHeader = 0 Then GridEditorForm.IsPrinting = False

                    ' Runs only when the user answered Yes, and only when a file path is set.
                    If CurrentFilePath <> String.Empty Then ActivationState.LoadGridFromXml(AppContext.Instance.CentralForm.Grid, CurrentFilePath)

                End If
            Else
                ' Reached when DefaultHeader is 0 or less, so there is no page to delete.
                MsgBox(StringDecoder.Decode(-413547549), , "Attenzione")
            End If


        Catch ex As Exception
            MessageBox.Show("Errore durante l'eliminazione della pagina di prezziario")
            Dim messaggio As String = "Errore durante l'eliminazione della pagina di prezziario" & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then hands ArchiveTable to DeleteRowsMatchingLastValueForward when it
    ''' has rows, and reloads the grid when a file path is known.
    ''' </summary>
    Private Sub DeleteAllEntries(sender As System.Object, e As System.EventArgs)

        Try
            If AutoSaveEnabled = True Then
                ActivationState.CheckFileLock()
            End If

            If MsgBox(StringDecoder.Decode(-413547668), vbYesNo, "Attenzione") = vbYes Then

                If GridEditorForm.ArchiveTable.Rows.Count > 0 Then

                    ActivationState.DeleteRowsMatchingLastValueForward(GridEditorForm.ArchiveTable)

                    If CurrentFilePath <> String.Empty Then
                        ActivationState.LoadGridFromXml(AppContext.Instance.CentralForm.Grid, CurrentFilePath)
                    End If

                Else
                    MsgBox("Nessuna pagina da eliminare nel prozziario", , "Attenzione")
                End If
            End If

        Catch ex As Exception
            ' The error text here is decoded, but it is shown and logged the same way as in the
            ' other handlers.
            MessageBox.Show(StringDecoder.Decode(-413547783))
            Dim messaggio As String = StringDecoder.Decode(-413547783) & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then empties ArchiveTable entirely, reloads the grid when a file path
    ''' is set, and turns off IsSaveEnabled.
    ''' </summary>
    Private Sub ClearAllRows(sender As System.Object, e As System.EventArgs)

        Try
            If AutoSaveEnabled = True Then
                ActivationState.CheckFileLock()
            End If

            If MsgBox("Sicuro di voler resettare il prezziario?", vbYesNo, "Attenzione") = vbYes Then

                If GridEditorForm.ArchiveTable.Rows.Count > 0 Then

                    ' Rows.Clear removes the rows outright rather than marking them deleted, so
                    ' afterwards Rows.Count is 0.
                    GridEditorForm.ArchiveTable.Rows.Clear()
                    MsgBox("Reset Prezziario eseguito con successo!", , "Attenzione")

                    If CurrentFilePath <> String.Empty Then
                        ActivationState.LoadGridFromXml(AppContext.Instance.CentralForm.Grid, CurrentFilePath)
                    End If

                    ' Set only when rows were actually cleared; answering No or having an empty
                    ' table leaves the flag unchanged.
                    GridEditorForm.IsSaveEnabled = False

                Else
                    MsgBox("Nessuna pagina da eliminare nel prozziario", , "Attenzione")
                End If
            End If

            ' Runs whatever the user answered, using the current StatusText unchanged.
            ActivationState.ApplyActivationState(StatusText)

        Catch ex As Exception
            MessageBox.Show("Errore durante il Reset del prezziario")
            Dim messaggio As String = "Errore durante il Reset del prezziario" & vbNewLine & "Su " & Me.Name
            ActivationState.WriteLogEntry(messaggio)
            ErrorLogger.LogError(messaggio, True)
        End Try
    End Sub

End Class
