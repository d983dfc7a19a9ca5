Imports System.Web
Imports Telerik.WinControls.UI
Imports common
Imports common.Translations

Namespace Launcher
''' <summary>
''' Signs a user in by checking the email and password fields and posting them to the account
''' service in DoLogin, which the OK button and Enter in either text box all reach. A successful
''' reply sets DialogResult to OK and ends the dialog. Any other reply leaves it open with a
''' message. The create-account and password-recovery dialogs copy their credentials back into the
''' fields on OK.
''' </summary>
Public Class FrmLogin
    Private Sub FrmLogin_Initialized(sender As Object, e As EventArgs) Handles MyBase.Initialized
        ApplyTheme(Me)
    End Sub

    ''' <summary>
    ''' Also handles clicks on the "No account" tip label, so both open the same dialog.
    ''' </summary>
    Private Sub btnCreateAccount_Click(sender As Object, e As EventArgs) Handles btnCreateAccount.Click, RadLabel3.Click
        Using dlg As New FrmCreateAccount()
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                txtLogin.Text = dlg.txtLogin.Text
                txtPassword.Text = dlg.txtPassword1.Text
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Only this path trims the fields first; Enter-key presses call DoLogin with the text as
    ''' typed.
    ''' </summary>
    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        txtLogin.Text = Trim(txtLogin.Text)
        txtPassword.Text = Trim(txtPassword.Text)

        DoLogin()
    End Sub

    Private Sub lblRecoverPassword_Click(sender As Object, e As EventArgs) Handles lblRecoverPassword.Click
        Using dlg As New FrmPasswordRecovery()
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                txtLogin.Text = dlg.txtLogin.Text
                txtPassword.Text = dlg.txtPassword1.Text
            End If
        End Using
    End Sub

    Private Sub FrmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each dimension is multiplied by the factor and rounded by CInt, e.g. 500 at 1.5 becomes
        ' 750.
        Width = CInt(Width * GetScalingFactor(Me))
        Height = CInt(Height * GetScalingFactor(Me))

        RadLabel1.Text = GetText("Login", -1) & " (email):"
        RadLabel2.Text = GetText("Password", -1)
        RadLabel3.Text = GetText("NoAccountTip", -1)
        ' The localized text is wrapped in an HTML link so the label keeps its link look.
        lblRecoverPassword.Text = "<html><a href=""#"">" & GetText("ForgotPassword", -1) & "</a></html>"

        btnCreateAccount.Text = GetText("CreateAccount", -1)
        btnHelp.Text = GetText("Help", -1)
        btnLogin.Text = GetText("Login", -1)
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        GoManual(ManualPageEnum.Login)
    End Sub

    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress
        If e.KeyChar = Chr(13) Then
            DoLogin()
        End If
    End Sub

    Private Sub txtLogin_TextChanged(sender As Object, e As EventArgs) Handles txtLogin.TextChanged

    End Sub

    Private Sub txtLogin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLogin.KeyPress
        If e.KeyChar = Chr(13) Then
            DoLogin()
        End If
    End Sub

    Private Sub DoLogin()
        ' Whitespace-only input counts as empty and stops here before any request is sent.
        If Trim(txtLogin.Text) = "" Then
            MsgBox(GetText("EnterYourLogin", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Trim(txtPassword.Text) = "" Then
            MsgBox(GetText("MissedPassword", -1), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Args As New Dictionary(Of String, String)
        Args.Add("UserName", HttpUtility.UrlEncode(txtLogin.Text))
        Args.Add("Password", HttpUtility.UrlEncode(txtPassword.Text))

        Dim D As AccountReplyClass = UniversalServerRequest(Log, "Account/Login", Args, "AccountReplyClass", Nothing)

        ' Status 0 closes the dialog with OK, status 1 reports an invalid user name, other
        ' statuses show the reply text, and Nothing shows a generic failure.
        If Not D Is Nothing Then
            Select Case D.Status
                Case 0
                    DialogResult = DialogResult.OK
                Case 1
                    MsgBox(GetText("InvalidUserName", -1), MsgBoxStyle.Exclamation)
                Case Else
                    MsgBox("Failed" & vbNewLine & D.Text, MsgBoxStyle.Exclamation)
            End Select
        Else
            MsgBox("Failed.", MsgBoxStyle.Critical)
        End If
    End Sub
End Class
End Namespace
