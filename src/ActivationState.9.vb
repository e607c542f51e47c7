Partial Module ActivationState

    ''' <summary>The number of items in the editor's item list.</summary>
    Public Function GetItemCount() As Integer
        Return GridEditorForm.MainTable.Rows.Count
    End Function

    ''' <summary>The Numero text of a price-list file as the grid's value: a number where it is one.</summary>
    Public Function ConvertValue(ByVal text As String) As Object
        If IsNumeric(text) Then Return CDbl(text)
        Return text
    End Function

    ''' <summary>
    ''' The backup step run before an edit when autosave is on: a timestamped copy of the open
    ''' file. Callers reach it under several names.
    ''' </summary>
    Public Sub AutoSave()
        BackupFileWithTimestamp(MainForm2.CurrentFilePath)
    End Sub

    ''' <summary>
    ''' Whether the update server answers. It is the licence server, which is not here, so the
    ''' answer is always no.
    ''' </summary>
    Public Function CheckConnection() As Boolean
        Return False
    End Function

    ''' <summary>The updater program beside this one.</summary>
    Public Function GetUpdaterPath() As String
        Return System.IO.Path.Combine(Application.StartupPath, "Updater.exe")
    End Function

    ''' <summary>The list of the update's codes, in the backup folder.</summary>
    Public Function GetUpdateListPath() As String
        Return System.IO.Path.Combine(Application.StartupPath, MainForm2.BackupFolder & "", MainForm2.UpdateVersion & ".txt")
    End Function

    ''' <summary>The description of an item code in the items table, or an empty text.</summary>
    Public Function LookupCode(ByVal code As String) As String
        For Each row As DataRow In MainForm2.OptionTable.Rows
            If CStr(row(0)) = code Then Return CStr(row(1))
        Next
        Return String.Empty
    End Function

    ''' <summary>The reopened estimate becomes the open file.</summary>
    Public Sub OpenEstimate(ByVal filePath As String)
        MainForm2.CurrentFilePath = filePath
        MainForm2.IsFileOpened = True
    End Sub

    ' The same step under the names its callers give it.
    Public Sub CheckFileLock()
        AutoSave()
    End Sub
    Public Sub ResetSessionTimer()
        AutoSave()
    End Sub
    Public Sub RepositionDataGrid()
        AutoSave()
    End Sub
    Public Sub SaveBackup()
        AutoSave()
    End Sub
    Public Sub PrendiID()
        AutoSave()
    End Sub
    Public Sub Refresh()
        AutoSave()
    End Sub
    Public Sub UpdateCompounds()
        AutoSave()
    End Sub
    Public Sub ricercaart()
        AutoSave()
    End Sub
    Public Sub PersistItems()
        AutoSave()
    End Sub
    Public Sub ReloadItems()
        AutoSave()
    End Sub
    Public Sub SaveUndoState()
        AutoSave()
    End Sub
    Public Sub RenumberRows()
        AutoSave()
    End Sub
    Public Sub Pulisci()
        AutoSave()
    End Sub

End Module
