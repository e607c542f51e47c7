Imports Prezziario
Imports Microsoft.Reporting.WinForms

' Printing: the print panel opened from the main window, its buttons, the options dialog's Next
' and the report screens that render through the stand-in viewer.
Public Class PrintTests
    Implements IDisposable

    ' The state the grid editor's opening sets (GridEditorForm.3): the editing commands, among
    ' them "Anteprima Prezzario", are on.
    Private Shared ReadOnly EditorOpenState As String = StringDecoder.Decode(-413568259)

    ''' <summary>Opens the grid editor (its Load builds the tables) and the print panel from it.</summary>
    Private Shared Function OpenPanel() As MainMenuForm
        AppContext.Forms.GridEditorForm.Show()
        ActivationState.ApplyActivationState(EditorOpenState)
        AppContext.Forms.MainForm2.MenuItem10.PerformClick()
        ' Under Mono a message box re-enables the active window when it closes, and the editor's
        ' EnabledChanged handler then reads a selected cell that only a loaded file gives: the
        ' editor is closed once the panel is open (its tables are shared and stay).
        AppContext.Forms.GridEditorForm.Close()
        Return AppContext.Forms.MainMenuForm
    End Function

    ''' <summary>What the stand-in viewer shows on its first page: item name → value.</summary>
    Private Shared Function Shown(ByVal viewer As ReportViewer) As Dictionary(Of String, String)
        Dim pages As TabControl = viewer.Controls.OfType(Of TabControl)().Single()
        Dim grid As DataGridView = pages.TabPages(0).Controls.OfType(Of DataGridView)().Single()
        Dim items As New Dictionary(Of String, String)
        For Each row As DataGridViewRow In grid.Rows
            items(CStr(row.Cells(0).Value)) = CStr(row.Cells(1).Value)
        Next
        Return items
    End Function

    Private Shared Function Viewer(ByVal form As Control) As ReportViewer
        For Each child As Control In form.Controls
            If TypeOf child Is ReportViewer Then Return DirectCast(child, ReportViewer)
            Dim inner As ReportViewer = Viewer(child)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>Gives a report's source grid just the named columns.</summary>
    Private Shared Sub SetColumns(ByVal grid As DataGridView, ByVal ParamArray names As String())
        grid.Columns.Clear()
        For Each name As String In names
            grid.Columns.Add(name, name)
        Next
    End Sub

    ''' <summary>Shows a report and checks that it shows no message on the way.</summary>
    Private Shared Sub ShowWithoutMessages(ByVal report As Form)
        Using boxes As New MessageBoxes()
            report.Show()
            Assert.Empty(boxes.Texts)
        End Using
    End Sub

    Private Shared Function Table(ByVal source As ReportDataSource) As DataTable
        Return DirectCast(source.Value, DataTable)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Using New MessageBoxes(DialogResult.No)
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                f.Close()
            Next
            For Each f As Form In New Form() {AppContext.Forms.EntryEditForm, AppContext.Forms.MainMenuForm}
                f.Dispose()
            Next
        End Using
        ActivationState.ApplyActivationState(StringDecoder.Decode(-413558976))
        MainForm2.MainTable.Rows.Clear()
        MainForm2.RecordLocation = Nothing
        MainMenuForm._currentView = Nothing
        EntryEditForm._fullTitle = Nothing
    End Sub

    <Fact>
    Public Sub AnteprimaPrezzarioOpensThePanelWithTheButtonsItsStateAllows()
        Dim panel As MainMenuForm = Nothing
        Using New MessageBoxes()
            AppContext.Forms.GridEditorForm.Show()
            ' A row of the open file.
            AppContext.Forms.GridEditorForm.ItemsGrid.Rows.Add()
            GridEditorForm.IsFilterActive = True
            MainForm2.MainTable.Columns.Add("header")
            MainForm2.MainTable.Rows.Add("1")
            panel = OpenPanel()
        End Using

        Assert.True(panel.Visible)
        Assert.True(panel.ElementListButton.Enabled)
        Assert.True(panel.AccountingButton.Enabled)
        Assert.True(panel.OrganizationButton.Enabled)
        Assert.False(panel.EditPriceListButton.Enabled)
        Assert.False(panel.SafetyButton.Enabled)
        MainForm2.MainTable.Columns.Remove("header")
    End Sub

    <Fact>
    Public Sub AnteprimaPrezzarioWithoutAnOpenEditorOnlyWarns()
        ActivationState.ApplyActivationState(EditorOpenState)
        Using boxes As New MessageBoxes()
            AppContext.Forms.MainForm2.MenuItem10.PerformClick()
            Assert.Contains(StringDecoder.Decode(-413544884), boxes.Texts)
        End Using
        Assert.False(Application.OpenForms.OfType(Of MainMenuForm)().Any())
    End Sub

    ' The buttons that only set their title and view and show the dialog with the list and the
    ' period hidden (Organization through AltOptionsForm, the same dialog).
    <Fact>
    Public Sub EachPlainButtonPutsItsViewUnderTheOptionsDialog()
        Dim panel As MainMenuForm
        Using New MessageBoxes()
            panel = OpenPanel()
        End Using
        Dim dialog As EntryEditForm = AppContext.Forms.OptionsForm
        Dim views As New Dictionary(Of Button, Form) From {
            {panel.FirstButton, AppContext.Forms.SummaryForm},
            {panel.ElementListButton, AppContext.Forms.ReportForm13},
            {panel.ElementOrganizationButton, AppContext.Forms.ReportForm},
            {panel.OpenPriceListButton, AppContext.Forms.GridEditorForm},
            {panel.NewSimpleElementButton, AppContext.Forms.ReportForm10},
            {panel.NewCompoundElementButton, AppContext.Forms.ReportForm15},
            {panel.CoefficientsButton, AppContext.Forms.ReportForm4},
            {panel.PriceAnalysisButton, AppContext.Forms.DataReportForm},
            {panel.EstimateButton, AppContext.Forms.GridEditorForm},
            {panel.OrganizationButton, AppContext.Forms.ReportForm8}}

        For Each view As KeyValuePair(Of Button, Form) In views
            view.Key.Enabled = True
            Using New MessageBoxes()
                view.Key.PerformClick()
            End Using
            Assert.Same(view.Value, panel._childForm)
            Assert.Same(view.Value, dialog.Owner)
            Assert.True(dialog.Visible)
            Assert.False(dialog.PeriodPanel.Visible)
            Assert.False(dialog.ItemsList.Visible)
        Next
        Assert.Equal("O10085O1000", MainMenuForm._currentTitle)
    End Sub

    ' Accounting (and AuthorizedList, the same path): the column combo gets one entry per column
    ' of the last row, the date combos a blank and each date once for rows in date order.
    <Fact>
    Public Sub AccountingFillsTheColumnAndDateCombosFromTheTable()
        Dim panel As MainMenuForm
        Using New MessageBoxes()
            panel = OpenPanel()
        End Using
        Dim number As String = StringDecoder.Decode(-413593639)
        Dim day As String = StringDecoder.Decode(-413593620)
        For Each r As Object() In {New Object() {1, #3/1/2024#}, New Object() {2, #3/1/2024#}, New Object() {3, #4/1/2024#}}
            Dim row As DataRow = GridEditorForm.MainTable.NewRow()
            row(number) = r(0)
            row(day) = r(1)
            GridEditorForm.MainTable.Rows.Add(row)
        Next
        panel.AccountingButton.Enabled = True

        panel.AccountingButton.PerformClick()

        Dim dialog As EntryEditForm = AppContext.Forms.OptionsForm
        Assert.Same(AppContext.Forms.ReportForm3, panel._childForm)
        Assert.True(dialog.PeriodPanel.Visible)
        Assert.Equal(3, dialog.ColumnCombo.Items.Count)
        Assert.Equal(StringDecoder.Decode(-413538728) & "3", dialog.ColumnCombo.Items(2))
        Assert.Equal(New Object() {String.Empty, #3/1/2024#, #4/1/2024#}, dialog.FromDateCombo.Items.Cast(Of Object)().ToArray())
        Assert.Equal(3, dialog.ToDateCombo.Items.Count)
    End Sub

    ' A panel opened over a table that has since been emptied (a new price list): Accounting and
    ' AuthorizedList show the period with no columns.
    <Fact>
    Public Sub AccountingOnAnEmptiedTableListsNoColumns()
        Dim panel As MainMenuForm
        Using New MessageBoxes()
            panel = OpenPanel()
        End Using
        Dim dialog As EntryEditForm = AppContext.Forms.OptionsForm
        For Each button As Button In {panel.AccountingButton, panel.AuthorizedListButton}
            dialog.ColumnCombo.Items.Add("previous")
            button.Enabled = True
            button.PerformClick()
            Assert.True(dialog.PeriodPanel.Visible)
            Assert.Empty(dialog.ColumnCombo.Items)
        Next
    End Sub

    ' PrintPriceList (and PrintEstimates, Linked: the same path): only the column combo, and only
    ' when the table has rows; an empty table leaves the previous entries.
    <Fact>
    Public Sub PrintPriceListRefillsOnlyTheColumnComboAndOnlyFromRows()
        Dim panel As MainMenuForm
        Using New MessageBoxes()
            panel = OpenPanel()
        End Using
        Dim dialog As EntryEditForm = AppContext.Forms.OptionsForm
        panel.PrintPriceListButton.Enabled = True
        dialog.ColumnCombo.Items.Add("previous")

        panel.PrintPriceListButton.PerformClick()
        Assert.Same(AppContext.Forms.ReportViewerForm4, panel._childForm)
        Assert.Equal(New Object() {"previous"}, dialog.ColumnCombo.Items.Cast(Of Object)().ToArray())

        Dim row As DataRow = GridEditorForm.MainTable.NewRow()
        row(StringDecoder.Decode(-413593639)) = 2
        GridEditorForm.MainTable.Rows.Add(row)
        panel.PrintPriceListButton.PerformClick()
        Assert.Equal(2, dialog.ColumnCombo.Items.Count)
        Assert.True(dialog.ColumnCombo.Visible)
        Assert.Equal("SemiperimetroConputiC", MainMenuForm._currentView)
    End Sub

    ' Safety: no archived rows gives a message and no view; with rows the first option's view
    ' is shown with one list entry per row.
    <Fact>
    Public Sub SafetyNeedsArchivedRowsAndListsThem()
        Dim panel As MainMenuForm
        Using New MessageBoxes()
            panel = OpenPanel()
        End Using
        panel.SafetyButton.Enabled = True
        Using boxes As New MessageBoxes()
            panel.SafetyButton.PerformClick()
            Assert.Contains(StringDecoder.Decode(-413540391), boxes.Texts)
        End Using
        Assert.False(AppContext.Forms.OptionsForm.Visible)

        Dim row As DataRow = GridEditorForm.ArchiveTable.NewRow()
        row(StringDecoder.Decode(-413581489)) = 7
        row(StringDecoder.Decode(-413581445)) = #5/2/2024#
        GridEditorForm.ArchiveTable.Rows.Add(row)
        panel.SafetyButton.PerformClick()

        Dim dialog As EntryEditForm = AppContext.Forms.OptionsForm
        Assert.Same(AppContext.Forms.ReportForm12, panel._childForm)
        Assert.True(dialog.ItemsList.Visible)
        Dim entry As String = CStr(Assert.Single(dialog.ItemsList.Items))
        Assert.StartsWith(StringDecoder.Decode(-413540591) & "7" & StringDecoder.Decode(-413651134), entry)
    End Sub

    ' EditPriceList: no price-list columns gives a message; otherwise one list entry per column,
    ' with the first letter of its first row's name.
    <Fact>
    Public Sub EditPriceListListsOneEntryPerColumn()
        Dim panel As MainMenuForm
        Using New MessageBoxes()
            panel = OpenPanel()
        End Using
        panel.EditPriceListButton.Enabled = True
        Using boxes As New MessageBoxes()
            panel.EditPriceListButton.PerformClick()
            Assert.Contains(StringDecoder.Decode(-413651306), boxes.Texts)
        End Using

        Dim column As String = StringDecoder.Decode(-413568228)
        Dim name As String = StringDecoder.Decode(-413561197)
        If Not GridEditorForm.ChangeTable.Columns.Contains(column) Then GridEditorForm.ChangeTable.Columns.Add(column, GetType(Integer))
        If Not GridEditorForm.ChangeTable.Columns.Contains(name) Then GridEditorForm.ChangeTable.Columns.Add(name)
        For Each r As Object() In {New Object() {1, "Alfa"}, New Object() {1, "Beta"}, New Object() {2, "Gamma"}}
            Dim row As DataRow = GridEditorForm.ChangeTable.NewRow()
            row(column) = r(0)
            row(name) = r(1)
            GridEditorForm.ChangeTable.Rows.Add(row)
        Next
        panel.EditPriceListButton.PerformClick()

        Dim dialog As EntryEditForm = AppContext.Forms.OptionsForm
        Assert.Same(AppContext.Forms.ReportForm5, panel._childForm)
        Assert.Equal(New Object() {
            StringDecoder.Decode(-413651235) & "1" & StringDecoder.Decode(-413540596) & "A",
            StringDecoder.Decode(-413651235) & "2" & StringDecoder.Decode(-413540596) & "G"},
            dialog.ItemsList.Items.Cast(Of Object)().ToArray())
    End Sub

    ' Next needs a parent list named; then it shows the view the panel chose and hides itself.
    ' Organization's view, ReportForm8, prints the job's header: an empty detail field takes the
    ' import page's value, and the logo goes as a file URI.
    <Fact>
    Public Sub NextShowsTheChosenViewWhichPrintsTheJobHeader()
        Dim panel As MainMenuForm
        Using New MessageBoxes()
            panel = OpenPanel()
        End Using
        panel.OrganizationButton.Enabled = True
        panel.OrganizationButton.PerformClick()
        Dim dialog As EntryEditForm = AppContext.Forms.OptionsForm
        Using boxes As New MessageBoxes()
            dialog.NextButton.PerformClick()
            Assert.Contains("Devi Selezionare il Listino Padre!", boxes.Texts)
        End Using
        Assert.False(AppContext.Forms.ReportForm8.Visible)

        AppContext.Commessa.pageDettaglio.txtCodice.Text = "C-12"
        AppContext.Commessa.pageImportazione.txtMarcaTemporale1.Text = "M1"
        Dim logo As String = Path.Combine(Path.GetTempPath(), "prezziario_logo.jpg")
        MainForm2.RecordLocation = logo
        dialog.CategoryComboBox.Text = "Listino"
        dialog.NextButton.PerformClick()

        Dim report As ReportForm8 = AppContext.Forms.ReportForm8
        Assert.True(report.Visible)
        Assert.False(dialog.Visible)
        Dim source As ReportDataSource = Assert.Single(report.ReportViewer1.LocalReport.DataSources)
        Assert.Equal("A", source.Name)
        Dim row As DataRow = Assert.Single(Table(source).Rows.Cast(Of DataRow)())
        Assert.Equal("C-12", row("Codice"))
        Assert.Equal("M1", row("Extra1"))
        Assert.Equal("M1", AppContext.Commessa.pageDettaglio.txtMarcaTemporale1.Text)
        Dim items As Dictionary(Of String, String) = Shown(report.ReportViewer1)
        Assert.Equal(New Uri(logo).AbsoluteUri, items("Parameter LogoPath"))
        Assert.Equal("1 rows", items("Data source A"))
    End Sub

    ' The preview (ReportForm2) prints the editor's price table with the filters that hold text.
    <Fact>
    Public Sub PreviewPrintsThePriceTableWithItsFilters()
        Using New MessageBoxes()
            AppContext.Forms.GridEditorForm.Show()
        End Using
        GridEditorForm.MainTable.Rows.Add(GridEditorForm.MainTable.NewRow())
        AppContext.Forms.GridEditorForm.TxtSearch.Text = "vite"

        Dim report As ReportForm2 = AppContext.Forms.PreviewForm
        report.Show()

        Dim source As ReportDataSource = Assert.Single(report.ReportViewerControl.LocalReport.DataSources)
        Assert.Equal("DataSet1", source.Name)
        Assert.Same(GridEditorForm.MainTable, source.Value)
        Dim items As Dictionary(Of String, String) = Shown(report.ReportViewerControl)
        Assert.Equal("vite", items("Parameter Filtro"))
        Assert.False(items.ContainsKey("Parameter FiltroCodice"))
        Assert.Equal("1 rows", items("Data source DataSet1"))
        AppContext.Forms.GridEditorForm.TxtSearch.Text = String.Empty
    End Sub

    ' ReportForm16 copies the check grid by column name: price rows get their number and their
    ' price rounded, a non-numeric format becomes 100, other rows are left out.
    <Fact>
    Public Sub PriceListReportCopiesThePriceRowsOfTheCheckGrid()
        Dim grid As DataGridView = AppContext.Forms.VerificaComputoMetricoEstimativo.DataGridView1
        SetColumns(grid, "TipoRiga", "Categoria", "PrezzoUnitarioSenzaSicurezza", "FormatoProgressivo", "ImmaginePrezzoSingolo", "DescrizionePrezzo", "CodicePrezzo", "NumeroProgressivoPrecedente")
        grid.Rows.Add("Prezzo", "Scavi", "12.3456", "x", "", "", "", "")
        grid.Rows.Add("Altro", "Scavi", "1", "1", "", "", "", "")
        ' A price row whose unit price is empty is printed without one.
        grid.Rows.Add("Prezzo", "Scavi", Nothing, "1", "", "", "", "")
        EntryEditForm._fullTitle = "Titolo:Sotto"

        Dim report As ReportForm16 = AppContext.Forms.ReportForm16
        ShowWithoutMessages(report)

        Dim source As ReportDataSource = Assert.Single(report.GetReportViewer.LocalReport.DataSources)
        Assert.Equal("PrezziarioDataSet", source.Name)
        Assert.Equal(2, Table(source).Rows.Count)
        Dim row As DataRow = Table(source).Rows(0)
        Assert.Equal(12.35D, row("PrezzoUnitario"))
        Assert.Equal("1", row("NumeroProgressivoPrecedente"))
        Assert.Equal("100", row("FormatoProgressivo"))
        Assert.Equal("Titolo:Sotto", Shown(report.GetReportViewer)("Parameter " & ReportParameter_Regione))
        grid.Columns.Clear()
    End Sub

    ' ReportForm (the element organization) prices each "##" row of a sector at the sector's price;
    ' a percentage row with no quantity and no readable percentage adds nothing.
    <Fact>
    Public Sub OrganizationReportTotalsTheSectorRows()
        Dim grid As DataGridView = AppContext.Forms.GridEditorForm.MainGrid
        SetColumns(grid, "Categoria", "SettoreMerceologico", "Rilevante Manodopera", "UnitàMisura", "Qta", "%", "Quantità", "Posizione")
        grid.AllowUserToAddRows = False
        grid.Rows.Add("##SETTORE", "Opere", "False", "10", "", "", "1", "")
        grid.Rows.Add("##", "", "False", "%", "", "n.d.", "1", "")
        grid.Rows.Add("##", "", "False", "m", "2", "", "2", "")
        Try
            Dim report As ReportForm = AppContext.Forms.ReportForm
            ShowWithoutMessages(report)
            Assert.Equal(3, Table(Assert.Single(report.ReportViewer1.LocalReport.DataSources)).Rows.Count)
            Assert.Equal("20", Shown(report.ReportViewer1)("Parameter TotaleComputo"))
        Finally
            grid.Columns.Clear()
        End Try
    End Sub

    ' ReportForm5 (the price list edit view) adds each category description's price, read from its
    ' text when it is not a number, to the category; an empty price adds nothing.
    <Fact>
    Public Sub PriceListEditViewSkipsAnEmptyCategoryPrice()
        Dim grid As DataGridView = AppContext.Forms.PriceListForm.PriceGrid
        SetColumns(grid, "cod", "cat", "_Ord", "_Code", "_Des", "Cost", "Price", "_Rend")
        grid.AllowUserToAddRows = False
        grid.Rows.Add("category", "A", "", "", "", "0", "", "1")
        grid.Rows.Add("catdesc", "", "", "", "", "5", Nothing, "1")
        Try
            Dim report As ReportForm5 = AppContext.Forms.EditPriceListForm
            ShowWithoutMessages(report)
            Assert.Equal(1, Table(Assert.Single(report.ReportViewer1.LocalReport.DataSources)).Rows.Count)
        Finally
            grid.Columns.Clear()
        End Try
    End Sub

    ' ReportViewerForm3 (the second safety view) prints the archived rows with the quote's values
    ' and the amounts of the rows numbered below the quote's number.
    <Fact>
    Public Sub QuoteReportPrintsTheArchiveWithTheQuoteValues()
        Using New MessageBoxes()
            AppContext.Forms.GridEditorForm.Show()
        End Using
        For Each r As Object() In {New Object() {1, 100.0}, New Object() {5, 20.0}}
            Dim row As DataRow = GridEditorForm.ArchiveTable.NewRow()
            row(StringDecoder.Decode(-413581489)) = r(0)
            row(StringDecoder.Decode(-413581683)) = r(1)
            GridEditorForm.ArchiveTable.Rows.Add(row)
        Next
        AppContext.Forms.QuoteForm.TxtNr.Text = "3"
        AppContext.Forms.QuoteForm.TxtScadenza.Text = "15"

        Dim report As ReportViewerForm3 = AppContext.Forms.ReportViewerForm3
        ShowWithoutMessages(report)

        Dim source As ReportDataSource = Assert.Single(report.ReportViewer1.LocalReport.DataSources)
        Assert.Same(GridEditorForm.ArchiveTable, source.Value)
        Dim items As Dictionary(Of String, String) = Shown(report.ReportViewer1)
        Assert.Equal("3", items("Parameter " & StringDecoder.Decode(-413660451)))
        Assert.Equal(CStr(0.15), items("Parameter " & StringDecoder.Decode(-413577500)))
        Assert.Equal("100", items("Parameter " & StringDecoder.Decode(-413660643)))
        Assert.Equal("2 rows", items("Data source " & StringDecoder.Decode(-413584586)))
        AppContext.Forms.QuoteForm.TxtNr.Text = String.Empty
        AppContext.Forms.QuoteForm.TxtScadenza.Text = String.Empty
    End Sub

    ' DataReportForm (the price analysis view) prints the analysis grid: an analysis header row
    ' only counts, its detail rows go in under its code when it has an amount (none goes in before
    ' any header), a "Prev" row goes in by position; the dialog's title is the company and its unit
    ' box the unit.
    <Fact>
    Public Sub AnalysisReportPrintsTheProgressRowsWithTheDialogTitle()
        Dim grid As DataGridView = AppContext.Forms.frmAnlNspLavoro.DataGridView1
        SetColumns(grid, "CODICE", "IMPORTO_RIGA", "DESCRIZIONE", "IMPORTO", StringDecoder.Decode(-413575011))
        grid.Rows.Add("D0", "AnalisiNsp", "", "", "1")
        grid.Rows.Add("A1", "#AnalisiNsp", "Analisi", "0", "1")
        grid.Rows.Add("D1", "AnalisiNsp", "", "", "2")
        grid.Rows.Add("P1", "Prev", "", "", "")
        EntryEditForm._fullTitle = "Ditta"
        AppContext.Forms.EntryEditForm.txtumisura.Text = "m2"

        Dim report As DataReportForm = AppContext.Forms.PriceAnalysisForm
        ShowWithoutMessages(report)

        Dim source As ReportDataSource = Assert.Single(report.ReportViewer1.LocalReport.DataSources)
        Assert.Equal("dbpDataSet", source.Name)
        Dim rows As DataRow() = Table(source).Rows.Cast(Of DataRow)().ToArray()
        Assert.Equal({"A1", "P1"}, rows.Select(Function(r) CStr(r("CODICE"))))
        Assert.Equal("Prev", rows(1)("IMPORTO_RIGA"))
        Assert.Equal("Ditta", Shown(report.ReportViewer1)("Parameter Company"))
        Assert.Equal("m2", Shown(report.ReportViewer1)("Parameter UMAnalisi"))
        AppContext.Forms.EntryEditForm.txtumisura.Text = String.Empty
        grid.Columns.Clear()
    End Sub

    ' ReportForm10 (the price list print) puts each LINEA row under its VOCE, and the lines of a
    ' VOCE with a unit of measure add quantity × price to the total.
    <Fact>
    Public Sub PriceListPrintAddsTheLinesAndTotalsThem()
        Dim grid As DataGridView = AppContext.Forms.PriceListForm.GetItemsGrid()
        SetColumns(grid, "CYNAME_TIPO", "CYNAME_NUM_VOCE", "CYNAME_CODICE", "CYNAME_UNITAMISURA", "CYNAME_QUANTITA", "CYNAME_PREZZO", "CYNAME_NUMERO", "CYNAME_IMMAGINE", "CYNAME_TESTO", "CYNAME_DESCRIZIONE", "CYNAME_PROGRESSIVO", "COLUMN_PRICE", "Quantita_LIST")
        grid.AllowUserToAddRows = False
        grid.Rows.Add("VOCE", "1", "A1", "m2", "3", "10", "", "", "", "", "", "", "")
        grid.Rows.Add("LINEA", "", "", "", "2", "", "2", "", "", "", "", "", "2")
        Try
            Dim report As ReportForm10 = AppContext.Forms.ReportForm10
            ShowWithoutMessages(report)
            Dim rows As DataRow() = Table(Assert.Single(report.ReportViewer1.LocalReport.DataSources)).Rows.Cast(Of DataRow)().ToArray()
            Assert.Equal(2, rows.Length)
            Assert.Equal(New Object() {"LINEA", "1", "A1", "m2"}, rows(1).ItemArray.Take(4).ToArray())
            Assert.Equal("20", Shown(report.ReportViewer1)("Parameter CreaImage"))
        Finally
            grid.Columns.Clear()
        End Try
    End Sub

    ' ReportForm13 (the element list) prints each article row once, then its code and
    ' description, then an attachment row whose file goes as a file URI.
    <Fact>
    Public Sub ElementListPrintsTheArticlesWithTheirAttachments()
        Dim grid As DataGridView = MainForm2.dgvArticoli
        SetColumns(grid, "Tipo", "Documento", "percorso", "Codice", "Des", "Pre")
        grid.AllowUserToAddRows = False
        Dim attachment As String = Path.Combine(Path.GetTempPath(), "prezziario_allegato.jpg")
        IO.File.WriteAllText(attachment, String.Empty)
        grid.Rows.Add("0", "Doc1", "", "A1", "Vite", "5")
        grid.Rows.Add("1", "", attachment, "", "", "")
        Try
            Dim report As ReportForm13 = AppContext.Forms.ReportForm13
            ShowWithoutMessages(report)
            Dim rows As DataRow() = Table(Assert.Single(report.ReportViewer.LocalReport.DataSources)).Rows.Cast(Of DataRow)().ToArray()
            Assert.Equal(3, rows.Length)
            Assert.Equal("Doc1", rows(2)("Documento"))
            Assert.Equal(New Uri(attachment).AbsoluteUri, rows(2)("Totale_"))
        Finally
            grid.Columns.Clear()
            IO.File.Delete(attachment)
        End Try
    End Sub

End Class
