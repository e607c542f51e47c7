''' <summary>
''' Summarises the archive table held by GridEditorForm and adds a closing entry to it. On load it
''' proposes the next entry number, copies optional values from Form_Varia_Como and totals the
''' impo_variato column, showing amounts as currency. AddRow writes one row at the end of the table,
''' or replaces that row when it already carries the displayed number. View and Save both call
''' AddRow first, so the table holds the current summary before the detail form opens or the macro
''' grid is written.
''' </summary>
Public Class SummaryForm

    Private Sub SummaryForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DatePicker.Value = Now
        If GridEditorForm.ArchiveTable.Rows.Count > 0 Then
            ' The next number is the last row's numero_voce plus one, so a last entry of 7 shows
            ' 8.
            CountLabel.Text = GridEditorForm.ArchiveTable.Rows(GridEditorForm.ArchiveTable.Rows.Count - 1)("numero_voce") + 1
        Else
            CountLabel.Text = 1
        End If

        ' Each source value is copied only when it is non-empty, so otherwise the box keeps its
        ' designer text.
        If Form_Varia_Como.Textostato.Text <> "" Then
            ReferenceBox.Text = Form_Varia_Como.Textostato.Text
        End If

        If Form_Varia_Como.Textrespo.Text <> "" Then
            SecondaryBox.Text = Form_Varia_Como.Textrespo.Text
        End If

        If Form_Varia_Como.TextNumer.Text <> "" Then
            FeeBox.Text = Form_Varia_Como.TextNumer.Text
        End If

        ' An empty table leaves the total at 0.
        Dim tot As Double
        For Each row In GridEditorForm.ArchiveTable.Rows
            tot += row("impo_variato")
        Next
        AmountBox.Text = tot
        If AmountBox.Text = String.Empty Then
            AmountBox.Text = 0
        End If


        If AmountBox.Text <> String.Empty Then
            ' FormatCurrency uses the current culture, so 1234.5 shows as a currency string with
            ' symbol and separators.
            AmountBox.Text = FormatCurrency(AmountBox.Text)
        End If

        If FeeBox.Text <> String.Empty Then
            FeeBox.Text = FormatCurrency(FeeBox.Text)
        End If


        If SecondaryBox.Text <> String.Empty Then
            SecondaryBox.Text = FormatCurrency(SecondaryBox.Text)
        End If

    End Sub

    Private Sub ExitButton_Click(sender As System.Object, e As System.EventArgs) Handles ExitButton.Click
        ' Exit closes without calling AddRow, so nothing is added to the table.
        ActivationState.ApplyActivationState(MainForm2.StatusText)
        Me.Close()
    End Sub

    Private Sub ViewButton_Click(sender As System.Object, e As System.EventArgs) Handles ViewButton.Click
        ' The row is added before the detail form appears, so the form sees the current summary.
        AddRow()
        DetailForm.Show()
        DetailForm.Activate()
    End Sub

    Public Sub AddRow()

        ' The new row's index equals the current row count.
        Dim cursor As Integer = GridEditorForm.ArchiveTable.Rows.Count

        If cursor > 0 Then
            ' If the last row already holds the displayed number from an earlier View or Save, it
            ' is replaced rather than duplicated. For example, label 8 and last row 8 set cursor
            ' to 7.
            If GridEditorForm.ArchiveTable.Rows(cursor - 1)("numero_voce") = CountLabel.Text Then
                GridEditorForm.ArchiveTable.Rows(cursor - 1).Delete()
                cursor = cursor - 1
            End If
        End If

        GridEditorForm.ArchiveTable.Rows.Add()
        ' CDbl reads the currency-formatted fee in the current culture, and an empty fee stores 0.
        GridEditorForm.ArchiveTable.Rows(cursor).Item("numero_voce") = CountLabel.Text
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("data_creazione") = DatePicker.Text
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("id_tipo_riga") = 0
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("codice_articolo") = 1
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("impo_variato") = CDbl(If(FeeBox.Text = String.Empty, "0", FeeBox.Text))
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("perc_incid_manodopera") = 0
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("perc_incid_attrezzatura") = 0
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("costo_messa_in_opera") = 0
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("costo_messa_in_opera_soa") = 0
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("somma_incid_perc_pondera") = 0
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("id_variazione") = 0
        GridEditorForm.ArchiveTable.Rows(cursor).Item("perc_incid_spese_gen") = 0
        '---
        GridEditorForm.ArchiveTable.Rows(cursor).Item("perne_spese_gene") = 0
        '---

        GridEditorForm.ArchiveTable.Rows(cursor).Item("perc_utile_impresa") = 0
        ' The remaining numeric columns are filled with zero, so the new row leaves none of them
        ' blank.
        GridEditorForm.ArchiveTable.Rows(cursor).Item("colonna_extra_1") = 0
        GridEditorForm.ArchiveTable.Rows(cursor).Item("colonna_extra_2") = 0
        GridEditorForm.ArchiveTable.Rows(cursor).Item("colonna_extra_3") = 0
    End Sub


    Private Sub DatePicker_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DatePicker.ValueChanged

        If GridEditorForm.ArchiveTable.Rows.Count > 0 Then
            ' Entry dates must not go backwards. An earlier date than the last row's shows a
            ' warning and resets the picker to now.
            If CDate(DatePicker.Text) < CDate(GridEditorForm.ArchiveTable.Rows(GridEditorForm.ArchiveTable.Rows.Count - 1)("data_creazione")) Then
                MsgBox("Data inferiore all'ultima riga inserita", MsgBoxStyle.OkOnly, "Attenzione")
                DatePicker.Value = Now
            End If
        End If


    End Sub

    Private Sub FeeBox_MouseLeave(sender As System.Object, e As System.EventArgs) Handles FeeBox.MouseLeave
        ' The fee is formatted again whenever the pointer leaves the box.
        If FeeBox.Text <> String.Empty Then
            FeeBox.Text = FormatCurrency(FeeBox.Text)
        End If
    End Sub

    Private Sub SaveButton_Click(sender As System.Object, e As System.EventArgs) Handles SaveButton.Click
        AddRow()
        ' With no current path and an empty macro grid, or if the dialog is cancelled, nothing is
        ' written, yet the form still enables saving and closes.
        If MainForm2.CurrentFilePath <> String.Empty Then
            ActivationState.LoadGridFromXml(MacroForm.MacroGrid, MainForm2.CurrentFilePath)
        ElseIf MacroForm.MacroGrid.Rows.Count > 0 Then
            Dim SaveAccount As New SaveFileDialog()
            SaveAccount.InitialDirectory = "C:\"
            SaveAccount.Filter = "xml files (*.xml)|*.xml|All files (*.*)|*.*"
            If SaveAccount.ShowDialog(Me) = DialogResult.OK Then

                ' Storing the chosen path means later saves skip the dialog.
                MainForm2.CurrentFilePath = SaveAccount.FileName
                ActivationState.LoadGridFromXml(MacroForm.MacroGrid, MainForm2.CurrentFilePath)

                MacroForm.TextMacro.Text = MainForm2.CurrentFilePath
            End If
        End If


        ' This flag is set whether or not a file was written.
        GridEditorForm.IsSaveEnabled = True
        ActivationState.ApplyActivationState(MainForm2.StatusText)
        Me.Close()
    End Sub
End Class
