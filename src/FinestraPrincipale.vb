''' <summary>
''' The window that holds the coordinates table which PageEditorForm saves: its Save exports
''' CoordinatesTable and shows the chosen path in TextBoxPathExcel.
''' </summary>
Public Class FinestraPrincipale
    Inherits Form

    ''' <summary>The table PageEditorForm's Save writes to the open file.</summary>
    Public CoordinatesTable As New DataTable()

    Friend WithEvents TextBoxPathExcel As New TextBox()

    Public Sub New()
        TextBoxPathExcel.Name = "TextBoxPathExcel"
        TextBoxPathExcel.Dock = DockStyle.Top
        TextBoxPathExcel.ReadOnly = True
        Controls.Add(TextBoxPathExcel)
        Name = "FinestraPrincipale"
        Text = "FinestraPrincipale"
        ClientSize = New Size(460, 60)
    End Sub

End Class
