Imports System.Xml
Imports Prezziario

' The rules of ActivationState that the start, Open and the recent files rest on.
Public Class ActivationStateTests

    <Fact>
    Public Sub BackupCopiesTheFileUnderATimestampedName()
        ' The source file goes in the temp folder. Earlier backups with the same suffix are
        ' deleted first, so the Single check below sees only this run's copy.
        Dim source As String = Path.Combine(Path.GetTempPath(), "prezziario_backup_test.xml")
        File.WriteAllText(source, "<Prezziario/>")
        Dim folder As String = Path.Combine(Application.StartupPath, StringDecoder.Decode(-413647336))
        If Directory.Exists(folder) Then
            For Each old As String In Directory.GetFiles(folder, "*prezziario_backup_test.xml")
                File.Delete(old)
            Next
        End If

        ActivationState.BackupFileWithTimestamp(source)

        ' There must be exactly one copy, and its name ends with the source's file name. The next
        ' two checks require the name to begin with the current year and the content to be the
        ' same text.
        Dim copy As String = Assert.Single(Directory.GetFiles(folder, "*prezziario_backup_test.xml"))
        Assert.StartsWith(Date.Now.Year.ToString(), Path.GetFileName(copy))
        Assert.Equal("<Prezziario/>", File.ReadAllText(copy))
    End Sub

    <Fact>
    Public Sub BackupOfAMissingFileIsOnlyLogged()
        ' There is no assertion: the test passes only if the call handles the missing source
        ' itself and no exception escapes.
        ActivationState.BackupFileWithTimestamp(Path.Combine(Path.GetTempPath(), "missing_prezziario.xml"))
    End Sub

    <Fact>
    Public Sub DateParsingKeepsTheDefaultOrThrowsOnTextThatIsNoDate()
        ' Text that is no date gives ParseDateOnly's fixed default value instead of an error.
        ' ParseDate throws FormatException for the same text.
        Assert.Equal(StringDecoder.Decode(-413647131), ActivationState.ParseDateOnly("not a date"))
        Assert.Throws(Of FormatException)(Function() ActivationState.ParseDate("not a date"))
    End Sub

    <Fact>
    Public Sub ChangesExportKeepsEveryGroupUnderTheRootAfterABlankGroupKey()
        ' The changes table with the columns the export reads.
        Dim table As New DataTable()
        ' All thirty columns are typed String. Each row below sets only two of them, so the rest
        ' stay DBNull.
        For Each id As Integer In {-413575812, -413594229, -413574715, -413574667, -413574662, -413579106, -413583877, -413594343, -413594132, -413574830, -413584124, -413584091, -413584075, -413584043, -413584037, -413584025, -413575011, -413561748, -413574972, -413594464, -413594413, -413594418, -413594396, -413594601, -413594615, -413594588, -413594553, -413566562, -413566589, -413574906}
            table.Columns.Add(StringDecoder.Decode(id), GetType(String))
        Next
        ' Three articles in three groups, the middle one with a blank group key.
        For Each key As String In {"X", "", "Y"}
            Dim row As DataRow = table.NewRow()
            row(StringDecoder.Decode(-413594229)) = StringDecoder.Decode(-413579115)
            row(StringDecoder.Decode(-413566562)) = key
            table.Rows.Add(row)
        Next
        Dim text As New StringWriter()
        ' The export must finish without recording any message box text.
        Using boxes As New MessageBoxes(), writer As New XmlTextWriter(text)
            ActivationState.ExportTableToXml(table, writer)
            Assert.Empty(boxes.Texts)
        End Using
        Dim doc As New XmlDocument()
        doc.LoadXml(text.ToString())
        Dim groups As IEnumerable(Of XmlNode) = doc.DocumentElement.SelectNodes(StringDecoder.Decode(-413649711)).Cast(Of XmlNode)()
        ' The root must hold three group nodes in input order. The blank key stays as an empty
        ' group between the other two, rather than ending the list or nesting what follows.
        Assert.Equal({"X", "", "Y"}, groups.Select(Function(g) g(StringDecoder.Decode(-413575812)).InnerText))
    End Sub

    <Fact>
    Public Sub ComponentBelowAnArticleInTheFirstRowFindsThatArticle()
        ' The items grid: an article in the first row, one of its components in the second.
        Dim items As New DataGridView()
        For Each id As Integer In {-413594229, -413575812, -413583929}
            items.Columns.Add(StringDecoder.Decode(id), StringDecoder.Decode(id))
        Next
        items.Rows.Add(StringDecoder.Decode(-413579115), "5", "")
        items.Rows.Add(StringDecoder.Decode(-413575833), "", "")
        ' Row 1 has a blank index, so the lookup goes up to row 0 and returns its index, 5. This
        ' checks the case where the parent sits at index 0.
        Assert.Equal("5", ActivationState.GetRowParentLabel(1, items))
        ' The same two rows as the copy grid holds them.
        Dim copies As New DataGridView()
        copies.Columns.Add("tipo", "tipo")
        copies.Columns.Add("indici", "indici")
        copies.Rows.Add("A", "7")
        copies.Rows.Add("SA", "")
        ' This repeats the check on the copy grid's tipo and indici columns: from row 1,
        ' FindParentCategory returns 7, taken from row 0.
        Assert.Equal("7", ActivationState.FindParentCategory(1, copies))
    End Sub

End Class
