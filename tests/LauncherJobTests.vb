Imports common
Imports Launcher
Imports common.Translations
Imports Telerik.WinControls.UI

''' <summary>The launcher's jobs through its own forms, against the account server stand-in.</summary>
<Collection("Launcher")>
Public Class LauncherJobTests
    Inherits LauncherFixture

    ''' <summary>Runs Main; the sign-in window, when it shows, is filled once with the given login.</summary>
    Private Function RunMain(user As String, password As String) As List(Of String)
        Dim texts As New List(Of String), logins As Integer
        UI.Run(Sub() Launcher.Module1.Main(),
               Sub(f)
                   UI.Boxes(texts)(f)
                   Dim l = TryCast(f, Launcher.FrmLogin)
                   If l Is Nothing OrElse l.Tag IsNot Nothing Then Exit Sub
                   l.Tag = "seen"
                   logins += 1
                   If logins > 1 Then
                       l.DialogResult = DialogResult.Cancel
                   Else
                       l.txtLogin.Text = user
                       l.txtPassword.Text = password
                       l.BeginInvoke(Sub() l.btnLogin.PerformClick())
                   End If
               End Sub)
        texts.Add("logins:" & logins)
        Return texts
    End Function

    <Fact>
    Public Sub SignIn_IsSaved_AndActivationRefusalEndsTheStart()
        ' The only test that runs Main past the sign-in: its splash runs on a pool thread.
        CreateAccount("a@localhost", "pw")
        Assert.Equal({GetText("StartupInternetError", -1), "logins:1"}, RunMain("a@localhost", "pw"))
        Settings1 = New LauncherSettingsClass
        LoadSettings()
        Assert.Equal("a@localhost", Settings1.Login)
        Assert.Equal("pw", Settings1.Password)
    End Sub

    <Fact>
    Public Sub Activation_MapsEachReply()
        CreateAccount("a@localhost", "pw")
        Dim ls As New LoadingStatusClass
        Assert.Equal(ActivationResultEnum.InvalidUserNamePassword, ActivateZalveNo(ls, "a@localhost", "wrong", "H", "PC", "1", Log))
        Assert.Equal(ActivationResultEnum.OtherError, ActivateZalveNo(ls, "a@localhost", "pw", "H", "PC", "1", Log))
        Assert.Equal(2, ls.ActivationAttempt)
        ' No reply at all: ten tries, then the same error.
        Server.Stop()
        ls = New LoadingStatusClass
        Assert.Equal(ActivationResultEnum.OtherError, ActivateZalveNo(ls, "a@localhost", "pw", "H", "PC", "1", Log))
        Assert.Equal(10, ls.ActivationAttempt)
    End Sub

    <Fact>
    Public Sub SignInWindow_ChecksFieldsAndCredentials()
        CreateAccount("a@localhost", "pw")
        Dim texts As New List(Of String), result As DialogResult
        UI.Run(Sub()
                   Using f As New Launcher.FrmLogin
                       f.Show()
                       Application.DoEvents()
                       f.btnLogin.PerformClick()
                       f.txtLogin.Text = "a@localhost"
                       f.btnLogin.PerformClick()
                       f.txtPassword.Text = "bad"
                       f.btnLogin.PerformClick()
                       f.txtPassword.Text = " pw "
                       f.btnLogin.PerformClick()
                       result = f.DialogResult
                   End Using
               End Sub, UI.Boxes(texts))
        Assert.Equal({GetText("EnterYourLogin", -1), GetText("MissedPassword", -1), GetText("InvalidUserName", -1)}, texts)
        Assert.Equal(DialogResult.OK, result)
    End Sub

    <Fact>
    Public Sub CreateAccount_ChecksFields_CreatesOnce()
        Dim texts As New List(Of String), result As DialogResult
        UI.Run(Sub()
                   Using f As New FrmCreateAccount
                       f.Show()
                       Application.DoEvents()
                       f.txtName.Text = "Ann"
                       f.txtLogin.Text = "ann@localhost"
                       f.txtPassword1.Text = "one"
                       f.txtPassword2.Text = "two"
                       f.btnLogin.PerformClick()
                       f.txtPassword2.Text = "one"
                       f.btnLogin.PerformClick()
                       result = f.DialogResult
                       f.btnLogin.PerformClick()
                   End Using
               End Sub, UI.Boxes(texts))
        Assert.Equal({GetText("PasswordsDontMatch", -1), GetText("AccountCreatedOK", -1), String.Format(GetText("AccountAlreadyExists", -1), "ann@localhost")}, texts)
        Assert.Equal(DialogResult.OK, result)
        Assert.Contains("""Status"":0", Server.Answer("Account/Login", New Specialized.NameValueCollection From {{"UserName", "ann@localhost"}, {"Password", "one"}}))
    End Sub

    <Fact>
    Public Sub UnknownDomain_AsksFirst_AndNoCancelsTheCreation()
        Dim texts As New List(Of String)
        UI.Run(Sub()
                   Using f As New FrmCreateAccount
                       f.Show()
                       Application.DoEvents()
                       f.txtName.Text = "Bob"
                       f.txtLogin.Text = "bob@no-such-domain.invalid"
                       f.txtPassword1.Text = "x"
                       f.txtPassword2.Text = "x"
                       f.btnLogin.PerformClick()
                   End Using
               End Sub, UI.Boxes(texts, DialogResult.No))
        Assert.Single(texts)
        Assert.StartsWith(GetText("EmailIsValidQuestion", -1), texts(0))
        Assert.Contains("""Status"":1", Server.Answer("Account/Login", New Specialized.NameValueCollection From {{"UserName", "bob@no-such-domain.invalid"}, {"Password", "x"}}))
    End Sub

    <Fact>
    Public Sub PasswordRecovery_CodeThenNewPassword()
        CreateAccount("a.b@localhost", "pw")
        Dim console As New IO.StringWriter, texts As New List(Of String), result As DialogResult
        Dim out = System.Console.Out
        System.Console.SetOut(console)
        Try
            UI.Run(Sub()
                       Using f As New FrmPasswordRecovery
                           f.Show()
                       Application.DoEvents()
                           f.txtLogin.Text = "nobody.c@localhost"
                           f.btnConfirmation.PerformClick()
                           f.txtLogin.Text = "a.b@localhost"
                           f.btnConfirmation.PerformClick()
                           Assert.Same(f.TabCode, f.TabRecovery.SelectedPage)
                           f.txtCode.Text = "0"
                           f.btnNext.PerformClick()
                           f.txtCode.Text = console.ToString().Split(" "c).Last().Trim()
                           f.btnNext.PerformClick()
                           Assert.Same(f.TabPassword, f.TabRecovery.SelectedPage)
                           f.txtPassword1.Text = "new"
                           f.txtPassword2.Text = "new"
                           f.btnOK.PerformClick()
                           result = f.DialogResult
                       End Using
                   End Sub, UI.Boxes(texts))
        Finally
            System.Console.SetOut(out)
        End Try
        Assert.Equal({GetText("InvalidLogin2", -1), GetText("InvalidConfirmation", -1)}, texts)
        Assert.Equal(DialogResult.OK, result)
        Assert.Contains("""Status"":0", Server.Answer("Account/Login", New Specialized.NameValueCollection From {{"UserName", "a.b@localhost"}, {"Password", "new"}}))
    End Sub

    <Fact>
    Public Sub MainWindow_ShowsAccount_OpensLicences_ChangesAccount()
        CreateAccount("a@localhost", "pw")
        Settings1.Login = "a@localhost"
        Settings1.Password = "pw"
        LoadLicensesThisPC()
        Dim texts As New List(Of String), licencesShown As Boolean
        UI.Run(Sub()
                   Dim f As New FrmMain
                   f.Show()
                       Application.DoEvents()
                   Application.DoEvents()
                   Assert.Same(f, frmMainInstance)
                   Assert.False(f.LoadingForm)
                   Assert.Contains("a@localhost", f.lblYourAccount.Text)
                   Assert.Equal(GetText("NoLicense", -1), f.lbl_EE_Lic.Text)
                   f.btnLicenses.PerformClick()
                   f.btnEV.PerformClick()
                   f.btnChangeAccount.PerformClick()
                   Assert.True(f.IsDisposed)
               End Sub,
               Sub(f)
                   UI.Boxes(texts)(f)
                   If TypeOf f Is FrmLicenses Then
                       licencesShown = True
                       f.Close()
                   End If
               End Sub)
        Assert.True(licencesShown)
        Assert.Single(texts)
        Assert.StartsWith(GetText("ToolNotFound", -1), texts(0))
        Assert.EndsWith(vbCrLf & IO.Path.Combine(Application.StartupPath, "ZalveNo Email Verifier.exe"), texts(0))
        Assert.Null(frmMainInstance)
        LoadSettings()
        Assert.Equal("", Settings1.Login)
    End Sub

    <Fact>
    Public Sub Licences_ListsNone_AndEachLinkShowsTheRefusal()
        CreateAccount("a@localhost", "pw")
        Settings1.Login = "a@localhost"
        Settings1.Password = "pw"
        Dim texts As New List(Of String), activated As Boolean
        UI.Run(Sub()
                   Using f As New FrmLicenses
                       f.Show()
                       Application.DoEvents()
                       Assert.Empty(f.LWLicensesOK.Rows)
                       Assert.Empty(f.LWLicensesExpired.Rows)
                       Assert.Contains(Settings1.HWID, f.lblHWID.Text)
                       f.btnRefresh.PerformClick()
                       f.btnLicenseKey.PerformClick()
                       Dim link = f.GetType().GetMethod("LWLicensesOK_HyperlinkOpening", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                       Dim free As New AccountReplyClass.LicenseClass With {.ID = "7", .Type = 1, .ExpireDate = Now.AddDays(9)}
                       Dim used As New AccountReplyClass.LicenseClass With {.ID = "8", .Type = 1, .ExpireDate = Now.AddDays(9), .ActivationDate = Now, .ComputerName = "PC"}
                       link.Invoke(f, {f.LWLicensesOK, New HyperlinkOpeningEventArgs(New GridViewRowInfo(free, 0), f.LWLicensesOK.Columns(5))})
                       link.Invoke(f, {f.LWLicensesOK, New HyperlinkOpeningEventArgs(New GridViewRowInfo(used, 0), f.LWLicensesOK.Columns(5))})
                       activated = f.ActivatedLicenseOnThisPC
                   End Using
               End Sub,
               Sub(f)
                   UI.Boxes(texts)(f)
                   Dim k = TryCast(f, FrmAddKey)
                   If k IsNot Nothing AndAlso k.Tag Is Nothing Then
                       k.Tag = "seen"
                       k.txtKeys.Text = "K1"
                       k.BeginInvoke(Sub()
                                         k.btnOK.PerformClick()
                                         k.Close()
                                     End Sub)
                   End If
               End Sub)
        Assert.Equal({GetText("ActivatedKeys", -1) & " 0", GetText("UnknownError", -1), "Error" & vbCrLf & "err2"}, texts)
        Assert.True(activated)
    End Sub

    <Fact>
    Public Sub AddKeys_CleansTheList_AndLogsEachRefusal()
        CreateAccount("a@localhost", "pw")
        Settings1.Login = "a@localhost"
        Dim texts As New List(Of String), log As String = "", result As DialogResult
        UI.Run(Sub()
                   Using f As New FrmAddKey
                       f.Show()
                       Application.DoEvents()
                       f.txtKeys.Text = ""
                       f.btnOK.PerformClick()
                       f.txtKeys.Text = " AB-1 " & vbCrLf & vbCrLf & "ab-1" & vbCrLf & "CD-2" & vbTab
                       f.btnOK.PerformClick()
                       log = f.txtLog.Text
                       result = f.DialogResult
                   End Using
               End Sub, UI.Boxes(texts))
        Assert.Equal({GetText("NoLicenseKeys", -1), GetText("ActivatedKeys", -1) & " 0"}, texts)
        Assert.Equal(String.Format(GetText("KeyIsInvalid", -1), "AB-1") & vbCrLf & String.Format(GetText("KeyIsInvalid", -1), "CD-2") & vbCrLf, log)
        Assert.Equal(DialogResult.None, result)
    End Sub
End Class
