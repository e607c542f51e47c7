Imports Prezziario

' The rules of ActivationState that the start, Open and the recent files rest on.
Public Class ActivationStateTests

    <Fact>
    Public Sub BackupCopiesTheFileUnderATimestampedName()
        Dim source As String = Path.Combine(Path.GetTempPath(), "prezziario_backup_test.xml")
        File.WriteAllText(source, "<Prezziario/>")
        Dim folder As String = Path.Combine(Application.StartupPath, StringDecoder.Decode(-413647336))
        If Directory.Exists(folder) Then
            For Each old As String In Directory.GetFiles(folder, "*prezziario_backup_test.xml")
                File.Delete(old)
            Next
        End If

        ActivationState.BackupFileWithTimestamp(source)

        Dim copy As String = Assert.Single(Directory.GetFiles(folder, "*prezziario_backup_test.xml"))
        Assert.StartsWith(Date.Now.Year.ToString(), Path.GetFileName(copy))
        Assert.Equal("<Prezziario/>", File.ReadAllText(copy))
    End Sub

    <Fact>
    Public Sub BackupOfAMissingFileIsOnlyLogged()
        ActivationState.BackupFileWithTimestamp(Path.Combine(Path.GetTempPath(), "missing_prezziario.xml"))
    End Sub

    <Fact>
    Public Sub DateParsingKeepsTheDefaultOrThrowsOnTextThatIsNoDate()
        Assert.Equal(StringDecoder.Decode(-413647131), ActivationState.ParseDateOnly("not a date"))
        Assert.Throws(Of FormatException)(Function() ActivationState.ParseDate("not a date"))
    End Sub

End Class
