Imports System.Configuration

' The shapes of AppContext that the company-data screen uses: Registry() with
' CompanyProfileForm() (the form that pre-fills MainForm) and Settings().CompanyFilePath (the path
' of the company file). AppRegistry is Partial, so other areas add their own Registry() members
' (MainMenuForm, czn, ...) in their own piece.
Partial Friend Module AppContext

    Private ReadOnly _registry As New AppRegistry()

    Friend Function Registry() As AppRegistry
        Return _registry
    End Function

    ''' <summary>The program's forms and settings as Registry() reaches them.</summary>
    Partial Friend NotInheritable Class AppRegistry

        Private ReadOnly _settings As New UserSettings()

        ''' <summary>The company details that MainForm pre-fills from (the default instance).</summary>
        Public Function CompanyProfileForm() As CompanyProfileForm
            Return My.Forms.CompanyProfileForm
        End Function

        Public Function Settings() As UserSettings
            Return _settings
        End Function

    End Class

    ''' <summary>The settings read through Settings().</summary>
    Friend NotInheritable Class UserSettings

        Private _companyFilePath As String

        ''' <summary>
        ''' The company file that MainForm saves and loads first: by default the "DatiAzienda"
        ''' setting beside the program. Nothing when the setting is absent.
        ''' </summary>
        Public Property CompanyFilePath As String
            Get
                If _companyFilePath Is Nothing Then
                    Dim setting As String = ConfigurationManager.AppSettings("DatiAzienda")
                    If setting IsNot Nothing Then
                        _companyFilePath = IO.Path.Combine(Application.StartupPath, setting)
                    End If
                End If
                Return _companyFilePath
            End Get
            Set(ByVal value As String)
                _companyFilePath = value
            End Set
        End Property

    End Class

End Module
