Imports System.IO

''' <summary>Log lines written beside the file being opened.</summary>
Friend NotInheritable Class FileHelper

    ''' <summary>Appends the text, the time and the suffix to the file's own log (file.log).</summary>
    Public Shared Sub Wf_ScriviLogFile(ByVal filePath As String, ByVal text As String, ByVal suffix As String)
        Wf_ScriviLogFileBLANK(filePath & ".log", text & Now.ToString() & suffix)
    End Sub

    ''' <summary>Appends the text, the separator and the value (and the extra object, if any) to the log.</summary>
    Public Shared Sub Wf_ScriviLogFileBLANK(ByVal logPath As String, ByVal text As String, ByVal separator As Char, ByVal value As String, ByVal extra As Object)
        Dim line As String = text & separator & value
        If extra IsNot Nothing Then line &= separator & Convert.ToString(extra)
        Wf_ScriviLogFileBLANK(logPath, line)
    End Sub

    ''' <summary>Appends one line to the log.</summary>
    Public Shared Sub Wf_ScriviLogFileBLANK(ByVal logPath As String, ByVal line As String)
        File.AppendAllText(logPath, line & Environment.NewLine)
    End Sub

End Class
