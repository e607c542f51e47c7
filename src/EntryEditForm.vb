' Edits one entry. On load it fills its text boxes, photo and option list from shared fields of
' MainMenuForm and MainForm2. Each later edit is written straight back into those shared fields or
' into this class's shared fields, so the values outlive the form and are seen by other forms. The
' title and subtitle handlers keep _fullTitle as a combined caption. The Next button chooses a
' follow-up form from AppContext.Registry() based on which combo box is visible and on
' MainMenuForm._currentView, shows it, and hides this form instead of closing it.
Partial Public NotInheritable Class EntryEditForm

    Public Shared _fullTitle As String
    Public Shared _notesText As String
    Public Shared _selectedDate As Date
    Public Shared _statusText As String = String.Empty

    Sub New()
        InitializeComponent()
        AddPrintOptions()
    End Sub

    Private Sub EntryEditForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try

            ' The photo is loaded only when a path is stored and the file still exists; otherwise
            ' PhotoBox keeps whatever image it already had.
            If MainForm2.RecordLocation <> String.Empty Then
                If IO.File.Exists(MainForm2.RecordLocation) Then
                    ' A copy of the image is shown, so the file is not kept open.
                    Using img As Image = Image.FromFile(MainForm2.RecordLocation)
                        PhotoBox.Image = New Bitmap(img)
                    End Using
                End If
            End If
            ' Setting Text raises TextChanged when the value differs, and those handlers write the
            ' same value back into the shared field, so restoring has no net effect on the stored
            ' values.
            SummaryTextBox.Text = MainMenuForm._spareTextD
            FooterTextBox.Text = MainMenuForm._spareTextE
            HeaderTextBox.Text = MainMenuForm._spareTextF
            ' Both combo boxes start empty, which matters for the Child/Parent check in
            ' OnNextClick.
            ChildComboBox.ResetText()
            ParentComboBox.ResetText()
            PreviewLabel.Visible = False
            NotesTextBox.Text = MainForm2.RecordName
            ItemComboBox.DataSource = MainForm2.OptionTable
            ItemComboBox.ValueMember = "Data_Validita"
            ' ToShortDateString followed by CDate drops the time of day, so _selectedDate holds
            ' only the calendar date. The round trip goes through the current culture's short date
            ' format.
            _selectedDate = CDate(Me.DatePicker.Value.ToShortDateString)
            ' Title is set before Subtitle. The title handler therefore first builds _fullTitle
            ' with the old subtitle, and the assignment on the next line raises the subtitle
            ' handler, which rebuilds it with both final values.
            Me.TitleTextBox.Text = MainMenuForm._currentTitle
            If MainMenuForm._spareTextC <> String.Empty Then Me.SubtitleTextBox.Text = MainMenuForm._spareTextC Else Me.SubtitleTextBox.Text = String.Empty

            Me.SubtitleTextBox.Select()
        Catch ex As Exception
            MessageBox.Show("Errore Generico Visualizza un Msg di Errore ")
            Dim stringa As String = "Errore Generico Visualizza un Msg di Errore " + Environment.NewLine + Me.Name + Environment.NewLine + ex.ToString()
            ActivationState.WriteLogEntry(stringa)
            ErrorLogger.yw(stringa, True)
        End Try

    End Sub
    ''' <summary>
    ''' Three cases. If CategoryComboBox is visible, a category must be entered, and then the
    ''' already assigned _childForm is shown. If YearComboBox is visible, _childForm is replaced
    ''' with a registry form chosen by the year box or the Child/Parent pair and the current view.
    ''' Otherwise the existing _childForm is shown.
    ''' </summary>
    Public Sub OnNextClick(ByVal sender As Object, ByVal e As EventArgs) Handles NextButton.Click
        If Me.CategoryComboBox.Visible = True Then
            If Me.CategoryComboBox.Text = String.Empty Then
                MsgBox("Devi Selezionare il Listino Padre!", MsgBoxStyle.OkOnly, "Errore")
            Else
                AppContext.Registry().MainMenuForm()._childForm.Show()
                Me.Cursor = Cursors.WaitCursor
                Me.Visible = False
            End If

        ElseIf Me.YearComboBox.Visible = True Then


            If Me.YearComboBox.Text <> String.Empty Then

                ' View names are matched exactly, including the trailing space. If a view matches
                ' none of the branches, nothing is shown and this form stays visible.
                If MainMenuForm._currentView = "Cambia Unita' " Then
                    AppContext.Registry().MainMenuForm()._childForm = AppContext.Registry().czu()
                    AppContext.Registry().MainMenuForm()._childForm.Show()
                    Me.Cursor = Cursors.WaitCursor
                    Me.Visible = False
                ElseIf MainMenuForm._currentView = "Cambia Nome Articolo" Then

                    AppContext.Registry().MainMenuForm()._childForm = AppContext.Registry().czs()
                    AppContext.Registry().MainMenuForm()._childForm.Show()
                    Me.Cursor = Cursors.WaitCursor
                    Me.Visible = False
                ElseIf MainMenuForm._currentView = "Cambia Codice Articolo" Then

                    AppContext.Registry().MainMenuForm()._childForm = AppContext.Registry().czn()
                    AppContext.Registry().MainMenuForm()._childForm.Show()
                    Me.Cursor = Cursors.WaitCursor
                    Me.Visible = False
                ElseIf MainMenuForm._currentView = "Cambia Cateogria" Then

                    AppContext.Registry().MainMenuForm()._childForm = AppContext.Registry().czq()
                    AppContext.Registry().MainMenuForm()._childForm.Show()
                    Me.Cursor = Cursors.WaitCursor
                    Me.Visible = False
                ElseIf MainMenuForm._currentView = "Cambia i Prezzi allo 0" Then

                    AppContext.Registry().MainMenuForm()._childForm = AppContext.Registry().czv()
                    AppContext.Registry().MainMenuForm()._childForm.Show()
                    Me.Cursor = Cursors.WaitCursor
                    Me.Visible = False
                End If

            ElseIf ChildComboBox.Text <> String.Empty And Me.ParentComboBox.Text <> String.Empty Then
                If MainMenuForm._currentView = "Cambia Unita' " Then
                    AppContext.Registry().MainMenuForm()._childForm = AppContext.Registry().czt()
                    AppContext.Registry().MainMenuForm()._childForm.Show()
                    Me.Cursor = Cursors.WaitCursor
                    Me.Visible = False

                ElseIf MainMenuForm._currentView = "Cambia Nome Articolo" Then
                    AppContext.Registry().MainMenuForm()._childForm = AppContext.Registry().czr()
                    AppContext.Registry().MainMenuForm()._childForm.Show()
                    Me.Cursor = Cursors.WaitCursor
                    Me.Visible = False
                End If
            End If

        Else
            AppContext.Registry().MainMenuForm()._childForm.Show()
            Me.Cursor = Cursors.WaitCursor
            Me.Visible = False


        End If
    End Sub

    Public Sub OnBrowseClick(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton.Click

        Me.ImageFileDialog.Filter = "File Immagine(*.jpg)|*.jpg"
        ' Clearing FileName stops the dialog from suggesting the previous choice. If the dialog is
        ' cancelled, the image and the stored path stay as they were.
        Me.ImageFileDialog.FileName = String.Empty
        If (Me.ImageFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim path As String
            path = Me.ImageFileDialog.FileName
            Dim oldImage As Image = PhotoBox.Image
            Using img As Image = Image.FromFile(path)
                PhotoBox.Image = New Bitmap(img)
            End Using
            ' The old image is disposed only after PhotoBox holds the new one, so the box never
            ' shows a disposed image.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            ' Storing the path lets the next Load reopen this picture.
            MainForm2.RecordLocation = path
        End If
    End Sub

    Private Sub StatusCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StatusCheckBox.CheckedChanged
        ' Any change, checking or unchecking, sets "Stop". Nothing in this form clears it again.
        _statusText = "Stop"
    End Sub
    Private Sub TitleTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TitleTextBox.TextChanged

        ' controlla se le caselle sono diverse da vuoto

        If TitleTextBox.Text <> String.Empty And SubtitleTextBox.Text <> String.Empty Then
            ' For example, Title "A" with Subtitle "B" gives "A:B". Title "A" with an empty
            ' subtitle gives "A". An empty title with Subtitle "B" gives
            ' MainMenuForm._currentTitle followed by ":B".
            _fullTitle = Me.TitleTextBox.Text + ":" + Me.SubtitleTextBox.Text
        ElseIf Me.TitleTextBox.Text <> String.Empty Then
            ' agg il solo nome principale 

            _fullTitle = Me.TitleTextBox.Text
        Else
            _fullTitle = MainMenuForm._currentTitle + ":" + Me.SubtitleTextBox.Text
        End If
        ' Load fills the title from _currentTitle, not from _spareTextB, so this copy is not what
        ' restores the title box.
        MainMenuForm._spareTextB = Me.TitleTextBox.Text
    End Sub
    ''' <summary>
    ''' Uses the same rules as the title handler, so editing either box gives the same _fullTitle.
    ''' </summary>
    Private Sub SubtitleTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SubtitleTextBox.TextChanged
        If Me.TitleTextBox.Text <> String.Empty And Me.SubtitleTextBox.Text <> String.Empty Then
            _fullTitle = TitleTextBox.Text + ":" + SubtitleTextBox.Text
        ElseIf TitleTextBox.Text <> String.Empty Then
            _fullTitle = TitleTextBox.Text
        Else
            _fullTitle = MainMenuForm._currentTitle + ":" + SubtitleTextBox.Text
        End If
        ' Load reads this value back into the subtitle box, so the subtitle persists across
        ' openings.
        MainMenuForm._spareTextC = Me.SubtitleTextBox.Text
    End Sub
    Private Sub SummaryTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SummaryTextBox.TextChanged
        MainMenuForm._spareTextD = Me.SummaryTextBox.Text
    End Sub
    Private Sub FooterTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FooterTextBox.TextChanged
        MainMenuForm._spareTextE = Me.FooterTextBox.Text
    End Sub
    Private Sub HeaderTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HeaderTextBox.TextChanged
        MainMenuForm._spareTextF = Me.HeaderTextBox.Text
    End Sub
    Private Sub NotesTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NotesTextBox.TextChanged
        _notesText = Me.NotesTextBox.Text
    End Sub

    Private Sub DatePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DatePicker.ValueChanged
        _selectedDate = CDate(Me.DatePicker.Value.ToShortDateString)
    End Sub

    Private Sub ItemComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ItemComboBox.SelectedIndexChanged

        For Each row As DataRow In MainForm2.OptionTable.Rows

            ' The loop does not stop on a match, so if several rows share the same Data_Validita,
            ' the Descrizione of the last one wins.
            If row("Data_Validita") = ItemComboBox.Text Then
                NotesTextBox.Text = row("Descrizione")
            End If

        Next


    End Sub
    Private Sub YearComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles YearComboBox.SelectedIndexChanged

        ' Takes the text before the first "-", then the part after its first ".". For example,
        ' "X.42-Widget" gives "X.42", then "42", then 42. Text without a "." or with a non-numeric
        ' part throws here.
        Dim code As Integer = YearComboBox.Text.Split("-"c)(0).Split("."c)(1)
        For Each art As Object In GridEditorForm.MainTable.Rows
            ' The comparison is late bound against Cod_Art. Only the first matching row is shown,
            ' because of Exit Sub. If nothing matches, the preview labels keep their previous
            ' state.
            If art("Cod_Art") = code Then
                PreviewLabel.Visible = True
                RenameLabel.Visible = True
                PreviewLabel.Text = art("Nome_Art")

                Exit Sub

            End If
        Next
    End Sub
End Class
