' Stand-in: the window InterestCalculatorForm's "Ricalcola Prezzo Unitario" button shows. The
' first commit has no such form and no form reads the revaluation data, so it is a plain window.
Public Class CompositoreRicalcoli
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "CompositoreRicalcoli"
        Text = "Compositore Ricalcoli"
        ClientSize = New Size(400, 300)
    End Sub

End Class
