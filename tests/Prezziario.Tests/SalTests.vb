Imports Prezziario

' The progress statement (SAL): the items picker (EntryForm), the SAL grid (AllocationForm) and the
' new-SAL dialog (DataEntryForm2), driven as the main window and their own buttons drive them.
Public Class SalTests
    Implements IDisposable

    ''' <summary>
    ''' Runs each xUnit test against shared static state of the application's forms: the constructor
    ''' saves the editor tables and file path into these read-only fields before replacing them with
    ''' empty tables of the SAL and statement layouts, and Dispose puts them back. Helpers add SAL
    ''' rows and ChangeTable chapter rows so the picker, the SAL grid and the new-SAL dialog have
    ''' data to read. Tests then drive the forms through public members or through Raise on named
    ''' handlers, and they read any message texts through a MessageBoxes scope. FillStatement
    ''' prepares the dialog for the save and cancel tests.
    ''' </summary>
    Private ReadOnly _mainTable As DataTable = GridEditorForm.MainTable
    Private ReadOnly _changeTable As DataTable = GridEditorForm.ChangeTable
    Private ReadOnly _archiveTable As DataTable = GridEditorForm.ArchiveTable
    Private ReadOnly _filePath As String = MainForm2.CurrentFilePath

    Public Sub New()
        ' VB runs field initializers before this body, so the originals are already held in the
        ' fields when the tables are replaced here.
        GridEditorForm.MainTable = SalTable()
        GridEditorForm.ChangeTable = New DataTable()
        GridEditorForm.ArchiveTable = StatementTable()
        GridEditorForm.ErrorCount = 0
        ' An empty price list in the editor.
        Dim prices As DataGridView = AppContext.Forms.PriceListForm.PriceGrid
        ' With the new-row placeholder turned off, Clear leaves the price grid with zero rows
        ' rather than one blank row.
        prices.AllowUserToAddRows = False
        prices.Rows.Clear()
        ' The editor's grid stays locked: re-enabling the editor otherwise runs the editor's own
        ' EnabledChanged handler (GridEditorForm.11), which reads a hidden column its grid lacks.
        prices.Enabled = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are disposed inside an OK-answering MessageBoxes scope, so a confirmation
        ' raised while a form closes is answered instead of blocking the test run.
        Using New MessageBoxes(DialogResult.OK)
            For Each f As Form In New Form() {AppContext.Forms.EntryForm, AppContext.Forms.AllocationForm, AppContext.Forms.DataEntryForm2, AppContext.Forms.GridEditorForm}
                f.Dispose()
            Next
        End Using
        ' The tables, file path and main-window flags are restored after the forms are gone, so
        ' the next test starts from the saved state and not from what this test left behind.
        GridEditorForm.MainTable = _mainTable
        GridEditorForm.ChangeTable = _changeTable
        GridEditorForm.ArchiveTable = _archiveTable
        MainForm2.CurrentFilePath = _filePath
        GridEditorForm.ErrorCount = 0
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        main.OpenedState = 0
        main.RefreshRequested = False
        main.LoadedFlag = CStr(False)
    End Sub

    ''' <summary>
    ''' Every column and message name in these tests goes through this lookup, so the tests compare
    ''' against the same texts the forms use.
    ''' </summary>
    Private Shared Function D(id As Integer) As String
        Return StringDecoder.Decode(id)
    End Function

    ''' <summary>The SAL rows table as GridEditorForm.3 builds MainTable.</summary>
    Private Shared Function SalTable() As DataTable
        ' The column order and types here are the layout the forms expect; AddSalRow and the
        ' assertions reach columns only by name.
        Dim t As New DataTable()
        t.Columns.Add(D(-413593639), GetType(Integer))
        t.Columns.Add(D(-413593620), GetType(DateTime))
        t.Columns.Add(D(-413583929), GetType(Integer))
        t.Columns.Add(D(-413583926), GetType(Integer))
        t.Columns.Add(D(-413583877), GetType(String))
        t.Columns.Add(D(-413583890), GetType(String))
        t.Columns.Add(D(-413594343), GetType(String))
        t.Columns.Add(D(-413584124), GetType(String))
        t.Columns.Add(D(-413584091), GetType(Double))
        t.Columns.Add(D(-413584075), GetType(Double))
        t.Columns.Add(D(-413584043), GetType(Double))
        t.Columns.Add(D(-413584037), GetType(Double))
        t.Columns.Add(D(-413584056), GetType(Double))
        t.Columns.Add(D(-413584025), GetType(String))
        Return t
    End Function

    ''' <summary>The statements table as GridEditorForm.3 builds ArchiveTable.</summary>
    Private Shared Function StatementTable() As DataTable
        ' The third column reuses the SAL number column name of SalTable. The loop adds fourteen
        ' Double columns in the order of the array.
        Dim t As New DataTable()
        t.Columns.Add(D(-413581489), GetType(Integer))
        t.Columns.Add(D(-413581445), GetType(DateTime))
        t.Columns.Add(D(-413593639), GetType(Integer))
        t.Columns.Add(D(-413581679), GetType(Integer))
        For Each id As Integer In New Integer() {-413581683, -413576763, -413576731, -413576935, -413576904, -413577500, -413576874, -413576887, -413576858, -413577057, -413577035, -413577046, -413577009, -413565749}
            t.Columns.Add(D(id), GetType(Double))
        Next
        Return t
    End Function

    Private Shared Sub AddSalRow(number As Integer, day As Date, id As Integer, quantity As Double)
        ' Only the number, date, item id and quantity are set; every other column stays DBNull,
        ' which the forms under test must tolerate.
        Dim r As DataRow = GridEditorForm.MainTable.NewRow()
        r(D(-413593639)) = number
        r(D(-413593620)) = day
        r(D(-413583929)) = id
        r(D(-413584056)) = quantity
        GridEditorForm.MainTable.Rows.Add(r)
    End Sub

    ''' <summary>
    ''' Clicks a main-window item that the licence state leaves disabled here, as the licensed
    ''' state would let the user click it.
    ''' </summary>
    ''' <summary>A ChangeTable chapter row, as EntryForm's second fill loop reads it.</summary>
    Private Shared Sub AddChapter(id As Integer, amount As Double)
        ' The table gets its fifteen string columns on the first call only, so later calls add
        ' rows to the same layout.
        Dim t As DataTable = GridEditorForm.ChangeTable
        If t.Columns.Count = 0 Then
            For Each c As Integer In New Integer() {-413594229, -413575812, -413594119, -413575916, -413575830, -413576037, -413594161, -413594357, -413584124, -413584091, -413574613, -413574565, -413574583, -413574530, -413576055}
                t.Columns.Add(D(c), GetType(String))
            Next
        End If
        Dim r As DataRow = t.NewRow()
        ' Every cell starts as an empty string, so the picker's fill loop reads text and not
        ' DBNull from columns this helper does not set.
        For Each c As DataColumn In t.Columns
            r(c) = String.Empty
        Next
        ' The first column gets a fixed marker, and the id and amount are stored as strings. With
        ' amount 100 the cell holds "100", which the picker reads back as 100.0.
        r(D(-413594229)) = D(-413579115)
        r(D(-413575812)) = id.ToString()
        r(D(-413574530)) = amount.ToString()
        t.Rows.Add(r)
    End Sub

    ' --- Job 1: pick the items of a new SAL (EntryForm) ---

    <Fact>
    Public Sub PickerLoadNumbersTheNextSalAndListsTheChapters()
        ' The one SAL row has number 3 and uses chapter 7. Chapters 7 and 8 are added in that
        ' order.
        AddSalRow(3, #3/1/2024#, 7, 4)
        AddChapter(7, 100)
        AddChapter(8, 50)
        Using boxes As New MessageBoxes()
            Dim picker As EntryForm = AppContext.Forms.ComputationForm
            picker.Show()
            Assert.Empty(boxes.Texts)
            ' The count box shows the last SAL number plus one: 3 + 1 = 4.
            Assert.Equal("4", picker.CountBox.Text)
            Assert.False(picker.DatePicker.Enabled)
            Assert.False(AppContext.Forms.PriceListForm.Enabled)
            ' Three rows: rows 1 and 2 carry chapters 7 and 8 in the order they were added, with
            ' their amounts 100 and 50.
            Assert.Equal(3, picker.EntryGrid.Rows.Count)
            Assert.Equal("7", picker.EntryGrid.Rows(1).Cells(D(-413583929)).Value)
            Assert.Equal(100.0, CDbl(picker.EntryGrid.Rows(1).Cells(D(-413657261)).Value))
            Assert.Equal(50.0, CDbl(picker.EntryGrid.Rows(2).Cells(D(-413657261)).Value))
        End Using
    End Sub

    <Fact>
    Public Sub PickerOkRefusesALockedSameOrEarlierDate()
        ' The last SAL is number 2, dated 10 February 2024.
        AddSalRow(1, #1/10/2024#, 7, 2)
        AddSalRow(2, #2/10/2024#, 7, 3)
        Using boxes As New MessageBoxes()
            Dim picker As EntryForm = AppContext.Forms.ComputationForm
            picker.Show()
            ' The first save comes while the date picker is still disabled, and it shows its own
            ' message.
            picker.SaveButton.PerformClick()
            Assert.Equal(D(-413658832), boxes.Texts.Last())

            ' Clicking the date label is the step that lets the date be set before the next saves.
            Raise(picker, "DateLabel_Click")
            picker.DatePicker.Value = #2/10/2024#
            picker.SaveButton.PerformClick()
            ' A date equal to the last SAL date is refused, and the message ends with that SAL's
            ' number, "2".
            Assert.Equal(D(-413540999) & "2", boxes.Texts.Last())

            picker.DatePicker.Value = #2/1/2024#
            picker.SaveButton.PerformClick()
            ' An earlier date, 1 February, gets a third message. The count of three shows that
            ' each refused save showed exactly one box, and the picker stays open.
            Assert.Equal(D(-413541237), boxes.Texts.Last())
            Assert.Equal(3, boxes.Texts.Count)
            Assert.True(picker.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingThePickerAsksThenReenablesTheEditor()
        Dim picker As EntryForm = AppContext.Forms.ComputationForm
        Using New MessageBoxes()
            ' The picker is shown under its own scope so any load messages do not count in the
            ' close checks below.
            picker.Show()
        End Using
        AppContext.Forms.MainForm2.OpenedState = 1
        Using boxes As New MessageBoxes(DialogResult.Cancel)
            ' Answering Cancel to the close question keeps the picker open.
            picker.Close()
            Assert.True(picker.Visible)
        End Using
        Using boxes As New MessageBoxes(DialogResult.OK)
            ' With OK the picker closes, and closing puts the editor back: PriceListForm is
            ' enabled again and OpenedState goes from 1 to 0.
            picker.Close()
            Assert.Equal(D(-413659003), boxes.Texts.Last())
        End Using
        Assert.False(picker.Visible)
        Assert.True(AppContext.Forms.PriceListForm.Enabled)
        Assert.Equal(0, AppContext.Forms.MainForm2.OpenedState)
    End Sub

    ' --- Job 2: the SAL grid (AllocationForm) ---

    <Fact>
    Public Sub SalGridOpensFromTheMainWindowAsMaximizedChild()
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        Using boxes As New MessageBoxes()
            ClickGated(main.MenuItem28)
            Dim grid As AllocationForm = AppContext.Forms.PhraseEntryForm
            ' The grid opens as an MDI child of the main window, maximized, and the main window's
            ' status text is updated.
            Assert.Same(main, grid.MdiParent)
            Assert.Equal(FormWindowState.Maximized, grid.WindowState)
            Assert.Equal(D(-413545882), MainForm2.StatusText)
            ' The main window is not shown behind the licence check, so its child's Load is run
            ' as Show would run it. It builds the header and end marker, then stops at the
            ' columns' sort mode set by a hidden member name.
            Raise(grid, "PopulateDetailGrid")
            Assert.Equal(D(-413567241), grid.MainGrid.Rows(grid.MainGrid.Rows.Count - 1).Cells(D(-413583877)).Value)
            ' The two message texts the load shows are checked in order.
            Assert.Equal({D(-413540035), D(-413539978)}, boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub FormulaPanelEvaluatesTheExpressionWithNCalc()
        Dim grid As AllocationForm = AppContext.Forms.AllocationForm
        Raise(grid, "ShowExpressionPanel")
        ' "2X3" gives 6, so an X between numbers is read as multiplication, and the result label
        ' updates as the text changes.
        grid.TxtFormula.Text = "2X3"
        Assert.EndsWith("6", grid.LblRisultato.Text)
        grid.TxtFormula.Text = "2*(3+4.5)"
        ' Committing writes the value of 2*(3+4.5) = 2*7.5 = 15 into the length box, keeps the
        ' expression text in rtbComputo and hides the formula panel.
        Raise(grid, "CommitEntry")
        Assert.Equal("15", grid.TextBoxLungh.Text)
        Assert.Contains("2*(3+4.5)", grid.rtbComputo.Text)
        Assert.False(grid.GpBoxFormula.Visible)
    End Sub

    <Fact>
    Public Sub FormulaPanelTakesTheCircleAreaFromItsDiameter()
        Dim grid As AllocationForm = AppContext.Forms.AllocationForm
        Raise(grid, "ShowNewEntryPanel")
        grid.TxtFormula.Text = "2+2"
        ' "2+2" is taken as a diameter of 4, and the area pi*4*4/4 = 12.566 is rounded to 12.57.
        ' CStr uses the current culture, as the form does.
        Raise(grid, "CommitEntry")
        Assert.Equal(CStr(12.57), grid.TextBoxLungh.Text)
        ' A diameter that is no expression commits nothing.
        Raise(grid, "ShowNewEntryPanel")
        grid.TxtFormula.Text = "2*("
        Raise(grid, "CommitEntry")
        ' The unbalanced "2*(" fails to evaluate, so the length box keeps the earlier 12.57.
        Assert.Equal(CStr(12.57), grid.TextBoxLungh.Text)
    End Sub

    ' Saving the SAL grid copies each priced line into the SAL table; a percentage that is no
    ' number keeps the line's own quantity.
    <Fact>
    Public Sub SavingTheGridKeepsALineWhosePercentageIsNoNumber()
        Dim grid As AllocationForm = AppContext.Forms.AllocationForm
        Dim lines As DataGridView = grid.DgvRighe
        ' The line grid is rebuilt with twelve text columns in the order the save reads them, and
        ' the values array below fills them one for one.
        lines.Columns.Clear()
        lines.AllowUserToAddRows = False
        For Each id As Integer In {-413594229, -413584056, -413583929, -413583926, -413574715, -413594343, -413584025, -413584043, -413584075, -413584091, -413584124, -413579106}
            lines.Columns.Add(D(id), D(id))
        Next
        ' Both rows in one add, as a load adds them; row 1 is the line.
        lines.Rows.Add(2)
        ' The quantity column gets "2" and the last column gets "n.d.", a percentage that does not
        ' parse; the expected result is that the quantity 2 is kept as it is.
        Dim values As String() = {D(-413575833), "2", "7", "1", "", "", "3", "", "", "", "", "n.d."}
        For c As Integer = 0 To values.Length - 1
            lines.Rows(1).Cells(c).Value = values(c)
        Next
        grid.Button7.Text = "1"
        ' The picker has text only once its window exists.
        Assert.NotEqual(IntPtr.Zero, grid.TxtData.Handle)
        ' The editor's load makes the SAL table and ColumnTable one table.
        Dim columnTable As DataTable = GridEditorForm.ColumnTable
        ' ColumnTable is pointed at the SAL table for the save and restored in Finally, so a
        ' failed assertion still leaves the static table as it was.
        GridEditorForm.ColumnTable = GridEditorForm.MainTable
        Try
            grid.SaveGridRows()
            ' Assert.Single also checks that exactly one row was written: only row 1 is a priced
            ' line.
            Assert.Equal(2.0, Assert.Single(GridEditorForm.MainTable.Rows.Cast(Of DataRow)).Item(D(-413584056)))
        Finally
            GridEditorForm.ColumnTable = columnTable
        End Try
    End Sub

    <Fact>
    Public Sub FormulaPanelLeavesABadExpressionUncommitted()
        Dim grid As AllocationForm = AppContext.Forms.AllocationForm
        Raise(grid, "ShowExpressionPanel")
        grid.TxtFormula.Text = "2*("
        ' An expression that fails to evaluate shows "Errore" in the result label.
        Assert.Equal("Errore", grid.LblRisultato.Text)
        grid.TextBoxLungh.Text = "1"
        Raise(grid, "CommitEntry")
        ' The commit after an error leaves the value typed by hand in the length box.
        Assert.Equal("1", grid.TextBoxLungh.Text)
    End Sub

    <Fact>
    Public Sub LoadingAPlainPriceFileKeepsItsCategories()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "prezziario_categorie_test.xml")
        ' Each Categoria element has four children, a to d, and the file has no other structure.
        IO.File.WriteAllText(file, "<Prezziario><Categorie><Categoria><a>A1</a><b>Scavi</b><c>C</c><d>D</d></Categoria></Categorie></Prezziario>")
        Dim grid As AllocationForm = AppContext.Forms.AllocationForm
        grid.LoadXmlDocument(False, file)
        ' The key joins a, c and d with " - ", and the value is a and b separated by a carriage
        ' return: "A1 - C - D" maps to "A1" & Chr(13) & "Scavi".
        Assert.Equal("A1" & Chr(13) & "Scavi", grid.Codici("A1 - C - D"))
    End Sub

    <Fact>
    Public Sub ConfirmReenablesTheEditorAndClosesThePicker()
        AddSalRow(1, #1/10/2024#, 7, 2)
        ' ErrorCount, OpenedState and the disabled editor are the state the confirm button is
        ' expected to reset.
        GridEditorForm.ErrorCount = 1
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        main.OpenedState = 1
        AppContext.Forms.PriceListForm.Enabled = False
        Dim picker As EntryForm = AppContext.Forms.ImportForm
        Using New MessageBoxes()
            picker.Show()
        End Using
        Dim grid As AllocationForm = AppContext.Forms.AllocationForm
        Using boxes As New MessageBoxes()
            Raise(grid, "ConfirmButtonClick")
            ' The picker, still open, asks before it closes.
            Assert.Equal(D(-413659003), boxes.Texts.Single())
        End Using
        ' After the confirm the editor is enabled, OpenedState and ErrorCount are 0, the filter is
        ' on and the picker is closed.
        Assert.True(AppContext.Forms.PriceListForm.Enabled)
        Assert.Equal(0, main.OpenedState)
        Assert.Equal(0, GridEditorForm.ErrorCount)
        Assert.True(GridEditorForm.IsFilterActive)
        Assert.False(picker.Visible)
    End Sub

    <Fact>
    Public Sub ClosingTheGridAsksToExportAndDropsThePendingExport()
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        ' A pending refresh and an open state are set so the close can be seen to clear both.
        main.RefreshRequested = True
        main.OpenedState = 1
        AppContext.Forms.PriceListForm.Enabled = False
        Dim grid As AllocationForm = AppContext.Forms.AllocationForm
        Using boxes As New MessageBoxes(DialogResult.No)
            ' The handler is raised directly with a user-closing argument, and No is the answer to
            ' the export question.
            Raise(grid, "HandleFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
            Assert.Equal(D(-413539373), boxes.Texts.Single())
        End Using
        ' Answering No drops the pending refresh, enables the editor, resets OpenedState and sets
        ' the status text.
        Assert.False(main.RefreshRequested)
        Assert.True(AppContext.Forms.PriceListForm.Enabled)
        Assert.Equal(0, main.OpenedState)
        Assert.Equal(D(-413568259), MainForm2.StatusText)
    End Sub

    <Fact>
    Public Sub CancelRestoresTheEditor()
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        main.OpenedState = 1
        AppContext.Forms.PriceListForm.Enabled = False
        Dim grid As AllocationForm = AppContext.Forms.AllocationForm
        Raise(grid, "CancelButtonClick")
        Assert.True(AppContext.Forms.PriceListForm.Enabled)
        Assert.Equal(0, main.OpenedState)
    End Sub

    <Fact>
    Public Sub ChangingTheDateAsksForRecalculation()
        Dim grid As AllocationForm = AppContext.Forms.AllocationForm
        ' Any change of the date, here three days back, sets RefreshRequested on the main window.
        grid.DatePicker.Value = grid.DatePicker.Value.AddDays(-3)
        Assert.True(AppContext.Forms.MainForm2.RefreshRequested)
    End Sub

    ' --- Job 3: the new-SAL dialog (DataEntryForm2) ---

    <Fact>
    Public Sub DialogWithNoSalRowsSaysSoAndCloses()
        Dim dialog As DataEntryForm2 = AppContext.Instance.PriceListImportDialog
        Using boxes As New MessageBoxes()
            dialog.Show()
            ' With no SAL rows in MainTable the dialog shows this text while loading and then
            ' hides itself.
            Assert.Equal("Nessuna Elemento Inserito ", boxes.Texts.Single())
        End Using
        Assert.False(dialog.Visible)
    End Sub

    <Fact>
    Public Sub DialogWithNoRateSettingsLoadsWithZeroCharges()
        ' The item table under the plain names the dialog reads: one priced row of stage 1.
        Dim items As New DataTable()
        ' Only these five columns are given. The row has partial quantity 1, the values "2", "A"
        ' and an empty string in the three text columns, and price 100.
        items.Columns.Add("Quantita_Parziale", GetType(Integer))
        For Each name As String In {"Sconto_Relativo_a_Origin", "Codice_Articolo", "Articoli_Selezionati_Variati"}
            items.Columns.Add(name, GetType(String))
        Next
        items.Columns.Add("Prezzo_Offerto", GetType(Double))
        items.Rows.Add(1, "2", "A", "", 100)
        GridEditorForm.MainTable = items
        ' Of the settings only the contract amount is given, as the label it replaces shows no number.
        Dim contract As TextBox = AppContext.GetMainForm().GetSettingsForm().GetContractListSetting()
        ' The contract amount is the only setting given. Finally clears it so later tests see an
        ' empty setting.
        contract.Text = "1000"
        Try
            Dim dialog As DataEntryForm2 = AppContext.Instance.PriceListImportDialog
            dialog.Show()
            ' With no rate settings the twelfth and extra-charge boxes come out as zero in
            ' currency form, and the sixth box shows 200.
            Assert.Equal(FormatCurrency(0), dialog.GetTwelfthTextBox().Text)
            Assert.Equal(FormatCurrency(0), dialog.GetExtraChargeBox().Text)
            Assert.Equal(FormatCurrency(200), dialog.GetSixthTextBox().Text)
        Finally
            contract.Text = String.Empty
        End Try
    End Sub

    <Fact>
    Public Sub DialogRateLineIsTheRateOfTheRemainderWithinZeroToHundred()
        Dim dialog As DataEntryForm2 = AppContext.Instance.PriceListImportDialog
        dialog.GetFifthTextBox().Text = "200"
        dialog.GetEighthTextBox().Text = "5"
        ' The rate line is 5% of 200, which is 10. It is written both to the twelfth and to the
        ' seventh box.
        Raise(dialog, "CalculateFirstRow")
        Assert.Equal(FormatCurrency(10), dialog.GetTwelfthTextBox().Text)
        Assert.Equal(FormatCurrency(10), dialog.GetSeventhTextBox().Text)
        dialog.GetEighthTextBox().Text = "150"
        Using boxes As New MessageBoxes()
            ' A rate of 150 lies outside 0 to 100, so the dialog shows a message and leaves the
            ' twelfth box at its earlier 10.
            Raise(dialog, "CalculateFirstRow")
            Assert.Equal(D(-413565673), boxes.Texts.Single())
        End Using
        Assert.Equal(FormatCurrency(10), dialog.GetTwelfthTextBox().Text)
    End Sub

    <Fact>
    Public Sub DialogRateLineWithANonNumericAmountSaysSo()
        Dim dialog As DataEntryForm2 = AppContext.Instance.PriceListImportDialog
        dialog.GetFifthTextBox().Text = "abc"
        dialog.GetEighthTextBox().Text = "5"
        Using boxes As New MessageBoxes()
            ' A non-numeric amount shows one message, and the amount box keeps the text "abc".
            Raise(dialog, "CalculateFirstRow")
            Assert.Equal(D(-413565453), boxes.Texts.Single())
        End Using
        Assert.Equal("abc", dialog.GetFifthTextBox().Text)
    End Sub

    <Fact>
    Public Sub DialogDifferenceIsTheNetLessThePreviousAmount()
        Dim dialog As DataEntryForm2 = AppContext.Instance.PriceListImportDialog
        dialog.GetSixthTextBox().Text = "100"
        ' The comma is swapped for the current culture's decimal separator, so "30,5" parses as
        ' 30.5 in any culture.
        dialog.GetFourthTextBox().Text = "30,5".Replace(",", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Raise(dialog, "RecalculateDifference")
        ' The difference is 100 - 30.5 = 69.5, and the same amount goes into both the seventeenth
        ' and the eighteenth box.
        Assert.Equal(FormatCurrency(69.5), dialog.GetSeventeenthTextBox().Text)
        Assert.Equal(FormatCurrency(69.5), dialog.GetEighteenthTextBox().Text)
    End Sub

    <Fact>
    Public Sub DialogLeavingAnEmptyNetAmountStillFormatsTheAmounts()
        Dim dialog As DataEntryForm2 = AppContext.Instance.PriceListImportDialog
        dialog.GetSixthTextBox().Text = ""
        dialog.GetFourthTextBox().Text = "30"
        dialog.GetSixteenthTextBox().Text = "12"
        Raise(dialog, "RecalculateDifference")
        ' An empty net amount does not stop the recalculation: the sixteenth box's "12" is still
        ' put in currency form.
        Assert.Equal(FormatCurrency(12), dialog.GetSixteenthTextBox().Text)
    End Sub

    Private Shared Function FillStatement(number As Integer) As DataEntryForm2
        Dim dialog As DataEntryForm2 = AppContext.Instance.PriceListImportDialog
        ' The statement number is written to both the name box and the label, because the cancel
        ' test looks up the statement by that number.
        dialog.GetNameTextBox().Text = number.ToString()
        dialog.GetTwentyFirstLabel().Text = number.ToString()
        ' The date box gives its text once it has a window, as in the shown dialog.
        Assert.NotEqual(IntPtr.Zero, dialog.GetDescriptionTextBox().Handle)
        ' The date, the amount 200 and the values 70 and 75 are what the save tests then look for
        ' in the written row.
        dialog.GetDescriptionTextBox().Value = #4/2/2024#
        dialog.GetFifthTextBox().Text = "200"
        dialog.GetSeventeenthTextBox().Text = "70"
        dialog.GetEighteenthTextBox().Text = "75"
        Return dialog
    End Function

    <Fact>
    Public Sub DialogSaveWritesTheStatementRowThenStopsAtTheHiddenSortKey()
        Dim dialog As DataEntryForm2 = FillStatement(2)
        ' The rows are then sorted by a hidden name that is none of the table's columns.
        Assert.Throws(Of IndexOutOfRangeException)(Sub() dialog.SaveEntryRow())
        ' The row is already in ArchiveTable when the sort throws, so number 2, the date 2 April
        ' 2024, 200.0 and 5.0 can be read from it.
        Dim row As DataRow = GridEditorForm.ArchiveTable.Rows(0)
        Assert.Equal(2, row(D(-413581489)))
        Assert.Equal(#4/2/2024#, row(D(-413581445)))
        Assert.Equal(200.0, row(D(-413576904)))
        Assert.Equal(5.0, row(D(-413565749)))
    End Sub

    <Fact>
    Public Sub DialogSaveOverTwoTrailingRowsOfTheSameCodeReplacesTheLastOne()
        ' Rows.Add(2) fills only the first column, the statement number, so this makes two
        ' trailing rows with the same code 2.
        GridEditorForm.ArchiveTable.Rows.Add(2)
        GridEditorForm.ArchiveTable.Rows.Add(2)
        Dim dialog As DataEntryForm2 = FillStatement(2)
        ' The last row gives way to the new one; the save then stops at the sort, as above.
        Assert.Throws(Of IndexOutOfRangeException)(Sub() dialog.SaveEntryRow())
        ' The count stays at two: the last row is replaced by the new statement and not added
        ' after it, and it holds the amount 200.
        Assert.Equal(2, GridEditorForm.ArchiveTable.Rows.Count)
        Assert.Equal(200.0, GridEditorForm.ArchiveTable.Rows(1)(D(-413576904)))
    End Sub

    <Fact>
    Public Sub DialogCancelDropsItsOwnStatementOnly()
        ' ArchiveTable holds a statement numbered 3 before the dialog for statement 4 is
        ' cancelled.
        GridEditorForm.ArchiveTable.Rows.Add(3)
        Dim dialog As DataEntryForm2 = FillStatement(4)
        Raise(dialog, "RemoveSelectedRowAndClose")
        ' Select() with no filter leaves out deleted rows, so it counts the rows still in the
        ' table, which Rows.Count would not. Cancelling statement 4 leaves statement 3 in place.
        Assert.Equal(1, GridEditorForm.ArchiveTable.Select().Length)
        dialog = FillStatement(3)
        ' Cancelling a dialog for statement 3 removes that row, so no row is left.
        Raise(dialog, "RemoveSelectedRowAndClose")
        Assert.Empty(GridEditorForm.ArchiveTable.Select())
    End Sub

End Class
