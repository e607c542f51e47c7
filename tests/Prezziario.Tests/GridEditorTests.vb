Imports Prezziario
Imports System.Reflection
Imports System.Xml

' The price-list editor and the main window's File, Window and View commands, driven from the
' main window's menu items as the program joins them.
Public Class GridEditorTests
    Implements IDisposable

    Private ReadOnly main As MainForm2
    Private ReadOnly recentFiles As String = Path.Combine(Path.GetTempPath(), "prezziario_recent_test.xml")
    Private ReadOnly document As String = Path.Combine(Path.GetTempPath(), "prezziario_editor_test.xml")

    ' The main window is shown behind the licence check: its start (HandleLoad, which ends a start
    ' without a key) is taken off Load, and the tables that the licensed start builds are built here
    ' as MainForm2.3 builds them.
    Public Sub New()
        ' A window left by another test may carry its licence state (New and Open switched off).
        AppContext.Forms.MainForm2.Dispose()
        main = AppContext.Forms.MainForm2
        GetType(Form).GetEvent("Load").RemoveEventHandler(main, [Delegate].CreateDelegate(GetType(EventHandler), main, "HandleLoad"))
        MainForm2.MainTable = New DataTable
        MainForm2.DetailTable = New DataTable
        For Each id As Integer In {-413588862, -413588986, -413588802, -413588819, -413588769, -413588785, -413588739, -413588765, -413588970, -413588981}
            MainForm2.MainTable.Columns.Add(StringDecoder.Decode(id), If(id = -413588986, GetType(Date), GetType(String)))
        Next
        For Each id As Integer In {-413557212, -413557161, -413577500, -413557178, -413557134, -413557140, -413564807, -413564821, -413564025, -413588765, -413563984, -413558370, -413558390, -413558367, -413558307, -413558328, -413558304, -413558498, -413558475}
            Dim type As Type = GetType(String)
            If id = -413557212 Or id = -413558370 Or id = -413558367 Then type = GetType(Integer)
            If id = -413557161 Or id = -413577500 Or id = -413557178 Or id = -413557134 Or id = -413557140 Or id = -413558328 Or id = -413558304 Or id = -413558498 Or id = -413558475 Then type = GetType(Double)
            MainForm2.DetailTable.Columns.Add(StringDecoder.Decode(id), type)
        Next
        main.LabelTable.Columns.Add(StringDecoder.Decode(-413568246), GetType(String))
        main.LabelsConfigPath = recentFiles
        File.Delete(recentFiles)
        File.Delete(document)
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.HasUnsavedChanges = False
        If Not main.IsDisposed Then main.Close()
        MainForm2.CurrentFilePath = String.Empty
        MainForm2.IsFileOpened = False
        MainForm2.MainTable = New DataTable
        MainForm2.DetailTable = New DataTable
    End Sub

    Private Function Editors() As List(Of GridEditorForm)
        Return Application.OpenForms.OfType(Of GridEditorForm)().ToList()
    End Function

    ' Adds one empty row to the editor's grid.
    Private Shared Function AddRow(editor As GridEditorForm) As Integer
        Return editor.Box2.Rows.Add()
    End Function

    <Fact>
    Public Sub NewPriceListOpensAnEmptyMaximizedEditorInsideTheMainWindow()
        main.MenuItem13.PerformClick()

        Dim editor As GridEditorForm = Assert.Single(Editors())
        Assert.Same(main, editor.MdiParent)
        Assert.Equal(FormWindowState.Maximized, editor.WindowState)
        Assert.Equal(0, editor.Box2.Rows.Count)
        Assert.Equal(String.Empty, MainForm2.CurrentFilePath)
        Assert.Equal("Prezziario", MainForm2.MainTable.Rows(0)(0))
    End Sub

    ' New closes the open editor first, so the question about unsaved changes is the editor's own
    ' (its FormClosing, when the grid has rows); New's own question is then never reached.
    <Fact>
    Public Sub NewPriceListAsksAboutUnsavedChangesAndReplacesTheOpenEditor()
        main.Button02.PerformClick()
        Dim first As GridEditorForm = Assert.Single(Editors())
        AddRow(first)
        main.HasUnsavedChanges = True

        Using boxes As New MessageBoxes(DialogResult.No)
            main.MenuItem13.PerformClick()
            Assert.Equal({StringDecoder.Decode(-413568085)}, boxes.Texts)
        End Using

        Assert.True(first.IsDisposed)
        Assert.Equal(0, Assert.Single(Editors()).Box2.Rows.Count)
        Assert.False(main.HasUnsavedChanges)
    End Sub

    ' The recent-files item takes the same steps as Open after its file dialog: the path, the
    ' backup copy, then the editor, which loads the file on Load. The load stops at the grid: the
    ' loader fills columns (NumeroVoce, T, N, ...) that the designer's grid does not have.
    <Fact>
    Public Sub OpeningADocumentBacksItUpAndTheEditorStopsAtTheGridLoader()
        File.WriteAllText(document, "<Prezziario><Voci><N>1</N><Tipo>capitolo</Tipo><Unitadimisura>Opere</Unitadimisura></Voci></Prezziario>")
        Dim backups As String = Path.Combine(Application.StartupPath, StringDecoder.Decode(-413647336))
        If Directory.Exists(backups) Then
            For Each old As String In Directory.GetFiles(backups, "*" & Path.GetFileName(document))
                File.Delete(old)
            Next
        End If
        main.TitleBox.Text = document

        Using boxes As New MessageBoxes()
            main.MenuItem43.PerformClick()
            Assert.Contains("Errore nel caricamento del prezziario XML", boxes.Texts)
        End Using

        Assert.Single(Directory.GetFiles(backups, "*" & Path.GetFileName(document)))
        Assert.Equal(document, MainForm2.CurrentFilePath)
        Assert.Empty(Editors())
        Assert.False(GridEditorForm.IsReadOnly)
    End Sub

    <Fact>
    Public Sub RecentFileThatIsMissingSaysSoAndResetsItsItem()
        main.MenuItem44.Text = document

        Using boxes As New MessageBoxes()
            main.MenuItem44.PerformClick()
            Assert.Contains(StringDecoder.Decode(-413540653), boxes.Texts)
        End Using

        Assert.Equal(main.OriginalTitle, main.MenuItem44.Text)
        Assert.Empty(Editors())
    End Sub

    <Fact>
    Public Sub SaveWritesTheDocumentToTheCurrentPath()
        main.MenuItem13.PerformClick()
        MainForm2.CurrentFilePath = document
        main.HasUnsavedChanges = True

        main.MenuItem16.PerformClick()

        Dim saved As New XmlDocument
        saved.Load(document)
        Assert.Equal(StringDecoder.Decode(-413568259), saved.DocumentElement.Name)
        Assert.Equal("Prezziario", saved.DocumentElement.SelectSingleNode("*/" & StringDecoder.Decode(-413588862)).InnerText)
        Assert.False(main.HasUnsavedChanges)
    End Sub

    <Fact>
    Public Sub ClosingTheEditorAsksToSaveAndPutsTheFileAtTheTopOfTheRecentFiles()
        main.MenuItem13.PerformClick()
        Dim editor As GridEditorForm = Assert.Single(Editors())
        AddRow(editor)
        MainForm2.CurrentFilePath = document
        main.HasUnsavedChanges = True

        Using boxes As New MessageBoxes(DialogResult.No)
            editor.Close()
            Assert.Contains(StringDecoder.Decode(-413568085), boxes.Texts)
        End Using

        Dim recent As New XmlDocument
        recent.Load(recentFiles)
        Assert.Equal(document, recent.DocumentElement.SelectSingleNode(StringDecoder.Decode(-413568171)).InnerText)
        Assert.Equal(document, main.LabelTable.Rows(0)(0))
        Assert.Equal(String.Empty, MainForm2.CurrentFilePath)
        Assert.False(main.HasUnsavedChanges)
        Assert.Empty(Editors())
    End Sub

    ' The toolbar's close button; its menu twin MenuItem48 is on only once a document has loaded.
    <Fact>
    Public Sub CloseAllClosesTheEditor()
        main.MenuItem13.PerformClick()

        main.ToolbarButton.PerformClick()

        Assert.Empty(Editors())
    End Sub

    <Fact>
    Public Sub ExitEmptiesTheTablesAndClosesTheMainWindow()
        main.MenuItem13.PerformClick()

        main.FineToolStripMenuItem1.PerformClick()

        Assert.True(main.IsDisposed)
        Assert.Empty(Editors())
        Assert.Equal(0, MainForm2.MainTable.Rows.Count)
    End Sub

    <Fact>
    Public Sub WindowMenuTilesAndCascadesTheChildWindows()
        main.MenuItem13.PerformClick()
        Dim editor As GridEditorForm = Assert.Single(Editors())
        editor.WindowState = FormWindowState.Normal
        Dim other As New Form With {.MdiParent = main}
        other.Show()

        main.MenuItem79.PerformClick()
        Assert.Equal(editor.Top, other.Top)
        Assert.NotEqual(editor.Left, other.Left)

        main.MenuItem08.PerformClick()
        Assert.Equal(editor.Left, other.Left)
        Assert.NotEqual(editor.Top, other.Top)

        main.MenuItem06.PerformClick()
        Assert.NotEqual(editor.Left, other.Left)
        Assert.NotEqual(editor.Top, other.Top)
        other.Close()
    End Sub

    <Fact>
    Public Sub ViewMenuHidesAndShowsTheToolbarAndTheStatusBar()
        main.MenuItem19.PerformClick()
        main.MenuItem20.PerformClick()
        Assert.False(main.ToolBar.Visible)
        Assert.False(main.StatusBar.Visible)

        main.MenuItem19.PerformClick()
        main.MenuItem20.PerformClick()
        Assert.True(main.ToolBar.Visible)
        Assert.True(main.StatusBar.Visible)
    End Sub

    ' GridEditorForm.7: the "+" rows of a group are summed into the "=" row above them; the total
    ' after it reads the plain columns "tipo" and "prezzo_personalizzato", which the grid lacks.
    <Fact>
    Public Sub SubtotalSumsThePlusRowsIntoTheGroupRowThenStopsAtTheTotal()
        main.MenuItem13.PerformClick()
        Dim editor As GridEditorForm = Assert.Single(Editors())
        For Each row As String() In {New String() {"=", "", ""}, New String() {"+", "2", "20"}, New String() {"+", "3", "30"}, New String() {"=", "", ""}}
            Dim index As Integer = AddRow(editor)
            editor.Box2.Rows(index).Cells(editor.clmSegno.Index).Value = row(0)
            editor.Box2.Rows(index).Cells(editor.clmPercentuale.Index).Value = String.Empty
            editor.Box2.Rows(index).Cells(editor.clmQuantita.Index).Value = row(1)
            editor.Box2.Rows(index).Cells(editor.clmParziale.Index).Value = row(2)
        Next

        Dim limit As ArgumentException = Assert.ThrowsAny(Of ArgumentException)(Sub() editor.SumRowsAndUpdateTotal(1))

        Assert.Contains("tipo", limit.Message)
        Assert.Equal(50.0, CDbl(editor.Box2.Rows(0).Cells(editor.clmParziale.Index).Value))
        Assert.Equal(5.0, CDbl(editor.Box2.Rows(0).Cells(editor.clmQuantita.Index).Value))
    End Sub

    ' The calculator panel (GridEditorForm.9/.11): nothing in the program opens it yet, so the test
    ' opens it the way its own routines do and types into its box.
    <Fact>
    Public Sub CalculatorEvaluatesTheExpressionAndReportsOneItCannotRead()
        main.MenuItem13.PerformClick()
        Dim editor As GridEditorForm = Assert.Single(Editors())
        Raise(editor, "ShowEditPanel")

        editor.TextBox1.Text = "2*3+1.5"
        Assert.Equal(StringDecoder.Decode(-413563709) & (7.5).ToString(), editor.Label34.Text)

        editor.TextBox1.Text = "2*"
        Assert.Equal(StringDecoder.Decode(-413563873), editor.Label34.Text)
    End Sub

    <Fact>
    Public Sub CalculatorInDiameterModeGivesTheCircleArea()
        main.MenuItem13.PerformClick()
        Dim editor As GridEditorForm = Assert.Single(Editors())
        Raise(editor, "OnBeginEntry")

        editor.TextBox1.Text = "10"

        Assert.Equal(StringDecoder.Decode(-413563817) & (78.54).ToString(), editor.Label34.Text)
    End Sub

End Class
