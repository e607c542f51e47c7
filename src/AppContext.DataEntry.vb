''' <summary>
''' The shape that the price-list grid screen (DataEntryForm.5 RefreshRowData) reaches through
''' AppContext: GetInstance().GetController(), on which it calls Refresh().
''' </summary>
Partial Friend Module AppContext

    Partial Friend NotInheritable Class AppInstance

        ''' <summary>The window that drives the program: the main window, repainted by Refresh().</summary>
        Public Function GetController() As MainForm2
            Return My.Forms.MainForm2
        End Function

    End Class

End Module
