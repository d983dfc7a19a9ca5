Imports common
Imports Launcher

''' <summary>The launcher's start, its settings, texts and server calls.</summary>
<Collection("Launcher")>
Public Class LauncherStartTests
    Inherits LauncherFixture

    <Fact>
    Public Sub Start_WithoutSavedLogin_ShowsSignInWindow()
        Dim seen As Boolean, texts As New List(Of String)
        UI.Run(Sub() Launcher.Module1.Main(),
               Sub(f)
                   UI.Boxes(texts)(f)
                   If TypeOf f Is Launcher.FrmLogin Then
                       seen = True
                       f.DialogResult = DialogResult.Cancel
                   End If
               End Sub)
        Assert.Empty(texts)
        Assert.True(seen)
        Assert.Contains("Main Start", IO.File.ReadAllText(GetAppDataPath() & "/Log-Launcher.txt"))
    End Sub

    <Fact>
    Public Sub Settings_SavedAndReadBack()
        Settings1 = New LauncherSettingsClass With {.Login = "a@localhost", .Password = "p w"}
        SaveSettings()
        Settings1 = New LauncherSettingsClass
        LoadSettings()
        Assert.Equal("a@localhost", Settings1.Login)
        Assert.Equal("p w", Settings1.Password)
    End Sub

    <Fact>
    Public Sub Translations_GiveEnglishTexts_AndKeyForUnknown()
        Translations.LoadLanguage(-1)
        Assert.Equal("Invalid user name or password.", Translations.GetText("InvalidUserName", -1))
        Assert.Contains("{0}", Translations.GetText("KeyIsOK", -1))
        Assert.Equal("NoSuchKey", Translations.GetText("NoSuchKey", -1))
    End Sub

    <Fact>
    Public Sub UniversalServerRequest_ReadsEachReplyType_AndNothingOnFailure()
        Dim args As New Dictionary(Of String, String) From {{"UserName", "u%40localhost"}, {"Password", "x"}, {"Name", "U"}, {"Language", "0"}}
        Dim created As AccountReplyClass = common.UniversalServerRequest(Log, "Account/Create", args, "AccountReplyClass", Nothing)
        Assert.Equal(0, created.Status)
        Assert.Equal("err1", common.UniversalServerRequest(Log, "Account/ActivatePC", args, "String", Nothing))
        Dim l As List(Of AccountReplyClass.LicenseClass) = common.UniversalServerRequest(Log, "Account/GetLicenseInfo", args, "List (Of LicenseClass)", Nothing)
        Assert.Empty(l)
        Server.Stop()
        Assert.Null(common.UniversalServerRequest(Log, "Account/Login", args, "AccountReplyClass", Nothing))
        Assert.Contains("UniversalServerRequest Account/Login", IO.File.ReadAllText(GetAppDataPath() & "/Log-Launcher.txt"))
    End Sub
End Class
