' Stand-in: a form the first commit reaches but does not contain, written new with just the
' controls its callers read (GUIDE rule 4).
''' <summary>The compound screen that SummaryReportForm shows and hides.</summary>
Public Class frmCmp
    Inherits Form

    Public Sub New()
        ClientSize = New Size(320, 120)
        Name = "frmCmp"
        Text = "frmCmp"
    End Sub

End Class
