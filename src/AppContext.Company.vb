Imports System.Configuration

' The shapes of AppContext that the company-data screen uses: cyb() with cym() (the form that
' pre-fills MainForm) and cyq().atm (the path of the company file). AppRegistry is Partial, so
' other areas add their own cyb() members (czx, czn, ...) in their own piece.
Partial Friend Module AppContext

    Private ReadOnly _registry As New AppRegistry()

    Friend Function cyb() As AppRegistry
        Return _registry
    End Function

    ''' <summary>The program's forms and settings as cyb() reaches them.</summary>
    Partial Friend NotInheritable Class AppRegistry

        Private ReadOnly _settings As New UserSettings()

        ''' <summary>The company details that MainForm pre-fills from (the default instance).</summary>
        Public Function cym() As CompanyProfileForm
            Return My.Forms.CompanyProfileForm
        End Function

        Public Function cyq() As UserSettings
            Return _settings
        End Function

    End Class

    ''' <summary>The settings read through cyq().</summary>
    Friend NotInheritable Class UserSettings

        Private _atm As String

        ''' <summary>
        ''' The company file that MainForm saves and loads first: by default the "DatiAzienda"
        ''' setting beside the program. Nothing when the setting is absent.
        ''' </summary>
        Public Property atm As String
            Get
                If _atm Is Nothing Then
                    Dim setting As String = ConfigurationManager.AppSettings("DatiAzienda")
                    If setting IsNot Nothing Then
                        _atm = IO.Path.Combine(Application.StartupPath, setting)
                    End If
                End If
                Return _atm
            End Get
            Set(ByVal value As String)
                _atm = value
            End Set
        End Property

    End Class

End Module
