' Stand-in for the program's hidden-string decoder. It decodes nothing: each id gives a distinct,
' stable token ("s" and the id's digits), a valid XML name, so that what the code stores under a
' hidden name it finds again under the same name. The hidden texts themselves are not here.
Friend NotInheritable Class StringDecoder

    Public Shared Function Decode(ByVal id As Integer) As String
        Return "s" & Math.Abs(CLng(id)).ToString()
    End Function

End Class
