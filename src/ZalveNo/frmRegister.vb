Namespace ZalveNo
''' <summary>
''' Localizes the registration dialog and activates the typed key. btnValidate_Click resets the
''' shared ReplyFromDownloader, calls frmMain.DoSomething with the trimmed key, then reads the reply
''' left there to save or clear EESettings.sKey or report the outcome.
''' </summary>
Public Class frmRegister
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub frmRegister_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = LCL(103)
        Label1.Text = LCL(104)
        Label2.Text = LCL(105)
        Button10.Text = LCL(102)

        ' Lite license holders get a different offer caption in place of the one just set.
        If CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or CurrentLicense = _LicenseType.TypeLitePersonalLicense Then
            Button10.Text = LCL(423)
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' The two Lite licences get their upgrade link from GoOpenUpgradeLink; every other licence
        ' gets the purchase page, and GoOpenUpgradeLink then opens nothing for it.
        If Not (CurrentLicense = _LicenseType.TypeLiteBusinessLicense Or CurrentLicense = _LicenseType.TypeLitePersonalLicense) Then
            VisitZalveNo(_URLType.PurchasePage)
        End If

        GoOpenUpgradeLink()
    End Sub

    Private Sub btnValidate_Click(sender As Object, e As EventArgs) Handles btnValidate.Click
        ' Reset first so a reply from an earlier attempt is not read again; if no reply is set, no
        ' Case matches and only the main caption is refreshed.
        ReplyFromDownloader = _ReplyFromDownloaderType.NoReply
        frmMain.DoSomething(Trim(txtRegKey.Text))

        Select Case ReplyFromDownloader
            Case _ReplyFromDownloaderType.SuccessfullyActivated
                MsgBox("Thank you for your order!", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
                EESettings.sKey = Trim(txtRegKey.Text)
                Me.Close()

            Case _ReplyFromDownloaderType.InvalidKey, _ReplyFromDownloaderType.BlockedByAdmin
                MsgBox("Sorry, but your registration key is invalid. Please visit https://vendor.example/ and purchase a license.", MsgBoxStyle.Exclamation)
                EESettings.sKey = ""

            Case _ReplyFromDownloaderType.ActivatedOnDifferentMachine
                Dim frmAlreadyActivated As New frmAlreadyActivated
                frmAlreadyActivated.RegKey = txtRegKey.Text
                frmAlreadyActivated.ShowDialog(Me)

            Case _ReplyFromDownloaderType.ConnectionError
                MsgBox("Failed to activate the ZalveNo. Please check your Firewall and anti-virus settings.", MsgBoxStyle.Critical)
        End Select

        frmMain.ShowMainFormCaption()
    End Sub
End Class
End Namespace
