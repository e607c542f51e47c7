''' <summary>
''' The window that InterestCalculatorForm's "Ricalcola Prezzo Unitario" button shows. No form
''' reads the revaluation data from it, so it is a plain window.
''' </summary>
Public Class CompositoreRicalcoli
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "CompositoreRicalcoli"
        Text = "Compositore Ricalcoli"
        ClientSize = New Size(400, 300)
    End Sub

End Class
