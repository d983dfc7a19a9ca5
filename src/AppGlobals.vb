Module AppGlobals
    Friend _licenseInfoForm As LicenseInfoForm
    Public _mainLog As common.MainLog
    Public _launcherSettings As Launcher.LauncherSettingsClass
    Friend _highlightColor As Color
    Friend _isOffline As Boolean
    Private _sessionState As SessionState

    ''' <summary>
    ''' Values start at 1, so a zero or default ToolKind matches no tool.
    ''' </summary>
    Public Enum ToolKind
        EmailExtractor = 1
        EmailVerifier = 2
        EmailSender = 3
    End Enum
End Module

''' <summary>
''' The session state AppGlobals keeps a field of; nothing in this version reads or fills it.
''' </summary>
Friend Class SessionState
End Class
