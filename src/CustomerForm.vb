''' <summary>
''' The customer number that ReportForm10 passes to its report:
''' its Load reads the box that GetCustomerNumberTextBox returns.
''' </summary>
Public Class CustomerForm
    Inherits Form

    Friend WithEvents CustomerNumberTextBox As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.Padding = New Padding(8)
        CustomerNumberTextBox.Name = "CustomerNumberTextBox"
        CustomerNumberTextBox.Width = 240
        table.Controls.Add(New Label() With {.Text = "CustomerNumberTextBox", .AutoSize = True}, 0, 0)
        table.Controls.Add(CustomerNumberTextBox, 1, 0)
        Controls.Add(table)
        ClientSize = New Size(420, 70)
        Name = "CustomerForm"
        Text = "CustomerForm"
    End Sub

    Public Function GetCustomerNumberTextBox() As TextBox
        Return CustomerNumberTextBox
    End Function

End Class
