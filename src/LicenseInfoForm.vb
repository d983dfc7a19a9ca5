' Shows license information with a white background, the main icon and updated fonts. The
' constructor stores this instance in the shared _licenseInfoForm field so that LoginForm can show
' it again after account entry.
Imports Telerik.WinControls.UI
Imports common
Imports common.MainStatic

Public Class LicenseInfoForm
    Friend closedByCode As Boolean

    Sub New()
        InitializeComponent()
        ' This must run after InitializeComponent, because LoginForm shows this stored instance
        ' instead of creating a new one.
        _licenseInfoForm = Me
    End Sub

    Public Sub FormLicenseAccount_Load(sender As Object, e As EventArgs) Handles Me.Load
        BackColor = C_White
        Me.Icon = MainIcon
        LaunchCategories(False)
        MainStatic.UpdateFonts(Me)
    End Sub

    Private Sub btnChangeAccount_Click(sender As Object, e As EventArgs) Handles btnChangeAccount.Click
        Me.Hide()
        LoginForm.Show()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ShowHelp(btnHelp, Name)
    End Sub
End Class
