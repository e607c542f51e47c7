' Stand-in: a form the first commit reaches but does not contain, written new with just the
' controls its callers read (GUIDE rule 4).
''' <summary>The estimate check grid that ReportForm16 prints.</summary>
Public Class VerificaComputoMetricoEstimativo
    Inherits Form

    Friend WithEvents DataGridView1 As New DataGridView()

    Public Sub New()
        DataGridView1.Name = "DataGridView1"
        DataGridView1.Dock = DockStyle.Fill
        Controls.Add(DataGridView1)
        ClientSize = New Size(640, 400)
        Name = "VerificaComputoMetricoEstimativo"
        Text = "VerificaComputoMetricoEstimativo"
    End Sub

End Class
