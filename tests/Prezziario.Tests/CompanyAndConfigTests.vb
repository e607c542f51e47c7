Imports System.Reflection
Imports System.Drawing
Imports System.Xml
Imports Prezziario

' The main window's company data, project configuration, analysis entry, items list, header pages,
' About, licence, update and wait screen, each run behind the licence check by the name its opener
' uses.
Public Class CompanyAndConfigTests

    ''' <summary>
    ''' Returns a path in the temp folder after deleting any leftover file, so each test starts
    ''' without that file.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), name)
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Return file
    End Function

    ' The company screen as the main window opens it, with its company file at the given path.
    Private Shared Function OpenCompanyData(file As String, boxes As MessageBoxes) As Prezziario.MainForm
        ' The company file path goes into the settings before the main window's handler opens the
        ' screen. The handler is called directly with no sender, and the shared MainForm it opened
        ' is returned.
        AppContext.Registry().Settings().CompanyFilePath = file
        AppContext.Forms.MainForm2.ShowCompanyData(Nothing, EventArgs.Empty)
        Return AppContext.Forms.MainForm
    End Function

    Private Shared Sub FillCompany(f As Prezziario.MainForm, province As String, cap As String)
        ' Fills every box with valid values except province and postcode, which each test chooses.
        f.IsBox.Text = "Edil Rossi"
        f.OnBox.Text = province
        f.OrBox.Text = cap
        f.AddBox.Text = "Milano"
        f.AndBox.Text = "Italia"
        f.DdzBox.Text = "02 123"
        f.DeaBox.Text = "02 456"
        f.DebBox.Text = "info@rossi.it"
        f.DecBox.Text = "www.rossi.it"
        f.DefBox.Text = "IT01234567890"
    End Sub

    <Fact>
    Public Sub CompanySaveWritesAFileItsLoadReadsBackAndTheRegistrationIsRefused()
        Dim file As String = TempFile("prezziario_company.xml")
        Try
            Using boxes As New MessageBoxes()
                Dim f As Prezziario.MainForm = OpenCompanyData(file, boxes)
                ' An empty postcode takes the valid province, upper-cased.
                FillCompany(f, "mi", "")
                ' A name with a single quote replaces the one from FillCompany, to test the round
                ' trip through the file.
                f.IsBox.Text = "Edil D'Angelo"
                f.NoOption.Checked = True
                f.SaveButton.PerformClick()
                ' The registration is refused, but the form stays open. The reload below shows the
                ' file was still written.
                Assert.Contains("Account rifiutato", boxes.Texts)
                Assert.True(f.Visible)
                f.Close()

                ' Reopening with the same path loads the file just saved.
                Dim again As Prezziario.MainForm = OpenCompanyData(file, boxes)
                ' A single quote comes back as typed.
                Assert.Equal("Edil D'Angelo", again.IsBox.Text)
                Assert.Equal("MI", again.OnBox.Text)
                ' The empty postcode was saved as the upper-cased province.
                Assert.Equal("MI", again.OrBox.Text)
                Assert.Equal("www.rossi.it", again.DecBox.Text)
                Assert.Equal("info@rossi.it", again.DebBox.Text)
                Assert.True(again.NoOption.Checked)
                ' No "file not found" message means the load found the saved file.
                Assert.DoesNotContain("Errore: File non trovato.", boxes.Texts)
                again.Close()
            End Using
        Finally
            ' The Finally closes the form and clears the path, so no other test reads this file.
            AppContext.Forms.MainForm.Close()
            AppContext.Registry().Settings().CompanyFilePath = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub CompanySaveRefusesABadProvinceOrPostcodeOrAnEmptyBoxAndWritesNothing()
        Dim file As String = TempFile("prezziario_company_bad.xml")
        Try
            Using boxes As New MessageBoxes()
                Dim f As Prezziario.MainForm = OpenCompanyData(file, boxes)
                ' Each bad save raises its own message: an unknown province, then a four-digit
                ' postcode.
                FillCompany(f, "XX", "20100")
                f.SaveButton.PerformClick()
                Assert.Contains("Errore: Il codice della Provincia non è Valido", boxes.Texts)
                FillCompany(f, "MI", "2010")
                f.SaveButton.PerformClick()
                Assert.Contains("Errore: Il codice del CAP non è Valido", boxes.Texts)
                ' With province and postcode both empty, the check that fails asks for the city.
                FillCompany(f, "", "")
                f.SaveButton.PerformClick()
                Assert.Contains("Inserisci la città", boxes.Texts)
                FillCompany(f, "MI", "20100")
                ' With everything else valid, a single empty box is enough to refuse the save.
                f.DefBox.Text = ""
                f.SaveButton.PerformClick()
                Assert.Contains("Uno o più campi risultano vuoti", boxes.Texts)
                ' None of the refused saves created the file.
                Assert.False(IO.File.Exists(file))
                f.Close()
            End Using
        Finally
            AppContext.Forms.MainForm.Close()
            AppContext.Registry().Settings().CompanyFilePath = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub CompanyLoadWithoutAFilePrefillsFromTheCompanyProfile()
        Try
            ' The profile form's fields are set before the screen opens. With no company file, the
            ' screen copies the name into IsBox and this field into DecBox, and leaves the
            ' province empty.
            AppContext.Registry().CompanyProfileForm().SCaziendaRagSoc.Text = "Bianchi Srl"
            AppContext.Registry().CompanyProfileForm().ScBanca1.Text = "www.bianchi.it"
            Using boxes As New MessageBoxes()
                Dim f As Prezziario.MainForm = OpenCompanyData(TempFile("prezziario_company_none.xml"), boxes)
                Assert.Equal("Bianchi Srl", f.IsBox.Text)
                Assert.Equal("www.bianchi.it", f.DecBox.Text)
                Assert.Equal("", f.OnBox.Text)
                f.Close()
            End Using
        Finally
            ' The profile form is closed too, so the next test starts with a new one.
            AppContext.Registry().CompanyProfileForm().Close()
            AppContext.Forms.MainForm.Close()
            AppContext.Registry().Settings().CompanyFilePath = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub ProjectConfigurationRefusesADataFileWithoutTheLicenceKey()
        Dim dataFile As String = TempFile("prezziario_data.dat")
        ' The data file gets some text content so it exists on disk.
        IO.File.WriteAllText(dataFile, "c2VjcmV0")
        Using boxes As New MessageBoxes()
            Dim f As EntryEditorForm2 = AppContext.Forms().EditorForm()
            f.Show()
            ' Its Load stops at the default logo, read from a hidden setting.
            Assert.Contains(StringDecoder.Decode(-413559777), boxes.Texts)
            f.PathDisplayBox.Text = "Prezzario 2024"
            ' Choosing the data file clears both path boxes and adds no types.
            f.HiddenPathBox.Text = dataFile
            Assert.Equal("", f.HiddenPathBox.Text)
            Assert.Equal("", f.PathDisplayBox.Text)
            Assert.Empty(f.TypeComboBox.Items)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ProjectConfigurationSaveAsksForTheDataFileTypeAndSubtypeFirst()
        Using boxes As New MessageBoxes()
            Dim f As EntryEditorForm2 = AppContext.Forms().EditorForm()
            f.Show()
            f.SaveButton.PerformClick()
            ' Save checks in a fixed order: data file, then type, then subtype. Each click stops
            ' at the first gap with one message, and the form stays open.
            Assert.Contains(StringDecoder.Decode(-413559766), boxes.Texts)
            f.PathDisplayBox.Text = "Prezzario 2024"
            f.SaveButton.PerformClick()
            Assert.Contains(StringDecoder.Decode(-413559688), boxes.Texts)
            f.TypeComboBox.Text = "Regione"
            f.SaveButton.PerformClick()
            Assert.Contains(StringDecoder.Decode(-413558899), boxes.Texts)
            Assert.True(f.Visible)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ProjectConfigurationCancelAtStartupEndsTheStart()
        Dim status As String = MainForm2.StatusText
        Try
            Using boxes As New MessageBoxes()
                Dim f As EntryEditorForm2 = AppContext.Forms().EditorForm()
                f.Show()
                ' The status text is set to the startup state before Browse. In that state Browse
                ' marks the dialog as cancelled and disposes the form. The Finally restores both
                ' shared values.
                MainForm2.StatusText = StringDecoder.Decode(-413558976)
                f.BrowseButton.PerformClick()
                Assert.True(MainForm2.DialogCancelled)
                Assert.True(f.IsDisposed)
            End Using
        Finally
            MainForm2.StatusText = status
            MainForm2.DialogCancelled = False
        End Try
    End Sub

    <Fact>
    Public Sub AnalysisEntryStartsAtOneAndTakesTheVariationData()
        ' The variation form's fields are what SummaryForm's Load reads. The 150 shows in FeeBox
        ' as currency.
        AppContext.Forms.Form_Varia_Como.Textostato.Text = "Variante 1"
        AppContext.Forms.Form_Varia_Como.TextNumer.Text = "150"
        Try
            Dim f As SummaryForm = AppContext.Forms.SummaryForm
            f.Show()
            Assert.Equal("1", f.CountLabel.Text)
            Assert.Equal("Variante 1", f.ReferenceBox.Text)
            Assert.Equal(FormatCurrency(150), f.FeeBox.Text)
            Assert.Equal(FormatCurrency(0), f.AmountBox.Text)
            f.Close()
        Finally
            AppContext.Forms.Form_Varia_Como.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AnalysisEntryWithoutAVariationAmountSavesTheRowWithAmountZero()
        Dim archive As DataTable = GridEditorForm.ArchiveTable
        GridEditorForm.ArchiveTable = New DataTable()
        ' The archive columns are added by name only, so each holds plain values. The saved table
        ' is restored in the Finally.
        For Each name As String In {"numero_voce", "data_creazione", "id_tipo_riga", "codice_articolo", "impo_variato", "perc_incid_manodopera", "perc_incid_attrezzatura", "costo_messa_in_opera", "costo_messa_in_opera_soa", "somma_incid_perc_pondera", "id_variazione", "perc_incid_spese_gen", "perne_spese_gene", "perc_utile_impresa", "colonna_extra_1", "colonna_extra_2", "colonna_extra_3"}
            GridEditorForm.ArchiveTable.Columns.Add(name)
        Next
        ' The variation has no amount, so the fee box stays empty.
        AppContext.Forms.Form_Varia_Como.TextNumer.Text = ""
        Dim f As SummaryForm = AppContext.Forms.SummaryForm
        Try
            f.Show()
            Assert.Equal("", f.FeeBox.Text)
            ' View writes one row into the archive. With an empty fee, impo_variato is 0 and
            ' colonna_extra_3 is "0". The detail form that View opens is closed in the Finally.
            f.ViewButton.PerformClick()
            Dim row As DataRow = Assert.Single(GridEditorForm.ArchiveTable.Rows.Cast(Of DataRow))
            Assert.Equal(0.0, CDbl(row("impo_variato")))
            Assert.Equal("0", row("colonna_extra_3"))
        Finally
            f.Close()
            AppContext.Forms.DetailForm.Close()
            AppContext.Forms.Form_Varia_Como.Close()
            GridEditorForm.ArchiveTable = archive
        End Try
    End Sub

    ' The items table as the start builds it.
    Private Shared Sub BuildOptionTable(file As String)
        ' The two columns take their names from StringDecoder. The comment below this test
        ' explains why that matters for the write.
        MainForm2.OptionTable = New DataTable()
        MainForm2.OptionTable.Columns.Add(StringDecoder.Decode(-413578414), GetType(String))
        MainForm2.OptionTable.Columns.Add(StringDecoder.Decode(-413594343), GetType(String))
        MainForm2.ItemsConfigPath = file
    End Sub

    <Fact>
    Public Sub ItemsListDeleteOfAnUnknownCodeSaysSoAndRewritesTheFile()
        Dim file As String = TempFile("prezziario_items.xml")
        BuildOptionTable(file)
        Try
            Using boxes As New MessageBoxes()
                Dim f As EntryEditorForm = AppContext.Forms.SecondaryForm
                f.Show()
                f.TitleTextBox.Text = "A1"
                ' Deleting a code the empty table lacks raises "not found" and no success message.
                ' The file is still rewritten with an empty root, and the form closes.
                f.DeleteButton.PerformClick()
                Assert.Contains("Elemento non trovato", boxes.Texts)
                Assert.DoesNotContain("Record cancellato correttamente", boxes.Texts)
                Dim doc As New XmlDocument()
                doc.Load(file)
                Assert.Equal("root", doc.DocumentElement.Name)
                Assert.Empty(doc.SelectNodes("/root/dato"))
                Assert.True(f.IsDisposed)
            End Using
        Finally
            MainForm2.OptionTable = New DataTable()
            MainForm2.ItemsConfigPath = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub ItemsListSaveAddsTheCodeToTheMainWindowTableOrAsksForBoth()
        BuildOptionTable(TempFile("prezziario_items_add.xml"))
        Try
            Using boxes As New MessageBoxes()
                Dim f As EntryEditorForm = AppContext.Forms.SecondaryForm
                f.Show()
                f.TitleTextBox.Text = "A1"
                ' With only the title typed, Save asks for both values. Once the content is typed,
                ' it adds the row {A1, Scavo}.
                f.SaveButton.PerformClick()
                Assert.Contains("Inserire tutti i dati della v.elemental", boxes.Texts)
                f.ContentTextBox.Text = "Scavo"
                f.SaveButton.PerformClick()
                Dim row As DataRow = Assert.Single(MainForm2.OptionTable.Rows.Cast(Of DataRow))
                Assert.Equal({"A1", "Scavo"}, row.ItemArray)
                ' The file is written from the plain column names, which the table built under
                ' hidden names lacks here: the write fails, the form says so and stays open.
                Assert.Equal(2, boxes.Texts.Count)
                Assert.False(f.IsDisposed)
                f.Close()
            End Using
        Finally
            MainForm2.OptionTable = New DataTable()
            MainForm2.ItemsConfigPath = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub HeaderPagesSaveAddsThePageAndBackShowsTheStart()
        ' MainTable is rebuilt with ten columns: a text column, a date column, then eight text
        ' columns. row(9) is therefore the last one.
        MainForm2.MainTable = New DataTable()
        MainForm2.MainTable.Columns.Add(StringDecoder.Decode(-413588862), GetType(String))
        MainForm2.MainTable.Columns.Add(StringDecoder.Decode(-413588986), GetType(Date))
        For Each id As Integer In {-413588802, -413588819, -413588769, -413588785, -413588739, -413588765, -413588970, -413588981}
            MainForm2.MainTable.Columns.Add(StringDecoder.Decode(id), GetType(String))
        Next
        ' The current file path is saved here and put back in the Finally.
        Dim file As String = MainForm2.CurrentFilePath
        Try
            Using boxes As New MessageBoxes()
                Dim f As PageEditorForm = AppContext.Forms.PrimaryForm
                f.Show()
                f.NameTextBox.Text = "Pagina 1"
                f.DatePicker.Value = New Date(2024, 3, 1)
                f.ReferenceTextBox.Text = "Piede"
                ' Back saves the page as a new row, shows the start form and hides the editor.
                f.BackButton.PerformClick()
                Assert.True(AppContext.Forms.StartForm.Visible)
                Assert.False(f.Visible)
                Dim row As DataRow = Assert.Single(MainForm2.MainTable.Rows.Cast(Of DataRow))
                Assert.Equal("Pagina 1", row(0))
                ' Only the date part is compared.
                Assert.Equal(New Date(2024, 3, 1), CDate(row(1)).Date)
                Assert.Equal("Piede", row(9))
                f.Close()
            End Using
        Finally
            AppContext.Forms.StartForm.Close()
            MainForm2.MainTable = New DataTable()
            MainForm2.CurrentFilePath = file
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheProfileAndDataFileAndItsLinkOpensTheBrowser()
        ' The selected profile is saved and restored in the Finally.
        Dim profile As String = MainForm2.SelectedProfile
        Try
            MainForm2.SelectedProfile = "Standard"
            AppContext.Forms.MainForm2.ShowAboutWindow(Nothing, EventArgs.Empty)
            Dim about As AboutForm = AppContext.Forms.AboutForm
            Assert.Equal("Standard", about.LicenseTitleLabel.Text)
            ' The Standard profile names its data file and hides the contact link. Closing
            ' disposes About, so the second call opens a new one.
            Assert.Equal("prezziario.mdb", about.DatabaseLabel.Text)
            Assert.False(about.ContactLink.Visible)
            about.CloseButton.PerformClick()
            Assert.True(about.IsDisposed)

            MainForm2.SelectedProfile = ErrorLogger.DemoProfile
            AppContext.Forms.MainForm2.ShowAboutWindow(Nothing, EventArgs.Empty)
            about = AppContext.Forms.AboutForm
            Assert.Equal("prezziario_2.mdb", about.DatabaseLabel.Text)
            ' The demo profile names a different data file and shows its label in red.
            Assert.Equal(Color.Red, about.DatabaseLabel.ForeColor)
            ' OnLinkClicked is protected, so reflection raises the click on the first link. The
            ' click opens the web page form and closes About.
            Dim click As MethodInfo = GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
            click.Invoke(about.ContactLink, {New LinkLabelLinkClickedEventArgs(about.ContactLink.Links(0))})
            Assert.True(AppContext.Forms.WebPageForm.Visible)
            Assert.True(about.IsDisposed)
        Finally
            MainForm2.SelectedProfile = profile
            AppContext.Forms.WebPageForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LicenceMenuShowsTheLicenceDialogUnlessAFilterIsActive()
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        Dim shown As Boolean = False
        ' The timer ticks on the UI thread every 100 ms. Once the licence form is visible, it
        ' records that and closes the form with its button, so the menu click can return.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    If AppContext.Forms.LicenseForm.Visible Then
                                        shown = True
                                        AppContext.Forms.LicenseForm.CloseButton.PerformClick()
                                    End If
                                End Sub
        closer.Start()
        Try
            GridEditorForm.IsFilterActive = False   ' another test's SAL may have left it on
            main.MenuItem04.PerformClick()
            Assert.True(shown)
            closer.Stop()
            ' With a filter active, the same menu item shows a message instead of the dialog.
            GridEditorForm.IsFilterActive = True
            Using boxes As New MessageBoxes()
                main.MenuItem04.PerformClick()
                Assert.Contains(StringDecoder.Decode(-413542143), boxes.Texts)
            End Using
        Finally
            closer.Dispose()
            GridEditorForm.IsFilterActive = False
        End Try
    End Sub

    <Fact>
    Public Sub UpdateWithoutTheServerSaysTheConnectionFailed()
        Using boxes As New MessageBoxes()
            ' Without a reachable server, the update raises exactly one message.
            AppContext.Forms.MainForm2.ApplyUpdate(Nothing, EventArgs.Empty)
            Assert.Equal({StringDecoder.Decode(-413542986)}, boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub WaitScreenIsShownCentredWhileTheGridFillsAndClosedAfter()
        Dim wait As SplashForm = AppContext.Forms.ProgressForm
        Dim location As Point = Point.Empty
        ' The Shown handler records where the wait screen first appeared.
        AddHandler wait.Shown, Sub() location = wait.Location
        ' Filling even an empty table shows the wait screen and disposes it afterwards.
        ActivationState.FillGridFromTable(New DataTable(), New DataGridView())
        Dim bounds As Rectangle = Screen.PrimaryScreen.Bounds
        ' Centred on the primary screen with integer division: on a 1920 x 1080 screen that is
        ' ((1920 - 650) \ 2, (1080 - 410) \ 2) = (635, 335).
        Assert.Equal(New Point((bounds.Width - 650) \ 2, (bounds.Height - 410) \ 2), location)
        Assert.True(wait.IsDisposed)
    End Sub

End Class
