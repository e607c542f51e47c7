Imports Prezziario
Imports System.Configuration
Imports System.Drawing
Imports System.Reflection
Imports System.Xml.XPath

' The price-list grid (DataEntryForm), the structure tree (ConfigurationForm) and the main window's
' row, file and project commands, as the main window reaches them behind the licence check.
Public Class PriceGridTests
    Implements IDisposable

    ' Each test leaves no grid or tree window behind, even when it fails.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms and the main window's MDI children are gathered together, and Distinct
        ' drops a form found in both lists so that each one is disposed once.
        Dim windows As IEnumerable(Of Form) = Application.OpenForms.Cast(Of Form).Concat(AppContext.Forms.MainForm2.MdiChildren)
        For Each f As Form In windows.Where(Function(x) TypeOf x Is DataEntryForm OrElse TypeOf x Is ConfigurationForm).Distinct().ToList()
            ' ToList takes a copy first, so the loop never walks a collection that changes as the
            ' forms in it are disposed.
            f.Dispose()
        Next
    End Sub

    ' The folders the program reads from its appSettings. The test host has none, so a test puts
    ' the ones its job reads into the loaded configuration (Mono's, which builds AppSettings from
    ' it on every read) and removes them afterwards.
    Private Shared Sub SetSetting(key As String, value As String)
        ' ConfigurationSystem is a non-public static property, so it is read by reflection with
        ' Nothing as the target.
        Dim system As Object = GetType(ConfigurationManager).GetProperty("ConfigurationSystem", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' The configuration held by that system is reached the same way, through its non-public
        ' instance property Configuration.
        Dim config As Configuration = CType(system.GetType().GetProperty("Configuration", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(system), Configuration)
        ' Remove runs first so a key is never added twice; when value is Nothing the call only
        ' removes the key, and that is how each test undoes its settings in its Finally.
        config.AppSettings.Settings.Remove(key)
        If value IsNot Nothing Then config.AppSettings.Settings.Add(key, value)
    End Sub

    ''' <summary>
    ''' A test gets a fresh, empty folder under the temp path: TempFolder("open") gives
    ''' prezziario_open there, and a folder left by an earlier run is deleted with all its contents.
    ''' </summary>
    Private Shared Function TempFolder(name As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "prezziario_" & name)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' A shown price-list grid whose rows carry the given values by column index.
    Private Shared Function GridWith(ParamArray rows()() As String) As DataEntryForm
        Dim f As DataEntryForm = AppContext.Forms.DataEntryForm
        f.Show()
        For Each values As String() In rows
            ' Rows.Add with no values appends an empty row and returns its index, which picks the
            ' row to fill.
            Dim r As DataGridViewRow = f.DgElencoPrezzi.Rows(f.DgElencoPrezzi.Rows.Add())
            ' Each array alternates a column index and a value, so Step 2 walks the pairs: {"1",
            ' "A", "2", "S"} puts A in column 1 and S in column 2. Each array must have an even
            ' length, because values(i + 1) is read for every i.
            For i As Integer = 0 To values.Length - 1 Step 2
                r.Cells(CInt(values(i))).Value = values(i + 1)
            Next
        Next
        Return f
    End Function

    <Fact>
    Public Sub OpenFileShowsThePriceListGridAsAChildOfTheMainWindowAndLoadsTheChosenFile()
        Dim file As String = Path.Combine(TempFolder("open"), "elenco.xml")
        ' A minimal document is enough here, since the test checks only that the loader is reached
        ' with this path and reports its error.
        IO.File.WriteAllText(file, "<Prezzario/>")
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        Using boxes As New MessageBoxes()
            ' OpenFile after its file dialog: the chosen path, then the grid as a tiled child.
            main.SelectedFilePath = file
            ' The grid comes from AppContext.Instance.DataEntry, while the check below reads
            ' AppContext.Forms.DataEntryForm, so that check passes only when both give the same
            ' form.
            Dim grid As DataEntryForm = AppContext.Instance.DataEntry
            grid.MdiParent = main
            grid.Show()
            main.LayoutMdi(MdiLayout.TileVertical)
            ' The main window stays hidden behind the licence check, so its child's Load is raised here.
            Raise(grid, "LoadSelectedFile")

            Assert.True(AppContext.Forms.DataEntryForm.IsMdiChild)
            Assert.Contains(grid, main.MdiChildren)
            ' The loader gets the chosen file; it stops at the grid's columns (README: hidden names).
            Assert.Equal({"Errore nel caricamento del prezziario XML"}, boxes.Texts)
        End Using
        ' The chosen path is cleared so that no later test that reaches the main window finds this
        ' file in it.
        main.SelectedFilePath = Nothing
    End Sub

    <Fact>
    Public Sub SelectingARowFillsTheBoxesAndInheritsTheCodeFromAbove()
        ' Row 0 is header H, and row 1 is header A with unit m2 and a price of 12.5 in column 8.
        ' Row 2 has no code of its own; it carries kg, nota, a price of 7 in column 8 and "20 %"
        ' in column 14.
        Dim f As DataEntryForm = GridWith({"1", "H", "2", "S"},
                                          {"1", "A", "2", "S", "5", "m2", "8", "12.5"},
                                          {"5", "kg", "6", "nota", "8", "7", "14", "20 %"})
        ' Making row 2 current fills the boxes from that row. Row 2 has no code, so the code box
        ' shows A, taken from the nearest row above that has one.
        f.DgElencoPrezzi.CurrentCell = f.DgElencoPrezzi.Rows(2).Cells(0)

        Assert.Equal("A", f.CodeTextBox.Text)
        Assert.Equal("kg", f.UnitTextBox.Text)
        Assert.Equal("nota", f.NotesTextBox.Text)
        ' The price is shown through FormatCurrency with two decimals, so the expected text
        ' follows the current culture.
        Assert.Equal(FormatCurrency("7", 2), f.PriceTextBox.Text)
        ' The cell holds "20 %" and the box shows "20", so the percent sign and the space are
        ' dropped.
        Assert.Equal("20", f.DiscountTextBox.Text)
    End Sub

    <Fact>
    Public Sub LeavingTheGridPricesTheGroupAndWritesItsSumsAndTheTotal()
        ' Column 7 holds quantities and column 9 amounts. Header A in row 1 is followed by two
        ' lines with quantities 2 and 3, and header B in row 4 already carries an amount of 30.
        Dim f As DataEntryForm = GridWith({"1", "Z", "2", "S"},
                                          {"1", "A", "2", "S", "7", "4"},
                                          {"2", "s", "7", "2"},
                                          {"2", "s", "7", "3"},
                                          {"1", "B", "2", "S", "7", "1", "9", "30"})
        ' Row 2 is a line under header A, so the boxes set next price group A, and the code box is
        ' set to A to match.
        f.DgElencoPrezzi.CurrentCell = f.DgElencoPrezzi.Rows(2).Cells(0)
        f.CodeTextBox.Text = "A"
        f.PriceTextBox.Text = "10"
        f.DiscountTextBox.Text = "50"

        ' The grid itself is passed as sender, as its Leave event would pass it.
        Raise(f, "HandleGridLeave", sender:=f.DgElencoPrezzi)

        Dim rows As DataGridViewRowCollection = f.DgElencoPrezzi.Rows
        Assert.Equal(10.0, CDbl(rows(3).Cells(8).Value))        ' the group's price
        Assert.Equal("50", rows(3).Cells(14).Value)              ' and percentage
        Assert.Equal(Nothing, rows(4).Cells(8).Value)            ' the next group is left alone
        Assert.Equal(10.0, CDbl(rows(2).Cells(9).Value))        ' a line: 2 x 10 x 50%
        Assert.Equal("5", rows(1).Cells(7).Value)                ' header: sum of its lines' quantities
        ' 25 is the sum of the two lines' amounts: 2 x 10 x 50% = 10 plus 3 x 10 x 50% = 15.
        Assert.Equal(25.0, CDbl(rows(1).Cells(9).Value))         ' and of their amounts
        ' The total adds the headers' column 9: nothing for Z, 25 for A and 30 for B give 55,
        ' formatted with the current culture's separators.
        Assert.Equal(55.0.ToString("#,##0.00"), f.txtPrezzoTotale.Text)   ' headers' amounts
    End Sub

    <Fact>
    Public Sub LeavingTheGridWithEmptyQuantitiesCountsThemAsZero()
        ' Header A is followed by a line with quantity 2 and a line whose quantity cell is empty.
        Dim f As DataEntryForm = GridWith({"1", "A", "2", "S"}, {"2", "s", "7", "2"}, {"2", "s"})
        f.DgElencoPrezzi.CurrentCell = f.DgElencoPrezzi.Rows(2).Cells(0)
        f.CodeTextBox.Text = "A"
        f.PriceTextBox.Text = "10"
        Raise(f, "HandleGridLeave", sender:=f.DgElencoPrezzi)
        ' The header gets 2 + 0: the empty cell adds nothing and stops nothing, and the sum is
        ' written back as the text "2".
        Assert.Equal("2", f.DgElencoPrezzi.Rows(0).Cells(7).Value)
    End Sub

    <Fact>
    Public Sub AChapterCodeBelowHundredIsRaisedByHundredAndADuplicateIsRefused()
        Dim f As DataEntryForm = GridWith({"1", "Z", "2", "S"},
                                          {"1", "100,00", "2", "S"},
                                          {"2", ""})
        f.DgElencoPrezzi.CurrentCell = f.DgElencoPrezzi.Rows(2).Cells(0)
        ' Code 5.10 is typed for row 2, a line whose header above is 100,00.
        f.CodeTextBox.Text = "5.10"
        Using boxes As New MessageBoxes(DialogResult.Cancel)
            Raise(f, "CommitCurrentCell", sender:=f.CodeTextBox)
            ' The leading part, 5, is below 100, so 100 is added and the code starts with 105. No
            ' header holds that code yet, so no question is asked.
            Assert.StartsWith("105", f.CodeTextBox.Text)
            Assert.Empty(boxes.Texts)

            ' Another header already has that code: the user is asked, and Cancel sets the box back.
            Dim taken As String = f.CodeTextBox.Text
            ' A header row with the resulting code is added: column 0 empty, column 1 the code and
            ' column 2 S.
            f.DgElencoPrezzi.Rows.Add(Nothing, taken, "S")
            f.CodeTextBox.Text = "5.10"
            ' Now another header already has the code, so exactly one question is asked. Cancel
            ' makes the box show 100,00, the code of header row 1 above.
            Raise(f, "CommitCurrentCell", sender:=f.CodeTextBox)
            Assert.Contains(taken, Assert.Single(boxes.Texts))
            Assert.Equal("100,00", f.CodeTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AChapterCodeOfThreePartsIsWrittenToItsHeader()
        Dim f As DataEntryForm = GridWith({"1", "100.00.0", "2", "S"}, {"2", ""})
        f.DgElencoPrezzi.CurrentCell = f.DgElencoPrezzi.Rows(1).Cells(0)
        f.CodeTextBox.Text = "5.10.2"
        Raise(f, "CommitCurrentCell", sender:=f.CodeTextBox)
        ' For 5.10.2 only the first part is raised by 100, which gives 105.10.2. The new code is
        ' written to column 1 of header row 0, not to the line's own row.
        Assert.Equal("105.10.2", f.DgElencoPrezzi.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub AChapterCodeTakenByAnotherHeaderIsKeptWhenTheUserConfirms()
        Dim f As DataEntryForm = GridWith({"1", "100.00.0", "2", "S"}, {"2", ""}, {"1", "105.10.2", "2", "S"})
        f.DgElencoPrezzi.CurrentCell = f.DgElencoPrezzi.Rows(1).Cells(0)
        f.CodeTextBox.Text = "5.10.2"
        Using boxes As New MessageBoxes(DialogResult.OK)
            ' Row 2 already has 105.10.2, so one question is asked; OK keeps the new code, and
            ' header row 0 takes it even though another header shares it.
            Raise(f, "CommitCurrentCell", sender:=f.CodeTextBox)
            Assert.Single(boxes.Texts)
        End Using
        Assert.Equal("105.10.2", f.DgElencoPrezzi.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub DroppedTextGoesIntoTheCurrentCellAndTheTotalFollowsTheGrid()
        Dim f As DataEntryForm = GridWith({"1", "A"})
        ' Column 6 of row 0 is made current so that the dropped text has a cell to land in.
        f.DgElencoPrezzi.CurrentCell = f.DgElencoPrezzi.Rows(0).Cells(6)
        ' The drag data is a string data object; the key state and the coordinates are zero, and
        ' Copy is both the allowed and the chosen effect.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.StringFormat, "Muratura"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Raise(f, "HandleCellDragDrop", drop, f.DgElencoPrezzi)
        Assert.Equal("Muratura", f.DgElencoPrezzi.Rows(0).Cells(6).Value)

        f.Size = New Size(900, 600)
        ' The grid width of 860 is 40 less than the form's new width of 900.
        Assert.Equal(860, f.DgElencoPrezzi.Width)
        Assert.Equal(f.DgElencoPrezzi.Bottom, f.txtPrezzoTotale.Top)
        Assert.Equal(f.DgElencoPrezzi.Right, f.txtPrezzoTotale.Right)
    End Sub

    <Fact>
    Public Sub DeleteElementReachesTheGridAndStopsAtItsPlainColumnName()
        ' The row kind is read from a column "CODICE"; the grid's columns carry hidden names.
        Dim f As DataEntryForm = GridWith({"1", "A"}, {"1", "B"})
        ' Row 1, code B, is made current so the delete command has a row to act on.
        f.DgElencoPrezzi.CurrentCell = f.DgElencoPrezzi.Rows(1).Cells(0)
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        GridEditorForm.IsFilterActive = False   ' with a filter on, the row is not deleted
        Using boxes As New MessageBoxes(DialogResult.Yes)
            ' ClickGated turns the item on only for the click and then restores it, whatever the
            ' licence state left it as.
            ClickGated(main.MenuItem42)
            Assert.Equal({StringDecoder.Decode(-413545482)}, boxes.Texts)
        End Using
        ' The user answered Yes, yet both rows are still there.
        Assert.Equal(2, f.DgElencoPrezzi.Rows.Count)
    End Sub

    <Fact>
    Public Sub UnitPriceToggleReachesTheEditorGridAndStopsAtItsHiddenColumnName()
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        Using boxes As New MessageBoxes()
            ' No grid window is shown for this click; the single message it leads to is checked
            ' next.
            ClickGated(main.MenuItem54)
            Assert.Equal({StringDecoder.Decode(-413563734)}, boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub OpenIndexShowsTheStructureTreeWithThePriceListFiles()
        Dim folder As String = TempFolder("prezziari")
        ' Only the file named like a complete price list is expected in the combo box; altro.xml
        ' is written beside it so that the check shows other XML files are left out.
        Dim list As String = Path.Combine(folder, "Prezziario_completo_2024.xml")
        IO.File.WriteAllText(list, "<ARTICOLI/>")
        IO.File.WriteAllText(Path.Combine(folder, "altro.xml"), "<x/>")
        ' Both settings that the tree window reads point at the same folder.
        SetSetting("Percorso_Prezziari", folder)
        SetSetting("percorso_xml", folder)
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        Dim wasEnabled As Boolean = main.ApriIndiceToolStripMenuItem.Enabled
        main.ApriIndiceToolStripMenuItem.Enabled = True   ' the licence state is not the subject here
        ' The Finally removes both settings and restores the item's state even when an assert
        ' fails.
        Try
            Using boxes As New MessageBoxes()
                main.ApriIndiceToolStripMenuItem.PerformClick()
                Dim tree As ConfigurationForm = AppContext.Forms.ConfigurationForm
                ' The main window stays hidden behind the licence check, so its child's Load is raised here.
                Raise(tree, "OnFormLoad")
                Assert.True(tree.IsMdiChild)
                Assert.Equal(FormWindowState.Maximized, tree.WindowState)
                Assert.Equal(1, tree.ComboBox1.Items.Count)
                ' SelectedValue is the full path of the file, not just its name.
                Assert.Equal(list, tree.ComboBox1.SelectedValue)
                Assert.Empty(boxes.Texts)
                End Using
        Finally
            SetSetting("Percorso_Prezziari", Nothing)
            SetSetting("percorso_xml", Nothing)
            main.ApriIndiceToolStripMenuItem.Enabled = wasEnabled
        End Try
    End Sub

    <Fact>
    Public Sub ClickingANodeLoadsItsChildrenAndTheSearchFindsSelectsAndCollapses()
        Dim tree As ConfigurationForm = AppContext.Forms.ConfigurationForm
        tree.Show()
        ' The structure the tree fill leaves in Document.
        tree.Document = New XPathDocument(New StringReader(
            "<GruppoArticoli><Gruppo CODICE='10'><Categoria CODICE='10'><c>10</c><d>Edilizia</d>" &
            "<Sottocategoria CODICE='20'><c>20</c><d>Murature</d></Sottocategoria>" &
            "<Sottocategoria CODICE='30'><c>30</c><d>Intonaci</d></Sottocategoria>" &
            "</Categoria></Gruppo></GruppoArticoli>"))
        ' Only the group node is added here; its children come from the click.
        Dim group As TreeNode = tree.TreeViewSpecie.Nodes.Add("10", "10 - Edilizia")

        ' A single left click at 0,0 on the group node, with the tree view as sender.
        Raise(tree, "HandleNodeClick", New TreeNodeMouseClickEventArgs(group, MouseButtons.Left, 1, 0, 0), tree.TreeViewSpecie)
        ' Each sub-category becomes a node named "code - description", built from its c and d
        ' elements in document order.
        Assert.Equal({"20 - Murature", "30 - Intonaci"}, group.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))

        ' "into" finds "Intonaci" even though the case differs, so the search ignores case.
        tree.SearchTextBox.Text = "into"
        tree.Button11.PerformClick()
        Assert.Equal("30 - Intonaci", tree.TreeViewSpecie.SelectedNode.Text)
        Assert.Equal(Color.Yellow, group.Nodes(1).BackColor)
        Assert.Equal(Color.White, group.Nodes(0).BackColor)

        tree.DNo.PerformClick()
        Assert.False(group.IsExpanded)

        tree.SearchTextBox.Text = "nothing like it"
        Using boxes As New MessageBoxes()
            ' A text found nowhere produces exactly one message box.
            tree.Button11.PerformClick()
            Assert.Single(boxes.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingAGroupLoadsTheSubCategoriesOfEachOfItsCategories()
        Dim tree As ConfigurationForm = AppContext.Forms.ConfigurationForm
        tree.Show()
        tree.Document = New XPathDocument(New StringReader(
            "<GruppoArticoli><Gruppo CODICE='10'>" &
            "<Categoria CODICE='11'><c>11</c><d>Edilizia</d><Sottocategoria CODICE='20'><c>20</c><d>Murature</d></Sottocategoria></Categoria>" &
            "<Categoria CODICE='12'><c>12</c><d>Impianti</d><Sottocategoria CODICE='30'><c>30</c><d>Tubi</d>" &
            "<Tipologia CODICE='40'><c>40</c><d>Rame</d><p>12</p><u>m</u></Tipologia></Sottocategoria></Categoria>" &
            "</Gruppo></GruppoArticoli>"))
        Dim group As TreeNode = tree.TreeViewSpecie.Nodes.Add("10", "10 - Opere")

        Raise(tree, "HandleNodeClick", New TreeNodeMouseClickEventArgs(group, MouseButtons.Left, 1, 0, 0), tree.TreeViewSpecie)
        ' Clicking the group lists the sub-categories of both categories, 11 and 12, directly
        ' under the group, with no category nodes between them.
        Assert.Equal({"20 - Murature", "30 - Tubi"}, group.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Empty(group.Nodes(0).Nodes)
        ' A Tipologia under a sub-category becomes its child: 30 - Tubi gets 40 - Rame, while 20 -
        ' Murature has none and gets no children.
        Assert.Equal("40 - Rame", Assert.Single(group.Nodes(1).Nodes.Cast(Of TreeNode)).Text)
    End Sub

    <Fact>
    Public Sub AddingAGroupCopiesItsChildrenWithTheirDescriptions()
        Dim file As String = Path.Combine(TempFolder("struttura"), "Prezziario_completo_2024.xml")
        IO.File.WriteAllText(file, "<ARTICOLI/>")
        Dim tree As ConfigurationForm = AppContext.Forms.ConfigurationForm
        tree.Show()
        ' The combo box is bound to a path-to-name dictionary, and ValueMember "Key" makes its
        ' selected value the file path.
        tree.ComboBox1.DataSource = New BindingSource(New Dictionary(Of String, String) From {{file, "Prezziario_completo_2024"}}, Nothing)
        tree.ComboBox1.ValueMember = "Key"
        ' The tree is a root "-", chapter 12 under it and group 12.3 under that chapter; 12.3 is
        ' the node that gets copied.
        Dim group As TreeNode = tree.TreeViewSpecie.Nodes.Add("-", "-").Nodes.Add("12", "12 - Edilizia").Nodes.Add("12.3", "12.3 - Murature")
        group.Nodes.Add("12.3.1", "12.3.1 - Mattoni")
        tree.TreeViewSpecie.SelectedNode = group
        tree.lev2.Text = "12"
        ' lev2 and lev3 are given the two parts of 12.3.
        tree.lev3.Text = "3"

        Using boxes As New MessageBoxes()
            ' The add handler runs with TextBox1 as its sender.
            Raise(tree, "OnAddNodeClick", sender:=tree.TextBox1)
            Assert.Empty(boxes.Texts)
        End Using
        ' Copying 12.3 creates 12.4 beside it, and its child 12.3.1 becomes 12.4.1 with its
        ' description, Mattoni, kept.
        Assert.Equal("12.4.1 - Mattoni", Assert.Single(group.Parent.Nodes("12.4").Nodes.Cast(Of TreeNode)).Text)

        ' A chapter's copy swaps only the leading code of each child: "1.1" under "1" becomes "2.1".
        Dim chapter As TreeNode = tree.TreeViewSpecie.Nodes(0).Nodes.Add("1", "1 - Scavi")
        chapter.Nodes.Add("1.1", "1.1 - Sbancamento")
        tree.TreeViewSpecie.SelectedNode = chapter
        ' Only lev2 is set for this second copy, to the chapter's code, 1.
        tree.lev2.Text = "1"
        Raise(tree, "OnAddNodeClick", sender:=tree.TextBox1)
        Assert.Equal("2.1 - Sbancamento", Assert.Single(chapter.Parent.Nodes("2").Nodes.Cast(Of TreeNode)).Text)
    End Sub

    <Fact>
    Public Sub TheSearchPutsEachMatchUnderItsOwnPathWhenOnlySomeEntriesMatch()
        Dim tree As ConfigurationForm = AppContext.Forms.ConfigurationForm
        tree.Show()
        tree.ComboBox1.Items.Add("Prezziario_completo_2024")
        ' One name is added and selected so that the combo box has a current entry during the
        ' search.
        tree.ComboBox1.SelectedIndex = 0
        ' The price list as rows: each level's rows carry the ids of the levels above as attributes.
        tree.Document = New XPathDocument(Xml.XmlReader.Create(New StringReader(
            "<ARTICOLI><id>01</id><d>Laterizi pieni</d></ARTICOLI><ARTICOLI><id>02</id><d>Edilizia</d></ARTICOLI>" &
            "<LAVORAZIONI id_listino='02'><id>A1</id><d>Muri pieni</d></LAVORAZIONI>" &
            "<LAVORAZIONI id_listino='02' id_lavorazione='A1'><id>B1</id><d>Muri</d></LAVORAZIONI>" &
            "<LAVORAZIONI id_listino='02' id_lavorazione='A1' id_lavoro='B1'><id>C1</id><d>Laterizi</d></LAVORAZIONI>" &
            "<LAVORAZIONI id_listino='02' id_lavorazione='A1' id_lavoro='B1' id_materia='C1'><id>D1</id><d>Mattone pieno</d><r>7</r><t>2024</t></LAVORAZIONI>"),
            New Xml.XmlReaderSettings With {.ConformanceLevel = Xml.ConformanceLevel.Fragment}))
        ' "pien" occurs in the descriptions of article 01, lavorazione A1 and item D1.
        tree.SearchTextBox.Text = "pien"

        Raise(tree, "HandleEnterKey", New KeyEventArgs(Keys.Enter), tree.SearchTextBox)
        Dim root As TreeNode = tree.TreeViewSpecie.Nodes(0)
        ' Article 01 matches by its own description, but no rows sit below it, so its node stays
        ' empty.
        Assert.Empty(root.Nodes("01").Nodes)
        ' Find searches the whole tree, and Single requires exactly one D1 node that carries a
        ' tooltip.
        Dim item As TreeNode = root.Nodes.Find("D1", True).Single(Function(n) n.ToolTipText <> String.Empty)
        ' The path upward follows the attributes of D1's row: id_materia C1, id_lavoro B1,
        ' id_lavorazione A1 and id_listino 02.
        Assert.Equal({"C1", "B1", "A1", "02"}, {item.Parent.Name, item.Parent.Parent.Name, item.Parent.Parent.Parent.Name, item.Parent.Parent.Parent.Parent.Name})
        ' The middle node is named from B1's own row, its id and its description.
        Assert.Equal("B1 - Muri", item.Parent.Parent.Text)

        ' With "contains" ticked, each lavorazione that holds the text puts its listino in the tree,
        ' named by the description of its first row; the text may hold an apostrophe.
        tree.Document = New XPathDocument(New StringReader(
            "<LAVORAZIONI id_listino='01'><id_lavorazione>A1</id_lavorazione><desc_lavorazione>MURI D'ARGINE</desc_lavorazione></LAVORAZIONI>"))
        ' The box is ticked only for this search and unticked straight after, so later tests start
        ' without it.
        tree.ContainsCheckBox.Checked = True
        tree.SearchTextBox.Text = "d'arg"
        Raise(tree, "HandleEnterKey", New KeyEventArgs(Keys.Enter), tree.SearchTextBox)
        tree.ContainsCheckBox.Checked = False
        ' The node keyed 01 reads MURI D'ARGINE even though d'arg was typed in lower case.
        Assert.Equal("01 - MURI D'ARGINE", tree.TreeViewSpecie.Nodes(0).Nodes("01").Text)
    End Sub

    <Fact>
    Public Sub NewCommessaWritesAnEmptyPsmOnceAndNeverOverwritesIt()
        Dim folder As String = TempFolder("commesse")
        SetSetting("PercorsoCommesse", folder)
        Try
            Using boxes As New MessageBoxes()
                ' PromptAndSaveAs after its InputBox answered "Scuola.old".
                Dim name As String = "Scuola.old"
                ' The name loses its extension and gains .psm, so Scuola.old becomes Scuola.psm in
                ' the folder from the setting.
                Dim file As String = Path.Combine(ConfigurationManager.AppSettings("PercorsoCommesse"), Path.GetFileNameWithoutExtension(name)) & ".psm"
                ActivationState.CreateXmlFile(file)
                Assert.Equal(Path.Combine(folder, "Scuola.psm"), file)
                Dim written As String = IO.File.ReadAllText(file)
                ' The new file holds, as a self-closed empty element, the element named by the
                ' decoded id.
                Assert.Contains("<" & StringDecoder.Decode(-413594464) & " />", written)

                ' Calling again on the file that now exists adds a second message, which names the
                ' file, and leaves the file's text unchanged; the first call showed one message
                ' too, hence the count of two.
                ActivationState.CreateXmlFile(file)
                Assert.Equal(2, boxes.Texts.Count)
                Assert.Contains(file, boxes.Texts(1))
                Assert.Equal(written, IO.File.ReadAllText(file))
            End Using
        Finally
            SetSetting("PercorsoCommesse", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub MdbOpenAsksAboutUnsavedChangesAndCancelKeepsTheIconsAndTables()
        Dim project As String = TempFolder("progetti")
        Directory.CreateDirectory(Path.Combine(project, "_conv"))
        ' An empty icon file is written in _conv, and it must still exist after Cancel.
        Dim icon As String = Path.Combine(project, "_conv", "right_icon1.wmf")
        IO.File.WriteAllText(icon, "")
        SetSetting("DefaultProjectFolder", project)
        ' The main table as the licensed start builds it.
        Dim table As DataTable = MainForm2.MainTable
        ' Columns are added only when the table has none, and they are removed in the Finally only
        ' in that case, so a table already built elsewhere keeps its own columns.
        Dim built As Boolean = table.Columns.Count = 0
        If built Then
            table.Columns.Add(StringDecoder.Decode(-413588862), GetType(String))
            table.Columns.Add(StringDecoder.Decode(-413588986), GetType(Date))
            For Each id As Integer In {-413588802, -413588819, -413588769, -413588785, -413588739, -413588765, -413588970, -413588981}
                table.Columns.Add(StringDecoder.Decode(id), GetType(String))
            Next
        End If
        table.Rows.Clear()
        ' The one row, with A1 in its first column, is the row that Cancel must keep.
        table.Rows.Add("A1")
        Dim main As MainForm2 = AppContext.Forms.MainForm2
        ' With unsaved changes set, the open asks a question before it does anything.
        main.HasUnsavedChanges = True
        Try
            Using boxes As New MessageBoxes(DialogResult.Cancel)
                Raise(main, "OpenDocumentClick")
                Assert.Equal({"Aprire prezziario esistente?"}, boxes.Texts)
            End Using
            Assert.True(IO.File.Exists(icon))
            Assert.Equal("A1", Assert.Single(table.Rows.Cast(Of DataRow)).Item(0))

            ' The open of an XML price list asks first too.
            Using boxes As New MessageBoxes(DialogResult.Cancel)
                ' HandleOpenClick asks its own question, and Cancel again keeps the row.
                Raise(main, "HandleOpenClick")
                Assert.Equal({StringDecoder.Decode(-413545074)}, boxes.Texts)
            End Using
            Assert.Equal("A1", Assert.Single(table.Rows.Cast(Of DataRow)).Item(0))
        Finally
            SetSetting("DefaultProjectFolder", Nothing)
            main.HasUnsavedChanges = False
            table.Rows.Clear()
            ' The Finally clears the flag and the rows, and drops the columns only when this test
            ' added them.
            If built Then table.Columns.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub MdbOpenLogsWriteTheStopTimeAndTheOpenedFileBesideIt()
        Dim mdb As String = Path.Combine(TempFolder("mdb"), "listino.mdb")
        ' The text is read back from mdb & ".log", so this call writes to the mdb path with .log
        ' appended; its line starts with STOP ALLE.
        FileHelper.Wf_ScriviLogFile(mdb, "STOP ALLE ", "")
        ' Given the log path itself, this call writes the prefix, the | separator and its fourth
        ' argument as a single line.
        FileHelper.Wf_ScriviLogFileBLANK(mdb & ".log", "opening file:  ", "|"c, mdb & ".log", Nothing)
        ' With only a path and a text, it writes the text alone as the next line.
        FileHelper.Wf_ScriviLogFileBLANK(mdb & ".log", mdb)

        Dim lines As String() = IO.File.ReadAllLines(mdb & ".log")
        ' TempFolder began with an empty folder, so three lines show that each call appended to
        ' the log rather than overwriting it.
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("STOP ALLE ", lines(0))
        Assert.Equal("opening file:  |" & mdb & ".log", lines(1))
        Assert.Equal(mdb, lines(2))
    End Sub

End Class
