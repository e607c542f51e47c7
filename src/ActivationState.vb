' Parses date strings against one fixed format under the invariant culture, and copies a file into
' a backup folder under the startup path with a time-based name prefix. ParseDateOnly swallows
' format errors and returns a fallback value, while ParseDate lets them propagate; backup failures
' are logged rather than thrown.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Globalization

Partial Module ActivationState


    Public LastMessage As String

    Public DefaultTimeout As Integer = 30
    Public RetryCount As Integer = 10



    Public Function ParseDateOnly(ByVal e As String) As Object
        ' The initial value is returned unchanged when ParseExact throws FormatException.
        Dim ret As String = StringDecoder.Decode(-413647131)
        Dim formatString As String
        Dim provider As CultureInfo = CultureInfo.InvariantCulture
        Dim dateInput As String = e
        formatString = StringDecoder.Decode(-413647125)

        Try
            ret = DateTime.ParseExact(dateInput, formatString, provider).ToString()

            ' Keeps only the text before the first separator in the culture-dependent ToString
            ' output.
            ret = Split(ret, StringDecoder.Decode(-413561447))(0)

        Catch ex As FormatException
        End Try

        Return ret

    End Function
    Public Function ParseDate(ByVal e As String) As Object
        Dim dateInput As String = e
        Dim formatString As String = StringDecoder.Decode(-413647125)
        Dim provider As CultureInfo = CultureInfo.InvariantCulture

        ' Mismatched input throws FormatException to the caller.
        Return DateTime.ParseExact(dateInput, formatString, provider)

    End Function

    Public Sub BackupFileWithTimestamp(ByVal e As String)
        Dim nome_file_backup As String
        Dim pathean As String = Path.Combine(Application.StartupPath, StringDecoder.Decode(-413647336))
        Try
            Dim ddi As Date = Date.Now()

            ' Year is appended unformatted; the other parts share one format string and are
            ' concatenated without separators.
            Dim timestamp As String = ddi.Year & ddi.Month.ToString(StringDecoder.Decode(-413647358)) & ddi.Day.ToString(StringDecoder.Decode(-413647358)) & ddi.Hour.ToString(StringDecoder.Decode(-413647358)) & ddi.Minute.ToString(StringDecoder.Decode(-413647358)) & ddi.Second.ToString(StringDecoder.Decode(-413647358))


            nome_file_backup = Path.GetFileName(e)
            nome_file_backup = timestamp & StringDecoder.Decode(-413551917) & nome_file_backup


            nome_file_backup = Path.Combine(pathean, nome_file_backup)


            If Not Directory.Exists(pathean) Then
                Directory.CreateDirectory(pathean)
            End If

            ' Without overwrite, a second backup of the same file within one second fails here and
            ' is only logged.
            File.Copy(e, nome_file_backup)

        Catch ex As Exception
            WriteLogEntry(StringDecoder.Decode(-413647307))
            WriteLogEntry(ex.Message)
        End Try
    End Sub


End Module
