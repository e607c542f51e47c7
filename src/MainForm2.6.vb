' Acts as the MDI parent window: its menu handlers open child windows, toggle a grid column,
' forward clicks to the grid editor's buttons and move phrase entries into the grid editor's main
' table. Every handler reaches the other windows through the shared AppContext.Forms instances, so
' all of them act on the same form objects and tables. Several handlers first restart the session
' timer through ActivationState when AutoSaveEnabled is set. SaveRecords is the central path: it
' checks entry dates against other serials, rewrites the rows of the current serial, hands the
' grid and CurrentFilePath to ActivationState, then switches the status to "VisualizzaFrasi". Five
' methods catch any exception, show a fixed message and write it, with the form name, to both the
' ActivationState log and ErrorLogger.
Imports System.IO
Imports System.Configuration

Partial Public NotInheritable Class MainForm2
    Inherits Form

    ''' <summary>
    ''' Set to True by RefreshCache after the phrase-entry form is refreshed; nothing in this class
    ''' resets it.
    ''' </summary>
    Public RefreshRequested As Boolean
    ''' <summary>
    ''' Declared as String, so the Boolean True assigned by OnFormLoad2 and OpenNewChildWindow is
    ''' stored in its string form.
    ''' </summary>
    Public LoadedFlag As String = CStr(False)


    ''' <summary>
    ''' Opens ConfigurationForm as a maximized MDI child only if the price-list folder, named by the
    ''' Percorso_Prezziari app setting relative to the startup folder, holds at least one .xml file.
    ''' </summary>
    Private Sub OpenDocumentWindow(ByVal sender As Object, ByVal e As EventArgs) Handles ApriIndiceToolStripMenuItem.Click, mnFileApriIndice.Click, MenuItem69.Click

        Try
            If AutoSaveEnabled = True Then
                ActivationState.ResetSessionTimer()
            End If

            ' A missing setting or folder makes Path.Combine or GetFiles throw, which lands in the
            ' Catch with the generic message rather than the missing-price-list message.
            Dim adr As String = ConfigurationManager.AppSettings("Percorso_Prezziari")
            Dim trovato As Boolean = False
            Dim files() As String
            files = Directory.GetFiles( _
                Path.Combine(System.Windows.Forms.Application.StartupPath, adr), _
                "*.xml")

            ' The loop only records whether the array is non-empty.
            For Each file As String In files
                trovato = True
            Next

            If trovato = True Then
                Dim frmPrezziario As New Form
                Dim newmdi1 As ConfigurationForm = AppContext.Forms.ConfigurationForm

                ' MdiParent is set before Show so the window opens inside this one;
                ' ChildWindowCount is raised on each opening and is not lowered here.
                newmdi1.MdiParent = Me
                ChildWindowCount += 1
                newmdi1.Show()
                newmdi1.WindowState = FormWindowState.Maximized
            Else
                MsgBox("Per il corretto funzionamento, prego controllare la presenza di un Prezziario attivo.", , "FxContabilita")
            End If


        Catch exc As Exception

            MessageBox.Show("Task interrotto! Contatta i nostri assistenti allegando il file Log.")

            Dim sMsg As String = "Task interrotto! Contatta i nostri assistenti allegando il file Log." & _
                Chr(13) & " Form: " & Me.Name
            ActivationState.WriteLogEntry(sMsg)

            ErrorLogger.WriteError(sMsg, True)

        End Try

    End Sub

    ''' <summary>
    ''' Show followed by Activate also brings the window to the front when it is already open.
    ''' </summary>
    Private Sub ShowPrimaryWindow(ByVal sender As Object, ByVal e As EventArgs)
        AppContext.Forms.PrimaryForm.Show()
        AppContext.Forms.PrimaryForm.Activate()
    End Sub

    ''' <summary>
    ''' Flips the visibility of colQ_PrezUnitMO in the grid editor, and sets the menu text to the
    ''' action the next click will perform.
    ''' </summary>
    Private Sub ToggleColumnVisibility2(ByVal sender As Object, ByVal e As EventArgs)
        If ((AppContext.Forms.GridEditorForm.ItemsGrid.Columns.Item("colQ_PrezUnitMO").Visible) = False) Then
            AppContext.Forms.GridEditorForm.ItemsGrid.Columns.Item("colQ_PrezUnitMO").Visible = True
            ToggleUnitPriceMenuItem.Text = "Nascondi Prezzo Unitario MO"

        Else
            AppContext.Forms.GridEditorForm.ItemsGrid.Columns.Item("colQ_PrezUnitMO").Visible = False
            ToggleUnitPriceMenuItem.Text = "Visualizza Prezzo Unitario MO"

        End If
    End Sub

    Private Sub OnPlaceholderClick(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Acts only while StatusText is "Inserimento"; in any other state the click does nothing
    ''' beyond the timer reset.
    ''' </summary>
    Private Sub SaveRecords(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem66.Click

        ' Starts at 0 and holds the serial of the previous row, so dFrase gets one entry per run
        ' of equal serials.
        Dim numAerrore As Integer
        Dim serialeFrasi_OK As Boolean
        Dim dFrase As Dictionary(Of String, Integer)
        Dim i As Integer
        Dim riga As Object
        Dim dataPrecStr As String
        Dim data As Date
        Dim w As Integer
        Dim colUnMisura_O As String
        Dim colQ_p1_O As String
        Dim colQ_p2_O As String
        Dim colQ_p3_O As String
        Try
            If AutoSaveEnabled = True Then
                ActivationState.ResetSessionTimer()
            End If


            If StatusText = "Inserimento" Then
                ' Maps each row's date text to its serial. For example, rows with serials 5, 5, 6
                ' on dates D1, D1, D2 give {D1: 5, D2: 6}. If two runs share the same date text,
                ' Add throws and the Catch reports it.
                dFrase = New Dictionary(Of String, Integer)
                serialeFrasi_OK = True


                If GridEditorForm.MainTable.Rows.Count > 0 Then
                    For Each riga In GridEditorForm.MainTable.Rows
                        If riga("serial") <> numAerrore Then
                            dFrase.Add(riga("Data").ToString, riga("serial"))
                            numAerrore = riga("serial")
                        End If
                    Next
                    ' First check: the chosen date already belongs to another serial. Keys match
                    ' only when both dates render the same text, which holds when the stored Data
                    ' has no time of day.
                    If dFrase.ContainsKey(AppContext.Forms.PhraseEntryForm.DatePicker.Value.Date.ToString) Then
                        If dFrase(AppContext.Forms.PhraseEntryForm.DatePicker.Value.Date.ToString) <> AppContext.Forms.PhraseEntryForm.SerialTextBox.Text Then
                            MsgBox("Non è possibile tornare ad una data precedente, se sono state inserite seriali Frasi in date successive." & dFrase(AppContext.Forms.PhraseEntryForm.DatePicker.Value.Date.ToString), , "FxContabilita")
                            serialeFrasi_OK = False
                        End If
                    End If


                    ' Second check: any other serial dated after the chosen date blocks the save.
                    ' The key text is parsed back to a Date with the current culture. For example,
                    ' choosing 10 March for serial 8 fails if serial 7 is stored on 12 March. Each
                    ' failing key shows its own message.
                    For Each dataPrecStr In dFrase.Keys
                        If dFrase(dataPrecStr) <> AppContext.Forms.PhraseEntryForm.SerialTextBox.Text Then
                            data = dataPrecStr
                            If data > AppContext.Forms.PhraseEntryForm.DatePicker.Value.Date.ToString Then
                                MsgBox("Non è possibile tornare ad una data precedente, se sono state inserite seriali Frasi in date successive.", , "FxContabilita")
                                serialeFrasi_OK = False
                            End If

                        End If
                    Next
                End If

                If serialeFrasi_OK = True Then
                    ' Defaults to the row count, so nothing is deleted unless the last row already
                    ' carries the current serial.
                    Dim numRigheInserite As Integer = GridEditorForm.MainTable.Rows.Count
                    Dim numFrasi As Integer = GridEditorForm.MainTable.Rows.Count
                    If numFrasi > 0 Then
                        ' Finds the first row with the current serial. From there to the end, the
                        ' rows are treated as that serial's earlier save and removed.
                        If GridEditorForm.MainTable.Rows(numFrasi - 1).Item("serial") = AppContext.Forms.PhraseEntryForm.SerialTextBox.Text Then
                            For w = 0 To GridEditorForm.MainTable.Rows.Count - 1
                                If GridEditorForm.MainTable.Rows(w).Item("serial") = AppContext.Forms.PhraseEntryForm.SerialTextBox.Text Then
                                    numRigheInserite = w
                                    Exit For
                                End If
                            Next
                        End If
                        ' After each Delete the loop revisits index i and lowers numFrasi. For
                        ' example, with 5 rows and the serial starting at 3, index 3 is deleted
                        ' twice and the loop exits when i equals 3. The count only shrinks if
                        ' Delete removes the row from Rows, which DataRow.Delete does for rows
                        ' added since the last AcceptChanges.
                        For i = numRigheInserite To numFrasi
                            If numFrasi = i Then

                                Exit For
                            End If
                            GridEditorForm.MainTable.Rows(i).Delete()
                            numFrasi = numFrasi - 1
                            i = i - 1
                        Next
                    End If

                    ' Appending starts at the current count, so numRigheInserite is always the
                    ' index of the row just added.
                    numRigheInserite = GridEditorForm.MainTable.Rows.Count
                    ' Only rows tagged "Frase" whose colQuantita_O_Num is set and greater than 0
                    ' are copied. A non-numeric value there throws and is caught.
                    For g As Integer = 0 To AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows.Count - 1
                        If AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colDescTag").Value.ToString = "Frase" Then
                            If Not AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQuantita_O_Num").Value Is Nothing Then
                                If AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQuantita_O_Num").Value > 0 Then


                                    ' Rows.Add() with no arguments appends a row of defaults at
                                    ' the end, which the following lines fill through
                                    ' numRigheInserite.
                                    GridEditorForm.MainTable.Rows.Add()
                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("serial") = AppContext.Forms.PhraseEntryForm.SerialTextBox.Text
                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("Data") = CDate(AppContext.Forms.PhraseEntryForm.DatePicker.Text)
                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("Id_Riga") = AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colId_Riga").Value
                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("Cod_Super_Capitolo") = AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colCod_Super_Capitolo").Value
                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("Cod_Capitolo") = AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colCod_Capitolo").Value

                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("CodiceArticolo") = AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colCodiceArticolo").Value

                                    ' A null Quantita_O becomes 1, empty text leaves the column
                                    ' default, and any other value goes through CDbl.
                                    If AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQuantita_O").Value Is Nothing Then
                                        GridEditorForm.MainTable.Rows(numRigheInserite).Item("Quantita_O") = 1
                                    Else

                                        If AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQuantita_O").Value.ToString <> String.Empty Then
                                            GridEditorForm.MainTable.Rows(numRigheInserite).Item("Quantita_O") = CDbl(AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQuantita_O").Value)
                                        End If
                                    End If

                                    ' Empty unit and Q-P1/P2/P3 cells default to "1", because
                                    ' these variables are Strings. A null cell makes ToString
                                    ' throw, and the outer Catch reports it.
                                    If AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colUnMisura_O").Value.ToString = String.Empty Then
                                        colUnMisura_O = 1
                                    Else
                                        colUnMisura_O = AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colUnMisura_O").Value
                                    End If
                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("UnMisura_O") = colUnMisura_O
                                    If AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQ_p1_O").Value.ToString = String.Empty Then
                                        colQ_p1_O = 1
                                    Else
                                        colQ_p1_O = AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQ_p1_O").Value
                                    End If
                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("Q-P1_O") = colQ_p1_O
                                    If AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQ_p2_O").Value.ToString = String.Empty Then
                                        colQ_p2_O = 1
                                    Else
                                        colQ_p2_O = AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQ_p2_O").Value
                                    End If
                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("Q-P2_O") = colQ_p2_O
                                    If AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQ_p3_O").Value.ToString = String.Empty Then
                                        colQ_p3_O = 1
                                    Else
                                        colQ_p3_O = AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQ_p3_O").Value
                                    End If
                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("Q-P3_O") = colQ_p3_O
                                    GridEditorForm.MainTable.Rows(numRigheInserite).Item("Quantita_O_Num") = AppContext.Forms.PhraseEntryForm.PhrasesGrid.Rows(g).Cells("colQuantita_O_Num").Value
                                    numRigheInserite = numRigheInserite + 1
                                End If
                            End If
                        End If
                    Next
                    ' With a known path, the grid and path go straight to LoadGridFromXml.
                    ' Otherwise a non-empty grid first asks for a .log file, then stores the path
                    ' and shows its name. Cancelling skips this step, but the state switch below
                    ' still runs.
                    If CurrentFilePath <> String.Empty Then
                        ActivationState.LoadGridFromXml(AppContext.Forms.GridEditorForm.ItemsGrid, CurrentFilePath)

                    Else
                        If AppContext.Forms.GridEditorForm.ItemsGrid.Rows.Count > 0 Then
                            Dim saveLog As New SaveFileDialog()
                            saveLog.InitialDirectory = StringDecoder.Decode(-413575971)
                            ' The part before the bar is the displayed text; "*.log" is the
                            ' pattern actually applied.
                            saveLog.Filter = "*log|*.log"
                            If saveLog.ShowDialog(Me) = DialogResult.OK Then
                                CurrentFilePath = saveLog.FileName
                                ActivationState.LoadGridFromXml(AppContext.Forms.GridEditorForm.ItemsGrid, CurrentFilePath)
                                AppContext.Forms.GridEditorForm.FileNameLabel.Text = System.IO.Path.GetFileName(CurrentFilePath)

                            End If
                        End If
                    End If

                    ' After a successful save the status becomes "VisualizzaFrasi" through
                    ' ActivationState, the grid editor is re-enabled, both phrase windows close
                    ' and OpenedState returns to 0.
                    StatusText = "VisualizzaFrasi"
                    ActivationState.ApplyActivationState(StatusText)
                    AppContext.Forms.GridEditorForm.Enabled = True

                    AppContext.Forms.PhraseEntryForm.Close()
                    AppContext.Forms.PhraseListForm.Close()
                    OpenedState = 0


                    GridEditorForm.ErrorCount = 0
                    ' IsFilterActive simply reflects whether the main table holds any rows.
                    If GridEditorForm.MainTable.Rows.Count > 0 Then
                        GridEditorForm.IsFilterActive = True
                    Else
                        GridEditorForm.IsFilterActive = False
                    End If

                End If

            End If
        Catch exc As Exception
            MessageBox.Show("Task interrotto! Contatta i nostri assistenti allegando il file Log.")

            Dim sMsg As String = "Task interrotto! Contatta i nostri assistenti allegando il file Log." & _
                Chr(13) & " Form: " & Me.Name
            ActivationState.WriteLogEntry(sMsg)

            ErrorLogger.WriteError(sMsg, True)

        End Try
    End Sub

    ''' <summary>
    ''' Asks the phrase-entry form to refresh and records the request in RefreshRequested.
    ''' </summary>
    Private Sub RefreshCache(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem56.Click

        If AutoSaveEnabled = True Then
            ActivationState.ResetSessionTimer()
        End If

        AppContext.Forms.PhraseEntryForm.RefreshData()
        RefreshRequested = True


    End Sub

    Private Sub OnToolStripItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)



    End Sub

    ''' <summary>
    ''' Runs only when the grid editor is an MDI child and SearchText is set. Each grid row whose
    ''' upper-cased colDescTag matches the decoded tag is passed to UpdateXmlFromRow with SearchText
    ''' and False.
    ''' </summary>
    Private Sub ApplyFilter(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If AutoSaveEnabled = True Then
                ActivationState.ResetSessionTimer()
            End If

            If AppContext.Forms.GridEditorForm.IsMdiChild = True Then
                If SearchText <> String.Empty Then
                    For Each riga As Object In AppContext.Forms.GridEditorForm.ItemsGrid.Rows
                        If UCase(riga.Cells("colDescTag").Value) = StringDecoder.Decode(-413579115) Then
                            ActivationState.UpdateXmlFromRow(riga, SearchText, False)
                        End If
                    Next
                    ' This confirmation appears even when no row matched.
                    MsgBox("Controllo Effettuato, Valore Cercato " & SearchText, , "FxContabilita")
                End If
            End If

        Catch exc As Exception
            MessageBox.Show("Task interrotto! Contatta i nostri assistenti allegando il file Log.")

            Dim sMsg As String = "Task interrotto! Contatta i nostri assistenti allegando il file Log." & _
                Chr(13) & " Form: " & Me.Name
            ActivationState.WriteLogEntry(sMsg)

            ErrorLogger.WriteError(sMsg, True)

        End Try
    End Sub

    ''' <summary>
    ''' The four Trigger methods restart the timer and then forward to one grid editor button each;
    ''' PerformClick does nothing when that button is disabled.
    ''' </summary>
    Private Sub TriggerFirstButton(ByVal sender As Object, ByVal e As EventArgs)
        If AutoSaveEnabled = True Then
            ActivationState.ResetSessionTimer()
        End If


        AppContext.Forms.GridEditorForm.FirstButton.PerformClick()
    End Sub

    Private Sub TriggerSecondButton(ByVal sender As Object, ByVal e As EventArgs)
        If AutoSaveEnabled = True Then
            ActivationState.ResetSessionTimer()
        End If

        AppContext.Forms.GridEditorForm.SecondButton.PerformClick()
    End Sub

    Private Sub TriggerThirdButton(ByVal sender As Object, ByVal e As EventArgs)
        If AutoSaveEnabled = True Then
            ActivationState.ResetSessionTimer()
        End If
        AppContext.Forms.GridEditorForm.ThirdButton.PerformClick()
    End Sub

    Private Sub TriggerFourthButton(ByVal sender As Object, ByVal e As EventArgs)
        If AutoSaveEnabled = True Then
            ActivationState.ResetSessionTimer()
        End If

        AppContext.Forms.GridEditorForm.FourthButton.PerformClick()
    End Sub

    Private Sub ShowSecondaryWindow(ByVal sender As Object, ByVal e As EventArgs)
        AppContext.Forms.SecondaryForm.Show()
        AppContext.Forms.SecondaryForm.Activate()
    End Sub

    ''' <summary>
    ''' Makes sure the Percorso_Preventivi folder exists under the startup path, then opens the
    ''' saved estimate there if its file is present.
    ''' </summary>
    Private Sub OnFormLoad2(ByVal sender As Object, ByVal e As EventArgs)

        Try
            Dim frmPrezziario As New Form
            ' MdiChildren.Last() throws when no child window is open, so the method stops in the
            ' Catch before any folder work.
            Dim newmdi As Form = MdiChildren.Last()
            Dim filePath As String = StringDecoder.Decode(-413551952)
            Dim Percorso As String = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, ConfigurationManager.AppSettings("Percorso_Preventivi"))
            If Not System.IO.Directory.Exists(Percorso) Then
                System.IO.Directory.CreateDirectory(Percorso)
            End If


            filePath = System.IO.Path.Combine(Percorso, StringDecoder.Decode(-413551952))


            ' OpenNewChildWindow clears the tables before OpenEstimate runs. OpenEstimate receives
            ' the base path without the suffix, while LastMessage and the child window get the
            ' full name.
            If File.Exists(filePath.ToString() + StringDecoder.Decode(-413551909)) Then
                LoadedFlag = True
                ActivationState.LastMessage = filePath.ToString() + StringDecoder.Decode(-413551909)
                OpenNewChildWindow(filePath.ToString() + StringDecoder.Decode(-413551909))
                ActivationState.OpenEstimate(filePath)

            End If

        Catch exc As Exception

            MessageBox.Show("Task interrotto! Contatta i nostri assistenti allegando il file Log.")

            Dim sMsg As String = "Task interrotto! Contatta i nostri assistenti allegando il file Log." & _
                Chr(13) & " Form: " & Me.Name
            ActivationState.WriteLogEntry(sMsg)

            ErrorLogger.WriteError(sMsg, True)

        End Try

    End Sub

    ''' <summary>
    ''' Each table is cleared in its own Try, so a failing Clear does not stop the others or the
    ''' reopening below.
    ''' </summary>
    Private Sub OpenNewChildWindow(ByVal filePath As String)
        Try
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


            ' The header row supplies ten values, so MainTable must have at least ten columns
            ' accepting them in this order.
            MainTable.Rows.Add("IntestazioneMD_Rev", Now(), "", "", "", "", "", "", "", "")


            Dim newMDI As Form = New Form
            LoadedFlag = True
            ' Only the grid editor and the phrase-entry form are recognised by the last child's
            ' name. That form is closed and then shown again from AppContext.Forms. Any other name
            ' shows a new blank Form as the child.
            If MdiChildren.Last.Name = StringDecoder.Decode(-413568125) Then
                AppContext.Forms.GridEditorForm.Close()
                newMDI = AppContext.Forms.GridEditorForm
            ElseIf MdiChildren.Last.Name = StringDecoder.Decode(-413540462) Then
                AppContext.Forms.PhraseEntryForm.Close()
                newMDI = AppContext.Forms.PhraseEntryForm
                ' Closing the phrase-entry form here also resets OpenedState, as SaveRecords does.
                OpenedState = 0


            End If
            IsFileOpened = True
            newMDI.MdiParent = Me
            ChildWindowCount += 1
            newMDI.Show()
            newMDI.WindowState = FormWindowState.Maximized

        Catch exc As Exception

            MessageBox.Show("Task interrotto! Contatta i nostri assistenti allegando il file Log.")

            Dim sMsg As String = "Task interrotto! Contatta i nostri assistenti allegando il file Log." & _
                Chr(13) & " Form: " & Me.Name
            ActivationState.WriteLogEntry(sMsg)

            ErrorLogger.WriteError(sMsg, True)

        End Try

    End Sub

    ''' <summary>
    ''' Forms are closed only if an instance of their type is in Application.OpenForms. The "Apri
    ''' Prezziario" state is then applied either way.
    ''' </summary>
    Private Sub CloseOpenWindows(ByVal sender As Object, ByVal e As EventArgs)
        If Application.OpenForms.OfType(Of MainMenuForm)().Any() Then
            AppContext.Forms.MainMenuForm.Close()
        End If

        If Application.OpenForms.OfType(Of GridEditorForm)().Any() Then
            AppContext.Forms.GridEditorForm.Close()
        End If
        ActivationState.ApplyActivationState("Apri Prezziario")


    End Sub

    ''' <summary>
    ''' The options form is shown and then hidden, and its radio buttons are read while it is
    ''' hidden. With an empty archive table it stays loaded but hidden, and only the message
    ''' appears.
    ''' </summary>
    Private Sub ShowSelectionDialog(ByVal sender As Object, ByVal e As EventArgs)
        AppContext.Forms.SelectionOptionsForm.Show()
        AppContext.Forms.SelectionOptionsForm.Visible = False
        If GridEditorForm.ArchiveTable.Rows.Count = 0 Then
            MsgBox("Non sono presenti Righe Inserite", , "FxContabilita")
        Else

            ' If neither option is checked, _childForm keeps whatever value it already held.
            If AppContext.Forms.SelectionOptionsForm.FirstOptionRadio.Checked = True Then
                AppContext.Forms.MainMenuForm._childForm = AppContext.Forms.FirstReportForm
            ElseIf AppContext.Forms.SelectionOptionsForm.SecondOptionRadio.Checked = True Then
                AppContext.Forms.MainMenuForm._childForm = AppContext.Forms.SecondReportForm
            End If
            AppContext.Forms.SelectionDialogForm.Show(AppContext.Forms.MainMenuForm._childForm)
            Dim riga As DataRow
            ' Rows are appended to whatever the chapters list already holds, one "Capitolo:" line
            ' per archive row.
            For Each riga In GridEditorForm.ArchiveTable.Rows
                AppContext.Forms.SelectionDialogForm.ChaptersListBox.Items.Add("Capitolo: " & riga("CapCorrente") & " " & riga("DescCapitolo"))

            Next
            ' Only the chapter label and list stay visible, so the dialog opens at the
            ' chapter-selection step.
            AppContext.Forms.SelectionDialogForm.TitleLabel.Visible = False
            AppContext.Forms.SelectionDialogForm.ChaptersLabel.Visible = True
            AppContext.Forms.SelectionDialogForm.ChaptersListBox.Visible = True
            AppContext.Forms.SelectionDialogForm.ItemsLabel.Visible = False
            AppContext.Forms.SelectionDialogForm.ItemsListBox.Visible = False
            AppContext.Forms.SelectionDialogForm.QuantityLabel.Visible = False
            AppContext.Forms.SelectionDialogForm.QuantityTextBox.Visible = False
            AppContext.Forms.SelectionDialogForm.NotesLabel.Visible = False
            AppContext.Forms.SelectionDialogForm.NotesTextBox.Visible = False
            AppContext.Forms.SelectionOptionsForm.Close()
        End If


    End Sub

End Class
