''' <summary>
''' The compound screen that SummaryReportForm's Load shows, hides and activates;
''' it reads no control of it.
''' </summary>
Public Class frmCmp
    Inherits Form

    Public Sub New()
        ClientSize = New Size(320, 120)
        Name = "frmCmp"
        Text = "frmCmp"
    End Sub

End Class
