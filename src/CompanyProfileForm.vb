''' <summary>
''' The company details from which MainForm pre-fills its first boxes: reached as
''' AppContext.Registry().CompanyProfileForm(), MainForm shows it hidden and copies these five
''' boxes when there is no company file.
''' </summary>
Public Class CompanyProfileForm
    Inherits Form

    Friend WithEvents SCaziendaRagSoc As New TextBox()
    Friend WithEvents SCIndirizzo As New TextBox()
    Friend WithEvents SCTelefono As New TextBox()
    Friend WithEvents ScCap As New TextBox()
    Friend WithEvents ScBanca1 As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.Padding = New Padding(8)
        Dim boxes() As TextBox = {SCaziendaRagSoc, SCIndirizzo, SCTelefono, ScCap, ScBanca1}
        Dim names() As String = {"SCaziendaRagSoc", "SCIndirizzo", "SCTelefono", "ScCap", "ScBanca1"}
        For i As Integer = 0 To boxes.Length - 1
            boxes(i).Name = names(i)
            boxes(i).Width = 260
            table.Controls.Add(New Label() With {.Text = names(i), .AutoSize = True}, 0, i)
            table.Controls.Add(boxes(i), 1, i)
        Next
        Controls.Add(table)
        Name = "CompanyProfileForm"
        Text = "CompanyProfileForm"
        ClientSize = New Size(420, 190)
    End Sub

End Class
