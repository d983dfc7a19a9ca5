Imports System.Web
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports common

Namespace Launcher
''' <summary>
''' Runs three hidden pages in a fixed order: email, then code, then new password. Each button posts
''' to the server and moves to the next page only when Status is 0. Later requests resend txtLogin
''' and txtCode, so both must keep their values across pages.
''' </summary>
Public Class FrmPasswordRecovery
    Private Sub FrmPasswordRecovery_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        ApplyTheme(Me)
    End Sub

    Private Sub FrmPasswordRecovery_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Scales the designer size by the display factor; a factor of 1.5 turns 561 by 237 into
        ' about 842 by 356.
        Me.Width = (Me.Width * GetScalingFactor(Me))
        Me.Height = (Me.Height * GetScalingFactor(Me))

        ' Collapsing the strip's first child hides the page headers, so the user cannot jump
        ' between steps; only the click handlers change pages.
        DirectCast(TabRecovery.ViewElement, RadPageViewStripElement).Children(0).Visibility = ElementVisibility.Collapsed

        ' Replaces the designer's English texts with translated ones.
        Me.Text = Translations.GetText("PasswordRecovery", -1)
        RadLabel1.Text = Translations.GetText("frmPasswordRecoveryTip", -1)
        lblCode.Text = Translations.GetText("frmPasswordRecoveryTip2", -1)
        btnNext.Text = Translations.GetText("Next", -1)
        RadLabel3.Text = Translations.GetText("YourNewPassword", -1)
        RadLabel4.Text = Translations.GetText("YourNewPassword2", -1)
        btnOK.Text = Translations.GetText("ChangePassword", -1)
        btnConfirmation.Text = Translations.GetText("SendConfirmation", -1)
    End Sub

    Private Sub btnConfirmation_Click(sender As Object, e As EventArgs) Handles btnConfirmation.Click
        ' Blank or spaces-only input is rejected before any request is made.
        If Trim(txtLogin.Text) = "" Then
            MsgBox(Translations.GetText("MissedLogin", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf txtLogin.Text.Contains("@") = False OrElse txtLogin.Text.Contains(".") = False Then
            MsgBox(Translations.GetText("InvalidEmail", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Dic As New Dictionary(Of String, String)
        ' User values are URL-encoded before they go into the request; the language index is sent
        ' as it is.
        Dic.Add("UserName", HttpUtility.UrlEncode(txtLogin.Text))
        Dic.Add("Language", Translations.LoadedLanguageIdx)
        Dim Result As AccountReplyClass = UniversalServerRequest(Log, "Account/GetCode", Dic, "AccountReplyClass", Nothing)
        If Result IsNot Nothing Then
            ' Status 0 means success and 1 means the server rejected the input. Any other status
            ' shows the server's text, and a Nothing result means no reply was parsed.
            Select Case Result.Status
                Case 0
                    lblCode.Text = Translations.GetText("frmPasswordRecoveryTip2", -1)
                    TabRecovery.SelectedPage = TabCode
                Case 1
                    MsgBox(Translations.GetText("InvalidLogin2", -1), MsgBoxStyle.Exclamation)
                Case Else
                    MsgBox("Failed" & vbNewLine & Result.Text, MsgBoxStyle.Exclamation)
            End Select
        Else
            MsgBox("Failed.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        If Trim(txtCode.Text) = "" Then
            MsgBox(Translations.GetText("EnterConfirmation", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Dic As New Dictionary(Of String, String)
        ' Sends the same email as the first step, read again from txtLogin on the now-hidden first
        ' page.
        Dic.Add("UserName", HttpUtility.UrlEncode(txtLogin.Text))
        Dic.Add("Code", HttpUtility.UrlEncode(txtCode.Text))
        Dim Result As AccountReplyClass = UniversalServerRequest(Log, "Account/CheckCode", Dic, "AccountReplyClass", Nothing)
        If Result IsNot Nothing Then
            Select Case Result.Status
                Case 0
                    TabRecovery.SelectedPage = TabPassword
                Case 1
                    MsgBox(Translations.GetText("InvalidConfirmation", -1), MsgBoxStyle.Exclamation)
                Case Else
                    MsgBox("Failed" & vbNewLine & Result.Text, MsgBoxStyle.Exclamation)
            End Select
        Else
            MsgBox("Failed.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Both fields must be non-blank after trimming, but the comparison below uses the
        ' untrimmed text, so "abc " and "abc" do not match.
        If Trim(txtPassword1.Text) = "" OrElse Trim(txtPassword2.Text) = "" Then
            MsgBox(Translations.GetText("MissedPassword", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf txtPassword1.Text <> txtPassword2.Text Then
            MsgBox(Translations.GetText("PasswordsDontMatch", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Dic As New Dictionary(Of String, String)
        Dic.Add("UserName", HttpUtility.UrlEncode(txtLogin.Text))
        ' The already-checked code is sent again with the new password, so the server can check it
        ' once more.
        Dic.Add("Code", HttpUtility.UrlEncode(txtCode.Text))
        Dic.Add("Password", HttpUtility.UrlEncode(txtPassword1.Text))
        Dic.Add("Language", Translations.LoadedLanguageIdx)
        Dim Result As AccountReplyClass = UniversalServerRequest(Log, "Account/ChangePassword", Dic, "AccountReplyClass", Nothing)
        If Result IsNot Nothing Then
            Select Case Result.Status
                Case 0
                    ' Setting DialogResult closes a modal form with OK; on every other path the
                    ' dialog stays open for another try.
                    DialogResult = DialogResult.OK
                Case 1
                    MsgBox(Translations.GetText("InvalidConfirmation2", -1), MsgBoxStyle.Exclamation)
                Case Else
                    MsgBox("Failed" & vbNewLine & Result.Text, MsgBoxStyle.Exclamation)
            End Select
        Else
            MsgBox("Failed.", MsgBoxStyle.Critical)
        End If
    End Sub

End Class
End Namespace
