Imports System.IO

' Stand-in for the program's licence and registration client. Its server is not here, so it
' always refuses: no key, no licence, no status, the registration refused. Its logging Sub,
' called under many names, writes each message to a log file beside the program.
Friend NotInheritable Class ErrorLogger

    ''' <summary>
    ''' Callers compare the answers of the methods below against these fixed strings; as Const
    ''' values they are copied into the calling code when it compiles.
    ''' </summary>
    Public Const KeyNone As String = ""
    Public Const ResultError As String = "Errore"
    Public Const TypeActive As String = "Attiva"
    Public Const TypeAlternate As String = "Alternativa"
    Public Const TypeLimited As String = "Limitata"
    Public Const ProfileName As String = "Profilo"
    Public Const DemoProfile As String = "Demo"
    Public Const StatusValid As String = "Valida"
    Public Const StatusRevoked As String = "Revocata"
    Public Const yj As String = "Registrato"
    Public Const yk As String = "Trasferito"
    Public Const yl As String = "Esistente"

    ''' <summary>
    ''' The path is rebuilt on every read from the folder the executable started in, so the log sits
    ''' beside the program rather than in the current working directory.
    ''' </summary>
    Public Shared ReadOnly Property LogPath As String
        Get
            Return Path.Combine(Application.StartupPath, "errori.log")
        End Get
    End Property

    ''' <summary>The licence key: none without the licence server.</summary>
    Public Shared Function GetKey() As String
        Return KeyNone
    End Function

    ''' <summary>
    ''' ReadLicense and ReadStatus both return ResultError, never one of the type or status
    ''' constants above, whatever state the program is in.
    ''' </summary>
    Public Shared Function ReadLicense() As String
        Return ResultError
    End Function

    Public Shared Function ReadStatus() As String
        Return ResultError
    End Function

    ''' <summary>The data files' key, which comes with the licence: none.</summary>
    Public Shared Function ReadLog(ByVal refresh As Boolean) As String
        Return KeyNone
    End Function

    ''' <summary>
    ''' This overload passes refresh through to ReadLog unchanged. It differs from the other two yw
    ''' overloads by its single Boolean parameter, so a call with one Boolean argument lands here.
    ''' </summary>
    Public Shared Function yw(ByVal refresh As Boolean) As String
        Return ReadLog(refresh)
    End Function

    ''' <summary>The registration: refused, in the answer's form "result|code".</summary>
    Public Shared Function yw(ByVal data As DataTable) As String
        ' The parts on both sides of Constants.mi are ResultError, so either part read on its own
        ' equals ResultError.
        Return ResultError & Constants.mi & ResultError
    End Function

    ''' <summary>
    ''' Appends the message to the log file. Notifying the server is not possible here, so
    ''' notify changes nothing.
    ''' </summary>
    Public Shared Sub LogError(ByVal message As Object, ByVal notify As Boolean)
        ' Only IOException and UnauthorizedAccessException are swallowed, so a locked file or a
        ' read-only program folder loses the line without disturbing the caller; any other
        ' exception still reaches it.
        Try
            ' AppendAllText creates the file if it is missing and adds one line per call: the
            ' current time in the session culture's format, a space, then the message. A Nothing
            ' message leaves an empty text after the time.
            File.AppendAllText(LogPath, Now & " " & Convert.ToString(message) & Environment.NewLine)
        Catch ex As IOException
        Catch ex As UnauthorizedAccessException
        End Try
    End Sub

    ''' <summary>
    ''' This Sub and every one after it take the same message and notify arguments and only hand
    ''' them to LogError, so the log format and its error handling change in LogError alone. With
    ''' its (Object, Boolean) signature this yw is chosen for two-argument calls, while yw(True)
    ''' goes to the Function.
    ''' </summary>
    Public Shared Sub yw(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub Log(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub WriteLog(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub WriteError(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub MandaEmail(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub errore_chiusuraSW(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub Wf_ScriviLog(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub WriteEntryEx(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub WriteToErrorLogFile(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub WriteLogMessage(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub InsertLogApplication(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub ScriviLogErroriFile(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub ScriviLog(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub analytics(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub Write(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub _write2log(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub WriteCrashFileLog(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub Scrivi(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub ReportError(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub RegistraErrore(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub ScriviTesto(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub LogToServer(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub LogEvent(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub ScriviRigaLog(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    Public Shared Sub confermascrittura(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub
    ''' <summary>
    ''' Salva writes to the same errori.log as the others and saves nothing else.
    ''' </summary>
    Public Shared Sub Salva(ByVal message As Object, ByVal notify As Boolean)
        LogError(message, notify)
    End Sub

End Class
