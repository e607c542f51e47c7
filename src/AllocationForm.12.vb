' Copies the quantity rows of DataGridView1 into GridEditorForm.MainTable, under the
' classification in ClasseCombo and the date in DateTimePicker1, and then writes Form1.CostsTable
' to a file. ExportRows first checks the chosen date against the classification blocks already in
' MainTable. If the last block has the same classification, it removes that block, then appends
' the new rows and exports. Any exception ends in a message box and two log writes. The other
' handlers are small: they toggle the FormatoFile menu items by row count, send the Delete key to
' AllocatePercentages and clear _isLoading once the form is shown.
Partial Public NotInheritable Class AllocationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MainTable and the file are touched only when both date checks pass. RefreshRequested is
    ''' cleared in either case, but not when an exception is raised.
    ''' </summary>
    Public Sub ExportRows()
        Try
            Dim DicClassificazione As New Dictionary(Of String, Integer)
            ' Nothing assigned to an Integer is 0, so the first row starts a new dictionary entry
            ' unless its Classificazione is 0.
            Dim PrimoIndiceClassificazione As Integer = Nothing
            Dim TotRow As Integer
            Dim NewRow As Integer
            Dim ok As Boolean = True
            Dim DesRichiamo As String
            Dim SuppliRagg As String
            Dim TipoUsoRagg As String
            Dim DesMod As String

            If GridEditorForm.MainTable.Rows.Count > 0 Then
                ' Each run of consecutive rows with the same Classificazione adds one entry, keyed
                ' by the Data_Uso text of the run's first row. If two runs start on the same date,
                ' Add throws and control goes to the Catch block.
                For Each row In GridEditorForm.MainTable.Rows
                    If row("Classificazione") <> PrimoIndiceClassificazione Then
                        DicClassificazione.Add(row("Data_Uso").ToString, row("Classificazione"))
                        PrimoIndiceClassificazione = row("Classificazione")
                    End If
                Next

                ' Keys are compared as text, so a match needs Data_Uso and the picker date to
                ' format to the same string.
                If DicClassificazione.ContainsKey(DateTimePicker1.Value.Date.ToString) Then

                    If DicClassificazione.Item(DateTimePicker1.Value.Date.ToString) <> ClasseCombo.Text Then
                        MsgBox("Data gia assegnata codice " & DicClassificazione.Item(DateTimePicker1.Value.Date.ToString), , "Mensile")
                        ok = False
                    End If
                End If
                ' The save is also refused when a different classification already starts on a
                ' later date. For example, a block dated the 20th blocks a new classification
                ' entered for the 10th.
                For Each Chiave As String In DicClassificazione.Keys
                    If DicClassificazione.Item(Chiave) <> ClasseCombo.Text Then
                        If CDate(Chiave) > DateTimePicker1.Value.Date Then
                            MsgBox("Data Precedente mensile gia presente", , "Mensile")
                            ok = False
                        End If
                    End If
                Next
            End If
            If ok Then
                ' OldTotRow starts at the row count, so the delete loop below removes nothing
                ' unless the last row carries the selected classification.
                Dim OldTotRow As Integer = GridEditorForm.MainTable.Rows.Count
                TotRow = GridEditorForm.MainTable.Rows.Count

                If TotRow > 0 Then
                    ' OldTotRow becomes the index of the first row with that classification, which
                    ' is the start of the block that is replaced.
                    If GridEditorForm.MainTable.Rows(TotRow - 1)("Classificazione") = ClasseCombo.Text Then
                        For n As Integer = 0 To GridEditorForm.MainTable.Rows.Count - 1
                            If GridEditorForm.MainTable.Rows(n)("Classificazione") = ClasseCombo.Text Then
                                OldTotRow = n
                                Exit For
                            End If
                        Next
                    End If


                    ' Decrementing OldRow cancels the Next step, so the same index is deleted each
                    ' pass, and the shrinking TotRow ends the loop. With 10 rows and the block
                    ' starting at 6, index 6 is deleted four times while TotRow goes from 10 to 6.
                    For OldRow As Integer = OldTotRow To TotRow
                        If TotRow = OldRow Then Exit For
                        GridEditorForm.MainTable.Rows(OldRow).Delete()
                        TotRow -= 1
                        OldRow -= 1
                    Next
                End If
                ' NewRow is the index of the next row that Rows.Add creates, and it advances once
                ' per copied grid row.
                NewRow = GridEditorForm.MainTable.Rows.Count


                For c = 0 To DataGridView1.Rows.Count - 1
                    ' Only grid rows of type "M" with a quantity that is present and nonzero are
                    ' copied.
                    If Convert.ToString(DataGridView1.Rows(c).Cells("Tipo").Value) = "M" Then
                        If Not DataGridView1.Rows(c).Cells("QT_I").Value Is Nothing AndAlso DataGridView1.Rows(c).Cells("QT_I").Value <> 0 Then
                            GridEditorForm.MainTable.Rows.Add()
                            GridEditorForm.MainTable.Rows(NewRow).Item("Classificazione") = ClasseCombo.Text
                            ' The stored date is parsed from the picker's Text, not taken from its
                            ' Value.
                            GridEditorForm.MainTable.Rows(NewRow).Item("Data_Uso") = CDate(DateTimePicker1.Text)
                            GridEditorForm.MainTable.Rows(NewRow).Item("Codice Risorsa") = DataGridView1.Rows(c).Cells("Codice Risorsa").Value
                            GridEditorForm.MainTable.Rows(NewRow).Item("Descrizione") = DataGridView1.Rows(c).Cells("Descrizione").Value
                            GridEditorForm.MainTable.Rows(NewRow).Item("Um") = DataGridView1.Rows(c).Cells("UM").Value
                            GridEditorForm.MainTable.Rows(NewRow).Item("Note") = DataGridView1.Rows(c).Cells("Note").Value
                            ' A missing PR_I defaults to 1.
                            If DataGridView1.Rows(c).Cells("PR_I").Value Is Nothing Then
                                GridEditorForm.MainTable.Rows(NewRow).Item("PR_I") = 1
                            Else
                                GridEditorForm.MainTable.Rows(NewRow).Item("PR_I") = DataGridView1.Rows(c).Cells("PR_I").Value
                            End If
                            ' An empty C1, C2, C3 or C4 cell becomes 1, which is held in a String
                            ' variable, so "1" is what gets stored.
                            If Convert.ToString(DataGridView1.Rows(c).Cells("C1").Value) = String.Empty Then
                                DesRichiamo = 1
                            Else
                                DesRichiamo = DataGridView1.Rows(c).Cells("C1").Value
                            End If
                            GridEditorForm.MainTable.Rows(NewRow).Item("C1") = DesRichiamo

                            If Convert.ToString(DataGridView1.Rows(c).Cells("C2").Value) = String.Empty Then
                                SuppliRagg = 1
                            Else
                                SuppliRagg = DataGridView1.Rows(c).Cells("C2").Value
                            End If

                            GridEditorForm.MainTable.Rows(NewRow).Item("C2") = SuppliRagg

                            If Convert.ToString(DataGridView1.Rows(c).Cells("C3").Value) = String.Empty Then
                                TipoUsoRagg = 1
                            Else
                                TipoUsoRagg = DataGridView1.Rows(c).Cells("C3").Value
                            End If

                            GridEditorForm.MainTable.Rows(NewRow).Item("C3") = TipoUsoRagg

                            If Convert.ToString(DataGridView1.Rows(c).Cells("C4").Value) = String.Empty Then
                                DesMod = 1
                            Else
                                DesMod = DataGridView1.Rows(c).Cells("C4").Value
                            End If
                            ' The percent conversion runs only when Modificatore is not "S" and is
                            ' either missing or non-empty, and C4 contains "%". In that case C4
                            ' and QT_I have the sign removed and become Double, for example "10 %"
                            ' becomes 10. An empty Modificatore string, or "S", copies both values
                            ' unchanged.
                            If Convert.ToString(DataGridView1.Rows(c).Cells("Modificatore").Value) <> "S" Then
                                If DataGridView1.Rows(c).Cells("Modificatore").Value Is Nothing OrElse DataGridView1.Rows(c).Cells("Modificatore").Value.ToString <> String.Empty Then
                                    If DesMod.Contains("%") Then
                                        GridEditorForm.MainTable.Rows(NewRow).Item("C4") = CDbl(Trim(Replace(DesMod, "%", String.Empty)))
                                        GridEditorForm.MainTable.Rows(NewRow).Item("QT_I") = CDbl(Trim(Replace(DataGridView1.Rows(c).Cells("QT_I").Value, "%", String.Empty)))
                                    Else
                                        GridEditorForm.MainTable.Rows(NewRow).Item("C4") = DesMod
                                        GridEditorForm.MainTable.Rows(NewRow).Item("QT_I") = DataGridView1.Rows(c).Cells("QT_I").Value
                                    End If
                                Else
                                    GridEditorForm.MainTable.Rows(NewRow).Item("C4") = DesMod
                                    GridEditorForm.MainTable.Rows(NewRow).Item("QT_I") = DataGridView1.Rows(c).Cells("QT_I").Value
                                End If
                            Else
                                GridEditorForm.MainTable.Rows(NewRow).Item("C4") = DesMod
                                GridEditorForm.MainTable.Rows(NewRow).Item("QT_I") = DataGridView1.Rows(c).Cells("QT_I").Value
                            End If
                            NewRow += 1
                        End If
                    End If
                Next
                ' With no current path, a save dialog is offered, and only if CostsTable has rows.
                ' When a path already exists, the table is written to it without asking.
                If MainForm2.CurrentFilePath = String.Empty Then
                    If Form1.CostsTable.Rows.Count > 0 Then
                        Dim save As New SaveFileDialog()
                        save.InitialDirectory = "C:\"
                        save.Filter = "Sheet excel (*.xls)|*.xls"

                        ' If the dialog is cancelled, CurrentFilePath stays empty, so the next
                        ' call asks again.
                        If save.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                            MainForm2.CurrentFilePath = save.FileName
                            ActivationState.ExportToXml(Form1.CostsTable, MainForm2.CurrentFilePath)
                            ' The menu item shows the chosen path, so the user can see which file
                            ' later calls overwrite.
                            Form1.MaestroCostiToolStripMenuItem1.Text = MainForm2.CurrentFilePath
                        End If
                    End If
                Else
                    ActivationState.ExportToXml(Form1.CostsTable, MainForm2.CurrentFilePath)
                End If
            End If
            MainForm2.RefreshRequested = False

        Catch ex As Exception
            ' Every failure gets the same message, with the form name and exception detail added to the log.
            MessageBox.Show("Si è verificato un Errore")
            Dim descrizioneErrore As String = "Si è verificato un Errore" & " PrezzoMconsumoCambioDate" & vbCrLf & Me.Name & vbCrLf & ex.ToString
            ' The same text is written both by ActivationState and by ErrorLogger.
            ActivationState.WriteLogEntry(descrizioneErrore)
            ErrorLogger.LogError(descrizioneErrore, True)
        End Try

    End Sub

    Private Sub UpdateToolItems(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' A grid with one row or none leaves every FormatoFile item disabled.
        If DataGridView1.Rows.Count > 1 Then
            For i = 0 To FormatoFile.Items.Count - 1
                FormatoFile.Items(i).Enabled = True
            Next
        Else
            For i = 0 To FormatoFile.Items.Count - 1
                FormatoFile.Items(i).Enabled = False
            Next
        End If
    End Sub


    Private Sub HandleGridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataEstrattiConto.KeyDown
        ' The whole row of the current cell is selected first, so the SelectedRows check below
        ' holds whenever a cell is current.
        If DataGridView1.CurrentCell Is Nothing = False Then
            DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Selected = True
        End If

        If DataGridView1.SelectedRows.Count > 0 Then
            If e.KeyCode = Keys.Delete Then
                ' Delete is routed to AllocatePercentages with the sender passed through and no
                ' event arguments.
                AllocatePercentages(sender, Nothing)
            End If

            If e.KeyCode = Keys.Enter Then
                Dim col As Integer = DataGridView1.CurrentCell.ColumnIndex
                Dim col2 As Integer = DataGridView1.CurrentCell.ColumnIndex

            End If
        End If
    End Sub


    Private Sub OnRefreshFinished(sender As Object, e As EventArgs) Handles Me.Shown
        ' _isLoading stays set until the form is first displayed.
        _isLoading = False
    End Sub
End Class
