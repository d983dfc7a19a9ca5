Imports System.Net.Mail
Imports System.Web
Imports common

Namespace Launcher
''' <summary>
''' Collects a name, a login email and a password typed twice, checks them locally, and submits them
''' to the server's Account/Create request. The Create Account click handler runs its checks in a
''' fixed order and stops at the first failure with a translated message. IsValidEmail supplies the
''' format check, and EmailChecker may then ask the user to confirm a doubtful address. Load
''' translates every caption and resizes the form. Setting DialogResult to OK or Cancel is what ends
''' the dialog for its caller.
''' </summary>
Public Class FrmCreateAccount

    Private Sub FrmCreateAccount_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        Call ApplyTheme(Me)
    End Sub

    ''' <summary>
    ''' Only status 0 sets DialogResult to OK; every other outcome leaves it unset, so the user can
    ''' edit the fields and submit again.
    ''' </summary>
    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        If Trim(txtName.Text) = "" Then
            Call MsgBox(Translations.GetText("MissedName", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Trim(txtLogin.Text) = "" Then
            Call MsgBox(Translations.GetText("MissedLogin", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not Me.IsValidEmail(txtLogin.Text) Then
            Call MsgBox(Translations.GetText("InvalidEmail", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Trim(txtPassword1.Text) = "" OrElse Trim(txtPassword2.Text) = "" Then
            Call MsgBox(Translations.GetText("MissedPassword", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If txtPassword1.Text <> txtPassword2.Text Then
            Call MsgBox(Translations.GetText("PasswordsDontMatch", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim ccDomains As New List(Of String)
        ccDomains.Add("@protonmail.")
        ccDomains.Add("@proton.")

        Dim userName As String = Trim(txtLogin.Text)
        Dim pswName As String = Trim(txtPassword1.Text)

        'check email
        Try
            ' Any exception from the checker is swallowed by the empty Catch, so a failed check
            ' lets submission go ahead as if the address had passed.
            Dim checkResult = EmailChecker.ValidateEmail(userName)
            If Not checkResult.IsValid Then
                Dim msg1 As String = Translations.GetText("EmailIsValidQuestion", -1) & vbCrLf & vbCrLf & userName
                If checkResult.Details <> "" Then
                    msg1 = msg1 & vbCrLf & vbCrLf & "Error: " & checkResult.Details
                End If
                ' Answering No cancels the submission; Yes keeps the doubtful address.
                If MsgBox(msg1, MsgBoxStyle.Question Or MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
        End Try

        Dim dic As New Dictionary(Of String, String)
        ' The text values are URL-encoded before they go into the request, and Language is sent as
        ' the loaded language index.
        dic.Add("UserName", HttpUtility.UrlEncode(userName))
        dic.Add("Password", HttpUtility.UrlEncode(pswName))
        dic.Add("Name", HttpUtility.UrlEncode(txtName.Text))
        dic.Add("Language", CStr(Translations.LoadedLanguageIdx))

        ' Despite its name, this flag turns True once the single retry has been used.
        Dim retriesLeft As Boolean = False
RETRY:
        ' A Nothing reply counts as a failure: the first one jumps back to RETRY and the second
        ' shows the error, so at most two requests are sent.
        Dim reply As AccountReplyClass = DirectCast(UniversalServerRequest(Log, "Account/Create", dic, "AccountReplyClass", Nothing), AccountReplyClass)
        If Not reply Is Nothing Then
            Select Case reply.Status
                Case Is = 0
                    Call MsgBox(Translations.GetText("AccountCreatedOK", -1), MsgBoxStyle.Information)
                    Me.DialogResult = DialogResult.OK
                    Exit Sub
                Case Is = -1
                    ' Status -1 shows the server's own text rather than a translated message.
                    Call MsgBox(reply.Text, MsgBoxStyle.Exclamation)
                    Exit Sub
                Case 1
                    Call MsgBox(Translations.GetText("InvalidUserNamePswName", -1), MsgBoxStyle.Exclamation)
                    Exit Sub
                Case 2
                    ' The login is formatted into the translated text, and the dialog stays open.
                    Call MsgBox(String.Format(Translations.GetText("AccountAlreadyExists", -1), userName), MsgBoxStyle.Exclamation)
            End Select
        Else
            If retriesLeft Then
                MsgBox("Failed. Please try again.", MsgBoxStyle.Critical)
            Else
                retriesLeft = True
                GoTo RETRY
            End If
        End If
    End Sub

    Private Function IsValidEmail(email As String) As Boolean
        Dim trimmedEmail As String = email.Trim()

        If trimmedEmail.EndsWith(".") Then
            Return False
        End If

        Try
            Dim addr As New System.Net.Mail.MailAddress(email)
            Return addr.Address = trimmedEmail
        Catch
            Return False
        End Try
    End Function

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        GoManual(ManualPageEnum.Login)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FrmCreateAccount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Width and height are each multiplied by the form's scaling factor before the captions
        ' are set.
        Me.Width *= GetScalingFactor(Me)
        Me.Height *= GetScalingFactor(Me)

        ' Every caption is replaced by its translation, overriding the designer text.
        Me.Text = Translations.GetText("CreateAccount", -1)
        RadLabel6.Text = Translations.GetText("CreateAccount", -1)
        btnHelp.Text = Translations.GetText("Help", -1)
        btnLogin.Text = Translations.GetText("CreateAccount", -1)
        btnCancel.Text = Translations.GetText("Cancel", -1)
        RadLabel4.Text = Translations.GetText("YourName", -1)
        RadLabel1.Text = Translations.GetText("EmailLogin", -1)
        RadLabel2.Text = Translations.GetText("Password", -1)
        RadLabel3.Text = Translations.GetText("Password2", -1)

    End Sub
End Class
End Namespace
