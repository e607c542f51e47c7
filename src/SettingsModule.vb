''' <summary>
''' Returns the application's shared default settings object through one module-level function.
''' </summary>
<Global.Microsoft.VisualBasic.HideModuleName()> _
<Global.System.Diagnostics.DebuggerNonUserCode()> _
Friend Module SettingsModule

    Friend Function DefaultSettings() As My.MySettings
        Return My.MySettings.Default
    End Function

End Module
