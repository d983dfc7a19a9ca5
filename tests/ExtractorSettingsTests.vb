Imports ZalveNo

''' <summary>
''' The extractor's settings, language menu, registration, welcome window and licence gates.
''' Each test starts from no saved settings, the English texts, the free licence and the status
''' server stand-in on its own port.
''' </summary>
<Collection("Extractor")>
Public Class ExtractorSettingsTests
    Implements IDisposable
    Private ReadOnly Port As Integer
    Private Server As AccountServer.Server
    Private ReadOnly OldStatusServerURL As String = StatusServerURL

    Public Sub New()
        ' A port the system reports free, so that test runs side by side do not collide.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Port = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Server = New AccountServer.Server(Port)
        Server.Start()
        StatusServerURL = "http://127.0.0.1:" & Port & "/"
        IO.Directory.CreateDirectory(GetAppDataPath())
        IO.File.Delete(GetAppDataPath() & "\settings.xml")
        EESettings = Nothing
        LoadSettings()
        LoadDefaults()
        LCL = Nothing
        LoadLanguage(EESettings.Langs(0).FileName)
        CurrentLicense = _LicenseType.TypeFreeLicense
        ReplyFromDownloader = _ReplyFromDownloaderType.NoReply
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Stop()
        StatusServerURL = OldStatusServerURL
        IO.File.Delete(GetAppDataPath() & "\settings.xml")
    End Sub

    ''' <summary>A main window that is not shown, with the language items tagged as its Load does.</summary>
    Private Shared Function NewMain() As frmMain
        Dim m As New frmMain
        Dim items = {m.MenuID0, m.MenuID1, m.MenuID2, m.MenuID3, m.MenuID4, m.MenuID5, m.MenuID6}
        For i = 0 To 6
            items(i).Tag = i
        Next
        Return m
    End Function

    ''' <summary>Passes on only this test's forms: other test classes may run their windows on other threads.</summary>
    Private Shared Function Mine(onForm As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   If Not f.InvokeRequired Then onForm(f)
               End Sub
    End Function

    ''' <summary>Names each form other than the main window, message boxes and forms with a Tag each time it opens, then closes it.</summary>
    Private Shared Function CloseOthers(opened As List(Of String), texts As List(Of String)) As Action(Of Form)
        Return Sub(f)
                   UI.Boxes(texts)(f)
                   If UI.BoxText(f) IsNot Nothing OrElse TypeOf f Is frmMain OrElse f.Tag IsNot Nothing Then Exit Sub
                   If Not f.Visible OrElse Not f.IsHandleCreated Then Exit Sub
                   f.Tag = "seen"
                   AddHandler f.FormClosed, Sub() f.Tag = Nothing
                   opened.Add(f.GetType().Name)
                   f.BeginInvoke(Sub() f.Close())
               End Sub
    End Function

    <Fact>
    Public Sub Settings_OKSavesThem_LoadSettingsReadsThemBack_CancelPutsThemBack()
        Assert.True(EESettings.WelcomeOnStartup)
        Assert.Equal(7, EESettings.Langs.Count)
        ' Opened twice from the menu: OK after one edit, Cancel after another.
        Dim shown As New List(Of Boolean)
        UI.Run(Sub()
                   Dim m = NewMain()
                   m.GeneralSettingsToolStripMenuItem.PerformClick()
                   m.GeneralSettingsToolStripMenuItem.PerformClick()
               End Sub, Mine(Sub(f)
                            Dim st = TryCast(f, frmSettings)
                            If st Is Nothing OrElse Not st.Visible OrElse st.Tag IsNot Nothing Then Exit Sub
                            st.Tag = "seen"
                            AddHandler st.FormClosed, Sub() st.Tag = Nothing
                            ' The property grid edits the live section objects.
                            shown.Add(st.Grid.SelectedObject Is EESettings.ConnectionSettings)
                            EESettings.ConnectionSettings.ThreadsNum = If(shown.Count = 1, 7, 3)
                            Dim b = If(shown.Count = 1, st.btnOK, st.btnCancel)
                            st.BeginInvoke(Sub() b.PerformClick())
                        End Sub))
        Assert.Equal({True, True}, shown)
        Assert.Equal(7, EESettings.ConnectionSettings.ThreadsNum)

        EESettings.WelcomeOnStartup = False
        EESettings.CurrentLang = 5
        EESettings.sKey = "KEY-1"
        SaveSettings()
        EESettings = New sSettings
        LoadSettings()
        Assert.Equal({"7", "False", "5", "KEY-1"}, {CStr(EESettings.ConnectionSettings.ThreadsNum), CStr(EESettings.WelcomeOnStartup), CStr(EESettings.CurrentLang), EESettings.sKey})
        Assert.Equal("english.ini", EESettings.Langs(0).FileName)
        ' A saved key is only a key: the licence stays free until the status server says otherwise.
        Assert.Equal(_LicenseType.TypeFreeLicense, CurrentLicense)
    End Sub

    <Fact>
    Public Sub About_ShowsNameAndVersion_HelpPagesAndInternetOptionsDoNotCrashWithoutABrowser()
        Dim texts As New List(Of String), about As New List(Of String)
        UI.Run(Sub()
                   Dim m = NewMain()
                   m.MenuAbout.PerformClick()
                   For Each item In {m.MenuOfficialWebsite, m.MenuTechnicalSupport, m.MenuBuyEE, m.UpgradeLicenseToolStripMenuItem, m.MenuInternetSettings}
                       item.PerformClick()
                   Next
               End Sub, Mine(Sub(f)
                            UI.Boxes(texts)(f)
                            Dim a = TryCast(f, frmAbout)
                            If a Is Nothing OrElse Not a.Visible OrElse a.Tag IsNot Nothing Then Exit Sub
                            a.Tag = "seen"
                            about.AddRange({a.lblTitle.Text, a.lblVersion.Text})
                            a.BeginInvoke(Sub() a.btnOK.PerformClick())
                        End Sub))
        Dim info = GetType(frmAbout).Assembly.GetName()
        Assert.Equal({"ZalveNo Email Extractor", "Version " & info.Version.ToString()}, about)
        ' Each page's address is shown in place of the browser; the Lite checkout opens for Lite licences only.
        Assert.Equal(5, texts.Count)
        Assert.EndsWith("https://www.mailscout.example/", texts(0))
        Assert.EndsWith("https://www.mailscout.example/support.htm", texts(1))
        Assert.EndsWith("https://www.mailscout.example/pricing.htm", texts(2))
    End Sub

    <Fact>
    Public Sub Language_EnglishLoads_AMissingFileKeepsTheTexts_EachMenuItemSwitches()
        Assert.Equal("Unlicensed version", LCL(103))
        Dim texts As New List(Of String)
        Dim checks As New List(Of String)
        UI.Run(Sub()
                   LoadLanguage("russian.ini")
                   Dim m = NewMain()
                   Dim items = {m.MenuID0, m.MenuID1, m.MenuID2, m.MenuID3, m.MenuID4, m.MenuID5, m.MenuID6}
                   For i = 6 To 0 Step -1
                       items(i).PerformClick()
                       checks.Add(EESettings.CurrentLang & ":" & String.Concat(items.Select(Function(x) If(x.Checked, "1", "0"))))
                   Next
               End Sub, Mine(UI.Boxes(texts)))
        Assert.Equal({"6:0000001", "5:0000010", "4:0000100", "3:0001000", "2:0010000", "1:0100000", "0:1000000"}, checks)
        Dim missing = Function(file As String) "Language file is not found!" & vbCrLf & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Langs", file)
        Dim restart = "Please restart the application."
        Assert.Equal({missing("russian.ini"),
                      missing("spanish.ini"), restart, missing("italian.ini"), restart, missing("ukrainian.ini"), restart,
                      missing("chinese-zh.ini"), restart, missing("polish.ini"), restart, missing("russian.ini"), restart, restart}, texts)
        Assert.Equal("Unlicensed version", LCL(103))

        ' A start with a language that is not shipped falls back to English.
        LCL = Nothing
        texts.Clear()
        UI.Run(Sub() LoadLanguage("italian.ini"), Mine(UI.Boxes(texts)))
        Assert.Equal({missing("italian.ini")}, texts)
        Assert.Equal("Unlicensed version", LCL(103))
    End Sub

    <Fact>
    Public Sub Registration_TheStandInRefusesEveryKey_TheKeyIsCleared_TheLicenceStaysFree()
        EESettings.sKey = "OLD-KEY"
        Dim texts As New List(Of String)
        Dim caption = ""
        UI.Run(Sub()
                   Using f As New frmRegister
                       f.Show()
                       Application.DoEvents()
                       ' The offer opens the purchase page (no browser here: the error names the page).
                       f.Button10.PerformClick()
                       f.txtRegKey.Text = " ABCD-1234 " & vbTab
                       f.btnValidate.PerformClick()
                       caption = frmMainCaption()
                       ' No reply at all: the connection error, and still no licence.
                       Server.Stop()
                       f.btnValidate.PerformClick()
                   End Using
                   ' The reset of a key used elsewhere goes to the same stand-in.
                   Server = New AccountServer.Server(Port)
                   Server.Start()
                   Using a As New frmAlreadyActivated With {.RegKey = "ABCD-1234"}
                       a.Show()
                       Application.DoEvents()
                       a.Button1.PerformClick()
                   End Using
               End Sub, Mine(UI.Boxes(texts)))
        Assert.EndsWith(vbCrLf & "https://www.mailscout.example/pricing.htm", texts(0))
        Assert.Equal({"Sorry, but your registration key is invalid. Please visit https://vendor.example/ and purchase a license.",
                      "Failed to activate the ZalveNo. Please check your Firewall and anti-virus settings.",
                      "Failed to reset license key."}, texts.Skip(1))
        Assert.Equal("", EESettings.sKey)
        Assert.Equal(_LicenseType.TypeFreeLicense, CurrentLicense)
        Assert.Equal(_ReplyFromDownloaderType.ConnectionError, ReplyFromDownloader)
        Assert.Equal("ZalveNo Email Studio - [Free License]", caption)
    End Sub

    <Fact>
    Public Sub Registration_TheSavedKeyIsCheckedAfterTheStart_AndRefused()
        EESettings.sKey = "SAVED-KEY"
        Dim texts As New List(Of String)
        Dim caption = ""
        UI.Run(Sub()
                   Dim m = NewMain()
                   m.tmrCheckLic.Enabled = True
                   Dim until = Now.AddSeconds(20)
                   Do While texts.Count = 0 AndAlso Now < until
                       Application.DoEvents()
                       Threading.Thread.Sleep(20)
                   Loop
                   Do While m.tmrCheckReply.Enabled AndAlso Now < until
                       Application.DoEvents()
                   Loop
                   caption = m.Text
               End Sub, Mine(UI.Boxes(texts)))
        Assert.Equal({"Invalid license key!"}, texts)
        Assert.Equal(_LicenseType.TypeFreeLicense, CurrentLicense)
        Assert.Equal("ZalveNo Email Studio - [Free License]", caption)
    End Sub

    <Fact>
    Public Sub Welcome_OpensAtTheStartAndFromTheToolbar_EachButtonReachesItsForm_TheStartUpChoiceIsKept()
        Dim texts As New List(Of String), opened As New List(Of String)
        Dim welcome As Boolean
        UI.Run(Sub()
                   Dim m = NewMain()
                   ' The start-up timer (enabled by the main window's Load) shows it once.
                   m.StartupTimer.Enabled = True
                   Dim until = Now.AddSeconds(20)
                   Do While opened.Count = 0 AndAlso Now < until
                       Application.DoEvents()
                       Threading.Thread.Sleep(20)
                   Loop
                   m.EmailExtractor.PerformClick()
                   Dim w As New frmNew2 With {.Tag = "kept open"}
                   w.Show(m)
                   Application.DoEvents()
                   welcome = w.CheckBox1.Checked
                   For Each b In {w.Button1, w.Button2, w.Button3, w.Button4, w.Button5, w.Button6, w.Button7, w.Button8,
                                  w.Button9, w.Button10, w.Button11, w.Button12, w.btnExtractFromMaps}
                       b.PerformClick()
                   Next
                   w.CheckBox1.Checked = False
                   w.Close()
               End Sub, Mine(CloseOthers(opened, texts)))
        Assert.True(welcome)
        ' Button9 opens the company search; Button10 opens the purchase page.
        Assert.Equal({"frmNew2", "frmNew2", "frmFileSearch", "frmWWWSearch", "frmSESearch", "frmFacebook", "frmMailBox", "frmTwitter", "frmYelp",
                      "frmSearchByList", "frmMapsExtractor", "frmDomainChecker", "frmManualParser", "frmMapsExtractor"}, opened)
        ' No browser here: the error names the page.
        Assert.EndsWith(vbCrLf & "https://www.mailscout.example/pricing.htm", Assert.Single(texts))
        Assert.False(EESettings.WelcomeOnStartup)
    End Sub

    <Fact>
    Public Sub Licence_FreeIsTheTrial_ExportsAndSendingAskForAKey_TheVerifierOpens()
        Assert.Equal(CInt(_LicenseType.TypeFreeLicense), CInt(LICENSE_TYPES.LICENSE_TRIAL))
        Assert.Equal(_UpgradeNag.NoUpgrade, ShowUpgradeNag(LICENSE_TYPES.LICENSE_TRIAL, CurrentLicense))
        Assert.Equal(_UpgradeNag.RegistrationReccommended, ShowUpgradeNag(LICENSE_TYPES.LICENSE_TRIAL, _LicenseType.TypeUnregistered))
        Assert.Equal(_UpgradeNag.NoUpgrade, ShowUpgradeNag(LICENSE_TYPES.LICENSE_TRIAL, _LicenseType.ProPersonal))
        Dim texts As New List(Of String), opened As New List(Of String)
        UI.Run(Sub()
                   Dim m = NewMain()
                   m.SaveToFileClick()
                   m.CopyToClipboard()
                   m.VerifyEmailsClick()
                   m.SendEmailsClick()
               End Sub, Mine(CloseOthers(opened, texts)))
        Assert.Equal({"frmRegister", "frmRegister", "frmVerify", "frmRegister"}, opened)
        Assert.Empty(texts)
    End Sub

    <Fact>
    Public Sub Licence_LiteGate_AsksToUpgrade_AndOpensNothing()
        CurrentLicense = _LicenseType.TypeLitePersonalLicense
        Dim texts As New List(Of String), opened As New List(Of String)
        UI.Run(Sub()
                   Dim m = NewMain()
                   m.MenuSearchMailBox()
                   m.MenuSearchYelp1()
                   m.MenuSearchTwitter()
                   m.MenuSearchFacebook()
                   m.MenuSearchByList()
               End Sub, Mine(Sub(f)
                            UI.Boxes(texts, DialogResult.No)(f)
                            CloseOthers(opened, New List(Of String))(f)
                        End Sub))
        Assert.Equal(Enumerable.Repeat(LCL(425), 5), texts)
        Assert.Empty(opened)
    End Sub

    ''' <summary>The caption the main window shows for the current licence.</summary>
    Private Shared Function frmMainCaption() As String
        Dim m As New frmMain
        m.ShowMainFormCaption()
        Return m.Text
    End Function
End Class
