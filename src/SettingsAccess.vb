''' <summary>
''' Hands callers within the assembly the default My.MySettings instance through a single function.
''' </summary>
<Global.System.Diagnostics.DebuggerNonUserCode()> _
<Global.Microsoft.VisualBasic.HideModuleName()> _
Friend Module SettingsAccess
    Friend Function GetSettings() As Global.My.MySettings
        Return Global.My.MySettings.Default
    End Function
End Module
