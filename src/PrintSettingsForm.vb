''' <summary>
''' The font sizes that ReportForm10 passes to its report:
''' its Load reads the five size boxes through their Get functions.
''' </summary>
Public Class PrintSettingsForm
    Inherits Form

    ''' <summary>
    ''' The five boxes exist from construction, and each Get function below hands out one of these
    ''' same instances, so text read or set through it is the text shown on the form.
    ''' </summary>
    Friend WithEvents BeneficiaryFontSizeTextBox As New TextBox()
    Friend WithEvents WorkFontSizeTextBox As New TextBox()
    Friend WithEvents StazzoaeFontSizeTextBox As New TextBox()
    Friend WithEvents DateFontSizeTextBox As New TextBox()
    Friend WithEvents ItemFontSizeTextBox As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.Padding = New Padding(8)
        ' boxes and names are parallel arrays: names(i) belongs to boxes(i), so a new box needs
        ' its name at the same index, or the loop pairs wrong names or runs past the end of names.
        Dim boxes As TextBox() = {BeneficiaryFontSizeTextBox, WorkFontSizeTextBox, StazzoaeFontSizeTextBox, DateFontSizeTextBox, ItemFontSizeTextBox}
        Dim names As String() = {"BeneficiaryFontSizeTextBox", "WorkFontSizeTextBox", "StazzoaeFontSizeTextBox", "DateFontSizeTextBox", "ItemFontSizeTextBox"}
        For i As Integer = 0 To boxes.Length - 1
            boxes(i).Name = names(i)
            ' Row i gets the label in column 0 and box i in column 1; for i = 3 that puts
            ' "DateFontSizeTextBox" beside its box on the fourth row.
            table.Controls.Add(New Label() With {.Text = names(i), .AutoSize = True}, 0, i)
            table.Controls.Add(boxes(i), 1, i)
        Next
        Controls.Add(table)
        ClientSize = New Size(420, 190)
        Name = "PrintSettingsForm"
        Text = "PrintSettingsForm"
    End Sub

    Public Function GetBeneficiaryFontSizeTextBox() As TextBox
        Return BeneficiaryFontSizeTextBox
    End Function

    Public Function GetWorkFontSizeTextBox() As TextBox
        Return WorkFontSizeTextBox
    End Function

    Public Function GetStazzoaeFontSizeTextBox() As TextBox
        Return StazzoaeFontSizeTextBox
    End Function

    Public Function GetDateFontSizeTextBox() As TextBox
        Return DateFontSizeTextBox
    End Function

    Public Function GetItemFontSizeTextBox() As TextBox
        Return ItemFontSizeTextBox
    End Function

End Class
