' Edits one record of MainForm2.MainTable, keyed by its "NomePrezziario" column, along with an
' image path kept in MainForm2.RecordLocation. On load, if DetailTable has rows, the fields are
' filled from its first row under the name "(modello)" and stored at once through SavePage; the
' combo box is then bound to MainTable. Picking an entry in the combo box copies that row back
' into the fields. SavePage is the one place here that writes the fields into MainTable, and both
' the save and back buttons call it before exporting or leaving.
Imports System.IO
Imports System.Configuration

Public Class PageEditorForm

    Private Sub PageEditorForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ' The "(modello)" row is saved into MainTable before the combo box is bound, so it
            ' already appears among the choices.
            If MainForm2.DetailTable.Rows.Count > 0 Then
                NameTextBox.Text = "(modello)"
                NotesTextBox.Text = MainForm2.DetailTable.Rows(0)("Intestazione")
                RemarksTextBox.Text = MainForm2.DetailTable.Rows(0)("Osservazioni")
                DetailsTextBox.Text = MainForm2.DetailTable.Rows(0)("Sigla")
                ReferenceTextBox.Text = MainForm2.DetailTable.Rows(0)("Piede")
                SummaryTextBox.Text = MainForm2.DetailTable.Rows(0)("note")
                SavePage()

            End If

            PageComboBox.DataSource = MainForm2.MainTable
            PageComboBox.ValueMember = "NomePrezziario"

            ' An empty path falls back to a file under the startup folder, named by the
            ' appSettings key "logoaziendaleplaceholder".
            If MainForm2.RecordLocation = String.Empty Then
                MainForm2.RecordLocation = IO.Path.Combine(Application.StartupPath, ConfigurationManager.AppSettings("logoaziendaleplaceholder"))
            End If

            ' A missing file leaves the picture empty instead of raising.
            ' A copy of the image is shown, so the file is not kept open.
            If File.Exists(MainForm2.RecordLocation) Then
                Using img As Image = Image.FromFile(MainForm2.RecordLocation)
                    ImagePictureBox.Image = New Bitmap(img)
                End Using
            End If

        Catch ex As Exception
            MessageBox.Show("Errore nella finestra impostazione coordinate")
            ' The logged text adds the form's Name after the message the user sees, and it is
            ' written to both logs.
            Dim msg = "Errore nella finestra impostazione coordinate" & "" & Name

            ActivationState.WriteLogEntry(msg)
            ErrorLogger.RegistraErrore(msg, True)
        End Try
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        SavePage()
        ' With a known path, the export goes straight to that file. Otherwise a dialog is offered
        ' only when CoordinatesTable has rows, and the chosen path is remembered and shown on
        ' FinestraPrincipale.
        If MainForm2.CurrentFilePath <> String.Empty Then

            ActivationState.ExportToXml(FinestraPrincipale.CoordinatesTable, MainForm2.CurrentFilePath)
        Else
            If FinestraPrincipale.CoordinatesTable.Rows.Count > 0 Then
                Dim saveFileDialog1 As New SaveFileDialog()
                saveFileDialog1.InitialDirectory = ""
                saveFileDialog1.Filter = "File Excel(*.xlsx)|*.xlsx"
                If saveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    MainForm2.CurrentFilePath = saveFileDialog1.FileName
                    ActivationState.ExportToXml(FinestraPrincipale.CoordinatesTable, MainForm2.CurrentFilePath)
                    FinestraPrincipale.TextBoxPathExcel.Text = MainForm2.CurrentFilePath
                End If
            End If
        End If

        ' The form closes even when the dialog is cancelled or no export happens.
        Me.Close()

    End Sub

    Private Sub PageComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PageComboBox.SelectedIndexChanged


        ' Every row is checked with no early exit, so if several rows share a name, the last
        ' match's values are the ones left in the fields.
        For Each riga In MainForm2.MainTable.Rows
            If PageComboBox.Text = riga("NomePrezziario") Then
                NameTextBox.Text = riga("NomePrezziario")
                DatePicker.Value = riga("DataPrezziario")
                SourceTextBox.Text = riga("Descr")
                AuthorTextBox.Text = riga("DTracc")
                TitleTextBox.Text = riga("Disegno")
                SummaryTextBox.Text = riga("DescLav")
                NotesTextBox.Text = riga("Note")
                RemarksTextBox.Text = riga("Osservazioni")
                ' The last two columns are read by position, in SavePage's order.
                DetailsTextBox.Text = riga(8)
                ReferenceTextBox.Text = riga(9)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Saving first keeps the edits in MainTable; the form is only hidden, so it can be shown again
    ''' with its state intact.
    ''' </summary>
    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
        SavePage()
        StartForm.Show()
        StartForm.Activate()
        Me.Visible = False
    End Sub

    Private Sub BrowseImageButton_Click(sender As Object, e As EventArgs) Handles BrowseImageButton.Click
        ImageFileDialog.Filter = "Immagini|*.bmp;*.gif;*.png;*.jpg|Tutti i file|*.*"
        ImageFileDialog.FileName = String.Empty

        If ImageFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim path As String = ImageFileDialog.FileName
            ' The previous image is disposed only after the new copy is in place. If FromFile
            ' throws, the old image and RecordLocation stay unchanged.
            Dim oldImage As Image = Me.ImagePictureBox.Image
            Using img As Image = System.Drawing.Image.FromFile(path)
                Me.ImagePictureBox.Image = New Bitmap(img)
            End Using
            If oldImage IsNot Nothing Then oldImage.Dispose()
            MainForm2.RecordLocation = path
        End If
    End Sub

    ''' <summary>
    ''' Matches NameTextBox against every NomePrezziario and either overwrites or appends. For
    ''' example, with rows "A" and "B" and the name "B", ind ends as 1 and row 1 is overwritten;
    ''' with "C", ind stays -1 and a new row is added.
    ''' </summary>
    Public Function SavePage()

        PageComboBox.SelectedValue = False

        Dim pcCodRegione = NameTextBox.Text
        Dim pnDataPrezziario = DatePicker.Value
        Dim pcdescr = SourceTextBox.Text
        Dim pcDTracc = AuthorTextBox.Text
        Dim pcDisegno = TitleTextBox.Text
        Dim pcDescLav = SummaryTextBox.Text
        Dim pcNote = NotesTextBox.Text
        Dim pcElaborati = RemarksTextBox.Text
        Dim pcPreparatore = DetailsTextBox.Text
        Dim pcCliente = ReferenceTextBox.Text

        Dim ind As Integer = -1
        ' numriga tracks each row's position, because the For Each variable itself is not used. A
        ' later match replaces an earlier one.
        Dim numriga As Integer = 0
        For Each riga In MainForm2.MainTable.Rows
            If NameTextBox.Text = MainForm2.MainTable.Rows(numriga)("NomePrezziario") Then
                ind = numriga
            End If
            numriga += 1

        Next

        If ind = -1 Then

            ' Values are passed in MainTable's column order, so columns 8 and 9 receive the
            ' details and reference fields that the combo box handler reads back by position.
            MainForm2.MainTable.Rows.Add(NameTextBox.Text, DatePicker.Value, SourceTextBox.Text, AuthorTextBox.Text,
                          TitleTextBox.Text, SummaryTextBox.Text, NotesTextBox.Text, RemarksTextBox.Text,
                          DetailsTextBox.Text, ReferenceTextBox.Text)
        Else
            ' Renaming is impossible here: the name is both the match key and the first value
            ' written.
            MainForm2.MainTable.Rows(ind)("NomePrezziario") = pcCodRegione
            MainForm2.MainTable.Rows(ind)("DataPrezziario") = pnDataPrezziario
            MainForm2.MainTable.Rows(ind)("Descr") = pcdescr
            MainForm2.MainTable.Rows(ind)("DTracc") = pcDTracc
            MainForm2.MainTable.Rows(ind)("Disegno") = pcDisegno
            MainForm2.MainTable.Rows(ind)("DescLav") = pcDescLav
            MainForm2.MainTable.Rows(ind)("Note") = pcNote
            MainForm2.MainTable.Rows(ind)("Osservazioni") = pcElaborati
            MainForm2.MainTable.Rows(ind)(8) = pcPreparatore
            MainForm2.MainTable.Rows(ind)(9) = pcCliente

        End If

    End Function


End Class
