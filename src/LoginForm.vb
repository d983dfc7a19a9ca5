' Collects a username and password, stores them in the shared login object marked as a new
' account, and returns to the stored license form. Closing this form ends the application when no
' login or new account exists.
Imports common

Public Class LoginForm
    Sub New()
        InitializeComponent()
    End Sub

    Private Sub FormLicenseAccount_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        LicenseInfoForm.LaunchCategories(False)
    End Sub

    Private Sub btnCreateAccount_Click(sender As Object, e As EventArgs) Handles btnCreateAccount.Click
        ' Every space is removed, not just leading or trailing ones, so "a b" becomes "ab".
        Dim username As String = txtLogin.Text.Replace(" ", "")
        Dim password As String = txtPassword.Text.Replace(" ", "")

        login.username = username
        login.password = password
        login.isNewAccount = True
        Me.Hide()
        _licenseInfoForm.Show()
    End Sub

    Private Sub FormLogin_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit runs only when both loggedin and isNewAccount are false, so closing
        ' after choosing to create an account keeps the program running.
        If Not login.loggedin Then
            If Not login.isNewAccount Then
                Application.Exit()
            End If
        End If
    End Sub

    Private Sub lblRecoverPassword_Click(sender As Object, e As EventArgs) Handles lblRecoverPassword.Click
        System.Diagnostics.Process.Start(MainStatic.GetRecoverPasswordLink)
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        MainStatic.ShowHelp(btnHelp, Name)
    End Sub

End Class
