Imports Launcher

''' <summary>
''' Each launcher test starts the account server stand-in on its own port, points the launcher at
''' it and starts from no saved settings.
''' </summary>
Public MustInherit Class LauncherFixture
    Implements IDisposable
    Private Shared NextPort As Integer = 15080
    Protected Server As AccountServer.Server

    Protected Sub New()
        NextPort += 1
        Server = New AccountServer.Server(NextPort)
        Server.Start()
        common.ServerURL = "http://127.0.0.1:" & NextPort & "/"
        IO.Directory.CreateDirectory(GetAppDataPath())
        IO.File.Delete(GetAppDataPath() & "/settings.xml")
        Log = New common.MainLog(GetAppDataPath() & "/Log-Launcher.txt")
        Settings1 = New LauncherSettingsClass
        LoadingStatus = New common.LoadingStatusClass
        common.Translations.LoadLanguage(-1)
        PrepareHardwareID()
    End Sub

    ''' <summary>Creates an account through the stand-in, as FrmCreateAccount does.</summary>
    Protected Sub CreateAccount(user As String, password As String)
        Server.Answer("Account/Create", New Specialized.NameValueCollection From {{"UserName", user}, {"Password", password}})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Stop()
    End Sub
End Class
