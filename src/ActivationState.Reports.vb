Partial Module ActivationState

    ''' <summary>
    ''' The plain text of an item text that may hold HTML (ReportForm3 tests its start): tags
    ''' dropped and entities decoded.
    ''' </summary>
    Public Function gl_str_From_Html(ByVal html As String) As String
        If html Is Nothing Then Return String.Empty
        Dim text As String = System.Text.RegularExpressions.Regex.Replace(html, "<[^>]*>", String.Empty)
        Return System.Net.WebUtility.HtmlDecode(text).Trim()
    End Function

    ''' <summary>
    ''' The first whole number written in a text (ReportForm3 numbers its columns by it), or 0
    ''' when the text holds none.
    ''' </summary>
    Public Function gl_int_Number_From_Str(ByVal text As String) As Integer
        If text Is Nothing Then Return 0
        Dim found As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(text, "\d+")
        If Not found.Success Then Return 0
        Dim number As Integer
        If Integer.TryParse(found.Value, number) Then Return number
        Return 0
    End Function

    ''' <summary>
    ''' The year of a price list as ReportForm12 prints it: the four-digit year in its text, or
    ''' the text itself when it holds none.
    ''' </summary>
    Public Function AnnoPrezzario(ByVal text As String) As String
        If text Is Nothing Then Return String.Empty
        Dim found As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(text, "(19|20)\d\d")
        If found.Success Then Return found.Value
        Return text
    End Function

End Module
