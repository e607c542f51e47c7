''' <summary>
''' The price-list year that ReportForm12 prints: its Load reads TxtPrezzario.
''' </summary>
Public Class FormPrezzari
    Inherits Form

    ''' <summary>
    ''' TxtPrezzario is Friend, so ReportForm12 reads its Text from the same assembly; it fills row
    ''' 0 beside a caption with its own name, and the 70-pixel client height fits that single row.
    ''' </summary>
    Friend WithEvents TxtPrezzario As New TextBox()

    Public Sub New()
        Dim table As New TableLayoutPanel()
        table.ColumnCount = 2
        table.Dock = DockStyle.Fill
        table.AutoScroll = True
        table.Padding = New Padding(8)
        TxtPrezzario.Name = "TxtPrezzario"
        TxtPrezzario.Width = 320
        table.Controls.Add(New Label() With {.Text = "TxtPrezzario", .AutoSize = True}, 0, 0)
        table.Controls.Add(TxtPrezzario, 1, 0)
        Controls.Add(table)
        ClientSize = New Size(560, 70)
        Name = "FormPrezzari"
        Text = "FormPrezzari"
    End Sub

End Class
